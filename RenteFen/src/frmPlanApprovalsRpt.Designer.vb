<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanApprovalsRpt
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
        Me.components = New System.ComponentModel.Container
        Me.tv1 = New System.Windows.Forms.TreeView
        Me.cntMnuPlnRpt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMnuPlnRpt_sendPlanInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.wb1 = New System.Windows.Forms.WebBrowser
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDateTo = New System.Windows.Forms.TextBox
        Me.txtDateF = New System.Windows.Forms.TextBox
        Me.chkApprovedBaseInfo = New System.Windows.Forms.CheckBox
        Me.chkApprovedSecText = New System.Windows.Forms.CheckBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.chkShowWithUser = New System.Windows.Forms.CheckBox
        Me.chkIsFehrest = New System.Windows.Forms.CheckBox
        Me.btnPlanPrim = New System.Windows.Forms.Button
        Me.btnAddNote = New System.Windows.Forms.Button
        Me.chkApprovedSecTextSec = New System.Windows.Forms.CheckBox
        Me.btnPlanSec = New System.Windows.Forms.Button
        Me.chkIsFehrestPrim = New System.Windows.Forms.CheckBox
        Me.chkIsFehrestSec = New System.Windows.Forms.CheckBox
        Me.chkIsDeleted = New System.Windows.Forms.CheckBox
        Me.chkIsNoteDeleted = New System.Windows.Forms.CheckBox
        Me.wb2 = New System.Windows.Forms.WebBrowser
        Me.btnChangeType = New System.Windows.Forms.Button
        Me.btnNaskh = New System.Windows.Forms.Button
        Me.chkIsShoora = New System.Windows.Forms.CheckBox
        Me.chkIsBarname = New System.Windows.Forms.CheckBox
        Me.chkIsBudghe = New System.Windows.Forms.CheckBox
        Me.chkIsMovafeghat = New System.Windows.Forms.CheckBox
        Me.chkIsOther = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLawNo = New System.Windows.Forms.TextBox
        Me.chkIsSarih = New System.Windows.Forms.CheckBox
        Me.chkIsZemni = New System.Windows.Forms.CheckBox
        Me.btnViewMatn = New System.Windows.Forms.Button
        Me.chkIsEbham = New System.Windows.Forms.CheckBox
        Me.chkIsErtebat = New System.Windows.Forms.CheckBox
        Me.chkIsMansookhe = New System.Windows.Forms.CheckBox
        Me.chkIsMotabarOnly = New System.Windows.Forms.CheckBox
        Me.chkIsNote = New System.Windows.Forms.CheckBox
        Me.chkIsNumbering = New System.Windows.Forms.CheckBox
        Me.chkIsAddress = New System.Windows.Forms.CheckBox
        Me.chkIsColoring = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkIsNasekh = New System.Windows.Forms.CheckBox
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox
        Me.chkIsLaw = New System.Windows.Forms.CheckBox
        Me.btnDiffSecList = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbUser = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDateFCode = New System.Windows.Forms.TextBox
        Me.txtDateTCode = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.splPlanRpt = New System.Windows.Forms.SplitContainer
        Me.splTop = New System.Windows.Forms.SplitContainer
        Me.chkIsLastSectionText = New System.Windows.Forms.CheckBox
        Me.btnApproved = New System.Windows.Forms.Button
        Me.splMain = New System.Windows.Forms.SplitContainer
        Me.cntMnuPlnRpt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.splPlanRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splPlanRpt.Panel1.SuspendLayout()
        Me.splPlanRpt.Panel2.SuspendLayout()
        Me.splPlanRpt.SuspendLayout()
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splTop.Panel1.SuspendLayout()
        Me.splTop.Panel2.SuspendLayout()
        Me.splTop.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tv1
        '
        Me.tv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tv1.ContextMenuStrip = Me.cntMnuPlnRpt
        Me.tv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tv1.Location = New System.Drawing.Point(0, 0)
        Me.tv1.Name = "tv1"
        Me.tv1.RightToLeftLayout = True
        Me.tv1.Size = New System.Drawing.Size(348, 458)
        Me.tv1.TabIndex = 8
        '
        'cntMnuPlnRpt
        '
        Me.cntMnuPlnRpt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMnuPlnRpt_sendPlanInfo})
        Me.cntMnuPlnRpt.Name = "cntMnuPlnRpt"
        Me.cntMnuPlnRpt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMnuPlnRpt.Size = New System.Drawing.Size(254, 26)
        '
        'cntMnuPlnRpt_sendPlanInfo
        '
        Me.cntMnuPlnRpt_sendPlanInfo.Name = "cntMnuPlnRpt_sendPlanInfo"
        Me.cntMnuPlnRpt_sendPlanInfo.Size = New System.Drawing.Size(253, 22)
        Me.cntMnuPlnRpt_sendPlanInfo.Text = "ارسال اطلاعات پلان و نظرات مربوطه"
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.IsWebBrowserContextMenuEnabled = False
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 18)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(710, 458)
        Me.wb1.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(906, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "تا"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(992, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 11)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(834, 5)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(72, 18)
        Me.txtDateTo.TabIndex = 39
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(919, 5)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(72, 18)
        Me.txtDateF.TabIndex = 40
        '
        'chkApprovedBaseInfo
        '
        Me.chkApprovedBaseInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkApprovedBaseInfo.AutoSize = True
        Me.chkApprovedBaseInfo.Checked = True
        Me.chkApprovedBaseInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedBaseInfo.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkApprovedBaseInfo.Location = New System.Drawing.Point(375, 7)
        Me.chkApprovedBaseInfo.Name = "chkApprovedBaseInfo"
        Me.chkApprovedBaseInfo.Size = New System.Drawing.Size(121, 15)
        Me.chkApprovedBaseInfo.TabIndex = 43
        Me.chkApprovedBaseInfo.Text = "نمايش شناسنامه مصوبه"
        Me.chkApprovedBaseInfo.UseVisualStyleBackColor = True
        '
        'chkApprovedSecText
        '
        Me.chkApprovedSecText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkApprovedSecText.AutoSize = True
        Me.chkApprovedSecText.Checked = True
        Me.chkApprovedSecText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedSecText.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkApprovedSecText.Location = New System.Drawing.Point(233, 7)
        Me.chkApprovedSecText.Name = "chkApprovedSecText"
        Me.chkApprovedSecText.Size = New System.Drawing.Size(140, 15)
        Me.chkApprovedSecText.TabIndex = 43
        Me.chkApprovedSecText.Text = "نمايش متن بندها ي کد اصلي"
        Me.chkApprovedSecText.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRefresh.Enabled = False
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(134, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(90, 26)
        Me.btnRefresh.TabIndex = 44
        Me.btnRefresh.Text = "نمايش مجدد"
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'chkShowWithUser
        '
        Me.chkShowWithUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowWithUser.AutoSize = True
        Me.chkShowWithUser.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkShowWithUser.Location = New System.Drawing.Point(383, 24)
        Me.chkShowWithUser.Name = "chkShowWithUser"
        Me.chkShowWithUser.Size = New System.Drawing.Size(113, 15)
        Me.chkShowWithUser.TabIndex = 43
        Me.chkShowWithUser.Text = "عدم تکرار برحسب کاربر"
        Me.chkShowWithUser.UseVisualStyleBackColor = True
        '
        'chkIsFehrest
        '
        Me.chkIsFehrest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFehrest.AutoSize = True
        Me.chkIsFehrest.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFehrest.Location = New System.Drawing.Point(533, 6)
        Me.chkIsFehrest.Name = "chkIsFehrest"
        Me.chkIsFehrest.Size = New System.Drawing.Size(103, 15)
        Me.chkIsFehrest.TabIndex = 43
        Me.chkIsFehrest.Text = "نمايش همه فهرست"
        Me.chkIsFehrest.UseVisualStyleBackColor = True
        '
        'btnPlanPrim
        '
        Me.btnPlanPrim.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPlanPrim.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnPlanPrim.ForeColor = System.Drawing.Color.Black
        Me.btnPlanPrim.Location = New System.Drawing.Point(5, 5)
        Me.btnPlanPrim.Name = "btnPlanPrim"
        Me.btnPlanPrim.Size = New System.Drawing.Size(66, 26)
        Me.btnPlanPrim.TabIndex = 45
        Me.btnPlanPrim.Text = "کد اصلي"
        Me.btnPlanPrim.UseVisualStyleBackColor = False
        '
        'btnAddNote
        '
        Me.btnAddNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnAddNote.ForeColor = System.Drawing.Color.Black
        Me.btnAddNote.Location = New System.Drawing.Point(5, 56)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(66, 25)
        Me.btnAddNote.TabIndex = 46
        Me.btnAddNote.Text = "يادداشتها"
        Me.btnAddNote.UseVisualStyleBackColor = False
        '
        'chkApprovedSecTextSec
        '
        Me.chkApprovedSecTextSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkApprovedSecTextSec.AutoSize = True
        Me.chkApprovedSecTextSec.Checked = True
        Me.chkApprovedSecTextSec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedSecTextSec.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkApprovedSecTextSec.Location = New System.Drawing.Point(236, 24)
        Me.chkApprovedSecTextSec.Name = "chkApprovedSecTextSec"
        Me.chkApprovedSecTextSec.Size = New System.Drawing.Size(137, 15)
        Me.chkApprovedSecTextSec.TabIndex = 47
        Me.chkApprovedSecTextSec.Text = "نمايش متن بندهاي کد فرعي"
        Me.chkApprovedSecTextSec.UseVisualStyleBackColor = True
        '
        'btnPlanSec
        '
        Me.btnPlanSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPlanSec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnPlanSec.ForeColor = System.Drawing.Color.Black
        Me.btnPlanSec.Location = New System.Drawing.Point(72, 5)
        Me.btnPlanSec.Name = "btnPlanSec"
        Me.btnPlanSec.Size = New System.Drawing.Size(61, 26)
        Me.btnPlanSec.TabIndex = 45
        Me.btnPlanSec.Text = "کد فرعي"
        Me.btnPlanSec.UseVisualStyleBackColor = False
        '
        'chkIsFehrestPrim
        '
        Me.chkIsFehrestPrim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFehrestPrim.AutoSize = True
        Me.chkIsFehrestPrim.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFehrestPrim.Location = New System.Drawing.Point(498, 21)
        Me.chkIsFehrestPrim.Name = "chkIsFehrestPrim"
        Me.chkIsFehrestPrim.Size = New System.Drawing.Size(138, 15)
        Me.chkIsFehrestPrim.TabIndex = 43
        Me.chkIsFehrestPrim.Text = "نمايش فهرست کدهاي اصلي"
        Me.chkIsFehrestPrim.UseVisualStyleBackColor = True
        '
        'chkIsFehrestSec
        '
        Me.chkIsFehrestSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsFehrestSec.AutoSize = True
        Me.chkIsFehrestSec.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsFehrestSec.Location = New System.Drawing.Point(498, 37)
        Me.chkIsFehrestSec.Name = "chkIsFehrestSec"
        Me.chkIsFehrestSec.Size = New System.Drawing.Size(138, 15)
        Me.chkIsFehrestSec.TabIndex = 43
        Me.chkIsFehrestSec.Text = "نمايش فهرست کدهاي فرعي"
        Me.chkIsFehrestSec.UseVisualStyleBackColor = True
        '
        'chkIsDeleted
        '
        Me.chkIsDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsDeleted.AutoSize = True
        Me.chkIsDeleted.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDeleted.Location = New System.Drawing.Point(390, 38)
        Me.chkIsDeleted.Name = "chkIsDeleted"
        Me.chkIsDeleted.Size = New System.Drawing.Size(106, 15)
        Me.chkIsDeleted.TabIndex = 47
        Me.chkIsDeleted.Text = "نمايش حذف شده ها"
        Me.chkIsDeleted.UseVisualStyleBackColor = True
        '
        'chkIsNoteDeleted
        '
        Me.chkIsNoteDeleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNoteDeleted.AutoSize = True
        Me.chkIsNoteDeleted.Checked = True
        Me.chkIsNoteDeleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNoteDeleted.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNoteDeleted.Location = New System.Drawing.Point(263, 38)
        Me.chkIsNoteDeleted.Name = "chkIsNoteDeleted"
        Me.chkIsNoteDeleted.Size = New System.Drawing.Size(110, 15)
        Me.chkIsNoteDeleted.TabIndex = 47
        Me.chkIsNoteDeleted.Text = "نمايش حذف نشده ها"
        Me.chkIsNoteDeleted.UseVisualStyleBackColor = True
        '
        'wb2
        '
        Me.wb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb2.Location = New System.Drawing.Point(0, 0)
        Me.wb2.MinimumSize = New System.Drawing.Size(20, 18)
        Me.wb2.Name = "wb2"
        Me.wb2.Size = New System.Drawing.Size(1062, 54)
        Me.wb2.TabIndex = 9
        '
        'btnChangeType
        '
        Me.btnChangeType.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnChangeType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnChangeType.ForeColor = System.Drawing.Color.Black
        Me.btnChangeType.Location = New System.Drawing.Point(134, 56)
        Me.btnChangeType.Name = "btnChangeType"
        Me.btnChangeType.Size = New System.Drawing.Size(90, 26)
        Me.btnChangeType.TabIndex = 48
        Me.btnChangeType.Text = "نوع مصوبه"
        Me.btnChangeType.UseVisualStyleBackColor = False
        '
        'btnNaskh
        '
        Me.btnNaskh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNaskh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnNaskh.ForeColor = System.Drawing.Color.Black
        Me.btnNaskh.Location = New System.Drawing.Point(72, 31)
        Me.btnNaskh.Name = "btnNaskh"
        Me.btnNaskh.Size = New System.Drawing.Size(61, 26)
        Me.btnNaskh.TabIndex = 48
        Me.btnNaskh.Text = "نسخ"
        Me.btnNaskh.UseVisualStyleBackColor = False
        '
        'chkIsShoora
        '
        Me.chkIsShoora.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShoora.AutoSize = True
        Me.chkIsShoora.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShoora.Location = New System.Drawing.Point(1011, 51)
        Me.chkIsShoora.Name = "chkIsShoora"
        Me.chkIsShoora.Size = New System.Drawing.Size(42, 15)
        Me.chkIsShoora.TabIndex = 43
        Me.chkIsShoora.Text = "شورا"
        Me.chkIsShoora.UseVisualStyleBackColor = True
        '
        'chkIsBarname
        '
        Me.chkIsBarname.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsBarname.AutoSize = True
        Me.chkIsBarname.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsBarname.Location = New System.Drawing.Point(961, 51)
        Me.chkIsBarname.Name = "chkIsBarname"
        Me.chkIsBarname.Size = New System.Drawing.Size(47, 15)
        Me.chkIsBarname.TabIndex = 43
        Me.chkIsBarname.Text = "برنامه"
        Me.chkIsBarname.UseVisualStyleBackColor = True
        '
        'chkIsBudghe
        '
        Me.chkIsBudghe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsBudghe.AutoSize = True
        Me.chkIsBudghe.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsBudghe.Location = New System.Drawing.Point(907, 51)
        Me.chkIsBudghe.Name = "chkIsBudghe"
        Me.chkIsBudghe.Size = New System.Drawing.Size(46, 15)
        Me.chkIsBudghe.TabIndex = 43
        Me.chkIsBudghe.Text = "بودجه"
        Me.chkIsBudghe.UseVisualStyleBackColor = True
        '
        'chkIsMovafeghat
        '
        Me.chkIsMovafeghat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsMovafeghat.AutoSize = True
        Me.chkIsMovafeghat.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsMovafeghat.Location = New System.Drawing.Point(844, 51)
        Me.chkIsMovafeghat.Name = "chkIsMovafeghat"
        Me.chkIsMovafeghat.Size = New System.Drawing.Size(63, 15)
        Me.chkIsMovafeghat.TabIndex = 43
        Me.chkIsMovafeghat.Text = "موافقتنامه"
        Me.chkIsMovafeghat.UseVisualStyleBackColor = True
        '
        'chkIsOther
        '
        Me.chkIsOther.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOther.AutoSize = True
        Me.chkIsOther.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsOther.Location = New System.Drawing.Point(790, 51)
        Me.chkIsOther.Name = "chkIsOther"
        Me.chkIsOther.Size = New System.Drawing.Size(43, 15)
        Me.chkIsOther.TabIndex = 43
        Me.chkIsOther.Text = "ساير"
        Me.chkIsOther.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(723, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 11)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "شماره مصوبه"
        '
        'txtLawNo
        '
        Me.txtLawNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLawNo.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLawNo.Location = New System.Drawing.Point(653, 7)
        Me.txtLawNo.Name = "txtLawNo"
        Me.txtLawNo.Size = New System.Drawing.Size(71, 18)
        Me.txtLawNo.TabIndex = 39
        '
        'chkIsSarih
        '
        Me.chkIsSarih.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSarih.AutoSize = True
        Me.chkIsSarih.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSarih.Location = New System.Drawing.Point(986, 69)
        Me.chkIsSarih.Name = "chkIsSarih"
        Me.chkIsSarih.Size = New System.Drawing.Size(67, 15)
        Me.chkIsSarih.TabIndex = 43
        Me.chkIsSarih.Text = "نسخ صريح"
        Me.chkIsSarih.UseVisualStyleBackColor = True
        '
        'chkIsZemni
        '
        Me.chkIsZemni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsZemni.AutoSize = True
        Me.chkIsZemni.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsZemni.Location = New System.Drawing.Point(915, 69)
        Me.chkIsZemni.Name = "chkIsZemni"
        Me.chkIsZemni.Size = New System.Drawing.Size(71, 15)
        Me.chkIsZemni.TabIndex = 43
        Me.chkIsZemni.Text = "نسخ ضمني"
        Me.chkIsZemni.UseVisualStyleBackColor = True
        '
        'btnViewMatn
        '
        Me.btnViewMatn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnViewMatn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnViewMatn.ForeColor = System.Drawing.Color.Black
        Me.btnViewMatn.Location = New System.Drawing.Point(5, 31)
        Me.btnViewMatn.Name = "btnViewMatn"
        Me.btnViewMatn.Size = New System.Drawing.Size(66, 26)
        Me.btnViewMatn.TabIndex = 48
        Me.btnViewMatn.Text = "نمايش متن"
        Me.btnViewMatn.UseVisualStyleBackColor = False
        '
        'chkIsEbham
        '
        Me.chkIsEbham.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsEbham.AutoSize = True
        Me.chkIsEbham.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsEbham.Location = New System.Drawing.Point(835, 69)
        Me.chkIsEbham.Name = "chkIsEbham"
        Me.chkIsEbham.Size = New System.Drawing.Size(73, 15)
        Me.chkIsEbham.TabIndex = 43
        Me.chkIsEbham.Text = "ابهام وضعيت"
        Me.chkIsEbham.UseVisualStyleBackColor = True
        '
        'chkIsErtebat
        '
        Me.chkIsErtebat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsErtebat.AutoSize = True
        Me.chkIsErtebat.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsErtebat.Location = New System.Drawing.Point(763, 69)
        Me.chkIsErtebat.Name = "chkIsErtebat"
        Me.chkIsErtebat.Size = New System.Drawing.Size(70, 15)
        Me.chkIsErtebat.TabIndex = 43
        Me.chkIsErtebat.Text = "ارتباط قوانين"
        Me.chkIsErtebat.UseVisualStyleBackColor = True
        '
        'chkIsMansookhe
        '
        Me.chkIsMansookhe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsMansookhe.AutoSize = True
        Me.chkIsMansookhe.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsMansookhe.Location = New System.Drawing.Point(674, 51)
        Me.chkIsMansookhe.Name = "chkIsMansookhe"
        Me.chkIsMansookhe.Size = New System.Drawing.Size(88, 15)
        Me.chkIsMansookhe.TabIndex = 43
        Me.chkIsMansookhe.Text = "فقط منسوخه ها"
        Me.chkIsMansookhe.UseVisualStyleBackColor = True
        '
        'chkIsMotabarOnly
        '
        Me.chkIsMotabarOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsMotabarOnly.AutoSize = True
        Me.chkIsMotabarOnly.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsMotabarOnly.Location = New System.Drawing.Point(690, 69)
        Me.chkIsMotabarOnly.Name = "chkIsMotabarOnly"
        Me.chkIsMotabarOnly.Size = New System.Drawing.Size(72, 15)
        Me.chkIsMotabarOnly.TabIndex = 43
        Me.chkIsMotabarOnly.Text = "فقط معتبرها"
        Me.chkIsMotabarOnly.UseVisualStyleBackColor = True
        '
        'chkIsNote
        '
        Me.chkIsNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Checked = True
        Me.chkIsNote.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(95, 20)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(57, 15)
        Me.chkIsNote.TabIndex = 47
        Me.chkIsNote.Text = "يادداشت"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'chkIsNumbering
        '
        Me.chkIsNumbering.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNumbering.AutoSize = True
        Me.chkIsNumbering.Checked = True
        Me.chkIsNumbering.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNumbering.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNumbering.Location = New System.Drawing.Point(58, 37)
        Me.chkIsNumbering.Name = "chkIsNumbering"
        Me.chkIsNumbering.Size = New System.Drawing.Size(94, 15)
        Me.chkIsNumbering.TabIndex = 47
        Me.chkIsNumbering.Text = "شماره گذاري شده"
        Me.chkIsNumbering.UseVisualStyleBackColor = True
        '
        'chkIsAddress
        '
        Me.chkIsAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsAddress.AutoSize = True
        Me.chkIsAddress.Checked = True
        Me.chkIsAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAddress.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsAddress.Location = New System.Drawing.Point(89, 55)
        Me.chkIsAddress.Name = "chkIsAddress"
        Me.chkIsAddress.Size = New System.Drawing.Size(63, 15)
        Me.chkIsAddress.TabIndex = 47
        Me.chkIsAddress.Text = "آدرس ماده"
        Me.chkIsAddress.UseVisualStyleBackColor = True
        '
        'chkIsColoring
        '
        Me.chkIsColoring.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsColoring.AutoSize = True
        Me.chkIsColoring.Checked = True
        Me.chkIsColoring.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsColoring.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsColoring.Location = New System.Drawing.Point(20, 19)
        Me.chkIsColoring.Name = "chkIsColoring"
        Me.chkIsColoring.Size = New System.Drawing.Size(61, 15)
        Me.chkIsColoring.TabIndex = 47
        Me.chkIsColoring.Text = "رنگ بندي"
        Me.chkIsColoring.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIsNasekh)
        Me.GroupBox1.Controls.Add(Me.chkIsColoring)
        Me.GroupBox1.Controls.Add(Me.chkIsNote)
        Me.GroupBox1.Controls.Add(Me.chkIsNumbering)
        Me.GroupBox1.Controls.Add(Me.chkIsAddress)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(225, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 79)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "فرمت قانون جامع"
        Me.GroupBox1.Visible = False
        '
        'chkIsNasekh
        '
        Me.chkIsNasekh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh.AutoSize = True
        Me.chkIsNasekh.Checked = True
        Me.chkIsNasekh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsNasekh.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh.Location = New System.Drawing.Point(9, 55)
        Me.chkIsNasekh.Name = "chkIsNasekh"
        Me.chkIsNasekh.Size = New System.Drawing.Size(74, 15)
        Me.chkIsNasekh.TabIndex = 47
        Me.chkIsNasekh.Text = "نمايش ناسخ"
        Me.chkIsNasekh.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.Location = New System.Drawing.Point(780, 21)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(52, 17)
        Me.chkIsRegulation.TabIndex = 52
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.Location = New System.Drawing.Point(783, 4)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(49, 17)
        Me.chkIsLaw.TabIndex = 51
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'btnDiffSecList
        '
        Me.btnDiffSecList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDiffSecList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnDiffSecList.ForeColor = System.Drawing.Color.Black
        Me.btnDiffSecList.Location = New System.Drawing.Point(134, 31)
        Me.btnDiffSecList.Name = "btnDiffSecList"
        Me.btnDiffSecList.Size = New System.Drawing.Size(90, 26)
        Me.btnDiffSecList.TabIndex = 44
        Me.btnDiffSecList.Text = "موارد اختلافی"
        Me.btnDiffSecList.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.Location = New System.Drawing.Point(634, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 11)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "کاربر:"
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(225, 60)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(407, 22)
        Me.cmbUser.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(906, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "تا"
        '
        'txtDateFCode
        '
        Me.txtDateFCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateFCode.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateFCode.Location = New System.Drawing.Point(919, 24)
        Me.txtDateFCode.Name = "txtDateFCode"
        Me.txtDateFCode.Size = New System.Drawing.Size(72, 18)
        Me.txtDateFCode.TabIndex = 40
        '
        'txtDateTCode
        '
        Me.txtDateTCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTCode.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateTCode.Location = New System.Drawing.Point(834, 24)
        Me.txtDateTCode.Name = "txtDateTCode"
        Me.txtDateTCode.Size = New System.Drawing.Size(72, 18)
        Me.txtDateTCode.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.Location = New System.Drawing.Point(992, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 11)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "تاريخ کدگذاري از"
        '
        'splPlanRpt
        '
        Me.splPlanRpt.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.splPlanRpt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splPlanRpt.Location = New System.Drawing.Point(0, 0)
        Me.splPlanRpt.Name = "splPlanRpt"
        '
        'splPlanRpt.Panel1
        '
        Me.splPlanRpt.Panel1.Controls.Add(Me.tv1)
        Me.splPlanRpt.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splPlanRpt.Panel2
        '
        Me.splPlanRpt.Panel2.Controls.Add(Me.wb1)
        Me.splPlanRpt.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splPlanRpt.Size = New System.Drawing.Size(1062, 458)
        Me.splPlanRpt.SplitterDistance = 348
        Me.splPlanRpt.TabIndex = 54
        '
        'splTop
        '
        Me.splTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.splTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splTop.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splTop.Location = New System.Drawing.Point(0, 0)
        Me.splTop.Name = "splTop"
        Me.splTop.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splTop.Panel1
        '
        Me.splTop.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.splTop.Panel1.Controls.Add(Me.txtDateF)
        Me.splTop.Panel1.Controls.Add(Me.txtDateFCode)
        Me.splTop.Panel1.Controls.Add(Me.txtLawNo)
        Me.splTop.Panel1.Controls.Add(Me.btnRefresh)
        Me.splTop.Panel1.Controls.Add(Me.cmbUser)
        Me.splTop.Panel1.Controls.Add(Me.Label3)
        Me.splTop.Panel1.Controls.Add(Me.chkIsLastSectionText)
        Me.splTop.Panel1.Controls.Add(Me.chkIsRegulation)
        Me.splTop.Panel1.Controls.Add(Me.Label1)
        Me.splTop.Panel1.Controls.Add(Me.chkIsLaw)
        Me.splTop.Panel1.Controls.Add(Me.Label5)
        Me.splTop.Panel1.Controls.Add(Me.btnViewMatn)
        Me.splTop.Panel1.Controls.Add(Me.txtDateTo)
        Me.splTop.Panel1.Controls.Add(Me.btnNaskh)
        Me.splTop.Panel1.Controls.Add(Me.btnApproved)
        Me.splTop.Panel1.Controls.Add(Me.btnChangeType)
        Me.splTop.Panel1.Controls.Add(Me.txtDateTCode)
        Me.splTop.Panel1.Controls.Add(Me.chkIsNoteDeleted)
        Me.splTop.Panel1.Controls.Add(Me.chkIsDeleted)
        Me.splTop.Panel1.Controls.Add(Me.Label2)
        Me.splTop.Panel1.Controls.Add(Me.chkApprovedSecTextSec)
        Me.splTop.Panel1.Controls.Add(Me.Label6)
        Me.splTop.Panel1.Controls.Add(Me.btnAddNote)
        Me.splTop.Panel1.Controls.Add(Me.Label4)
        Me.splTop.Panel1.Controls.Add(Me.btnPlanSec)
        Me.splTop.Panel1.Controls.Add(Me.chkApprovedBaseInfo)
        Me.splTop.Panel1.Controls.Add(Me.btnPlanPrim)
        Me.splTop.Panel1.Controls.Add(Me.chkIsFehrest)
        Me.splTop.Panel1.Controls.Add(Me.btnDiffSecList)
        Me.splTop.Panel1.Controls.Add(Me.chkIsShoora)
        Me.splTop.Panel1.Controls.Add(Me.chkIsBarname)
        Me.splTop.Panel1.Controls.Add(Me.chkShowWithUser)
        Me.splTop.Panel1.Controls.Add(Me.chkIsBudghe)
        Me.splTop.Panel1.Controls.Add(Me.chkApprovedSecText)
        Me.splTop.Panel1.Controls.Add(Me.chkIsMovafeghat)
        Me.splTop.Panel1.Controls.Add(Me.chkIsFehrestSec)
        Me.splTop.Panel1.Controls.Add(Me.chkIsOther)
        Me.splTop.Panel1.Controls.Add(Me.chkIsFehrestPrim)
        Me.splTop.Panel1.Controls.Add(Me.chkIsSarih)
        Me.splTop.Panel1.Controls.Add(Me.chkIsMotabarOnly)
        Me.splTop.Panel1.Controls.Add(Me.chkIsZemni)
        Me.splTop.Panel1.Controls.Add(Me.chkIsMansookhe)
        Me.splTop.Panel1.Controls.Add(Me.chkIsEbham)
        Me.splTop.Panel1.Controls.Add(Me.chkIsErtebat)
        Me.splTop.Panel1.Controls.Add(Me.GroupBox1)
        Me.splTop.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splTop.Panel2
        '
        Me.splTop.Panel2.Controls.Add(Me.splPlanRpt)
        Me.splTop.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splTop.Size = New System.Drawing.Size(1062, 551)
        Me.splTop.SplitterDistance = 89
        Me.splTop.TabIndex = 55
        '
        'chkIsLastSectionText
        '
        Me.chkIsLastSectionText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLastSectionText.AutoSize = True
        Me.chkIsLastSectionText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLastSectionText.ForeColor = System.Drawing.Color.Black
        Me.chkIsLastSectionText.Location = New System.Drawing.Point(653, 28)
        Me.chkIsLastSectionText.Name = "chkIsLastSectionText"
        Me.chkIsLastSectionText.Size = New System.Drawing.Size(73, 17)
        Me.chkIsLastSectionText.TabIndex = 52
        Me.chkIsLastSectionText.Text = "متن نهائی"
        Me.chkIsLastSectionText.UseVisualStyleBackColor = True
        '
        'btnApproved
        '
        Me.btnApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnApproved.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnApproved.ForeColor = System.Drawing.Color.Black
        Me.btnApproved.Location = New System.Drawing.Point(72, 55)
        Me.btnApproved.Name = "btnApproved"
        Me.btnApproved.Size = New System.Drawing.Size(61, 26)
        Me.btnApproved.TabIndex = 48
        Me.btnApproved.Text = "تاييد"
        Me.btnApproved.UseVisualStyleBackColor = False
        '
        'splMain
        '
        Me.splMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.splTop)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.wb2)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(1062, 609)
        Me.splMain.SplitterDistance = 551
        Me.splMain.TabIndex = 56
        '
        'frmPlanApprovalsRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1062, 609)
        Me.Controls.Add(Me.splMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPlanApprovalsRpt"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "گزارش پلني مصوبات"
        Me.cntMnuPlnRpt.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.splPlanRpt.Panel1.ResumeLayout(False)
        Me.splPlanRpt.Panel2.ResumeLayout(False)
        CType(Me.splPlanRpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splPlanRpt.ResumeLayout(False)
        Me.splTop.Panel1.ResumeLayout(False)
        Me.splTop.Panel1.PerformLayout()
        Me.splTop.Panel2.ResumeLayout(False)
        CType(Me.splTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splTop.ResumeLayout(False)
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateF As System.Windows.Forms.TextBox
    Friend WithEvents chkApprovedBaseInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkApprovedSecText As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkShowWithUser As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFehrest As System.Windows.Forms.CheckBox
    Friend WithEvents btnPlanPrim As System.Windows.Forms.Button
    Friend WithEvents btnAddNote As System.Windows.Forms.Button
    Friend WithEvents chkApprovedSecTextSec As System.Windows.Forms.CheckBox
    Friend WithEvents btnPlanSec As System.Windows.Forms.Button
    Friend WithEvents chkIsFehrestPrim As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsFehrestSec As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNoteDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents wb2 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnChangeType As System.Windows.Forms.Button
    Friend WithEvents btnNaskh As System.Windows.Forms.Button
    Friend WithEvents chkIsShoora As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsBarname As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsBudghe As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsMovafeghat As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsOther As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLawNo As System.Windows.Forms.TextBox
    Friend WithEvents chkIsSarih As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsZemni As System.Windows.Forms.CheckBox
    Friend WithEvents btnViewMatn As System.Windows.Forms.Button
    Friend WithEvents chkIsEbham As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsErtebat As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsMansookhe As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsMotabarOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNumbering As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsAddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsColoring As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIsNasekh As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents btnDiffSecList As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDateFCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents splPlanRpt As System.Windows.Forms.SplitContainer
    Friend WithEvents splTop As System.Windows.Forms.SplitContainer
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cntMnuPlnRpt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMnuPlnRpt_sendPlanInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsLastSectionText As System.Windows.Forms.CheckBox
    Friend WithEvents btnApproved As System.Windows.Forms.Button
End Class
