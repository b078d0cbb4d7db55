<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedEffecterList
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
        Me.spltMain = New System.Windows.Forms.SplitContainer()
        Me.spltFilter = New System.Windows.Forms.SplitContainer()
        Me.chkIsCongress = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocolNOT = New System.Windows.Forms.CheckBox()
        Me.chkIsProtocol = New System.Windows.Forms.CheckBox()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateFCode = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.txtDateTCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.spltLwTanghih = New System.Windows.Forms.SplitContainer()
        Me.btnReportRefresh = New System.Windows.Forms.Button()
        Me.lstTanghih = New RenteFen.UCListChecked()
        Me.ucStatusList = New RenteFen.UCListChecked()
        Me.chkIsShowOtherResourceList = New System.Windows.Forms.CheckBox()
        Me.chkIsShowTanghihActionList = New System.Windows.Forms.CheckBox()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.spltGrid = New System.Windows.Forms.SplitContainer()
        Me.spltGridInner = New System.Windows.Forms.SplitContainer()
        Me.dgvInner = New System.Windows.Forms.DataGridView()
        Me.dgvOtherRes = New System.Windows.Forms.DataGridView()
        Me.dgvAll = New System.Windows.Forms.DataGridView()
        DirectCast(Me.spltMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltMain.Panel1.SuspendLayout()
        Me.spltMain.Panel2.SuspendLayout()
        Me.spltMain.SuspendLayout()
        DirectCast(Me.spltFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltFilter.Panel1.SuspendLayout()
        Me.spltFilter.Panel2.SuspendLayout()
        Me.spltFilter.SuspendLayout()
        DirectCast(Me.spltLwTanghih, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltLwTanghih.Panel1.SuspendLayout()
        Me.spltLwTanghih.Panel2.SuspendLayout()
        Me.spltLwTanghih.SuspendLayout()
        DirectCast(Me.spltGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltGrid.Panel1.SuspendLayout()
        Me.spltGrid.Panel2.SuspendLayout()
        Me.spltGrid.SuspendLayout()
        DirectCast(Me.spltGridInner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltGridInner.Panel1.SuspendLayout()
        Me.spltGridInner.Panel2.SuspendLayout()
        Me.spltGridInner.SuspendLayout()
        DirectCast(Me.dgvInner, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvOtherRes, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(Me.dgvAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spltMain
        '
        Me.spltMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltMain.Location = New System.Drawing.Point(0, 0)
        Me.spltMain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.spltMain.Name = "spltMain"
        '
        'spltMain.Panel1
        '
        Me.spltMain.Panel1.Controls.Add(Me.spltFilter)
        Me.spltMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltMain.Panel2
        '
        Me.spltMain.Panel2.Controls.Add(Me.spltGrid)
        Me.spltMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltMain.Size = New System.Drawing.Size(1002, 456)
        Me.spltMain.SplitterDistance = 477
        Me.spltMain.SplitterWidth = 5
        Me.spltMain.TabIndex = 0
        '
        'spltFilter
        '
        Me.spltFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spltFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltFilter.Location = New System.Drawing.Point(0, 0)
        Me.spltFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.spltFilter.Name = "spltFilter"
        Me.spltFilter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltFilter.Panel1
        '
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsShowTanghihActionList)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsShowOtherResourceList)
        Me.spltFilter.Panel1.Controls.Add(Me.btnReportRefresh)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsCongress)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsLaw)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsRegulation)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsProtocolNOT)
        Me.spltFilter.Panel1.Controls.Add(Me.chkIsProtocol)
        Me.spltFilter.Panel1.Controls.Add(Me.txtDateF)
        Me.spltFilter.Panel1.Controls.Add(Me.txtDateTo)
        Me.spltFilter.Panel1.Controls.Add(Me.Label2)
        Me.spltFilter.Panel1.Controls.Add(Me.Label3)
        Me.spltFilter.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltFilter.Panel2
        '
        Me.spltFilter.Panel2.Controls.Add(Me.spltLwTanghih)
        Me.spltFilter.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltFilter.Size = New System.Drawing.Size(477, 456)
        Me.spltFilter.SplitterDistance = 80
        Me.spltFilter.SplitterWidth = 5
        Me.spltFilter.TabIndex = 0
        '
        'chkIsCongress
        '
        Me.chkIsCongress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsCongress.AutoSize = True
        Me.chkIsCongress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCongress.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsCongress.Location = New System.Drawing.Point(41, 7)
        Me.chkIsCongress.Name = "chkIsCongress"
        Me.chkIsCongress.Size = New System.Drawing.Size(72, 17)
        Me.chkIsCongress.TabIndex = 129
        Me.chkIsCongress.Text = "طرح/لايحه"
        Me.chkIsCongress.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsLaw.Location = New System.Drawing.Point(175, 7)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 127
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsRegulation.Location = New System.Drawing.Point(116, 7)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(53, 18)
        Me.chkIsRegulation.TabIndex = 128
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'chkIsProtocolNOT
        '
        Me.chkIsProtocolNOT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocolNOT.AutoSize = True
        Me.chkIsProtocolNOT.Checked = True
        Me.chkIsProtocolNOT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocolNOT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocolNOT.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsProtocolNOT.Location = New System.Drawing.Point(373, 33)
        Me.chkIsProtocolNOT.Name = "chkIsProtocolNOT"
        Me.chkIsProtocolNOT.Size = New System.Drawing.Size(93, 17)
        Me.chkIsProtocolNOT.TabIndex = 126
        Me.chkIsProtocolNOT.Text = "غير موافقتنامه"
        Me.chkIsProtocolNOT.UseVisualStyleBackColor = True
        '
        'chkIsProtocol
        '
        Me.chkIsProtocol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsProtocol.AutoSize = True
        Me.chkIsProtocol.Checked = True
        Me.chkIsProtocol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsProtocol.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsProtocol.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chkIsProtocol.Location = New System.Drawing.Point(293, 33)
        Me.chkIsProtocol.Name = "chkIsProtocol"
        Me.chkIsProtocol.Size = New System.Drawing.Size(74, 17)
        Me.chkIsProtocol.TabIndex = 125
        Me.chkIsProtocol.Text = "موافقتنامه"
        Me.chkIsProtocol.UseVisualStyleBackColor = True
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(313, 6)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(76, 22)
        Me.txtDateF.TabIndex = 117
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(95, 5)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(76, 22)
        Me.txtDateFCode.TabIndex = 118
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(227, 6)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(76, 22)
        Me.txtDateTo.TabIndex = 115
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(9, 5)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(76, 22)
        Me.txtDateTCode.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(388, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 14)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(169, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 14)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "تاريخ تنقيح از"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(301, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "تا"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(83, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "تا"
        '
        'spltLwTanghih
        '
        Me.spltLwTanghih.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spltLwTanghih.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltLwTanghih.Location = New System.Drawing.Point(0, 0)
        Me.spltLwTanghih.Name = "spltLwTanghih"
        '
        'spltLwTanghih.Panel1
        '
        Me.spltLwTanghih.Panel1.Controls.Add(Me.btnFilter)
        Me.spltLwTanghih.Panel1.Controls.Add(Me.lstTanghih)
        Me.spltLwTanghih.Panel1.Controls.Add(Me.txtDateTCode)
        Me.spltLwTanghih.Panel1.Controls.Add(Me.txtDateFCode)
        Me.spltLwTanghih.Panel1.Controls.Add(Me.Label5)
        Me.spltLwTanghih.Panel1.Controls.Add(Me.Label6)
        Me.spltLwTanghih.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltLwTanghih.Panel2
        '
        Me.spltLwTanghih.Panel2.Controls.Add(Me.ucStatusList)
        Me.spltLwTanghih.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltLwTanghih.Size = New System.Drawing.Size(477, 371)
        Me.spltLwTanghih.SplitterDistance = 242
        Me.spltLwTanghih.TabIndex = 0
        '
        'btnReportRefresh
        '
        Me.btnReportRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnReportRefresh.Location = New System.Drawing.Point(13, 26)
        Me.btnReportRefresh.Name = "btnReportRefresh"
        Me.btnReportRefresh.Size = New System.Drawing.Size(100, 24)
        Me.btnReportRefresh.TabIndex = 130
        Me.btnReportRefresh.Text = "نمايش گزارش"
        Me.btnReportRefresh.UseVisualStyleBackColor = False
        '
        'lstTanghih
        '
        Me.lstTanghih.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTanghih.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.lstTanghih.CaptionLabal = "عمليات تنقيحي"
        Me.lstTanghih.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTanghih.Location = New System.Drawing.Point(4, 33)
        Me.lstTanghih.Name = "lstTanghih"
        Me.lstTanghih.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lstTanghih.Size = New System.Drawing.Size(227, 289)
        Me.lstTanghih.TabIndex = 123
        '
        'ucStatusList
        '
        Me.ucStatusList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ucStatusList.CaptionLabal = "وضعيت مصوبه ساير منابع"
        Me.ucStatusList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStatusList.Location = New System.Drawing.Point(7, 6)
        Me.ucStatusList.Name = "ucStatusList"
        Me.ucStatusList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStatusList.Size = New System.Drawing.Size(217, 354)
        Me.ucStatusList.TabIndex = 76
        '
        'chkIsShowOtherResourceList
        '
        Me.chkIsShowOtherResourceList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowOtherResourceList.AutoSize = True
        Me.chkIsShowOtherResourceList.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.chkIsShowOtherResourceList.Checked = True
        Me.chkIsShowOtherResourceList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowOtherResourceList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowOtherResourceList.ForeColor = System.Drawing.Color.Yellow
        Me.chkIsShowOtherResourceList.Location = New System.Drawing.Point(264, 54)
        Me.chkIsShowOtherResourceList.Name = "chkIsShowOtherResourceList"
        Me.chkIsShowOtherResourceList.Size = New System.Drawing.Size(203, 20)
        Me.chkIsShowOtherResourceList.TabIndex = 131
        Me.chkIsShowOtherResourceList.Text = "نمايش فهرست موخر ساير منابع"
        Me.chkIsShowOtherResourceList.UseVisualStyleBackColor = False
        '
        'chkIsShowTanghihActionList
        '
        Me.chkIsShowTanghihActionList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowTanghihActionList.AutoSize = True
        Me.chkIsShowTanghihActionList.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.chkIsShowTanghihActionList.Checked = True
        Me.chkIsShowTanghihActionList.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowTanghihActionList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowTanghihActionList.ForeColor = System.Drawing.Color.Yellow
        Me.chkIsShowTanghihActionList.Location = New System.Drawing.Point(15, 54)
        Me.chkIsShowTanghihActionList.Name = "chkIsShowTanghihActionList"
        Me.chkIsShowTanghihActionList.Size = New System.Drawing.Size(242, 20)
        Me.chkIsShowTanghihActionList.TabIndex = 132
        Me.chkIsShowTanghihActionList.Text = "نمايش فهرست موخر کارشناسي تنقيح"
        Me.chkIsShowTanghihActionList.UseVisualStyleBackColor = False
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.btnFilter.Location = New System.Drawing.Point(6, 330)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(228, 33)
        Me.btnFilter.TabIndex = 124
        Me.btnFilter.Text = "فيلتر کاربران، گروه ها"
        Me.btnFilter.UseVisualStyleBackColor = False
        '
        'spltGrid
        '
        Me.spltGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltGrid.Location = New System.Drawing.Point(0, 0)
        Me.spltGrid.Name = "spltGrid"
        Me.spltGrid.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltGrid.Panel1
        '
        Me.spltGrid.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.spltGrid.Panel1.Controls.Add(Me.dgvInner)
        Me.spltGrid.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltGrid.Panel2
        '
        Me.spltGrid.Panel2.Controls.Add(Me.spltGridInner)
        Me.spltGrid.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltGrid.Size = New System.Drawing.Size(520, 456)
        Me.spltGrid.SplitterDistance = 173
        Me.spltGrid.TabIndex = 0
        '
        'spltGridInner
        '
        Me.spltGridInner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltGridInner.Location = New System.Drawing.Point(0, 0)
        Me.spltGridInner.Name = "spltGridInner"
        Me.spltGridInner.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltGridInner.Panel1
        '
        Me.spltGridInner.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spltGridInner.Panel1.Controls.Add(Me.dgvOtherRes)
        Me.spltGridInner.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltGridInner.Panel2
        '
        Me.spltGridInner.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.spltGridInner.Panel2.Controls.Add(Me.dgvAll)
        Me.spltGridInner.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltGridInner.Size = New System.Drawing.Size(520, 279)
        Me.spltGridInner.SplitterDistance = 173
        Me.spltGridInner.TabIndex = 0
        '
        'dgvInner
        '
        Me.dgvInner.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInner.Location = New System.Drawing.Point(8, 7)
        Me.dgvInner.Name = "dgvInner"
        Me.dgvInner.Size = New System.Drawing.Size(506, 157)
        Me.dgvInner.TabIndex = 0
        '
        'dgvOtherRes
        '
        Me.dgvOtherRes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOtherRes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtherRes.Location = New System.Drawing.Point(8, 5)
        Me.dgvOtherRes.Name = "dgvOtherRes"
        Me.dgvOtherRes.Size = New System.Drawing.Size(506, 161)
        Me.dgvOtherRes.TabIndex = 0
        '
        'dgvAll
        '
        Me.dgvAll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAll.Location = New System.Drawing.Point(8, 4)
        Me.dgvAll.Name = "dgvAll"
        Me.dgvAll.Size = New System.Drawing.Size(506, 91)
        Me.dgvAll.TabIndex = 0
        '
        'frmNORVEVIAApprovedEffecterList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 456)
        Me.Controls.Add(Me.spltMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmNORVEVIAApprovedEffecterList"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فهرست مصوبات موخر(ناسخ-اصلاح کننده-اثرگذار)"
        Me.spltMain.Panel1.ResumeLayout(False)
        Me.spltMain.Panel2.ResumeLayout(False)
        DirectCast(Me.spltMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltMain.ResumeLayout(False)
        Me.spltFilter.Panel1.ResumeLayout(False)
        Me.spltFilter.Panel1.PerformLayout()
        Me.spltFilter.Panel2.ResumeLayout(False)
        DirectCast(Me.spltFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltFilter.ResumeLayout(False)
        Me.spltLwTanghih.Panel1.ResumeLayout(False)
        Me.spltLwTanghih.Panel1.PerformLayout()
        Me.spltLwTanghih.Panel2.ResumeLayout(False)
        DirectCast(Me.spltLwTanghih, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltLwTanghih.ResumeLayout(False)
        Me.spltGrid.Panel1.ResumeLayout(False)
        Me.spltGrid.Panel2.ResumeLayout(False)
        DirectCast(Me.spltGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltGrid.ResumeLayout(False)
        Me.spltGridInner.Panel1.ResumeLayout(False)
        Me.spltGridInner.Panel2.ResumeLayout(False)
        DirectCast(Me.spltGridInner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltGridInner.ResumeLayout(False)
        DirectCast(Me.dgvInner, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvOtherRes, System.ComponentModel.ISupportInitialize).EndInit()
        DirectCast(Me.dgvAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spltMain As System.Windows.Forms.SplitContainer
    Friend WithEvents spltFilter As System.Windows.Forms.SplitContainer
    Friend WithEvents chkIsCongress As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocolNOT As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsProtocol As System.Windows.Forms.CheckBox
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents spltLwTanghih As System.Windows.Forms.SplitContainer
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnReportRefresh As System.Windows.Forms.Button
    Friend WithEvents lstTanghih As UCListChecked
    Friend WithEvents chkIsShowTanghihActionList As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsShowOtherResourceList As System.Windows.Forms.CheckBox
    Friend WithEvents ucStatusList As UCListChecked
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents spltGrid As System.Windows.Forms.SplitContainer
    Friend WithEvents spltGridInner As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvInner As System.Windows.Forms.DataGridView
    Friend WithEvents dgvOtherRes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAll As System.Windows.Forms.DataGridView
End Class
