<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAThesaurusEx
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
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.cntApproved = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.cntApproved_AddPlanPrimary = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved_AddPlanSecondary = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved_sep1 = New System.Windows.Forms.ToolStripSeparator()
		Me.cntApproved_AddFav = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved_Note = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved_sep2 = New System.Windows.Forms.ToolStripSeparator()
		Me.cntApproved_viewBodyCompleteFirst = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved_viewBodyCompleteLast = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntApproved__ProcessAllLaws = New System.Windows.Forms.ToolStripMenuItem()
		Me.colcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colf_lwkeywordid = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.chkIsWordHoly = New System.Windows.Forms.CheckBox()
		Me.chkKeyword = New System.Windows.Forms.ListBox()
		Me.cntMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.cntMenu1_AddKey = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_LoadPlanKeyword = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_LoadAllWord = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
		Me.cntMenu1_WordUpdate = New System.Windows.Forms.ToolStripMenuItem()
		Me.cntMenu1_WordRepeatCNT = New System.Windows.Forms.ToolStripMenuItem()
		Me.dgvRes = New System.Windows.Forms.DataGridView()
		Me.dgvPlanKey = New System.Windows.Forms.DataGridView()
		Me.colikeyd = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cmbPlan = New System.Windows.Forms.ComboBox()
		Me.txtFilter = New System.Windows.Forms.TextBox()
		Me.wb1 = New System.Windows.Forms.WebBrowser()
		Me.dgv1 = New System.Windows.Forms.DataGridView()
		Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colplan = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colFULLPATH = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colapprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colsectextabstract = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.collid = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.btnExit = New System.Windows.Forms.Button()
		Me.btnShowAllSection = New System.Windows.Forms.Button()
		Me.chkIsMaliat = New System.Windows.Forms.CheckBox()
		Me.btnRefreshWithForceFilter = New System.Windows.Forms.Button()
		Me.dgvKeywords = New System.Windows.Forms.DataGridView()
		Me.colword = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.colwordid = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cntWords = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.cntWords_SaveKeyWord = New System.Windows.Forms.ToolStripMenuItem()
		Me.txtContentFilter = New System.Windows.Forms.TextBox()
		Me.txtWordFIlter = New System.Windows.Forms.TextBox()
		Me.txtStatus = New System.Windows.Forms.TextBox()
		Me.cntApproved.SuspendLayout()
		Me.cntMenu1.SuspendLayout()
		CType(Me.dgvRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvPlanKey, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvKeywords, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.cntWords.SuspendLayout()
		Me.SuspendLayout()
		'
		'cntApproved
		'
		Me.cntApproved.BackColor = System.Drawing.SystemColors.Control
		Me.cntApproved.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntApproved_AddPlanPrimary, Me.cntApproved_AddPlanSecondary, Me.cntApproved_sep1, Me.cntApproved_AddFav, Me.cntApproved_Note, Me.cntApproved_sep2, Me.cntApproved_viewBodyCompleteFirst, Me.cntApproved_viewBodyCompleteLast, Me.cntApproved__ProcessAllLaws})
		Me.cntApproved.Name = "cntApproved"
		Me.cntApproved.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.cntApproved.Size = New System.Drawing.Size(280, 282)
		'
		'cntApproved_AddPlanPrimary
		'
		Me.cntApproved_AddPlanPrimary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntApproved_AddPlanPrimary.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_AddPlanPrimary.Name = "cntApproved_AddPlanPrimary"
		Me.cntApproved_AddPlanPrimary.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_AddPlanPrimary.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_AddPlanPrimary.Text = "اختصاص پلان .... بعنوان کد اصلي اين حکم"
		'
		'cntApproved_AddPlanSecondary
		'
		Me.cntApproved_AddPlanSecondary.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntApproved_AddPlanSecondary.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_AddPlanSecondary.Name = "cntApproved_AddPlanSecondary"
		Me.cntApproved_AddPlanSecondary.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_AddPlanSecondary.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_AddPlanSecondary.Text = "اختصاص پلان .... بعنوان کد فرعي اين حکم"
		'
		'cntApproved_sep1
		'
		Me.cntApproved_sep1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_sep1.Name = "cntApproved_sep1"
		Me.cntApproved_sep1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_sep1.Size = New System.Drawing.Size(276, 6)
		'
		'cntApproved_AddFav
		'
		Me.cntApproved_AddFav.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntApproved_AddFav.Enabled = False
		Me.cntApproved_AddFav.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_AddFav.Name = "cntApproved_AddFav"
		Me.cntApproved_AddFav.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_AddFav.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_AddFav.Text = "اضافه به سبد"
		'
		'cntApproved_Note
		'
		Me.cntApproved_Note.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cntApproved_Note.Enabled = False
		Me.cntApproved_Note.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_Note.Name = "cntApproved_Note"
		Me.cntApproved_Note.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_Note.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_Note.Text = "ثبت يادداشت"
		'
		'cntApproved_sep2
		'
		Me.cntApproved_sep2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntApproved_sep2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.cntApproved_sep2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_sep2.Name = "cntApproved_sep2"
		Me.cntApproved_sep2.Size = New System.Drawing.Size(276, 6)
		'
		'cntApproved_viewBodyCompleteFirst
		'
		Me.cntApproved_viewBodyCompleteFirst.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntApproved_viewBodyCompleteFirst.Enabled = False
		Me.cntApproved_viewBodyCompleteFirst.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_viewBodyCompleteFirst.Name = "cntApproved_viewBodyCompleteFirst"
		Me.cntApproved_viewBodyCompleteFirst.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_viewBodyCompleteFirst.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_viewBodyCompleteFirst.Text = "مشاهده متن کامل مصوبه -متن اوليه"
		'
		'cntApproved_viewBodyCompleteLast
		'
		Me.cntApproved_viewBodyCompleteLast.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntApproved_viewBodyCompleteLast.Enabled = False
		Me.cntApproved_viewBodyCompleteLast.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntApproved_viewBodyCompleteLast.Name = "cntApproved_viewBodyCompleteLast"
		Me.cntApproved_viewBodyCompleteLast.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved_viewBodyCompleteLast.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved_viewBodyCompleteLast.Text = "مشاهده متن کامل مصوبه -متن نهايي"
		'
		'cntApproved__ProcessAllLaws
		'
		Me.cntApproved__ProcessAllLaws.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntApproved__ProcessAllLaws.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
		Me.cntApproved__ProcessAllLaws.Name = "cntApproved__ProcessAllLaws"
		Me.cntApproved__ProcessAllLaws.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntApproved__ProcessAllLaws.Size = New System.Drawing.Size(279, 30)
		Me.cntApproved__ProcessAllLaws.Text = "واژه نگاري عناوين و متون کليه قوانين"
		'
		'colcaption
		'
		Me.colcaption.DataPropertyName = "caption"
		Me.colcaption.HeaderText = "عنوان کليدواژه"
		Me.colcaption.Name = "colcaption"
		Me.colcaption.Width = 400
		'
		'colf_lwkeywordid
		'
		Me.colf_lwkeywordid.DataPropertyName = "f_lwkeywordid"
		Me.colf_lwkeywordid.HeaderText = "شناسه کلمه"
		Me.colf_lwkeywordid.Name = "colf_lwkeywordid"
		Me.colf_lwkeywordid.Visible = False
		'
		'chkIsWordHoly
		'
		Me.chkIsWordHoly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkIsWordHoly.AutoSize = True
		Me.chkIsWordHoly.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkIsWordHoly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.chkIsWordHoly.Location = New System.Drawing.Point(941, 31)
		Me.chkIsWordHoly.Name = "chkIsWordHoly"
		Me.chkIsWordHoly.Size = New System.Drawing.Size(70, 17)
		Me.chkIsWordHoly.TabIndex = 20
		Me.chkIsWordHoly.Text = "عين کلمه"
		Me.chkIsWordHoly.UseVisualStyleBackColor = False
		'
		'chkKeyword
		'
		Me.chkKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkKeyword.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkKeyword.ContextMenuStrip = Me.cntMenu1
		Me.chkKeyword.FormattingEnabled = True
		Me.chkKeyword.ItemHeight = 14
		Me.chkKeyword.Location = New System.Drawing.Point(771, 50)
		Me.chkKeyword.Name = "chkKeyword"
		Me.chkKeyword.Size = New System.Drawing.Size(240, 284)
		Me.chkKeyword.TabIndex = 19
		'
		'cntMenu1
		'
		Me.cntMenu1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_AddKey, Me.cntMenu1_LoadPlanKeyword, Me.cntMenu1_LoadAllWord, Me.cntMenu1_AddPlan1ToAllOfKeywordRes, Me.cntMenu1_AddPlan2ToAllOfKeywordRes, Me.cntMenu1_sep1, Me.cntMenu1_WordUpdate, Me.cntMenu1_WordRepeatCNT})
		Me.cntMenu1.Name = "cntMenu1"
		Me.cntMenu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.cntMenu1.Size = New System.Drawing.Size(426, 240)
		'
		'cntMenu1_AddKey
		'
		Me.cntMenu1_AddKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntMenu1_AddKey.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.cntMenu1_AddKey.Name = "cntMenu1_AddKey"
		Me.cntMenu1_AddKey.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_AddKey.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_AddKey.Text = "اضافه کردن واژه .... به پلان ....."
		'
		'cntMenu1_LoadPlanKeyword
		'
		Me.cntMenu1_LoadPlanKeyword.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntMenu1_LoadPlanKeyword.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.cntMenu1_LoadPlanKeyword.Name = "cntMenu1_LoadPlanKeyword"
		Me.cntMenu1_LoadPlanKeyword.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_LoadPlanKeyword.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_LoadPlanKeyword.Text = "نمايش واژگان پلان ...."
		'
		'cntMenu1_LoadAllWord
		'
		Me.cntMenu1_LoadAllWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntMenu1_LoadAllWord.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.cntMenu1_LoadAllWord.Name = "cntMenu1_LoadAllWord"
		Me.cntMenu1_LoadAllWord.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_LoadAllWord.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_LoadAllWord.Text = "نمايش همه واژگان"
		'
		'cntMenu1_AddPlan1ToAllOfKeywordRes
		'
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.Name = "cntMenu1_AddPlan1ToAllOfKeywordRes"
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_AddPlan1ToAllOfKeywordRes.Text = "اختصاص پلان .... بعنوان کد اصلي تمامي احکام مرتبط با واژه ....."
		'
		'cntMenu1_AddPlan2ToAllOfKeywordRes
		'
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.Name = "cntMenu1_AddPlan2ToAllOfKeywordRes"
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_AddPlan2ToAllOfKeywordRes.Text = "اختصاص پلان .... بعنوان کد فرعي تمامي احکام مرتبط با واژه ....."
		'
		'cntMenu1_sep1
		'
		Me.cntMenu1_sep1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cntMenu1_sep1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.cntMenu1_sep1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
		Me.cntMenu1_sep1.Name = "cntMenu1_sep1"
		Me.cntMenu1_sep1.Size = New System.Drawing.Size(422, 6)
		'
		'cntMenu1_WordUpdate
		'
		Me.cntMenu1_WordUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntMenu1_WordUpdate.Enabled = False
		Me.cntMenu1_WordUpdate.Name = "cntMenu1_WordUpdate"
		Me.cntMenu1_WordUpdate.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_WordUpdate.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_WordUpdate.Text = "اصلاح واژگان"
		'
		'cntMenu1_WordRepeatCNT
		'
		Me.cntMenu1_WordRepeatCNT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.cntMenu1_WordRepeatCNT.Enabled = False
		Me.cntMenu1_WordRepeatCNT.Name = "cntMenu1_WordRepeatCNT"
		Me.cntMenu1_WordRepeatCNT.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
		Me.cntMenu1_WordRepeatCNT.Size = New System.Drawing.Size(425, 30)
		Me.cntMenu1_WordRepeatCNT.Text = "پردازش تعداد ريشه کلمات"
		'
		'dgvRes
		'
		Me.dgvRes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvRes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvRes.Location = New System.Drawing.Point(224, 438)
		Me.dgvRes.Name = "dgvRes"
		Me.dgvRes.Size = New System.Drawing.Size(541, 118)
		Me.dgvRes.TabIndex = 18
		Me.dgvRes.Visible = False
		'
		'dgvPlanKey
		'
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.dgvPlanKey.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.dgvPlanKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvPlanKey.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvPlanKey.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colcaption, Me.colikeyd, Me.colf_lwkeywordid})
		Me.dgvPlanKey.Location = New System.Drawing.Point(771, 361)
		Me.dgvPlanKey.Name = "dgvPlanKey"
		Me.dgvPlanKey.Size = New System.Drawing.Size(240, 170)
		Me.dgvPlanKey.TabIndex = 17
		'
		'colikeyd
		'
		Me.colikeyd.DataPropertyName = "id"
		Me.colikeyd.HeaderText = "شناسه واژه"
		Me.colikeyd.Name = "colikeyd"
		Me.colikeyd.Visible = False
		'
		'cmbPlan
		'
		Me.cmbPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmbPlan.FormattingEnabled = True
		Me.cmbPlan.Location = New System.Drawing.Point(771, 337)
		Me.cmbPlan.Name = "cmbPlan"
		Me.cmbPlan.Size = New System.Drawing.Size(240, 22)
		Me.cmbPlan.TabIndex = 16
		'
		'txtFilter
		'
		Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtFilter.Location = New System.Drawing.Point(796, 5)
		Me.txtFilter.Name = "txtFilter"
		Me.txtFilter.Size = New System.Drawing.Size(215, 22)
		Me.txtFilter.TabIndex = 15
		'
		'wb1
		'
		Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.wb1.Location = New System.Drawing.Point(223, 307)
		Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
		Me.wb1.Name = "wb1"
		Me.wb1.Size = New System.Drawing.Size(541, 237)
		Me.wb1.TabIndex = 14
		'
		'dgv1
		'
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
		DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
		Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coltitle, Me.colplan, Me.colFULLPATH, Me.colapprover, Me.colsectextabstract, Me.colbody, Me.collawid, Me.collid})
		Me.dgv1.ContextMenuStrip = Me.cntApproved
		Me.dgv1.Location = New System.Drawing.Point(223, 28)
		Me.dgv1.Name = "dgv1"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle3
		Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
		Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgv1.RowTemplate.Height = 50
		Me.dgv1.Size = New System.Drawing.Size(541, 275)
		Me.dgv1.TabIndex = 13
		'
		'coltitle
		'
		Me.coltitle.DataPropertyName = "c"
		Me.coltitle.HeaderText = "عنوان مصوبه"
		Me.coltitle.Name = "coltitle"
		Me.coltitle.ReadOnly = True
		Me.coltitle.Width = 400
		'
		'colplan
		'
		Me.colplan.DataPropertyName = "pl"
		Me.colplan.HeaderText = "کليدواژه مرتبط"
		Me.colplan.Name = "colplan"
		'
		'colFULLPATH
		'
		Me.colFULLPATH.DataPropertyName = "p"
		Me.colFULLPATH.HeaderText = "حکم / بند /ماده / تبصره/ ..."
		Me.colFULLPATH.Name = "colFULLPATH"
		'
		'colapprover
		'
		Me.colapprover.DataPropertyName = "a"
		Me.colapprover.HeaderText = "مجموعه روزنامه رسمي"
		Me.colapprover.Name = "colapprover"
		Me.colapprover.Width = 150
		'
		'colsectextabstract
		'
		Me.colsectextabstract.DataPropertyName = "ss"
		Me.colsectextabstract.HeaderText = "متن ماده / تبصره / بند ...."
		Me.colsectextabstract.Name = "colsectextabstract"
		'
		'colbody
		'
		Me.colbody.DataPropertyName = "s"
		Me.colbody.HeaderText = "متن "
		Me.colbody.Name = "colbody"
		Me.colbody.ReadOnly = True
		Me.colbody.Visible = False
		Me.colbody.Width = 500
		'
		'collawid
		'
		Me.collawid.DataPropertyName = "id"
		Me.collawid.HeaderText = "شناسه مصوبه"
		Me.collawid.Name = "collawid"
		Me.collawid.Visible = False
		'
		'collid
		'
		Me.collid.DataPropertyName = "lid"
		Me.collid.HeaderText = "lid"
		Me.collid.Name = "collid"
		Me.collid.Visible = False
		'
		'btnExit
		'
		Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnExit.Location = New System.Drawing.Point(771, 531)
		Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(87, 25)
		Me.btnExit.TabIndex = 12
		Me.btnExit.Text = "خروج"
		Me.btnExit.UseVisualStyleBackColor = False
		'
		'btnShowAllSection
		'
		Me.btnShowAllSection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnShowAllSection.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnShowAllSection.Location = New System.Drawing.Point(768, 4)
		Me.btnShowAllSection.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnShowAllSection.Name = "btnShowAllSection"
		Me.btnShowAllSection.Size = New System.Drawing.Size(29, 25)
		Me.btnShowAllSection.TabIndex = 12
		Me.btnShowAllSection.Text = "..."
		Me.btnShowAllSection.UseVisualStyleBackColor = False
		'
		'chkIsMaliat
		'
		Me.chkIsMaliat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkIsMaliat.AutoSize = True
		Me.chkIsMaliat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkIsMaliat.Checked = True
		Me.chkIsMaliat.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkIsMaliat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.chkIsMaliat.Location = New System.Drawing.Point(836, 31)
		Me.chkIsMaliat.Name = "chkIsMaliat"
		Me.chkIsMaliat.Size = New System.Drawing.Size(98, 17)
		Me.chkIsMaliat.TabIndex = 20
		Me.chkIsMaliat.Text = "محدود به ماليات"
		Me.chkIsMaliat.UseVisualStyleBackColor = False
		'
		'btnRefreshWithForceFilter
		'
		Me.btnRefreshWithForceFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnRefreshWithForceFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnRefreshWithForceFilter.Location = New System.Drawing.Point(806, 28)
		Me.btnRefreshWithForceFilter.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.btnRefreshWithForceFilter.Name = "btnRefreshWithForceFilter"
		Me.btnRefreshWithForceFilter.Size = New System.Drawing.Size(29, 21)
		Me.btnRefreshWithForceFilter.TabIndex = 12
		Me.btnRefreshWithForceFilter.Text = "..."
		Me.btnRefreshWithForceFilter.UseVisualStyleBackColor = False
		'
		'dgvKeywords
		'
		Me.dgvKeywords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.dgvKeywords.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvKeywords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colword, Me.colwordid})
		Me.dgvKeywords.ContextMenuStrip = Me.cntWords
		Me.dgvKeywords.Location = New System.Drawing.Point(2, 28)
		Me.dgvKeywords.Name = "dgvKeywords"
		Me.dgvKeywords.Size = New System.Drawing.Size(218, 527)
		Me.dgvKeywords.TabIndex = 21
		'
		'colword
		'
		Me.colword.DataPropertyName = "c"
		Me.colword.HeaderText = "واژه- اصطلاح- کليدواژه"
		Me.colword.Name = "colword"
		Me.colword.Width = 150
		'
		'colwordid
		'
		Me.colwordid.DataPropertyName = "id"
		Me.colwordid.HeaderText = "id"
		Me.colwordid.Name = "colwordid"
		Me.colwordid.Visible = False
		'
		'cntWords
		'
		Me.cntWords.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntWords_SaveKeyWord})
		Me.cntWords.Name = "cntWords"
		Me.cntWords.Size = New System.Drawing.Size(253, 26)
		'
		'cntWords_SaveKeyWord
		'
		Me.cntWords_SaveKeyWord.Name = "cntWords_SaveKeyWord"
		Me.cntWords_SaveKeyWord.Size = New System.Drawing.Size(252, 22)
		Me.cntWords_SaveKeyWord.Text = "ثبت بعنوان کليدواژه پلان انتخاب شده"
		'
		'txtContentFilter
		'
		Me.txtContentFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtContentFilter.Location = New System.Drawing.Point(476, 4)
		Me.txtContentFilter.Name = "txtContentFilter"
		Me.txtContentFilter.Size = New System.Drawing.Size(286, 22)
		Me.txtContentFilter.TabIndex = 15
		'
		'txtWordFIlter
		'
		Me.txtWordFIlter.Location = New System.Drawing.Point(2, 3)
		Me.txtWordFIlter.Name = "txtWordFIlter"
		Me.txtWordFIlter.Size = New System.Drawing.Size(218, 22)
		Me.txtWordFIlter.TabIndex = 15
		'
		'txtStatus
		'
		Me.txtStatus.Location = New System.Drawing.Point(222, 3)
		Me.txtStatus.Name = "txtStatus"
		Me.txtStatus.ReadOnly = True
		Me.txtStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStatus.Size = New System.Drawing.Size(218, 22)
		Me.txtStatus.TabIndex = 15
		'
		'frmNORVEVIAThesaurusEx
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(1017, 557)
		Me.Controls.Add(Me.dgvKeywords)
		Me.Controls.Add(Me.chkIsMaliat)
		Me.Controls.Add(Me.chkIsWordHoly)
		Me.Controls.Add(Me.chkKeyword)
		Me.Controls.Add(Me.dgvRes)
		Me.Controls.Add(Me.dgvPlanKey)
		Me.Controls.Add(Me.cmbPlan)
		Me.Controls.Add(Me.txtStatus)
		Me.Controls.Add(Me.txtWordFIlter)
		Me.Controls.Add(Me.txtContentFilter)
		Me.Controls.Add(Me.txtFilter)
		Me.Controls.Add(Me.wb1)
		Me.Controls.Add(Me.dgv1)
		Me.Controls.Add(Me.btnRefreshWithForceFilter)
		Me.Controls.Add(Me.btnShowAllSection)
		Me.Controls.Add(Me.btnExit)
		Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Name = "frmNORVEVIAThesaurusEx"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "فرم مديريت واژه ها و تزاروس و کليدواژه ها"
		Me.cntApproved.ResumeLayout(False)
		Me.cntMenu1.ResumeLayout(False)
		CType(Me.dgvRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvPlanKey, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvKeywords, System.ComponentModel.ISupportInitialize).EndInit()
		Me.cntWords.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout

End Sub
    Friend WithEvents cntApproved As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntApproved_AddPlanPrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_AddPlanSecondary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntApproved_AddFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_Note As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntApproved_viewBodyCompleteFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_viewBodyCompleteLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colf_lwkeywordid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkIsWordHoly As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeyword As System.Windows.Forms.ListBox
    Friend WithEvents cntMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMenu1_AddKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_LoadPlanKeyword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_LoadAllWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_AddPlan1ToAllOfKeywordRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_AddPlan2ToAllOfKeywordRes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntMenu1_WordUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_WordRepeatCNT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvRes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPlanKey As System.Windows.Forms.DataGridView
    Friend WithEvents colikeyd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnShowAllSection As System.Windows.Forms.Button
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colplan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFULLPATH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsectextabstract As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkIsMaliat As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefreshWithForceFilter As System.Windows.Forms.Button
    Friend WithEvents cntApproved__ProcessAllLaws As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvKeywords As System.Windows.Forms.DataGridView
    Friend WithEvents colword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwordid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntWords As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntWords_SaveKeyWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtContentFilter As System.Windows.Forms.TextBox
    Friend WithEvents txtWordFIlter As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
End Class
