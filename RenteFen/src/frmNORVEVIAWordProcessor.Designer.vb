<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAWordProcessor
    Inherits RenteFen.frmNORVEVIACommon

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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cntApproved = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntَApproved_AddWordMeanInLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntApproved_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntApproved_AddFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntApproved_Note = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntApproved_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntApproved_viewBodyCompleteFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntApproved_viewBodyCompleteLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvWhiteWord = New System.Windows.Forms.DataGridView()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        Me.chkIsWordHoly = New System.Windows.Forms.CheckBox()
        Me.chkKeyword = New System.Windows.Forms.ListBox()
        Me.cntMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntMenu1_AddWordApproved = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1__AddWordVacillatory = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_AddWordBlackList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_AddWordNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_EditWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.cntMenu1_AddWordMean = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cntMenu1_AddWordMeanInLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.coltitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwordmeanlawsec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.collawsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colbody = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFULLPATH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkIsShowAll = New System.Windows.Forms.CheckBox()
        Me.dgvGrayWord = New System.Windows.Forms.DataGridView()
        Me.dgvBlackWord = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcaption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcaptionedited = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcapmean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coldesc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colcntrepeat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colweightdef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwordtype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colikeyd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cntApproved.SuspendLayout()
        CType(Me.dgvWhiteWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntMenu1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGrayWord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlackWord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cntApproved
        '
        Me.cntApproved.BackColor = System.Drawing.SystemColors.Control
        Me.cntApproved.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntَApproved_AddWordMeanInLaw, Me.cntApproved_sep1, Me.cntApproved_AddFav, Me.cntApproved_Note, Me.cntApproved_sep2, Me.cntApproved_viewBodyCompleteFirst, Me.cntApproved_viewBodyCompleteLast})
        Me.cntApproved.Name = "cntApproved"
        Me.cntApproved.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntApproved.Size = New System.Drawing.Size(259, 198)
        '
        'cntَApproved_AddWordMeanInLaw
        '
        Me.cntَApproved_AddWordMeanInLaw.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntَApproved_AddWordMeanInLaw.Name = "cntَApproved_AddWordMeanInLaw"
        Me.cntَApproved_AddWordMeanInLaw.Size = New System.Drawing.Size(258, 22)
        Me.cntَApproved_AddWordMeanInLaw.Text = "معني بکار رفته در مصوبه"
        '
        'cntApproved_sep1
        '
        Me.cntApproved_sep1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_sep1.Name = "cntApproved_sep1"
        Me.cntApproved_sep1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_sep1.Size = New System.Drawing.Size(255, 6)
        '
        'cntApproved_AddFav
        '
        Me.cntApproved_AddFav.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntApproved_AddFav.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cntApproved_AddFav.Name = "cntApproved_AddFav"
        Me.cntApproved_AddFav.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_AddFav.Size = New System.Drawing.Size(258, 30)
        Me.cntApproved_AddFav.Text = "اضافه به سبد"
        '
        'cntApproved_Note
        '
        Me.cntApproved_Note.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntApproved_Note.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cntApproved_Note.Name = "cntApproved_Note"
        Me.cntApproved_Note.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_Note.Size = New System.Drawing.Size(258, 30)
        Me.cntApproved_Note.Text = "ثبت يادداشت"
        '
        'cntApproved_sep2
        '
        Me.cntApproved_sep2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntApproved_sep2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cntApproved_sep2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cntApproved_sep2.Name = "cntApproved_sep2"
        Me.cntApproved_sep2.Size = New System.Drawing.Size(255, 6)
        '
        'cntApproved_viewBodyCompleteFirst
        '
        Me.cntApproved_viewBodyCompleteFirst.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntApproved_viewBodyCompleteFirst.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cntApproved_viewBodyCompleteFirst.Name = "cntApproved_viewBodyCompleteFirst"
        Me.cntApproved_viewBodyCompleteFirst.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_viewBodyCompleteFirst.Size = New System.Drawing.Size(258, 30)
        Me.cntApproved_viewBodyCompleteFirst.Text = "مشاهده متن کامل مصوبه -متن اوليه"
        '
        'cntApproved_viewBodyCompleteLast
        '
        Me.cntApproved_viewBodyCompleteLast.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntApproved_viewBodyCompleteLast.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.cntApproved_viewBodyCompleteLast.Name = "cntApproved_viewBodyCompleteLast"
        Me.cntApproved_viewBodyCompleteLast.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntApproved_viewBodyCompleteLast.Size = New System.Drawing.Size(258, 30)
        Me.cntApproved_viewBodyCompleteLast.Text = "مشاهده متن کامل مصوبه -متن نهايي"
        '
        'dgvWhiteWord
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.dgvWhiteWord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvWhiteWord.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvWhiteWord.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvWhiteWord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWhiteWord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colcaption, Me.colcaptionedited, Me.colcapmean, Me.coldesc1, Me.colcntrepeat, Me.colweightdef, Me.colwordtype, Me.colikeyd})
        Me.dgvWhiteWord.Location = New System.Drawing.Point(559, 380)
        Me.dgvWhiteWord.Name = "dgvWhiteWord"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvWhiteWord.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvWhiteWord.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvWhiteWord.Size = New System.Drawing.Size(284, 233)
        Me.dgvWhiteWord.TabIndex = 17
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(850, 6)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(240, 22)
        Me.txtFilter.TabIndex = 15
        '
        'wb1
        '
        Me.wb1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(3, 240)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(841, 136)
        Me.wb1.TabIndex = 14
        '
        'chkIsWordHoly
        '
        Me.chkIsWordHoly.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsWordHoly.AutoSize = True
        Me.chkIsWordHoly.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIsWordHoly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsWordHoly.Location = New System.Drawing.Point(1019, 31)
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
        Me.chkKeyword.Location = New System.Drawing.Point(850, 50)
        Me.chkKeyword.Name = "chkKeyword"
        Me.chkKeyword.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.chkKeyword.Size = New System.Drawing.Size(240, 564)
        Me.chkKeyword.TabIndex = 19
        '
        'cntMenu1
        '
        Me.cntMenu1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntMenu1_AddWordApproved, Me.cntMenu1__AddWordVacillatory, Me.cntMenu1_AddWordBlackList, Me.cntMenu1_AddWordNote, Me.cntMenu1_EditWord, Me.cntMenu1_AddWordMean, Me.ToolStripMenuItem1, Me.cntMenu1_AddWordMeanInLaw})
        Me.cntMenu1.Name = "cntMenu1"
        Me.cntMenu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cntMenu1.Size = New System.Drawing.Size(218, 196)
        '
        'cntMenu1_AddWordApproved
        '
        Me.cntMenu1_AddWordApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_AddWordApproved.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cntMenu1_AddWordApproved.Name = "cntMenu1_AddWordApproved"
        Me.cntMenu1_AddWordApproved.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntMenu1_AddWordApproved.Size = New System.Drawing.Size(217, 30)
        Me.cntMenu1_AddWordApproved.Text = "اضافه به تاييد شده ها"
        '
        'cntMenu1__AddWordVacillatory
        '
        Me.cntMenu1__AddWordVacillatory.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1__AddWordVacillatory.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cntMenu1__AddWordVacillatory.Name = "cntMenu1__AddWordVacillatory"
        Me.cntMenu1__AddWordVacillatory.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntMenu1__AddWordVacillatory.Size = New System.Drawing.Size(217, 30)
        Me.cntMenu1__AddWordVacillatory.Text = "اضافه به واژگان مردد"
        '
        'cntMenu1_AddWordBlackList
        '
        Me.cntMenu1_AddWordBlackList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_AddWordBlackList.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.cntMenu1_AddWordBlackList.Name = "cntMenu1_AddWordBlackList"
        Me.cntMenu1_AddWordBlackList.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.cntMenu1_AddWordBlackList.Size = New System.Drawing.Size(217, 30)
        Me.cntMenu1_AddWordBlackList.Text = "اضافه به واژگان حذفي"
        '
        'cntMenu1_AddWordNote
        '
        Me.cntMenu1_AddWordNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntMenu1_AddWordNote.Name = "cntMenu1_AddWordNote"
        Me.cntMenu1_AddWordNote.Size = New System.Drawing.Size(217, 22)
        Me.cntMenu1_AddWordNote.Text = "يادداشت روي واژه"
        '
        'cntMenu1_EditWord
        '
        Me.cntMenu1_EditWord.Name = "cntMenu1_EditWord"
        Me.cntMenu1_EditWord.Size = New System.Drawing.Size(217, 22)
        Me.cntMenu1_EditWord.Text = "اصلاح واژه"
        '
        'cntMenu1_AddWordMean
        '
        Me.cntMenu1_AddWordMean.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_AddWordMean.Name = "cntMenu1_AddWordMean"
        Me.cntMenu1_AddWordMean.Size = New System.Drawing.Size(217, 22)
        Me.cntMenu1_AddWordMean.Text = "مترادف ها و معاني مشابه"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(214, 6)
        '
        'cntMenu1_AddWordMeanInLaw
        '
        Me.cntMenu1_AddWordMeanInLaw.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntMenu1_AddWordMeanInLaw.Name = "cntMenu1_AddWordMeanInLaw"
        Me.cntMenu1_AddWordMeanInLaw.Size = New System.Drawing.Size(217, 22)
        Me.cntMenu1_AddWordMeanInLaw.Text = "معني بکار رفته در مصوبه"
        '
        'dgv1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.coltitle, Me.colwordmeanlawsec, Me.TextOrder, Me.StateNo, Me.colId, Me.colsno, Me.collawid, Me.collawsecid, Me.colbody, Me.colFULLPATH})
        Me.dgv1.ContextMenuStrip = Me.cntApproved
        Me.dgv1.Location = New System.Drawing.Point(3, 6)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.dgv1.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowTemplate.Height = 50
        Me.dgv1.Size = New System.Drawing.Size(841, 232)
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
        'colwordmeanlawsec
        '
        Me.colwordmeanlawsec.DataPropertyName = "ws"
        Me.colwordmeanlawsec.HeaderText = "معني بکاررفته در مصوبه"
        Me.colwordmeanlawsec.Name = "colwordmeanlawsec"
        Me.colwordmeanlawsec.Width = 120
        '
        'TextOrder
        '
        Me.TextOrder.DataPropertyName = "t"
        Me.TextOrder.HeaderText = "TextOrder"
        Me.TextOrder.Name = "TextOrder"
        Me.TextOrder.Visible = False
        '
        'StateNo
        '
        Me.StateNo.DataPropertyName = "sn"
        Me.StateNo.HeaderText = "StateNo"
        Me.StateNo.Name = "StateNo"
        Me.StateNo.Visible = False
        '
        'colId
        '
        Me.colId.DataPropertyName = "lawno"
        Me.colId.HeaderText = "شناسه نهاد"
        Me.colId.Name = "colId"
        Me.colId.Width = 55
        '
        'colsno
        '
        Me.colsno.DataPropertyName = "sno"
        Me.colsno.HeaderText = "شناسه تنقيح"
        Me.colsno.Name = "colsno"
        '
        'collawid
        '
        Me.collawid.DataPropertyName = "id"
        Me.collawid.HeaderText = "شناسه مصوبه"
        Me.collawid.Name = "collawid"
        Me.collawid.Visible = False
        '
        'collawsecid
        '
        Me.collawsecid.DataPropertyName = "lid"
        Me.collawsecid.HeaderText = "شناسه ساختار مصوبه"
        Me.collawsecid.Name = "collawsecid"
        Me.collawsecid.Visible = False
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
        'colFULLPATH
        '
        Me.colFULLPATH.DataPropertyName = "p"
        Me.colFULLPATH.HeaderText = "حکم / بند /ماده / تبصره/ ..."
        Me.colFULLPATH.Name = "colFULLPATH"
        Me.colFULLPATH.Width = 300
        '
        'chkIsShowAll
        '
        Me.chkIsShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowAll.AutoSize = True
        Me.chkIsShowAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIsShowAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsShowAll.Location = New System.Drawing.Point(907, 31)
        Me.chkIsShowAll.Name = "chkIsShowAll"
        Me.chkIsShowAll.Size = New System.Drawing.Size(83, 17)
        Me.chkIsShowAll.TabIndex = 20
        Me.chkIsShowAll.Text = "نمايش  همه"
        Me.chkIsShowAll.UseVisualStyleBackColor = False
        '
        'dgvGrayWord
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGrayWord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvGrayWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvGrayWord.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvGrayWord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrayWord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.dgvGrayWord.Location = New System.Drawing.Point(282, 381)
        Me.dgvGrayWord.Name = "dgvGrayWord"
        Me.dgvGrayWord.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.dgvGrayWord.Size = New System.Drawing.Size(273, 233)
        Me.dgvGrayWord.TabIndex = 17
        '
        'dgvBlackWord
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.dgvBlackWord.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvBlackWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvBlackWord.BackgroundColor = System.Drawing.Color.Maroon
        Me.dgvBlackWord.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlackWord.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.dgvBlackWord.Location = New System.Drawing.Point(4, 382)
        Me.dgvBlackWord.Name = "dgvBlackWord"
        Me.dgvBlackWord.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvBlackWord.Size = New System.Drawing.Size(273, 233)
        Me.dgvBlackWord.TabIndex = 17
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "caption"
        Me.DataGridViewTextBoxColumn9.HeaderText = "واژه گان حذفي"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "captionedited"
        Me.DataGridViewTextBoxColumn10.HeaderText = "نگارش صحيح واژه"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "capmean"
        Me.DataGridViewTextBoxColumn11.HeaderText = "معاني و مترادفها"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "desc1"
        Me.DataGridViewTextBoxColumn12.HeaderText = "توضيحات"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "cntrepeat"
        Me.DataGridViewTextBoxColumn13.HeaderText = "تعداد ترکيبات واژه"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "weightdef"
        Me.DataGridViewTextBoxColumn14.HeaderText = "وزن واژه"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "wordtype"
        Me.DataGridViewTextBoxColumn15.HeaderText = "wordtype"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "id"
        Me.DataGridViewTextBoxColumn16.HeaderText = "شناسه واژه"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'colcaption
        '
        Me.colcaption.DataPropertyName = "caption"
        Me.colcaption.HeaderText = "واژه گان تاييد شده"
        Me.colcaption.Name = "colcaption"
        Me.colcaption.Width = 150
        '
        'colcaptionedited
        '
        Me.colcaptionedited.DataPropertyName = "captionedited"
        Me.colcaptionedited.HeaderText = "نگارش صحيح واژه"
        Me.colcaptionedited.Name = "colcaptionedited"
        Me.colcaptionedited.Width = 150
        '
        'colcapmean
        '
        Me.colcapmean.DataPropertyName = "capmean"
        Me.colcapmean.HeaderText = "معاني و مترادفها"
        Me.colcapmean.Name = "colcapmean"
        Me.colcapmean.Width = 150
        '
        'coldesc1
        '
        Me.coldesc1.DataPropertyName = "desc1"
        Me.coldesc1.HeaderText = "توضيحات"
        Me.coldesc1.Name = "coldesc1"
        '
        'colcntrepeat
        '
        Me.colcntrepeat.DataPropertyName = "cntrepeat"
        Me.colcntrepeat.HeaderText = "تعداد ترکيبات واژه"
        Me.colcntrepeat.Name = "colcntrepeat"
        '
        'colweightdef
        '
        Me.colweightdef.DataPropertyName = "weightdef"
        Me.colweightdef.HeaderText = "وزن واژه"
        Me.colweightdef.Name = "colweightdef"
        Me.colweightdef.Visible = False
        '
        'colwordtype
        '
        Me.colwordtype.DataPropertyName = "wordtype"
        Me.colwordtype.HeaderText = "wordtype"
        Me.colwordtype.Name = "colwordtype"
        Me.colwordtype.Visible = False
        '
        'colikeyd
        '
        Me.colikeyd.DataPropertyName = "id"
        Me.colikeyd.HeaderText = "شناسه واژه"
        Me.colikeyd.Name = "colikeyd"
        Me.colikeyd.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "caption"
        Me.DataGridViewTextBoxColumn1.HeaderText = "واژه گان مردد"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "captionedited"
        Me.DataGridViewTextBoxColumn2.HeaderText = "نگارش صحيح واژه"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "capmean"
        Me.DataGridViewTextBoxColumn3.HeaderText = "معاني و مترادفها"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "desc1"
        Me.DataGridViewTextBoxColumn4.HeaderText = "توضيحات"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "cntrepeat"
        Me.DataGridViewTextBoxColumn5.HeaderText = "تعداد ترکيبات واژه"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "weightdef"
        Me.DataGridViewTextBoxColumn6.HeaderText = "وزن واژه"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "wordtype"
        Me.DataGridViewTextBoxColumn7.HeaderText = "wordtype"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "id"
        Me.DataGridViewTextBoxColumn8.HeaderText = "شناسه واژه"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'frmNORVEVIAWordProcessor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1096, 616)
        Me.Controls.Add(Me.dgvBlackWord)
        Me.Controls.Add(Me.dgvGrayWord)
        Me.Controls.Add(Me.dgvWhiteWord)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.wb1)
        Me.Controls.Add(Me.chkIsShowAll)
        Me.Controls.Add(Me.chkIsWordHoly)
        Me.Controls.Add(Me.chkKeyword)
        Me.Controls.Add(Me.dgv1)
        Me.Name = "frmNORVEVIAWordProcessor"
        Me.Text = "واژه پرداز مصوبات"
        Me.cntApproved.ResumeLayout(False)
        CType(Me.dgvWhiteWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntMenu1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGrayWord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlackWord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cntApproved As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntApproved_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntApproved_AddFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_Note As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cntApproved_viewBodyCompleteFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntApproved_viewBodyCompleteLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvWhiteWord As System.Windows.Forms.DataGridView
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents chkIsWordHoly As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeyword As System.Windows.Forms.ListBox
    Friend WithEvents cntMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntMenu1_AddWordApproved As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1__AddWordVacillatory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_AddWordBlackList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents cntMenu1_AddWordNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_AddWordMeanInLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMenu1_AddWordMean As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIsShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents dgvGrayWord As System.Windows.Forms.DataGridView
    Friend WithEvents dgvBlackWord As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntMenu1_EditWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents coltitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwordmeanlawsec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents collawsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colbody As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFULLPATH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cntَApproved_AddWordMeanInLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colcaption As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcaptionedited As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcapmean As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coldesc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colcntrepeat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colweightdef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colwordtype As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colikeyd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
