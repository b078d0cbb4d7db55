<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORVEVIAApprovedViewSimpleUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.mnuSec_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tvPlan = New System.Windows.Forms.TreeView()
        Me.spltContentView = New System.Windows.Forms.SplitContainer()
        Me.txtMatnHighlight = New System.Windows.Forms.TextBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.mnuApproved = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuApproved_LawSameList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_EditLawBaseInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_LawValidationSarih = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_LawValidationZemni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowUserCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPlan_ShowPlanHasSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlan_ShowAllPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.splStructure = New System.Windows.Forms.SplitContainer()
        Me.mnuSec = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSec_PrimPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_SecPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSec_PrimPlanAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_SecondPlanAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSec_AddPrimPlanOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_AddSecPlanOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSec_AddPrimPlanAllOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_AddSecPlanAllOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSec_ShowFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.splContBody = New System.Windows.Forms.SplitContainer()
        Me.splContMain = New System.Windows.Forms.SplitContainer()
        Me.grpApprovedInfo = New System.Windows.Forms.GroupBox()
        Me.txtApproved = New System.Windows.Forms.TextBox()
        Me.grpViewDetailOptions = New System.Windows.Forms.GroupBox()
        Me.btnViewMatn = New System.Windows.Forms.Button()
        Me.txtDateView = New SyveLia.SDateTextBox()
        Me.rdoLastContent = New System.Windows.Forms.RadioButton()
        Me.rdoContentAtDate = New System.Windows.Forms.RadioButton()
        Me.rdoFirstContent = New System.Windows.Forms.RadioButton()
        CType(Me.spltContentView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltContentView.Panel1.SuspendLayout()
        Me.spltContentView.Panel2.SuspendLayout()
        Me.spltContentView.SuspendLayout()
        Me.mnuApproved.SuspendLayout()
        Me.mnuPlan.SuspendLayout()
        CType(Me.splStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splStructure.Panel2.SuspendLayout()
        Me.splStructure.SuspendLayout()
        Me.mnuSec.SuspendLayout()
        CType(Me.splContBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContBody.Panel1.SuspendLayout()
        Me.splContBody.Panel2.SuspendLayout()
        Me.splContBody.SuspendLayout()
        CType(Me.splContMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContMain.Panel1.SuspendLayout()
        Me.splContMain.Panel2.SuspendLayout()
        Me.splContMain.SuspendLayout()
        Me.grpApprovedInfo.SuspendLayout()
        Me.grpViewDetailOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSec_sep4
        '
        Me.mnuSec_sep4.Name = "mnuSec_sep4"
        Me.mnuSec_sep4.Size = New System.Drawing.Size(294, 6)
        '
        'tvPlan
        '
        Me.tvPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.tvPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvPlan.Location = New System.Drawing.Point(0, 0)
        Me.tvPlan.Name = "tvPlan"
        Me.tvPlan.RightToLeftLayout = True
        Me.tvPlan.Size = New System.Drawing.Size(150, 46)
        Me.tvPlan.TabIndex = 0
        '
        'spltContentView
        '
        Me.spltContentView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltContentView.Location = New System.Drawing.Point(0, 0)
        Me.spltContentView.Name = "spltContentView"
        Me.spltContentView.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltContentView.Panel1
        '
        Me.spltContentView.Panel1.Controls.Add(Me.txtMatnHighlight)
        Me.spltContentView.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltContentView.Panel1Collapsed = True
        Me.spltContentView.Panel1MinSize = 20
        '
        'spltContentView.Panel2
        '
        Me.spltContentView.Panel2.Controls.Add(Me.wb1)
        Me.spltContentView.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltContentView.Panel2MinSize = 20
        Me.spltContentView.Size = New System.Drawing.Size(980, 513)
        Me.spltContentView.SplitterDistance = 34
        Me.spltContentView.TabIndex = 2
        '
        'txtMatnHighlight
        '
        Me.txtMatnHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMatnHighlight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMatnHighlight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMatnHighlight.Location = New System.Drawing.Point(0, 0)
        Me.txtMatnHighlight.Multiline = True
        Me.txtMatnHighlight.Name = "txtMatnHighlight"
        Me.txtMatnHighlight.Size = New System.Drawing.Size(150, 34)
        Me.txtMatnHighlight.TabIndex = 0
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(980, 513)
        Me.wb1.TabIndex = 0
        '
        'mnuApproved
        '
        Me.mnuApproved.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApproved_LawSameList, Me.mnuApproved_EditLawBaseInfo, Me.mnuApproved_LawValidationSarih, Me.mnuApproved_LawValidationZemni, Me.ShowUserCaptureToolStripMenuItem})
        Me.mnuApproved.Name = "mnuApproved"
        Me.mnuApproved.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuApproved.Size = New System.Drawing.Size(203, 114)
        '
        'mnuApproved_LawSameList
        '
        Me.mnuApproved_LawSameList.Name = "mnuApproved_LawSameList"
        Me.mnuApproved_LawSameList.Size = New System.Drawing.Size(202, 22)
        Me.mnuApproved_LawSameList.Text = "ليست متشابه (ها)"
        '
        'mnuApproved_EditLawBaseInfo
        '
        Me.mnuApproved_EditLawBaseInfo.Name = "mnuApproved_EditLawBaseInfo"
        Me.mnuApproved_EditLawBaseInfo.Size = New System.Drawing.Size(202, 22)
        Me.mnuApproved_EditLawBaseInfo.Text = "پيشنهاد تغيير شناسنامه"
        '
        'mnuApproved_LawValidationSarih
        '
        Me.mnuApproved_LawValidationSarih.Name = "mnuApproved_LawValidationSarih"
        Me.mnuApproved_LawValidationSarih.Size = New System.Drawing.Size(202, 22)
        Me.mnuApproved_LawValidationSarih.Text = "نسخ صريح - اعتبارسنجي"
        '
        'mnuApproved_LawValidationZemni
        '
        Me.mnuApproved_LawValidationZemni.Name = "mnuApproved_LawValidationZemni"
        Me.mnuApproved_LawValidationZemni.Size = New System.Drawing.Size(202, 22)
        Me.mnuApproved_LawValidationZemni.Text = "نسخ ضمني - اعتبار سنجي"
        '
        'ShowUserCaptureToolStripMenuItem
        '
        Me.ShowUserCaptureToolStripMenuItem.Name = "ShowUserCaptureToolStripMenuItem"
        Me.ShowUserCaptureToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowUserCaptureToolStripMenuItem.Text = "showUser Capture"
        '
        'mnuPlan
        '
        Me.mnuPlan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlan_ShowPlanHasSec, Me.mnuPlan_ShowAllPlan})
        Me.mnuPlan.Name = "mnuPlan"
        Me.mnuPlan.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuPlan.Size = New System.Drawing.Size(259, 48)
        '
        'mnuPlan_ShowPlanHasSec
        '
        Me.mnuPlan_ShowPlanHasSec.Checked = True
        Me.mnuPlan_ShowPlanHasSec.CheckOnClick = True
        Me.mnuPlan_ShowPlanHasSec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuPlan_ShowPlanHasSec.Name = "mnuPlan_ShowPlanHasSec"
        Me.mnuPlan_ShowPlanHasSec.Size = New System.Drawing.Size(258, 22)
        Me.mnuPlan_ShowPlanHasSec.Text = "نمايش کدهاي احکام(مواد و بندها و ...)"
        '
        'mnuPlan_ShowAllPlan
        '
        Me.mnuPlan_ShowAllPlan.CheckOnClick = True
        Me.mnuPlan_ShowAllPlan.Name = "mnuPlan_ShowAllPlan"
        Me.mnuPlan_ShowAllPlan.Size = New System.Drawing.Size(258, 22)
        Me.mnuPlan_ShowAllPlan.Text = "نمايش همه کدها"
        '
        'splStructure
        '
        Me.splStructure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splStructure.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splStructure.Location = New System.Drawing.Point(0, 0)
        Me.splStructure.Name = "splStructure"
        Me.splStructure.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splStructure.Panel1
        '
        Me.splStructure.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splStructure.Panel2
        '
        Me.splStructure.Panel2.Controls.Add(Me.tvPlan)
        Me.splStructure.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splStructure.Panel2Collapsed = True
        Me.splStructure.Size = New System.Drawing.Size(275, 100)
        Me.splStructure.SplitterDistance = 75
        Me.splStructure.TabIndex = 1
        '
        'mnuSec
        '
        Me.mnuSec.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSec_PrimPlan, Me.mnuSec_SecPlan, Me.mnuSec_sep1, Me.mnuSec_PrimPlanAll, Me.mnuSec_SecondPlanAll, Me.mnuSec_sep2, Me.mnuSec_AddPrimPlanOther, Me.mnuSec_AddSecPlanOther, Me.mnuSec_sep3, Me.mnuSec_AddPrimPlanAllOther, Me.mnuSec_AddSecPlanAllOther, Me.mnuSec_sep4, Me.mnuSec_ShowFilter})
        Me.mnuSec.Name = "mnuSec"
        Me.mnuSec.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuSec.Size = New System.Drawing.Size(298, 226)
        '
        'mnuSec_PrimPlan
        '
        Me.mnuSec_PrimPlan.Name = "mnuSec_PrimPlan"
        Me.mnuSec_PrimPlan.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_PrimPlan.Text = "اختصاص پلان فعال بعنوان کد اصلي اين حکم"
        '
        'mnuSec_SecPlan
        '
        Me.mnuSec_SecPlan.Name = "mnuSec_SecPlan"
        Me.mnuSec_SecPlan.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_SecPlan.Text = "اختصاص پلان فعال بعنوان کد فرعي اين حکم"
        '
        'mnuSec_sep1
        '
        Me.mnuSec_sep1.Name = "mnuSec_sep1"
        Me.mnuSec_sep1.Size = New System.Drawing.Size(294, 6)
        '
        'mnuSec_PrimPlanAll
        '
        Me.mnuSec_PrimPlanAll.Name = "mnuSec_PrimPlanAll"
        Me.mnuSec_PrimPlanAll.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_PrimPlanAll.Text = "اختصاص پلان فعال بعنوان کد اصلي کل قانون"
        '
        'mnuSec_SecondPlanAll
        '
        Me.mnuSec_SecondPlanAll.Name = "mnuSec_SecondPlanAll"
        Me.mnuSec_SecondPlanAll.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_SecondPlanAll.Text = "اختصاص پلان فعال بعنوان کد فرعي کل قانون"
        '
        'mnuSec_sep2
        '
        Me.mnuSec_sep2.Name = "mnuSec_sep2"
        Me.mnuSec_sep2.Size = New System.Drawing.Size(294, 6)
        '
        'mnuSec_AddPrimPlanOther
        '
        Me.mnuSec_AddPrimPlanOther.Name = "mnuSec_AddPrimPlanOther"
        Me.mnuSec_AddPrimPlanOther.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_AddPrimPlanOther.Text = "اضافه کردن کد اصلي به اين حکم"
        '
        'mnuSec_AddSecPlanOther
        '
        Me.mnuSec_AddSecPlanOther.Name = "mnuSec_AddSecPlanOther"
        Me.mnuSec_AddSecPlanOther.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_AddSecPlanOther.Text = "اضافه کردن کد فرعـي به اين حکم"
        '
        'mnuSec_sep3
        '
        Me.mnuSec_sep3.Name = "mnuSec_sep3"
        Me.mnuSec_sep3.Size = New System.Drawing.Size(294, 6)
        '
        'mnuSec_AddPrimPlanAllOther
        '
        Me.mnuSec_AddPrimPlanAllOther.Name = "mnuSec_AddPrimPlanAllOther"
        Me.mnuSec_AddPrimPlanAllOther.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_AddPrimPlanAllOther.Text = "اضافه کردن کد اصلي به کل قانون"
        '
        'mnuSec_AddSecPlanAllOther
        '
        Me.mnuSec_AddSecPlanAllOther.Name = "mnuSec_AddSecPlanAllOther"
        Me.mnuSec_AddSecPlanAllOther.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_AddSecPlanAllOther.Text = "اضافه کردن کد فرعي به کل قانون"
        '
        'mnuSec_ShowFilter
        '
        Me.mnuSec_ShowFilter.Checked = True
        Me.mnuSec_ShowFilter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuSec_ShowFilter.Name = "mnuSec_ShowFilter"
        Me.mnuSec_ShowFilter.Size = New System.Drawing.Size(297, 22)
        Me.mnuSec_ShowFilter.Text = "نمايش فيلتر"
        '
        'splContBody
        '
        Me.splContBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.splContBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContBody.Location = New System.Drawing.Point(0, 0)
        Me.splContBody.Name = "splContBody"
        '
        'splContBody.Panel1
        '
        Me.splContBody.Panel1.Controls.Add(Me.splStructure)
        Me.splContBody.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContBody.Panel1Collapsed = True
        '
        'splContBody.Panel2
        '
        Me.splContBody.Panel2.Controls.Add(Me.spltContentView)
        Me.splContBody.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContBody.Size = New System.Drawing.Size(980, 513)
        Me.splContBody.SplitterDistance = 275
        Me.splContBody.TabIndex = 0
        '
        'splContMain
        '
        Me.splContMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.splContMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splContMain.Location = New System.Drawing.Point(0, 0)
        Me.splContMain.Name = "splContMain"
        Me.splContMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splContMain.Panel1
        '
        Me.splContMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.splContMain.Panel1.Controls.Add(Me.grpApprovedInfo)
        Me.splContMain.Panel1.Controls.Add(Me.grpViewDetailOptions)
        Me.splContMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContMain.Panel2
        '
        Me.splContMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.splContMain.Panel2.Controls.Add(Me.splContBody)
        Me.splContMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContMain.Size = New System.Drawing.Size(980, 597)
        Me.splContMain.SplitterDistance = 80
        Me.splContMain.TabIndex = 3
        '
        'grpApprovedInfo
        '
        Me.grpApprovedInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpApprovedInfo.Controls.Add(Me.txtApproved)
        Me.grpApprovedInfo.Location = New System.Drawing.Point(249, 3)
        Me.grpApprovedInfo.Name = "grpApprovedInfo"
        Me.grpApprovedInfo.Size = New System.Drawing.Size(722, 74)
        Me.grpApprovedInfo.TabIndex = 56
        Me.grpApprovedInfo.TabStop = False
        Me.grpApprovedInfo.Text = "اطلاعات مصوبه"
        '
        'txtApproved
        '
        Me.txtApproved.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtApproved.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtApproved.Location = New System.Drawing.Point(6, 14)
        Me.txtApproved.Multiline = True
        Me.txtApproved.Name = "txtApproved"
        Me.txtApproved.Size = New System.Drawing.Size(708, 54)
        Me.txtApproved.TabIndex = 0
        '
        'grpViewDetailOptions
        '
        Me.grpViewDetailOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpViewDetailOptions.Controls.Add(Me.btnViewMatn)
        Me.grpViewDetailOptions.Controls.Add(Me.txtDateView)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoLastContent)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoContentAtDate)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoFirstContent)
        Me.grpViewDetailOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpViewDetailOptions.Location = New System.Drawing.Point(7, 3)
        Me.grpViewDetailOptions.Name = "grpViewDetailOptions"
        Me.grpViewDetailOptions.Size = New System.Drawing.Size(236, 74)
        Me.grpViewDetailOptions.TabIndex = 52
        Me.grpViewDetailOptions.TabStop = False
        Me.grpViewDetailOptions.Text = "جزئيات نمايش"
        '
        'btnViewMatn
        '
        Me.btnViewMatn.Location = New System.Drawing.Point(7, 14)
        Me.btnViewMatn.Name = "btnViewMatn"
        Me.btnViewMatn.Size = New System.Drawing.Size(73, 27)
        Me.btnViewMatn.TabIndex = 9
        Me.btnViewMatn.Text = "نمايش متن"
        Me.btnViewMatn.UseVisualStyleBackColor = True
        '
        'txtDateView
        '
        Me.txtDateView.Location = New System.Drawing.Point(6, 45)
        Me.txtDateView.Name = "txtDateView"
        Me.txtDateView.Size = New System.Drawing.Size(93, 21)
        Me.txtDateView.TabIndex = 8
        '
        'rdoLastContent
        '
        Me.rdoLastContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoLastContent.AutoSize = True
        Me.rdoLastContent.Checked = True
        Me.rdoLastContent.Location = New System.Drawing.Point(85, 20)
        Me.rdoLastContent.Name = "rdoLastContent"
        Me.rdoLastContent.Size = New System.Drawing.Size(72, 17)
        Me.rdoLastContent.TabIndex = 7
        Me.rdoLastContent.TabStop = True
        Me.rdoLastContent.Text = "متن نهائي"
        Me.rdoLastContent.UseVisualStyleBackColor = True
        '
        'rdoContentAtDate
        '
        Me.rdoContentAtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoContentAtDate.AutoSize = True
        Me.rdoContentAtDate.Location = New System.Drawing.Point(98, 45)
        Me.rdoContentAtDate.Name = "rdoContentAtDate"
        Me.rdoContentAtDate.Size = New System.Drawing.Size(132, 17)
        Me.rdoContentAtDate.TabIndex = 6
        Me.rdoContentAtDate.Text = "متن تغییر يافته تا تاريخ :"
        Me.rdoContentAtDate.UseVisualStyleBackColor = True
        '
        'rdoFirstContent
        '
        Me.rdoFirstContent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoFirstContent.AutoSize = True
        Me.rdoFirstContent.Location = New System.Drawing.Point(163, 20)
        Me.rdoFirstContent.Name = "rdoFirstContent"
        Me.rdoFirstContent.Size = New System.Drawing.Size(67, 17)
        Me.rdoFirstContent.TabIndex = 6
        Me.rdoFirstContent.Text = "متن اوليه"
        Me.rdoFirstContent.UseVisualStyleBackColor = True
        '
        'NORVEVIAApprovedViewSimpleUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splContMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "NORVEVIAApprovedViewSimpleUC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(980, 597)
        Me.spltContentView.Panel1.ResumeLayout(False)
        Me.spltContentView.Panel1.PerformLayout()
        Me.spltContentView.Panel2.ResumeLayout(False)
        CType(Me.spltContentView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltContentView.ResumeLayout(False)
        Me.mnuApproved.ResumeLayout(False)
        Me.mnuPlan.ResumeLayout(False)
        Me.splStructure.Panel2.ResumeLayout(False)
        CType(Me.splStructure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splStructure.ResumeLayout(False)
        Me.mnuSec.ResumeLayout(False)
        Me.splContBody.Panel1.ResumeLayout(False)
        Me.splContBody.Panel2.ResumeLayout(False)
        CType(Me.splContBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContBody.ResumeLayout(False)
        Me.splContMain.Panel1.ResumeLayout(False)
        Me.splContMain.Panel2.ResumeLayout(False)
        CType(Me.splContMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContMain.ResumeLayout(False)
        Me.grpApprovedInfo.ResumeLayout(False)
        Me.grpApprovedInfo.PerformLayout()
        Me.grpViewDetailOptions.ResumeLayout(False)
        Me.grpViewDetailOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuSec_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tvPlan As System.Windows.Forms.TreeView
    Friend WithEvents spltContentView As System.Windows.Forms.SplitContainer
    Friend WithEvents txtMatnHighlight As System.Windows.Forms.TextBox
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuApproved As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuApproved_LawSameList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_EditLawBaseInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_LawValidationSarih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApproved_LawValidationZemni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowUserCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlan As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPlan_ShowPlanHasSec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlan_ShowAllPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splStructure As System.Windows.Forms.SplitContainer
    Friend WithEvents mnuSec As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSec_PrimPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_SecPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_PrimPlanAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_SecondPlanAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_AddPrimPlanOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_AddSecPlanOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSec_AddPrimPlanAllOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_AddSecPlanAllOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSec_ShowFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splContBody As System.Windows.Forms.SplitContainer
    Friend WithEvents splContMain As System.Windows.Forms.SplitContainer
    Friend WithEvents grpApprovedInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtApproved As System.Windows.Forms.TextBox
    Friend WithEvents grpViewDetailOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtDateView As SyveLia.SDateTextBox
    Friend WithEvents rdoLastContent As System.Windows.Forms.RadioButton
    Friend WithEvents rdoContentAtDate As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFirstContent As System.Windows.Forms.RadioButton
    Friend WithEvents btnViewMatn As System.Windows.Forms.Button
End Class
