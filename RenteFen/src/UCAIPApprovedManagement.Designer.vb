Partial Class UCAIPApprovedManagement
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmbLetter = New System.Windows.Forms.ComboBox()
        Me.lblLetters = New System.Windows.Forms.Label()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnDecrease = New System.Windows.Forms.Button()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnGotoNext = New System.Windows.Forms.Button()
        Me.btnGotoPrev = New System.Windows.Forms.Button()
        Me.chkIsSystemCondidatedApproved = New System.Windows.Forms.CheckBox()
        Me.chkIsShowActivrPlanApproved = New System.Windows.Forms.CheckBox()
        Me.chkIsCongress = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.chkIsNotLetter = New System.Windows.Forms.CheckBox()
        Me.chkIsNotUser = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsDeletedShow = New System.Windows.Forms.CheckBox()
        Me.chkSearchInPlans = New System.Windows.Forms.CheckBox()
        Me.btnGotoLast = New System.Windows.Forms.Button()
        Me.btnGoToLawWithSNO = New System.Windows.Forms.Button()
        Me.btnGotoFirst = New System.Windows.Forms.Button()
        Me.grpViewDetailOptions = New System.Windows.Forms.GroupBox()
        Me.chkIsPlanSec = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanPrimary = New System.Windows.Forms.CheckBox()
        Me.chkPlanShowOnlyUserNot = New System.Windows.Forms.CheckBox()
        Me.btnPlanPrimary = New System.Windows.Forms.Button()
        Me.btnPlanSecondary = New System.Windows.Forms.Button()
        Me.btnEditSec = New System.Windows.Forms.Button()
        Me.btnAddNote = New System.Windows.Forms.Button()
        Me.chkPlanShowOnlyUser = New System.Windows.Forms.CheckBox()
        Me.chkPlanNotLetterShowOnly = New System.Windows.Forms.CheckBox()
        Me.chkPlanLetterShowOnly = New System.Windows.Forms.CheckBox()
        Me.btnIncrease = New System.Windows.Forms.Button()
        Me.chkPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.rdoLastContent = New System.Windows.Forms.RadioButton()
        Me.rdoFirstContent = New System.Windows.Forms.RadioButton()
        Me.chkIsPlanTv = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh = New System.Windows.Forms.CheckBox()
        Me.chkIsTopicNahad = New System.Windows.Forms.CheckBox()
        Me.chkIsMatnShow = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.chkIsSecSystemCondid = New System.Windows.Forms.CheckBox()
        Me.chkNotPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.txtLawNoT = New System.Windows.Forms.TextBox()
        Me.txtLawNoF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDateF = New System.Windows.Forms.TextBox()
        Me.txtDateTo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSearchInNotPlans = New System.Windows.Forms.CheckBox()
        Me.splContMain = New System.Windows.Forms.SplitContainer()
        Me.grpApprovedInfo = New System.Windows.Forms.GroupBox()
        Me.mnuApproved = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuApproved_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ApprovedCodification = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApproved_LawRelationCandidateList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_LawSameList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_EditLawBaseInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowUserCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApproved_ApprovedHeaderEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ApprovedInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_ApprovedSectionText = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtApprovedBaseInfo = New System.Windows.Forms.TextBox()
        Me.txtApproved = New System.Windows.Forms.TextBox()
        Me.txtRecCount = New System.Windows.Forms.TextBox()
        Me.txtRecNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.splContBody = New System.Windows.Forms.SplitContainer()
        Me.splStructure = New System.Windows.Forms.SplitContainer()
        Me.tv1 = New System.Windows.Forms.TreeView()
        Me.tvPlan = New System.Windows.Forms.TreeView()
        Me.mnuPlan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPlan_ShowPlanHasSec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlan_ShowAllPlan = New System.Windows.Forms.ToolStripMenuItem()
        Me.spltContentView = New System.Windows.Forms.SplitContainer()
        Me.txtMatnHighlight = New System.Windows.Forms.TextBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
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
        Me.mnuSec_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuApproved_LawValidationSarih = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuApproved_LawAllNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpViewDetailOptions.SuspendLayout()
        CType(Me.splContMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContMain.Panel1.SuspendLayout()
        Me.splContMain.Panel2.SuspendLayout()
        Me.splContMain.SuspendLayout()
        Me.grpApprovedInfo.SuspendLayout()
        Me.mnuApproved.SuspendLayout()
        CType(Me.splContBody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContBody.Panel1.SuspendLayout()
        Me.splContBody.Panel2.SuspendLayout()
        Me.splContBody.SuspendLayout()
        CType(Me.splStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splStructure.Panel1.SuspendLayout()
        Me.splStructure.Panel2.SuspendLayout()
        Me.splStructure.SuspendLayout()
        Me.mnuPlan.SuspendLayout()
        CType(Me.spltContentView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltContentView.Panel1.SuspendLayout()
        Me.spltContentView.Panel2.SuspendLayout()
        Me.spltContentView.SuspendLayout()
        Me.mnuSec.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbLetter
        '
        Me.cmbLetter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.cmbLetter.ForeColor = System.Drawing.Color.Yellow
        Me.cmbLetter.FormattingEnabled = True
        Me.cmbLetter.Location = New System.Drawing.Point(315, 83)
        Me.cmbLetter.Name = "cmbLetter"
        Me.cmbLetter.Size = New System.Drawing.Size(510, 21)
        Me.cmbLetter.TabIndex = 59
        '
        'lblLetters
        '
        Me.lblLetters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLetters.AutoSize = True
        Me.lblLetters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblLetters.Location = New System.Drawing.Point(824, 86)
        Me.lblLetters.Name = "lblLetters"
        Me.lblLetters.Size = New System.Drawing.Size(29, 13)
        Me.lblLetters.TabIndex = 58
        Me.lblLetters.Text = "نامه:"
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.cmbUser.ForeColor = System.Drawing.Color.Yellow
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(437, 58)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(388, 21)
        Me.cmbUser.TabIndex = 59
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.Location = New System.Drawing.Point(824, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "کاربر:"
        '
        'btnDecrease
        '
        Me.btnDecrease.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDecrease.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDecrease.Location = New System.Drawing.Point(12, 185)
        Me.btnDecrease.Name = "btnDecrease"
        Me.btnDecrease.Size = New System.Drawing.Size(27, 20)
        Me.btnDecrease.TabIndex = 57
        Me.btnDecrease.Text = "-"
        Me.btnDecrease.UseVisualStyleBackColor = False
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(375, 5)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(480, 21)
        Me.cmbPlan.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.Location = New System.Drawing.Point(854, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "پلان(کد موضوعي) فعال"
        '
        'btnGotoNext
        '
        Me.btnGotoNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGotoNext.Location = New System.Drawing.Point(52, 38)
        Me.btnGotoNext.Name = "btnGotoNext"
        Me.btnGotoNext.Size = New System.Drawing.Size(50, 25)
        Me.btnGotoNext.TabIndex = 14
        Me.btnGotoNext.Text = "بعدي"
        Me.btnGotoNext.UseVisualStyleBackColor = False
        '
        'btnGotoPrev
        '
        Me.btnGotoPrev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGotoPrev.Location = New System.Drawing.Point(102, 38)
        Me.btnGotoPrev.Name = "btnGotoPrev"
        Me.btnGotoPrev.Size = New System.Drawing.Size(50, 25)
        Me.btnGotoPrev.TabIndex = 13
        Me.btnGotoPrev.Text = "قبلي"
        Me.btnGotoPrev.UseVisualStyleBackColor = False
        '
        'chkIsSystemCondidatedApproved
        '
        Me.chkIsSystemCondidatedApproved.AutoSize = True
        Me.chkIsSystemCondidatedApproved.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSystemCondidatedApproved.Location = New System.Drawing.Point(263, 21)
        Me.chkIsSystemCondidatedApproved.Name = "chkIsSystemCondidatedApproved"
        Me.chkIsSystemCondidatedApproved.Size = New System.Drawing.Size(111, 17)
        Me.chkIsSystemCondidatedApproved.TabIndex = 3
        Me.chkIsSystemCondidatedApproved.Text = "مصوبات پيشنهادي"
        Me.chkIsSystemCondidatedApproved.UseVisualStyleBackColor = True
        '
        'chkIsShowActivrPlanApproved
        '
        Me.chkIsShowActivrPlanApproved.AutoSize = True
        Me.chkIsShowActivrPlanApproved.Checked = True
        Me.chkIsShowActivrPlanApproved.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShowActivrPlanApproved.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowActivrPlanApproved.Location = New System.Drawing.Point(235, 7)
        Me.chkIsShowActivrPlanApproved.Name = "chkIsShowActivrPlanApproved"
        Me.chkIsShowActivrPlanApproved.Size = New System.Drawing.Size(139, 17)
        Me.chkIsShowActivrPlanApproved.TabIndex = 3
        Me.chkIsShowActivrPlanApproved.Text = "نمايش مصوبات پلان فعال"
        Me.chkIsShowActivrPlanApproved.UseVisualStyleBackColor = True
        '
        'chkIsCongress
        '
        Me.chkIsCongress.AutoSize = True
        Me.chkIsCongress.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCongress.Location = New System.Drawing.Point(212, 39)
        Me.chkIsCongress.Name = "chkIsCongress"
        Me.chkIsCongress.Size = New System.Drawing.Size(61, 15)
        Me.chkIsCongress.TabIndex = 3
        Me.chkIsCongress.Text = "طرح/لايحه"
        Me.chkIsCongress.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsRegulation.Location = New System.Drawing.Point(275, 39)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(50, 15)
        Me.chkIsRegulation.TabIndex = 3
        Me.chkIsRegulation.Text = "مقررات"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'chkIsNotLetter
        '
        Me.chkIsNotLetter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNotLetter.AutoSize = True
        Me.chkIsNotLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIsNotLetter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNotLetter.Location = New System.Drawing.Point(855, 84)
        Me.chkIsNotLetter.Name = "chkIsNotLetter"
        Me.chkIsNotLetter.Size = New System.Drawing.Size(123, 17)
        Me.chkIsNotLetter.TabIndex = 3
        Me.chkIsNotLetter.Text = "بغير از قوانين اين نامه"
        Me.chkIsNotLetter.UseVisualStyleBackColor = False
        '
        'chkIsNotUser
        '
        Me.chkIsNotUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNotUser.AutoSize = True
        Me.chkIsNotUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIsNotUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNotUser.Location = New System.Drawing.Point(855, 60)
        Me.chkIsNotUser.Name = "chkIsNotUser"
        Me.chkIsNotUser.Size = New System.Drawing.Size(123, 17)
        Me.chkIsNotUser.TabIndex = 3
        Me.chkIsNotUser.Text = "بغير از احکام اين کاربر"
        Me.chkIsNotUser.UseVisualStyleBackColor = False
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLaw.Location = New System.Drawing.Point(327, 39)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(47, 15)
        Me.chkIsLaw.TabIndex = 3
        Me.chkIsLaw.Text = "قوانين"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsDeletedShow
        '
        Me.chkIsDeletedShow.AutoSize = True
        Me.chkIsDeletedShow.Checked = True
        Me.chkIsDeletedShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsDeletedShow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDeletedShow.Location = New System.Drawing.Point(310, 61)
        Me.chkIsDeletedShow.Name = "chkIsDeletedShow"
        Me.chkIsDeletedShow.Size = New System.Drawing.Size(121, 17)
        Me.chkIsDeletedShow.TabIndex = 3
        Me.chkIsDeletedShow.Text = "نمايش حذف شده ها"
        Me.chkIsDeletedShow.UseVisualStyleBackColor = True
        '
        'chkSearchInPlans
        '
        Me.chkSearchInPlans.AutoSize = True
        Me.chkSearchInPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInPlans.Location = New System.Drawing.Point(60, 22)
        Me.chkSearchInPlans.Name = "chkSearchInPlans"
        Me.chkSearchInPlans.Size = New System.Drawing.Size(143, 17)
        Me.chkSearchInPlans.TabIndex = 3
        Me.chkSearchInPlans.Text = "نمايش مصوبات داراي پلان"
        Me.chkSearchInPlans.UseVisualStyleBackColor = True
        '
        'btnGotoLast
        '
        Me.btnGotoLast.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGotoLast.Location = New System.Drawing.Point(2, 38)
        Me.btnGotoLast.Name = "btnGotoLast"
        Me.btnGotoLast.Size = New System.Drawing.Size(50, 25)
        Me.btnGotoLast.TabIndex = 15
        Me.btnGotoLast.Text = "آخرين"
        Me.btnGotoLast.UseVisualStyleBackColor = False
        '
        'btnGoToLawWithSNO
        '
        Me.btnGoToLawWithSNO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGoToLawWithSNO.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGoToLawWithSNO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnGoToLawWithSNO.Location = New System.Drawing.Point(391, 29)
        Me.btnGoToLawWithSNO.Name = "btnGoToLawWithSNO"
        Me.btnGoToLawWithSNO.Size = New System.Drawing.Size(72, 25)
        Me.btnGoToLawWithSNO.TabIndex = 12
        Me.btnGoToLawWithSNO.Text = "برو به مصوبه"
        Me.btnGoToLawWithSNO.UseVisualStyleBackColor = False
        '
        'btnGotoFirst
        '
        Me.btnGotoFirst.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGotoFirst.Location = New System.Drawing.Point(152, 38)
        Me.btnGotoFirst.Name = "btnGotoFirst"
        Me.btnGotoFirst.Size = New System.Drawing.Size(50, 25)
        Me.btnGotoFirst.TabIndex = 12
        Me.btnGotoFirst.Text = "اولين"
        Me.btnGotoFirst.UseVisualStyleBackColor = False
        '
        'grpViewDetailOptions
        '
        Me.grpViewDetailOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanSec)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanPrimary)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanShowOnlyUserNot)
        Me.grpViewDetailOptions.Controls.Add(Me.btnPlanPrimary)
        Me.grpViewDetailOptions.Controls.Add(Me.btnPlanSecondary)
        Me.grpViewDetailOptions.Controls.Add(Me.btnEditSec)
        Me.grpViewDetailOptions.Controls.Add(Me.btnAddNote)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanShowOnlyUser)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanNotLetterShowOnly)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanLetterShowOnly)
        Me.grpViewDetailOptions.Controls.Add(Me.btnIncrease)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanShowOnly)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoLastContent)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoFirstContent)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanTv)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsNasekh)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsTopicNahad)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsMatnShow)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsNote)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsSecSystemCondid)
        Me.grpViewDetailOptions.Controls.Add(Me.chkNotPlanShowOnly)
        Me.grpViewDetailOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpViewDetailOptions.Location = New System.Drawing.Point(7, 60)
        Me.grpViewDetailOptions.Name = "grpViewDetailOptions"
        Me.grpViewDetailOptions.Size = New System.Drawing.Size(299, 146)
        Me.grpViewDetailOptions.TabIndex = 52
        Me.grpViewDetailOptions.TabStop = False
        Me.grpViewDetailOptions.Text = "جزئيات نمايش"
        '
        'chkIsPlanSec
        '
        Me.chkIsPlanSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanSec.AutoSize = True
        Me.chkIsPlanSec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanSec.Location = New System.Drawing.Point(222, 43)
        Me.chkIsPlanSec.Name = "chkIsPlanSec"
        Me.chkIsPlanSec.Size = New System.Drawing.Size(68, 17)
        Me.chkIsPlanSec.TabIndex = 2
        Me.chkIsPlanSec.Text = "کد فرعي"
        Me.chkIsPlanSec.UseVisualStyleBackColor = True
        '
        'chkIsPlanPrimary
        '
        Me.chkIsPlanPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanPrimary.AutoSize = True
        Me.chkIsPlanPrimary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanPrimary.Location = New System.Drawing.Point(223, 29)
        Me.chkIsPlanPrimary.Name = "chkIsPlanPrimary"
        Me.chkIsPlanPrimary.Size = New System.Drawing.Size(67, 17)
        Me.chkIsPlanPrimary.TabIndex = 1
        Me.chkIsPlanPrimary.Text = "کد اصلي"
        Me.chkIsPlanPrimary.UseVisualStyleBackColor = True
        '
        'chkPlanShowOnlyUserNot
        '
        Me.chkPlanShowOnlyUserNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanShowOnlyUserNot.AutoSize = True
        Me.chkPlanShowOnlyUserNot.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.chkPlanShowOnlyUserNot.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanShowOnlyUserNot.ForeColor = System.Drawing.Color.Red
        Me.chkPlanShowOnlyUserNot.Location = New System.Drawing.Point(4, 80)
        Me.chkPlanShowOnlyUserNot.Name = "chkPlanShowOnlyUserNot"
        Me.chkPlanShowOnlyUserNot.Size = New System.Drawing.Size(163, 17)
        Me.chkPlanShowOnlyUserNot.TabIndex = 8
        Me.chkPlanShowOnlyUserNot.Text = "احکام داراي کد غير از اين کاربر"
        Me.chkPlanShowOnlyUserNot.UseVisualStyleBackColor = False
        Me.chkPlanShowOnlyUserNot.Visible = False
        '
        'btnPlanPrimary
        '
        Me.btnPlanPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlanPrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanPrimary.Location = New System.Drawing.Point(240, 120)
        Me.btnPlanPrimary.Name = "btnPlanPrimary"
        Me.btnPlanPrimary.Size = New System.Drawing.Size(56, 24)
        Me.btnPlanPrimary.TabIndex = 10
        Me.btnPlanPrimary.Text = "کد اصلي"
        Me.btnPlanPrimary.UseVisualStyleBackColor = False
        '
        'btnPlanSecondary
        '
        Me.btnPlanSecondary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlanSecondary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanSecondary.Location = New System.Drawing.Point(183, 120)
        Me.btnPlanSecondary.Name = "btnPlanSecondary"
        Me.btnPlanSecondary.Size = New System.Drawing.Size(57, 24)
        Me.btnPlanSecondary.TabIndex = 11
        Me.btnPlanSecondary.Text = "کد فرعي"
        Me.btnPlanSecondary.UseVisualStyleBackColor = False
        '
        'btnEditSec
        '
        Me.btnEditSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEditSec.Location = New System.Drawing.Point(63, 120)
        Me.btnEditSec.Name = "btnEditSec"
        Me.btnEditSec.Size = New System.Drawing.Size(64, 24)
        Me.btnEditSec.TabIndex = 13
        Me.btnEditSec.Text = "ويرايش بند"
        Me.btnEditSec.UseVisualStyleBackColor = False
        '
        'btnAddNote
        '
        Me.btnAddNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddNote.Location = New System.Drawing.Point(127, 120)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(56, 24)
        Me.btnAddNote.TabIndex = 12
        Me.btnAddNote.Text = "يادداشت"
        Me.btnAddNote.UseVisualStyleBackColor = False
        '
        'chkPlanShowOnlyUser
        '
        Me.chkPlanShowOnlyUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanShowOnlyUser.AutoSize = True
        Me.chkPlanShowOnlyUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.chkPlanShowOnlyUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanShowOnlyUser.ForeColor = System.Drawing.Color.Red
        Me.chkPlanShowOnlyUser.Location = New System.Drawing.Point(3, 62)
        Me.chkPlanShowOnlyUser.Name = "chkPlanShowOnlyUser"
        Me.chkPlanShowOnlyUser.Size = New System.Drawing.Size(164, 17)
        Me.chkPlanShowOnlyUser.TabIndex = 8
        Me.chkPlanShowOnlyUser.Text = "احکام داراي کد اين کاربر          "
        Me.chkPlanShowOnlyUser.UseVisualStyleBackColor = False
        Me.chkPlanShowOnlyUser.Visible = False
        '
        'chkPlanNotLetterShowOnly
        '
        Me.chkPlanNotLetterShowOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanNotLetterShowOnly.AutoSize = True
        Me.chkPlanNotLetterShowOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.chkPlanNotLetterShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanNotLetterShowOnly.ForeColor = System.Drawing.Color.Red
        Me.chkPlanNotLetterShowOnly.Location = New System.Drawing.Point(182, 99)
        Me.chkPlanNotLetterShowOnly.Name = "chkPlanNotLetterShowOnly"
        Me.chkPlanNotLetterShowOnly.Size = New System.Drawing.Size(108, 17)
        Me.chkPlanNotLetterShowOnly.TabIndex = 8
        Me.chkPlanNotLetterShowOnly.Text = "احکام نامرتبط نامه"
        Me.chkPlanNotLetterShowOnly.UseVisualStyleBackColor = False
        Me.chkPlanNotLetterShowOnly.Visible = False
        '
        'chkPlanLetterShowOnly
        '
        Me.chkPlanLetterShowOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanLetterShowOnly.AutoSize = True
        Me.chkPlanLetterShowOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.chkPlanLetterShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanLetterShowOnly.ForeColor = System.Drawing.Color.Red
        Me.chkPlanLetterShowOnly.Location = New System.Drawing.Point(182, 81)
        Me.chkPlanLetterShowOnly.Name = "chkPlanLetterShowOnly"
        Me.chkPlanLetterShowOnly.Size = New System.Drawing.Size(108, 17)
        Me.chkPlanLetterShowOnly.TabIndex = 8
        Me.chkPlanLetterShowOnly.Text = "احکام مرتبط نامه  "
        Me.chkPlanLetterShowOnly.UseVisualStyleBackColor = False
        Me.chkPlanLetterShowOnly.Visible = False
        '
        'btnIncrease
        '
        Me.btnIncrease.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnIncrease.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnIncrease.Location = New System.Drawing.Point(38, 125)
        Me.btnIncrease.Name = "btnIncrease"
        Me.btnIncrease.Size = New System.Drawing.Size(27, 20)
        Me.btnIncrease.TabIndex = 57
        Me.btnIncrease.Text = "+"
        Me.btnIncrease.UseVisualStyleBackColor = False
        '
        'chkPlanShowOnly
        '
        Me.chkPlanShowOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanShowOnly.AutoSize = True
        Me.chkPlanShowOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.chkPlanShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanShowOnly.ForeColor = System.Drawing.Color.Red
        Me.chkPlanShowOnly.Location = New System.Drawing.Point(181, 63)
        Me.chkPlanShowOnly.Name = "chkPlanShowOnly"
        Me.chkPlanShowOnly.Size = New System.Drawing.Size(109, 17)
        Me.chkPlanShowOnly.TabIndex = 8
        Me.chkPlanShowOnly.Text = "احکام داراي کد     "
        Me.chkPlanShowOnly.UseVisualStyleBackColor = False
        '
        'rdoLastContent
        '
        Me.rdoLastContent.AutoSize = True
        Me.rdoLastContent.Location = New System.Drawing.Point(11, 43)
        Me.rdoLastContent.Name = "rdoLastContent"
        Me.rdoLastContent.Size = New System.Drawing.Size(72, 17)
        Me.rdoLastContent.TabIndex = 7
        Me.rdoLastContent.Text = "متن نهائي"
        Me.rdoLastContent.UseVisualStyleBackColor = True
        Me.rdoLastContent.Visible = False
        '
        'rdoFirstContent
        '
        Me.rdoFirstContent.AutoSize = True
        Me.rdoFirstContent.Checked = True
        Me.rdoFirstContent.Location = New System.Drawing.Point(16, 28)
        Me.rdoFirstContent.Name = "rdoFirstContent"
        Me.rdoFirstContent.Size = New System.Drawing.Size(67, 17)
        Me.rdoFirstContent.TabIndex = 6
        Me.rdoFirstContent.TabStop = True
        Me.rdoFirstContent.Text = "متن اوليه"
        Me.rdoFirstContent.UseVisualStyleBackColor = True
        Me.rdoFirstContent.Visible = False
        '
        'chkIsPlanTv
        '
        Me.chkIsPlanTv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanTv.AutoSize = True
        Me.chkIsPlanTv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkIsPlanTv.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanTv.Location = New System.Drawing.Point(140, 44)
        Me.chkIsPlanTv.Name = "chkIsPlanTv"
        Me.chkIsPlanTv.Size = New System.Drawing.Size(77, 17)
        Me.chkIsPlanTv.TabIndex = 5
        Me.chkIsPlanTv.Text = "درخت کدها"
        Me.chkIsPlanTv.UseVisualStyleBackColor = False
        Me.chkIsPlanTv.Visible = False
        '
        'chkIsNasekh
        '
        Me.chkIsNasekh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNasekh.AutoSize = True
        Me.chkIsNasekh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNasekh.Location = New System.Drawing.Point(96, 29)
        Me.chkIsNasekh.Name = "chkIsNasekh"
        Me.chkIsNasekh.Size = New System.Drawing.Size(121, 17)
        Me.chkIsNasekh.TabIndex = 4
        Me.chkIsNasekh.Text = "اطلاعات مصوبه موخر"
        Me.chkIsNasekh.UseVisualStyleBackColor = True
        '
        'chkIsTopicNahad
        '
        Me.chkIsTopicNahad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTopicNahad.AutoSize = True
        Me.chkIsTopicNahad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsTopicNahad.Location = New System.Drawing.Point(88, 15)
        Me.chkIsTopicNahad.Name = "chkIsTopicNahad"
        Me.chkIsTopicNahad.Size = New System.Drawing.Size(129, 17)
        Me.chkIsTopicNahad.TabIndex = 3
        Me.chkIsTopicNahad.Text = "کدهاي موضوعي منابع"
        Me.chkIsTopicNahad.UseVisualStyleBackColor = True
        '
        'chkIsMatnShow
        '
        Me.chkIsMatnShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsMatnShow.AutoSize = True
        Me.chkIsMatnShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkIsMatnShow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsMatnShow.Location = New System.Drawing.Point(6, 12)
        Me.chkIsMatnShow.Name = "chkIsMatnShow"
        Me.chkIsMatnShow.Size = New System.Drawing.Size(77, 17)
        Me.chkIsMatnShow.TabIndex = 0
        Me.chkIsMatnShow.Text = "نمايش متن"
        Me.chkIsMatnShow.UseVisualStyleBackColor = False
        '
        'chkIsNote
        '
        Me.chkIsNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsNote.AutoSize = True
        Me.chkIsNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsNote.Location = New System.Drawing.Point(224, 15)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(66, 17)
        Me.chkIsNote.TabIndex = 0
        Me.chkIsNote.Text = "يادداشت"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'chkIsSecSystemCondid
        '
        Me.chkIsSecSystemCondid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecSystemCondid.AutoSize = True
        Me.chkIsSecSystemCondid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecSystemCondid.Location = New System.Drawing.Point(2, 106)
        Me.chkIsSecSystemCondid.Name = "chkIsSecSystemCondid"
        Me.chkIsSecSystemCondid.Size = New System.Drawing.Size(137, 17)
        Me.chkIsSecSystemCondid.TabIndex = 9
        Me.chkIsSecSystemCondid.Text = "احکام پيشنهادي سامانه"
        Me.chkIsSecSystemCondid.UseVisualStyleBackColor = True
        '
        'chkNotPlanShowOnly
        '
        Me.chkNotPlanShowOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNotPlanShowOnly.AutoSize = True
        Me.chkNotPlanShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkNotPlanShowOnly.Location = New System.Drawing.Point(51, 92)
        Me.chkNotPlanShowOnly.Name = "chkNotPlanShowOnly"
        Me.chkNotPlanShowOnly.Size = New System.Drawing.Size(88, 17)
        Me.chkNotPlanShowOnly.TabIndex = 9
        Me.chkNotPlanShowOnly.Text = "احکام فاقد کد"
        Me.chkNotPlanShowOnly.UseVisualStyleBackColor = True
        '
        'txtLawNoT
        '
        Me.txtLawNoT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLawNoT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLawNoT.Location = New System.Drawing.Point(463, 31)
        Me.txtLawNoT.Name = "txtLawNoT"
        Me.txtLawNoT.Size = New System.Drawing.Size(81, 21)
        Me.txtLawNoT.TabIndex = 11
        '
        'txtLawNoF
        '
        Me.txtLawNoF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLawNoF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtLawNoF.Location = New System.Drawing.Point(553, 31)
        Me.txtLawNoF.Name = "txtLawNoF"
        Me.txtLawNoF.Size = New System.Drawing.Size(81, 21)
        Me.txtLawNoF.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(854, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "تاريخ تصويب از"
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(789, 31)
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.Size = New System.Drawing.Size(64, 21)
        Me.txtDateF.TabIndex = 5
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(715, 31)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(64, 21)
        Me.txtDateTo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label4.Location = New System.Drawing.Point(542, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "تا"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.Location = New System.Drawing.Point(778, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "تا"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(634, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "شماره مصوبه از"
        '
        'chkSearchInNotPlans
        '
        Me.chkSearchInNotPlans.AutoSize = True
        Me.chkSearchInNotPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInNotPlans.Location = New System.Drawing.Point(9, 7)
        Me.chkSearchInNotPlans.Name = "chkSearchInNotPlans"
        Me.chkSearchInNotPlans.Size = New System.Drawing.Size(194, 17)
        Me.chkSearchInNotPlans.TabIndex = 2
        Me.chkSearchInNotPlans.Text = "نمايش مصوبات داراي احکام فاقد پلان"
        Me.chkSearchInNotPlans.UseVisualStyleBackColor = True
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
        Me.splContMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.splContMain.Panel1.Controls.Add(Me.cmbLetter)
        Me.splContMain.Panel1.Controls.Add(Me.lblLetters)
        Me.splContMain.Panel1.Controls.Add(Me.cmbUser)
        Me.splContMain.Panel1.Controls.Add(Me.Label7)
        Me.splContMain.Panel1.Controls.Add(Me.btnDecrease)
        Me.splContMain.Panel1.Controls.Add(Me.cmbPlan)
        Me.splContMain.Panel1.Controls.Add(Me.Label5)
        Me.splContMain.Panel1.Controls.Add(Me.btnGotoNext)
        Me.splContMain.Panel1.Controls.Add(Me.btnGotoPrev)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsSystemCondidatedApproved)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsShowActivrPlanApproved)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsCongress)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsRegulation)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsNotLetter)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsNotUser)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsLaw)
        Me.splContMain.Panel1.Controls.Add(Me.chkIsDeletedShow)
        Me.splContMain.Panel1.Controls.Add(Me.chkSearchInPlans)
        Me.splContMain.Panel1.Controls.Add(Me.btnGotoLast)
        Me.splContMain.Panel1.Controls.Add(Me.btnGoToLawWithSNO)
        Me.splContMain.Panel1.Controls.Add(Me.btnGotoFirst)
        Me.splContMain.Panel1.Controls.Add(Me.grpViewDetailOptions)
        Me.splContMain.Panel1.Controls.Add(Me.txtLawNoT)
        Me.splContMain.Panel1.Controls.Add(Me.txtLawNoF)
        Me.splContMain.Panel1.Controls.Add(Me.Label2)
        Me.splContMain.Panel1.Controls.Add(Me.txtDateF)
        Me.splContMain.Panel1.Controls.Add(Me.txtDateTo)
        Me.splContMain.Panel1.Controls.Add(Me.Label4)
        Me.splContMain.Panel1.Controls.Add(Me.Label3)
        Me.splContMain.Panel1.Controls.Add(Me.Label1)
        Me.splContMain.Panel1.Controls.Add(Me.chkSearchInNotPlans)
        Me.splContMain.Panel1.Controls.Add(Me.grpApprovedInfo)
        Me.splContMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContMain.Panel2
        '
        Me.splContMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.splContMain.Panel2.Controls.Add(Me.splContBody)
        Me.splContMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContMain.Size = New System.Drawing.Size(982, 568)
        Me.splContMain.SplitterDistance = 208
        Me.splContMain.TabIndex = 3
        '
        'grpApprovedInfo
        '
        Me.grpApprovedInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpApprovedInfo.ContextMenuStrip = Me.mnuApproved
        Me.grpApprovedInfo.Controls.Add(Me.txtApprovedBaseInfo)
        Me.grpApprovedInfo.Controls.Add(Me.txtApproved)
        Me.grpApprovedInfo.Controls.Add(Me.txtRecCount)
        Me.grpApprovedInfo.Controls.Add(Me.txtRecNo)
        Me.grpApprovedInfo.Controls.Add(Me.Label6)
        Me.grpApprovedInfo.Location = New System.Drawing.Point(312, 108)
        Me.grpApprovedInfo.Name = "grpApprovedInfo"
        Me.grpApprovedInfo.Size = New System.Drawing.Size(661, 97)
        Me.grpApprovedInfo.TabIndex = 56
        Me.grpApprovedInfo.TabStop = False
        Me.grpApprovedInfo.Text = "اطلاعات مصوبه"
        '
        'mnuApproved
        '
        Me.mnuApproved.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApproved_ApprovedRelationList, Me.mnuApproved_ApprovedRelationListEffective, Me.mnuApproved_ApprovedCodification, Me.mnuApproved_sep1, Me.mnuApproved_LawRelationCandidateList, Me.mnuApproved_LawSameList, Me.mnuApproved_EditLawBaseInfo, Me.ShowUserCaptureToolStripMenuItem, Me.mnuApproved_sep2, Me.mnuApproved_ApprovedHeaderEdit, Me.mnuApproved_ApprovedInsert, Me.mnuApproved_ApprovedSectionText})
        Me.mnuApproved.Name = "mnuApproved"
        Me.mnuApproved.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuApproved.Size = New System.Drawing.Size(338, 236)
        '
        'mnuApproved_ApprovedRelationList
        '
        Me.mnuApproved_ApprovedRelationList.Name = "mnuApproved_ApprovedRelationList"
        Me.mnuApproved_ApprovedRelationList.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
        '
        'mnuApproved_ApprovedRelationListEffective
        '
        Me.mnuApproved_ApprovedRelationListEffective.Name = "mnuApproved_ApprovedRelationListEffective"
        Me.mnuApproved_ApprovedRelationListEffective.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'mnuApproved_ApprovedCodification
        '
        Me.mnuApproved_ApprovedCodification.Name = "mnuApproved_ApprovedCodification"
        Me.mnuApproved_ApprovedCodification.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedCodification.Text = "تائيد کديفيکاسيون"
        '
        'mnuApproved_sep1
        '
        Me.mnuApproved_sep1.Name = "mnuApproved_sep1"
        Me.mnuApproved_sep1.Size = New System.Drawing.Size(334, 6)
        '
        'mnuApproved_LawRelationCandidateList
        '
        Me.mnuApproved_LawRelationCandidateList.Name = "mnuApproved_LawRelationCandidateList"
        Me.mnuApproved_LawRelationCandidateList.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_LawRelationCandidateList.Text = "مصوبات مرتبط پيشنهادي"
        '
        'mnuApproved_LawSameList
        '
        Me.mnuApproved_LawSameList.Name = "mnuApproved_LawSameList"
        Me.mnuApproved_LawSameList.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_LawSameList.Text = "ليست متشابه (ها)"
        '
        'mnuApproved_EditLawBaseInfo
        '
        Me.mnuApproved_EditLawBaseInfo.Name = "mnuApproved_EditLawBaseInfo"
        Me.mnuApproved_EditLawBaseInfo.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_EditLawBaseInfo.Text = "پيشنهاد تغيير شناسنامه"
        '
        'ShowUserCaptureToolStripMenuItem
        '
        Me.ShowUserCaptureToolStripMenuItem.Name = "ShowUserCaptureToolStripMenuItem"
        Me.ShowUserCaptureToolStripMenuItem.Size = New System.Drawing.Size(337, 22)
        Me.ShowUserCaptureToolStripMenuItem.Text = "showUser Capture"
        '
        'mnuApproved_sep2
        '
        Me.mnuApproved_sep2.Name = "mnuApproved_sep2"
        Me.mnuApproved_sep2.Size = New System.Drawing.Size(334, 6)
        '
        'mnuApproved_ApprovedHeaderEdit
        '
        Me.mnuApproved_ApprovedHeaderEdit.Name = "mnuApproved_ApprovedHeaderEdit"
        Me.mnuApproved_ApprovedHeaderEdit.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedHeaderEdit.Text = "اصلاح شناسنامه"
        '
        'mnuApproved_ApprovedInsert
        '
        Me.mnuApproved_ApprovedInsert.Name = "mnuApproved_ApprovedInsert"
        Me.mnuApproved_ApprovedInsert.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedInsert.Text = "درج مصوبه جديد"
        '
        'mnuApproved_ApprovedSectionText
        '
        Me.mnuApproved_ApprovedSectionText.Name = "mnuApproved_ApprovedSectionText"
        Me.mnuApproved_ApprovedSectionText.Size = New System.Drawing.Size(337, 22)
        Me.mnuApproved_ApprovedSectionText.Text = "درج و اصلاح متن"
        '
        'txtApprovedBaseInfo
        '
        Me.txtApprovedBaseInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtApprovedBaseInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtApprovedBaseInfo.Location = New System.Drawing.Point(54, 14)
        Me.txtApprovedBaseInfo.Multiline = True
        Me.txtApprovedBaseInfo.Name = "txtApprovedBaseInfo"
        Me.txtApprovedBaseInfo.Size = New System.Drawing.Size(166, 79)
        Me.txtApprovedBaseInfo.TabIndex = 0
        '
        'txtApproved
        '
        Me.txtApproved.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtApproved.ContextMenuStrip = Me.mnuApproved
        Me.txtApproved.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtApproved.Location = New System.Drawing.Point(221, 14)
        Me.txtApproved.Multiline = True
        Me.txtApproved.Name = "txtApproved"
        Me.txtApproved.Size = New System.Drawing.Size(435, 79)
        Me.txtApproved.TabIndex = 0
        '
        'txtRecCount
        '
        Me.txtRecCount.Enabled = False
        Me.txtRecCount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRecCount.Location = New System.Drawing.Point(3, 54)
        Me.txtRecCount.Name = "txtRecCount"
        Me.txtRecCount.Size = New System.Drawing.Size(50, 21)
        Me.txtRecCount.TabIndex = 5
        '
        'txtRecNo
        '
        Me.txtRecNo.Enabled = False
        Me.txtRecNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtRecNo.Location = New System.Drawing.Point(3, 14)
        Me.txtRecNo.Name = "txtRecNo"
        Me.txtRecNo.Size = New System.Drawing.Size(50, 21)
        Me.txtRecNo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "از"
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
        '
        'splContBody.Panel2
        '
        Me.splContBody.Panel2.Controls.Add(Me.spltContentView)
        Me.splContBody.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContBody.Size = New System.Drawing.Size(982, 356)
        Me.splContBody.SplitterDistance = 274
        Me.splContBody.TabIndex = 0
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
        Me.splStructure.Panel1.Controls.Add(Me.tv1)
        Me.splStructure.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splStructure.Panel2
        '
        Me.splStructure.Panel2.Controls.Add(Me.tvPlan)
        Me.splStructure.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splStructure.Panel2Collapsed = True
        Me.splStructure.Size = New System.Drawing.Size(274, 356)
        Me.splStructure.SplitterDistance = 207
        Me.splStructure.TabIndex = 1
        '
        'tv1
        '
        Me.tv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv1.Location = New System.Drawing.Point(0, 0)
        Me.tv1.Name = "tv1"
        Me.tv1.RightToLeftLayout = True
        Me.tv1.Size = New System.Drawing.Size(274, 356)
        Me.tv1.TabIndex = 0
        '
        'tvPlan
        '
        Me.tvPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.tvPlan.ContextMenuStrip = Me.mnuPlan
        Me.tvPlan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvPlan.Location = New System.Drawing.Point(0, 0)
        Me.tvPlan.Name = "tvPlan"
        Me.tvPlan.RightToLeftLayout = True
        Me.tvPlan.Size = New System.Drawing.Size(150, 46)
        Me.tvPlan.TabIndex = 0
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
        Me.spltContentView.Panel1MinSize = 15
        '
        'spltContentView.Panel2
        '
        Me.spltContentView.Panel2.Controls.Add(Me.wb1)
        Me.spltContentView.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltContentView.Panel2MinSize = 15
        Me.spltContentView.Size = New System.Drawing.Size(704, 356)
        Me.spltContentView.SplitterDistance = 29
        Me.spltContentView.TabIndex = 1
        '
        'txtMatnHighlight
        '
        Me.txtMatnHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMatnHighlight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMatnHighlight.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtMatnHighlight.Location = New System.Drawing.Point(0, 0)
        Me.txtMatnHighlight.Multiline = True
        Me.txtMatnHighlight.Name = "txtMatnHighlight"
        Me.txtMatnHighlight.Size = New System.Drawing.Size(704, 29)
        Me.txtMatnHighlight.TabIndex = 0
        '
        'wb1
        '
        Me.wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb1.Location = New System.Drawing.Point(0, 0)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(704, 323)
        Me.wb1.TabIndex = 0
        '
        'mnuSec
        '
        Me.mnuSec.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSec_PrimPlan, Me.mnuSec_SecPlan, Me.mnuSec_sep1, Me.mnuSec_PrimPlanAll, Me.mnuSec_SecondPlanAll, Me.mnuSec_sep2, Me.mnuSec_AddPrimPlanOther, Me.mnuSec_AddSecPlanOther, Me.mnuSec_sep3, Me.mnuSec_AddPrimPlanAllOther, Me.mnuSec_AddSecPlanAllOther, Me.mnuSec_sep4, Me.mnuApproved_LawValidationSarih, Me.mnuApproved_LawAllNaskh})
        Me.mnuSec.Name = "mnuSec"
        Me.mnuSec.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.mnuSec.Size = New System.Drawing.Size(298, 248)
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
        'mnuSec_sep4
        '
        Me.mnuSec_sep4.Name = "mnuSec_sep4"
        Me.mnuSec_sep4.Size = New System.Drawing.Size(294, 6)
        '
        'mnuApproved_LawValidationSarih
        '
        Me.mnuApproved_LawValidationSarih.Name = "mnuApproved_LawValidationSarih"
        Me.mnuApproved_LawValidationSarih.Size = New System.Drawing.Size(297, 22)
        Me.mnuApproved_LawValidationSarih.Text = "نسخ حکم (ماده، تبصره، بند...)"
        '
        'mnuApproved_LawAllNaskh
        '
        Me.mnuApproved_LawAllNaskh.Name = "mnuApproved_LawAllNaskh"
        Me.mnuApproved_LawAllNaskh.Size = New System.Drawing.Size(297, 22)
        Me.mnuApproved_LawAllNaskh.Text = "نسخ(اصلاح، نسخ صريح، ضمني و ...) مصوبه"
        '
        'UCAIPApprovedManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splContMain)
        Me.Name = "UCAIPApprovedManagement"
        Me.Size = New System.Drawing.Size(982, 568)
        Me.grpViewDetailOptions.ResumeLayout(False)
        Me.grpViewDetailOptions.PerformLayout()
        Me.splContMain.Panel1.ResumeLayout(False)
        Me.splContMain.Panel1.PerformLayout()
        Me.splContMain.Panel2.ResumeLayout(False)
        CType(Me.splContMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContMain.ResumeLayout(False)
        Me.grpApprovedInfo.ResumeLayout(False)
        Me.grpApprovedInfo.PerformLayout()
        Me.mnuApproved.ResumeLayout(False)
        Me.splContBody.Panel1.ResumeLayout(False)
        Me.splContBody.Panel2.ResumeLayout(False)
        CType(Me.splContBody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContBody.ResumeLayout(False)
        Me.splStructure.Panel1.ResumeLayout(False)
        Me.splStructure.Panel2.ResumeLayout(False)
        CType(Me.splStructure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splStructure.ResumeLayout(False)
        Me.mnuPlan.ResumeLayout(False)
        Me.spltContentView.Panel1.ResumeLayout(False)
        Me.spltContentView.Panel1.PerformLayout()
        Me.spltContentView.Panel2.ResumeLayout(False)
        CType(Me.spltContentView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltContentView.ResumeLayout(False)
        Me.mnuSec.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
