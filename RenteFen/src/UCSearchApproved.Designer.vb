<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSearchApproved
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
        Me.splMainSearch = New System.Windows.Forms.SplitContainer()
        Me.ucDate = New RenteFen.UCDateLimit()
        Me.ucApproverList = New RenteFen.UCListChecked()
        Me.ucStatusList = New RenteFen.UCListChecked()
        Me.UcFilterPlanUser1 = New RenteFen.UCFilterPlanUser()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.chkIsDeletedShow = New System.Windows.Forms.CheckBox()
        Me.chkSearchInPlans = New System.Windows.Forms.CheckBox()
        Me.chkSearchInNotPlans = New System.Windows.Forms.CheckBox()
        Me.ucTxt = New RenteFen.UCSearchText()
        Me.grpViewDetailOptions = New System.Windows.Forms.GroupBox()
        Me.btnPlanPrimary = New System.Windows.Forms.Button()
        Me.btnPlanSecondary = New System.Windows.Forms.Button()
        Me.btnEditSec = New System.Windows.Forms.Button()
        Me.btnAddNote = New System.Windows.Forms.Button()
        Me.chkIsSecSystemCondid = New System.Windows.Forms.CheckBox()
        Me.chkNotPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.chkPlanShowOnly = New System.Windows.Forms.CheckBox()
        Me.rdoLastContent = New System.Windows.Forms.RadioButton()
        Me.rdoFirstContent = New System.Windows.Forms.RadioButton()
        Me.chkIsPlanTv = New System.Windows.Forms.CheckBox()
        Me.chkIsNasekh = New System.Windows.Forms.CheckBox()
        Me.chkIsTopicNahad = New System.Windows.Forms.CheckBox()
        Me.chkIsMatnShow = New System.Windows.Forms.CheckBox()
        Me.chkIsNote = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanPrimary = New System.Windows.Forms.CheckBox()
        Me.chkIsPlanSec = New System.Windows.Forms.CheckBox()
        Me.gv1 = New System.Windows.Forms.DataGridView()
        Me.ucPaging = New RenteFen.UCPaging()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colradif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cold1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colislaw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.collawno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colmno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.splMainSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMainSearch.Panel1.SuspendLayout()
        Me.splMainSearch.Panel2.SuspendLayout()
        Me.splMainSearch.SuspendLayout()
        Me.grpViewDetailOptions.SuspendLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'splMainSearch
        '
        Me.splMainSearch.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.splMainSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMainSearch.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMainSearch.Location = New System.Drawing.Point(0, 0)
        Me.splMainSearch.Name = "splMainSearch"
        '
        'splMainSearch.Panel1
        '
        Me.splMainSearch.Panel1.Controls.Add(Me.ucDate)
        Me.splMainSearch.Panel1.Controls.Add(Me.ucApproverList)
        Me.splMainSearch.Panel1.Controls.Add(Me.ucStatusList)
        Me.splMainSearch.Panel1.Controls.Add(Me.UcFilterPlanUser1)
        Me.splMainSearch.Panel1.Controls.Add(Me.btnSearch)
        Me.splMainSearch.Panel1.Controls.Add(Me.chkIsDeletedShow)
        Me.splMainSearch.Panel1.Controls.Add(Me.chkSearchInPlans)
        Me.splMainSearch.Panel1.Controls.Add(Me.chkSearchInNotPlans)
        Me.splMainSearch.Panel1.Controls.Add(Me.ucTxt)
        Me.splMainSearch.Panel1.Controls.Add(Me.grpViewDetailOptions)
        Me.splMainSearch.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMainSearch.Panel2
        '
        Me.splMainSearch.Panel2.Controls.Add(Me.gv1)
        Me.splMainSearch.Panel2.Controls.Add(Me.ucPaging)
        Me.splMainSearch.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMainSearch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMainSearch.Size = New System.Drawing.Size(847, 490)
        Me.splMainSearch.SplitterDistance = 388
        Me.splMainSearch.SplitterWidth = 6
        Me.splMainSearch.TabIndex = 0
        '
        'ucDate
        '
        Me.ucDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ucDate.DateCaption = "تاريخ تصويب از"
        Me.ucDate.dateField = ""
        Me.ucDate.DateFrom = ""
        Me.ucDate.DateTo = ""
        Me.ucDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucDate.Location = New System.Drawing.Point(6, 140)
        Me.ucDate.Name = "ucDate"
        Me.ucDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucDate.Size = New System.Drawing.Size(377, 37)
        Me.ucDate.TabIndex = 75
        '
        'ucApproverList
        '
        Me.ucApproverList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucApproverList.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucApproverList.CaptionLabal = "مراجع تصويب"
        Me.ucApproverList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucApproverList.Location = New System.Drawing.Point(6, 178)
        Me.ucApproverList.Name = "ucApproverList"
        Me.ucApproverList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucApproverList.Size = New System.Drawing.Size(211, 309)
        Me.ucApproverList.TabIndex = 74
        '
        'ucStatusList
        '
        Me.ucStatusList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucStatusList.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ucStatusList.CaptionLabal = "وضعیت ها"
        Me.ucStatusList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucStatusList.Location = New System.Drawing.Point(221, 178)
        Me.ucStatusList.Name = "ucStatusList"
        Me.ucStatusList.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucStatusList.Size = New System.Drawing.Size(162, 308)
        Me.ucStatusList.TabIndex = 74
        '
        'UcFilterPlanUser1
        '
        Me.UcFilterPlanUser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcFilterPlanUser1.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UcFilterPlanUser1.callerName = ""
        Me.UcFilterPlanUser1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UcFilterPlanUser1.Location = New System.Drawing.Point(5, 242)
        Me.UcFilterPlanUser1.Name = "UcFilterPlanUser1"
        Me.UcFilterPlanUser1.planID = "0"
        Me.UcFilterPlanUser1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UcFilterPlanUser1.Size = New System.Drawing.Size(377, 61)
        Me.UcFilterPlanUser1.TabIndex = 73
        Me.UcFilterPlanUser1.userId = "0"
        Me.UcFilterPlanUser1.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSearch.Location = New System.Drawing.Point(2, 2)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(382, 23)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "جستجو"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'chkIsDeletedShow
        '
        Me.chkIsDeletedShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsDeletedShow.AutoSize = True
        Me.chkIsDeletedShow.Checked = True
        Me.chkIsDeletedShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsDeletedShow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDeletedShow.Location = New System.Drawing.Point(257, 325)
        Me.chkIsDeletedShow.Name = "chkIsDeletedShow"
        Me.chkIsDeletedShow.Size = New System.Drawing.Size(121, 17)
        Me.chkIsDeletedShow.TabIndex = 70
        Me.chkIsDeletedShow.Text = "نمايش حذف شده ها"
        Me.chkIsDeletedShow.UseVisualStyleBackColor = True
        Me.chkIsDeletedShow.Visible = False
        '
        'chkSearchInPlans
        '
        Me.chkSearchInPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchInPlans.AutoSize = True
        Me.chkSearchInPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInPlans.Location = New System.Drawing.Point(41, 309)
        Me.chkSearchInPlans.Name = "chkSearchInPlans"
        Me.chkSearchInPlans.Size = New System.Drawing.Size(143, 17)
        Me.chkSearchInPlans.TabIndex = 71
        Me.chkSearchInPlans.Text = "نمايش مصوبات داراي پلان"
        Me.chkSearchInPlans.UseVisualStyleBackColor = True
        Me.chkSearchInPlans.Visible = False
        '
        'chkSearchInNotPlans
        '
        Me.chkSearchInNotPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchInNotPlans.AutoSize = True
        Me.chkSearchInNotPlans.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkSearchInNotPlans.Location = New System.Drawing.Point(184, 308)
        Me.chkSearchInNotPlans.Name = "chkSearchInNotPlans"
        Me.chkSearchInNotPlans.Size = New System.Drawing.Size(194, 17)
        Me.chkSearchInNotPlans.TabIndex = 69
        Me.chkSearchInNotPlans.Text = "نمايش مصوبات داراي احکام فاقد پلان"
        Me.chkSearchInNotPlans.UseVisualStyleBackColor = True
        Me.chkSearchInNotPlans.Visible = False
        '
        'ucTxt
        '
        Me.ucTxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucTxt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ucTxt.capField = Nothing
        Me.ucTxt.CTLNotVisible = True
        Me.ucTxt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucTxt.isLaw = True
        Me.ucTxt.isNotLaw = False
        Me.ucTxt.Location = New System.Drawing.Point(5, 27)
        Me.ucTxt.Name = "ucTxt"
        Me.ucTxt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucTxt.secField = Nothing
        Me.ucTxt.Size = New System.Drawing.Size(377, 110)
        Me.ucTxt.TabIndex = 0
        Me.ucTxt.TextContainsCap = ""
        Me.ucTxt.TextContainsMatn = ""
        Me.ucTxt.TextContainsOP = 1
        Me.ucTxt.TextContainsOPMatn = 1
        Me.ucTxt.TextNotContainsCap = ""
        Me.ucTxt.TextNotContainsMatn = ""
        Me.ucTxt.TextNotContainsOP = 1
        Me.ucTxt.TextNotContainsOPMatn = 1
        '
        'grpViewDetailOptions
        '
        Me.grpViewDetailOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpViewDetailOptions.Controls.Add(Me.btnPlanPrimary)
        Me.grpViewDetailOptions.Controls.Add(Me.btnPlanSecondary)
        Me.grpViewDetailOptions.Controls.Add(Me.btnEditSec)
        Me.grpViewDetailOptions.Controls.Add(Me.btnAddNote)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsSecSystemCondid)
        Me.grpViewDetailOptions.Controls.Add(Me.chkNotPlanShowOnly)
        Me.grpViewDetailOptions.Controls.Add(Me.chkPlanShowOnly)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoLastContent)
        Me.grpViewDetailOptions.Controls.Add(Me.rdoFirstContent)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanTv)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsNasekh)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsTopicNahad)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsMatnShow)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsNote)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanPrimary)
        Me.grpViewDetailOptions.Controls.Add(Me.chkIsPlanSec)
        Me.grpViewDetailOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.grpViewDetailOptions.Location = New System.Drawing.Point(8, 345)
        Me.grpViewDetailOptions.Name = "grpViewDetailOptions"
        Me.grpViewDetailOptions.Size = New System.Drawing.Size(372, 142)
        Me.grpViewDetailOptions.TabIndex = 72
        Me.grpViewDetailOptions.TabStop = False
        Me.grpViewDetailOptions.Text = "جزئيات نمايش"
        Me.grpViewDetailOptions.Visible = False
        '
        'btnPlanPrimary
        '
        Me.btnPlanPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlanPrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanPrimary.Location = New System.Drawing.Point(302, 112)
        Me.btnPlanPrimary.Name = "btnPlanPrimary"
        Me.btnPlanPrimary.Size = New System.Drawing.Size(63, 24)
        Me.btnPlanPrimary.TabIndex = 10
        Me.btnPlanPrimary.Text = "کد اصلي"
        Me.btnPlanPrimary.UseVisualStyleBackColor = False
        '
        'btnPlanSecondary
        '
        Me.btnPlanSecondary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlanSecondary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPlanSecondary.Location = New System.Drawing.Point(241, 112)
        Me.btnPlanSecondary.Name = "btnPlanSecondary"
        Me.btnPlanSecondary.Size = New System.Drawing.Size(61, 24)
        Me.btnPlanSecondary.TabIndex = 11
        Me.btnPlanSecondary.Text = "کد فرعي"
        Me.btnPlanSecondary.UseVisualStyleBackColor = False
        '
        'btnEditSec
        '
        Me.btnEditSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEditSec.Location = New System.Drawing.Point(111, 112)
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
        Me.btnAddNote.Location = New System.Drawing.Point(175, 112)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(66, 24)
        Me.btnAddNote.TabIndex = 12
        Me.btnAddNote.Text = "يادداشت"
        Me.btnAddNote.UseVisualStyleBackColor = False
        '
        'chkIsSecSystemCondid
        '
        Me.chkIsSecSystemCondid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecSystemCondid.AutoSize = True
        Me.chkIsSecSystemCondid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecSystemCondid.Location = New System.Drawing.Point(126, 76)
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
        Me.chkNotPlanShowOnly.Location = New System.Drawing.Point(275, 93)
        Me.chkNotPlanShowOnly.Name = "chkNotPlanShowOnly"
        Me.chkNotPlanShowOnly.Size = New System.Drawing.Size(88, 17)
        Me.chkNotPlanShowOnly.TabIndex = 9
        Me.chkNotPlanShowOnly.Text = "احکام فاقد کد"
        Me.chkNotPlanShowOnly.UseVisualStyleBackColor = True
        '
        'chkPlanShowOnly
        '
        Me.chkPlanShowOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPlanShowOnly.AutoSize = True
        Me.chkPlanShowOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkPlanShowOnly.Location = New System.Drawing.Point(269, 74)
        Me.chkPlanShowOnly.Name = "chkPlanShowOnly"
        Me.chkPlanShowOnly.Size = New System.Drawing.Size(94, 17)
        Me.chkPlanShowOnly.TabIndex = 8
        Me.chkPlanShowOnly.Text = "احکام داراي کد"
        Me.chkPlanShowOnly.UseVisualStyleBackColor = True
        '
        'rdoLastContent
        '
        Me.rdoLastContent.AutoSize = True
        Me.rdoLastContent.Location = New System.Drawing.Point(11, 58)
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
        Me.rdoFirstContent.Location = New System.Drawing.Point(16, 37)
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
        Me.chkIsPlanTv.Location = New System.Drawing.Point(213, 55)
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
        Me.chkIsNasekh.Location = New System.Drawing.Point(169, 38)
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
        Me.chkIsTopicNahad.Location = New System.Drawing.Point(161, 21)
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
        Me.chkIsMatnShow.Location = New System.Drawing.Point(79, 16)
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
        Me.chkIsNote.Location = New System.Drawing.Point(297, 21)
        Me.chkIsNote.Name = "chkIsNote"
        Me.chkIsNote.Size = New System.Drawing.Size(66, 17)
        Me.chkIsNote.TabIndex = 0
        Me.chkIsNote.Text = "يادداشت"
        Me.chkIsNote.UseVisualStyleBackColor = True
        '
        'chkIsPlanPrimary
        '
        Me.chkIsPlanPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanPrimary.AutoSize = True
        Me.chkIsPlanPrimary.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanPrimary.Location = New System.Drawing.Point(296, 38)
        Me.chkIsPlanPrimary.Name = "chkIsPlanPrimary"
        Me.chkIsPlanPrimary.Size = New System.Drawing.Size(67, 17)
        Me.chkIsPlanPrimary.TabIndex = 1
        Me.chkIsPlanPrimary.Text = "کد اصلي"
        Me.chkIsPlanPrimary.UseVisualStyleBackColor = True
        '
        'chkIsPlanSec
        '
        Me.chkIsPlanSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPlanSec.AutoSize = True
        Me.chkIsPlanSec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPlanSec.Location = New System.Drawing.Point(295, 55)
        Me.chkIsPlanSec.Name = "chkIsPlanSec"
        Me.chkIsPlanSec.Size = New System.Drawing.Size(68, 17)
        Me.chkIsPlanSec.TabIndex = 2
        Me.chkIsPlanSec.Text = "کد فرعي"
        Me.chkIsPlanSec.UseVisualStyleBackColor = True
        '
        'gv1
        '
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colradif, Me.colc, Me.cold1, Me.colapprover, Me.colstatus, Me.colsecid, Me.colislaw, Me.collawno, Me.colmno})
        Me.gv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gv1.Location = New System.Drawing.Point(0, 0)
        Me.gv1.MultiSelect = False
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(453, 447)
        Me.gv1.TabIndex = 33
        '
        'ucPaging
        '
        Me.ucPaging.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucPaging.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ucPaging.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucPaging.Location = New System.Drawing.Point(0, 447)
        Me.ucPaging.Name = "ucPaging"
        Me.ucPaging.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucPaging.Size = New System.Drawing.Size(453, 43)
        Me.ucPaging.TabIndex = 34
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colradif
        '
        Me.colradif.DataPropertyName = "rn"
        Me.colradif.HeaderText = "رديف"
        Me.colradif.Name = "colradif"
        Me.colradif.Width = 60
        '
        'colc
        '
        Me.colc.DataPropertyName = "c"
        Me.colc.HeaderText = "عنوان مصوبه"
        Me.colc.Name = "colc"
        Me.colc.Width = 350
        '
        'cold1
        '
        Me.cold1.DataPropertyName = "d1"
        Me.cold1.HeaderText = "تاريخ تصويب"
        Me.cold1.Name = "cold1"
        Me.cold1.Width = 70
        '
        'colapprover
        '
        Me.colapprover.DataPropertyName = "ap"
        Me.colapprover.HeaderText = "مرجع تصويب"
        Me.colapprover.Name = "colapprover"
        '
        'colstatus
        '
        Me.colstatus.DataPropertyName = "st"
        Me.colstatus.HeaderText = "وضعيت"
        Me.colstatus.Name = "colstatus"
        '
        'colsecid
        '
        Me.colsecid.DataPropertyName = "secid"
        Me.colsecid.HeaderText = "colsecid"
        Me.colsecid.Name = "colsecid"
        Me.colsecid.Visible = False
        '
        'colislaw
        '
        Me.colislaw.DataPropertyName = "la"
        Me.colislaw.FalseValue = "0"
        Me.colislaw.HeaderText = "قانون"
        Me.colislaw.Name = "colislaw"
        Me.colislaw.TrueValue = "1"
        Me.colislaw.Visible = False
        Me.colislaw.Width = 50
        '
        'collawno
        '
        Me.collawno.DataPropertyName = "lawno"
        Me.collawno.HeaderText = "ش نهاد"
        Me.collawno.Name = "collawno"
        Me.collawno.Visible = False
        '
        'colmno
        '
        Me.colmno.DataPropertyName = "mno"
        Me.colmno.HeaderText = "شناسه اسناد"
        Me.colmno.Name = "colmno"
        Me.colmno.Visible = False
        '
        'UCSearchApproved
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splMainSearch)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCSearchApproved"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(847, 490)
        Me.splMainSearch.Panel1.ResumeLayout(False)
        Me.splMainSearch.Panel1.PerformLayout()
        Me.splMainSearch.Panel2.ResumeLayout(False)
        CType(Me.splMainSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMainSearch.ResumeLayout(False)
        Me.grpViewDetailOptions.ResumeLayout(False)
        Me.grpViewDetailOptions.PerformLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splMainSearch As System.Windows.Forms.SplitContainer
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents ucPaging As RenteFen.UCPaging
    Friend WithEvents ucTxt As RenteFen.UCSearchText
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents chkIsDeletedShow As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchInPlans As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchInNotPlans As System.Windows.Forms.CheckBox
    Friend WithEvents grpViewDetailOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlanPrimary As System.Windows.Forms.Button
    Friend WithEvents btnPlanSecondary As System.Windows.Forms.Button
    Friend WithEvents btnEditSec As System.Windows.Forms.Button
    Friend WithEvents btnAddNote As System.Windows.Forms.Button
    Friend WithEvents chkIsSecSystemCondid As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotPlanShowOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlanShowOnly As System.Windows.Forms.CheckBox
    Friend WithEvents rdoLastContent As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFirstContent As System.Windows.Forms.RadioButton
    Friend WithEvents chkIsPlanTv As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNasekh As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsTopicNahad As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsMatnShow As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsPlanPrimary As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsPlanSec As System.Windows.Forms.CheckBox
    Friend WithEvents UcFilterPlanUser1 As RenteFen.UCFilterPlanUser
    Friend WithEvents ucApproverList As RenteFen.UCListChecked
    Friend WithEvents ucStatusList As RenteFen.UCListChecked
    Friend WithEvents ucDate As RenteFen.UCDateLimit
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colradif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cold1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colislaw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents collawno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colmno As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
