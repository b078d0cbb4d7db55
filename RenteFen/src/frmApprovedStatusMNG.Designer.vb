<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApprovedStatusMNG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateFCode = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.txtDateTCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkIsSecplan = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkIsPrinplan = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkHasOtherNaskh = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.chkIsShoSectionText = New System.Windows.Forms.CheckBox()
        Me.chkIsShowPlanCaps = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.chkIsShowUsername = New System.Windows.Forms.CheckBox()
        Me.chkIsSecFullPath = New System.Windows.Forms.CheckBox()
        Me.ucStatusList = New RenteFen.UCListChecked()
        Me.btnExport2XML = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lstUserRelation = New RenteFen.UCListChecked()
        Me.lstUser = New RenteFen.UCListChecked()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.lstTanghih = New RenteFen.UCListChecked()
        Me.splContent = New System.Windows.Forms.SplitContainer()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colCaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfullpath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsectiontext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPlansCap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAPPROVEDATELast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLawNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colisProtocol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntMnuAppStatus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuAppStatus_noteEffecter = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuAppStatus_approvedCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMnuAppStatus_approvedRelated = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContent.Panel1.SuspendLayout()
        Me.splContent.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMnuAppStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(1052, 34)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(78, 22)
        Me.txtDateF.TabIndex = 50
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(1052, 59)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(78, 22)
        Me.txtDateFCode.TabIndex = 51
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(956, 34)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(83, 22)
        Me.txtDateTo.TabIndex = 48
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(956, 59)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(83, 22)
        Me.txtDateTCode.TabIndex = 49
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1133, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 14)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'chkIsSecplan
        '
        Me.chkIsSecplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecplan.AutoSize = True
        Me.chkIsSecplan.Checked = True
        Me.chkIsSecplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecplan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecplan.Location = New System.Drawing.Point(810, 61)
        Me.chkIsSecplan.Name = "chkIsSecplan"
        Me.chkIsSecplan.Size = New System.Drawing.Size(145, 18)
        Me.chkIsSecplan.TabIndex = 57
        Me.chkIsSecplan.Text = "پلان/کد موضوعي فرعي"
        Me.chkIsSecplan.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1133, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 14)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "تاريخ کدگذاري از"
        '
        'chkIsPrinplan
        '
        Me.chkIsPrinplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPrinplan.AutoSize = True
        Me.chkIsPrinplan.Checked = True
        Me.chkIsPrinplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPrinplan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPrinplan.Location = New System.Drawing.Point(811, 34)
        Me.chkIsPrinplan.Name = "chkIsPrinplan"
        Me.chkIsPrinplan.Size = New System.Drawing.Size(144, 18)
        Me.chkIsPrinplan.TabIndex = 56
        Me.chkIsPrinplan.Text = "پلان/کد موضوعي اصلي"
        Me.chkIsPrinplan.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1133, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "پلان /کد موضوعی"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1038, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "تا"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1038, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "تا"
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.txtFilter)
        Me.splMain.Panel1.Controls.Add(Me.Label4)
        Me.splMain.Panel1.Controls.Add(Me.chkHasOtherNaskh)
        Me.splMain.Panel1.Controls.Add(Me.chkIsProtocol)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShoSectionText)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowPlanCaps)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNasekh)
        Me.splMain.Panel1.Controls.Add(Me.chkIsNote)
        Me.splMain.Panel1.Controls.Add(Me.chkIsShowUsername)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecFullPath)
        Me.splMain.Panel1.Controls.Add(Me.ucStatusList)
        Me.splMain.Panel1.Controls.Add(Me.btnExport2XML)
        Me.splMain.Panel1.Controls.Add(Me.btnSearch)
        Me.splMain.Panel1.Controls.Add(Me.txtDateF)
        Me.splMain.Panel1.Controls.Add(Me.txtDateFCode)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTo)
        Me.splMain.Panel1.Controls.Add(Me.txtDateTCode)
        Me.splMain.Panel1.Controls.Add(Me.Label2)
        Me.splMain.Panel1.Controls.Add(Me.chkIsSecplan)
        Me.splMain.Panel1.Controls.Add(Me.Label6)
        Me.splMain.Panel1.Controls.Add(Me.chkIsPrinplan)
        Me.splMain.Panel1.Controls.Add(Me.Label1)
        Me.splMain.Panel1.Controls.Add(Me.lstUserRelation)
        Me.splMain.Panel1.Controls.Add(Me.lstUser)
        Me.splMain.Panel1.Controls.Add(Me.cmbPlan)
        Me.splMain.Panel1.Controls.Add(Me.Label3)
        Me.splMain.Panel1.Controls.Add(Me.Label5)
        Me.splMain.Panel1.Controls.Add(Me.lstTanghih)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.splContent)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(1231, 645)
        Me.splMain.SplitterDistance = 170
        Me.splMain.TabIndex = 5
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter.Location = New System.Drawing.Point(972, 143)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(226, 22)
        Me.txtFilter.TabIndex = 77
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1199, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 14)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "فيلتر"
        '
        'chkHasOtherNaskh
        '
        Me.chkHasOtherNaskh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHasOtherNaskh.AutoSize = True
        Me.chkHasOtherNaskh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkHasOtherNaskh.Location = New System.Drawing.Point(810, 123)
        Me.chkHasOtherNaskh.Name = "chkHasOtherNaskh"
        Me.chkHasOtherNaskh.Size = New System.Drawing.Size(152, 17)
        Me.chkHasOtherNaskh.TabIndex = 79
        Me.chkHasOtherNaskh.Text = "نمايش اطلاعات ساير نظرات"
        Me.chkHasOtherNaskh.UseVisualStyleBackColor = True
        '
        'chkIsProtocol
        '
        Me.chkIsProtocol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocol.AutoSize = True
        Me.chkIsProtocol.Checked = True
        Me.chkIsProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocol.Location = New System.Drawing.Point(855, 105)
        Me.chkIsProtocol.Name = "chkIsProtocol"
        Me.chkIsProtocol.Size = New System.Drawing.Size(107, 17)
        Me.chkIsProtocol.TabIndex = 80
        Me.chkIsProtocol.Text = "نمايش موافقتنامه"
        Me.chkIsProtocol.UseVisualStyleBackColor = True
        '
        'chkIsShoSectionText
        '
        Me.chkIsShoSectionText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShoSectionText.AutoSize = True
        Me.chkIsShoSectionText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShoSectionText.Location = New System.Drawing.Point(990, 106)
        Me.chkIsShoSectionText.Name = "chkIsShoSectionText"
        Me.chkIsShoSectionText.Size = New System.Drawing.Size(93, 17)
        Me.chkIsShoSectionText.TabIndex = 81
        Me.chkIsShoSectionText.Text = "نمايش متن بند"
        Me.chkIsShoSectionText.UseVisualStyleBackColor = True
        Me.chkIsShoSectionText.Visible = False
        '
        'chkIsShowPlanCaps
        '
        Me.chkIsShowPlanCaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowPlanCaps.AutoSize = True
        Me.chkIsShowPlanCaps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowPlanCaps.Location = New System.Drawing.Point(825, 87)
        Me.chkIsShowPlanCaps.Name = "chkIsShowPlanCaps"
        Me.chkIsShowPlanCaps.Size = New System.Drawing.Size(137, 17)
        Me.chkIsShowPlanCaps.TabIndex = 82
        Me.chkIsShowPlanCaps.Text = "نمايش ساختار موضوعي"
        Me.chkIsShowPlanCaps.UseVisualStyleBackColor = True
        Me.chkIsShowPlanCaps.Visible = False
        '
        'chkIsNasekh
        '
        Me.chkIsNasekh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh.AutoSize = True
        Me.chkIsNasekh.Checked = True
        Me.chkIsNasekh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh.Location = New System.Drawing.Point(962, 87)
        Me.chkIsNasekh.Name = "chkIsNasekh"
        Me.chkIsNasekh.Size = New System.Drawing.Size(122, 17)
        Me.chkIsNasekh.TabIndex = 83
        Me.chkIsNasekh.Text = "نمايش اطلاعات نسخ"
        Me.chkIsNasekh.UseVisualStyleBackColor = True
        '
        'chkIsNote
        '
        Me.chkIsNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Checked = True
        Me.chkIsNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(1083, 87)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(144, 17)
        Me.chkIsNote.TabIndex = 84
        Me.chkIsNote.Text = "نمايش يادداشت(گردآوري)"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'chkIsShowUsername
        '
        Me.chkIsShowUsername.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowUsername.AutoSize = True
        Me.chkIsShowUsername.Checked = True
        Me.chkIsShowUsername.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowUsername.Location = New System.Drawing.Point(1007, 124)
        Me.chkIsShowUsername.Name = "chkIsShowUsername"
        Me.chkIsShowUsername.Size = New System.Drawing.Size(220, 17)
        Me.chkIsShowUsername.TabIndex = 85
        Me.chkIsShowUsername.Text = "نمايش نام کاربر در ستون اطلاعات يادداشت"
        Me.chkIsShowUsername.UseVisualStyleBackColor = True
        '
        'chkIsSecFullPath
        '
        Me.chkIsSecFullPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecFullPath.AutoSize = True
        Me.chkIsSecFullPath.Checked = True
        Me.chkIsSecFullPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecFullPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecFullPath.Location = New System.Drawing.Point(1121, 107)
        Me.chkIsSecFullPath.Name = "chkIsSecFullPath"
        Me.chkIsSecFullPath.Size = New System.Drawing.Size(106, 17)
        Me.chkIsSecFullPath.TabIndex = 86
        Me.chkIsSecFullPath.Text = "نمايش آدرس ماده"
        Me.chkIsSecFullPath.UseVisualStyleBackColor = True
        '
        'ucStatusList
        '
        Me.ucStatusList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStatusList.CaptionLabal = "به استثناء"
        Me.ucStatusList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStatusList.Location = New System.Drawing.Point(606, 3)
        Me.ucStatusList.Name = "ucStatusList"
        Me.ucStatusList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStatusList.Size = New System.Drawing.Size(201, 162)
        Me.ucStatusList.TabIndex = 76
        '
        'btnExport2XML
        '
        Me.btnExport2XML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExport2XML.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExport2XML.Location = New System.Drawing.Point(810, 141)
        Me.btnExport2XML.Name = "btnExport2XML"
        Me.btnExport2XML.Size = New System.Drawing.Size(80, 25)
        Me.btnExport2XML.TabIndex = 0
        Me.btnExport2XML.Text = "خروجي XML"
        Me.btnExport2XML.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(891, 141)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 25)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'lstUserRelation
        '
        Me.lstUserRelation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUserRelation.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUserRelation.CaptionLabal = "خروجي فازهاي 2 و 3 کاربران ..."
        Me.lstUserRelation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUserRelation.Location = New System.Drawing.Point(3, 3)
        Me.lstUserRelation.Name = "lstUserRelation"
        Me.lstUserRelation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUserRelation.Size = New System.Drawing.Size(201, 162)
        Me.lstUserRelation.TabIndex = 3
        '
        'lstUser
        '
        Me.lstUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstUser.CaptionLabal = "خروجي کد گذاري کاربران  ..."
        Me.lstUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUser.Location = New System.Drawing.Point(204, 3)
        Me.lstUser.Name = "lstUser"
        Me.lstUser.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstUser.Size = New System.Drawing.Size(201, 162)
        Me.lstUser.TabIndex = 3
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(809, 7)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(321, 22)
        Me.cmbPlan.TabIndex = 2
        '
        'lstTanghih
        '
        Me.lstTanghih.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstTanghih.CaptionLabal = "عمليات تنقيحي"
        Me.lstTanghih.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghih.Location = New System.Drawing.Point(405, 3)
        Me.lstTanghih.Name = "lstTanghih"
        Me.lstTanghih.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghih.Size = New System.Drawing.Size(201, 162)
        Me.lstTanghih.TabIndex = 61
        '
        'splContent
        '
        Me.splContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContent.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splContent.Location = New System.Drawing.Point(0, 0)
        Me.splContent.Name = "splContent"
        Me.splContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splContent.Panel1
        '
        Me.splContent.Panel1.Controls.Add(Me.dgv1)
        Me.splContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContent.Panel2
        '
        Me.splContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContent.Size = New System.Drawing.Size(1231, 471)
        Me.splContent.SplitterDistance = 442
        Me.splContent.TabIndex = 3
        '
        'dgv1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCaption, Me.colfullpath, Me.colsectiontext, Me.colPlansCap, Me.colAPPROVEDATELast, Me.colApprover, Me.colLawNo, Me.colLawNote, Me.colId, Me.colsecId, Me.colisProtocol})
        Me.dgv1.ContextMenuStrip = Me.cntMnuAppStatus
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 150
        Me.dgv1.Size = New System.Drawing.Size(1231, 442)
        Me.dgv1.TabIndex = 1
        '
        'colCaption
        '
        Me.colCaption.DataPropertyName = "c"
        Me.colCaption.HeaderText = "عنوان"
        Me.colCaption.Name = "colCaption"
        Me.colCaption.Width = 200
        '
        'colfullpath
        '
        Me.colfullpath.DataPropertyName = "p"
        Me.colfullpath.HeaderText = "مسير کامل"
        Me.colfullpath.Name = "colfullpath"
        Me.colfullpath.Width = 150
        '
        'colsectiontext
        '
        Me.colsectiontext.DataPropertyName = "st"
        Me.colsectiontext.HeaderText = "متن بند"
        Me.colsectiontext.Name = "colsectiontext"
        Me.colsectiontext.Width = 450
        '
        'colPlansCap
        '
        Me.colPlansCap.DataPropertyName = "PlansCap"
        Me.colPlansCap.HeaderText = "ساختار موضوعي"
        Me.colPlansCap.Name = "colPlansCap"
        Me.colPlansCap.Width = 200
        '
        'colAPPROVEDATELast
        '
        Me.colAPPROVEDATELast.DataPropertyName = "d"
        Me.colAPPROVEDATELast.HeaderText = "تاريخ تصويب"
        Me.colAPPROVEDATELast.Name = "colAPPROVEDATELast"
        Me.colAPPROVEDATELast.Width = 80
        '
        'colApprover
        '
        Me.colApprover.DataPropertyName = "ap"
        Me.colApprover.HeaderText = "مرجع تصويب/تائيد"
        Me.colApprover.Name = "colApprover"
        Me.colApprover.Width = 150
        '
        'colLawNo
        '
        Me.colLawNo.DataPropertyName = "n"
        Me.colLawNo.HeaderText = "ش شناسنامه"
        Me.colLawNo.Name = "colLawNo"
        Me.colLawNo.Visible = False
        '
        'colLawNote
        '
        Me.colLawNote.DataPropertyName = "LawNote"
        Me.colLawNote.HeaderText = "مستندات ودلایل(يادداشت ها)"
        Me.colLawNote.Name = "colLawNote"
        Me.colLawNote.Width = 800
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "id"
        Me.colId.Name = "colId"
        Me.colId.Visible = False
        '
        'colsecId
        '
        Me.colsecId.DataPropertyName = "secId"
        Me.colsecId.HeaderText = "secId"
        Me.colsecId.Name = "colsecId"
        Me.colsecId.Visible = False
        '
        'colisProtocol
        '
        Me.colisProtocol.DataPropertyName = "isProtocol"
        Me.colisProtocol.HeaderText = "موافقتنامه"
        Me.colisProtocol.Name = "colisProtocol"
        Me.colisProtocol.Width = 80
        '
        'cntMnuAppStatus
        '
        Me.cntMnuAppStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuAppStatus_noteEffecter, Me.cntMnuAppStatus_approvedCodification, Me.cntMnuAppStatus_approvedRelated})
        Me.cntMnuAppStatus.Name = "cntMnu"
        Me.cntMnuAppStatus.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuAppStatus.Size = New System.Drawing.Size(247, 92)
        '
        'cntMnuAppStatus_noteEffecter
        '
        Me.cntMnuAppStatus_noteEffecter.Name = "cntMnuAppStatus_noteEffecter"
        Me.cntMnuAppStatus_noteEffecter.Size = New System.Drawing.Size(246, 22)
        Me.cntMnuAppStatus_noteEffecter.Text = "فرم مدیریت نسخ"
        '
        'cntMnuAppStatus_approvedCodification
        '
        Me.cntMnuAppStatus_approvedCodification.Name = "cntMnuAppStatus_approvedCodification"
        Me.cntMnuAppStatus_approvedCodification.Size = New System.Drawing.Size(246, 22)
        Me.cntMnuAppStatus_approvedCodification.Text = "مشاهده مصوبه - فرم کدیفیکاسیون"
        '
        'cntMnuAppStatus_approvedRelated
        '
        Me.cntMnuAppStatus_approvedRelated.Name = "cntMnuAppStatus_approvedRelated"
        Me.cntMnuAppStatus_approvedRelated.Size = New System.Drawing.Size(246, 22)
        Me.cntMnuAppStatus_approvedRelated.Text = "مصوبات مرتبط پيشنهادي"
        '
        'frmApprovedStatusMNG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1231, 645)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmApprovedStatusMNG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت مصوبات و اعتبارسنجي(وضعيت مصوبات)"
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.splContent.Panel1.ResumeLayout(False)
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContent.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMnuAppStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIsSecplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIsPrinplan As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstUserRelation As RenteFen.UCListChecked
    Friend WithEvents lstUser As RenteFen.UCListChecked
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents btnExport2XML As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents lstTanghih As RenteFen.UCListChecked
    Friend WithEvents splContent As System.Windows.Forms.SplitContainer
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents cntMnuAppStatus As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuAppStatus_noteEffecter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMnuAppStatus_approvedCodification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ucStatusList As RenteFen.UCListChecked
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkHasOtherNaskh As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShoSectionText As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShowPlanCaps As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNasekh As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShowUsername As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSecFullPath As System.Windows.Forms.CheckBox
    Friend WithEvents colCaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfullpath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsectiontext As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPlansCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAPPROVEDATELast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLawNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colisProtocol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntMnuAppStatus_approvedRelated As System.Windows.Forms.ToolStripMenuItem
End Class
