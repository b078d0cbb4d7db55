<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORVEVIAAdminErrorDetection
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
        Me.btnNoFirstContent = New System.Windows.Forms.Button()
        Me.btnNoLatesContent = New System.Windows.Forms.Button()
        Me.btnDuplicatedApproved = New System.Windows.Forms.Button()
        Me.btnBustyContent = New System.Windows.Forms.Button()
        Me.btnInvalidCharInContent = New System.Windows.Forms.Button()
        Me.btnNoDetailedContent = New System.Windows.Forms.Button()
        Me.btnControlViaRRK = New System.Windows.Forms.Button()
        Me.btnControlViaDastour = New System.Windows.Forms.Button()
        Me.btnControlViaDotic = New System.Windows.Forms.Button()
        Me.btnControlViaRCMajles = New System.Windows.Forms.Button()
        Me.btnControlViaShooraNegahban = New System.Windows.Forms.Button()
        Me.btnControlViaDivanEdalat = New System.Windows.Forms.Button()
        Me.spltMain = New System.Windows.Forms.SplitContainer()
        Me.btncontradictionFullPath = New System.Windows.Forms.Button()
        Me.btncontradictionEffected = New System.Windows.Forms.Button()
        Me.btncontradictionEffecter = New System.Windows.Forms.Button()
        Me.spltContent = New System.Windows.Forms.SplitContainer()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.cmnu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnu1_copyFirstMatnFromLastMatn = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_Tanghih = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawCodofication = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelatedCondid = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_LawAllNaskh = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_ApprovedRelationList = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_ApprovedRelationListEffective = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnu1_delLaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_delLawAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnu1_showLawTextRaw = New System.Windows.Forms.ToolStripMenuItem()
        Me.wb2 = New System.Windows.Forms.WebBrowser()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.wb1 = New System.Windows.Forms.WebBrowser()
        CType(Me.spltMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltMain.Panel1.SuspendLayout()
        Me.spltMain.Panel2.SuspendLayout()
        Me.spltMain.SuspendLayout()
        CType(Me.spltContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spltContent.Panel1.SuspendLayout()
        Me.spltContent.Panel2.SuspendLayout()
        Me.spltContent.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu1.SuspendLayout()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNoFirstContent
        '
        Me.btnNoFirstContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoFirstContent.Location = New System.Drawing.Point(2, 6)
        Me.btnNoFirstContent.Name = "btnNoFirstContent"
        Me.btnNoFirstContent.Size = New System.Drawing.Size(198, 41)
        Me.btnNoFirstContent.TabIndex = 0
        Me.btnNoFirstContent.Text = "فهرست مصوبات بدون متن اوليه"
        Me.btnNoFirstContent.UseVisualStyleBackColor = True
        '
        'btnNoLatesContent
        '
        Me.btnNoLatesContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoLatesContent.Location = New System.Drawing.Point(2, 47)
        Me.btnNoLatesContent.Name = "btnNoLatesContent"
        Me.btnNoLatesContent.Size = New System.Drawing.Size(198, 41)
        Me.btnNoLatesContent.TabIndex = 0
        Me.btnNoLatesContent.Text = "فهرست مصوبات بدون متن منقح"
        Me.btnNoLatesContent.UseVisualStyleBackColor = True
        '
        'btnDuplicatedApproved
        '
        Me.btnDuplicatedApproved.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuplicatedApproved.Location = New System.Drawing.Point(2, 88)
        Me.btnDuplicatedApproved.Name = "btnDuplicatedApproved"
        Me.btnDuplicatedApproved.Size = New System.Drawing.Size(198, 41)
        Me.btnDuplicatedApproved.TabIndex = 0
        Me.btnDuplicatedApproved.Text = "فهرست مصوبات تکراري"
        Me.btnDuplicatedApproved.UseVisualStyleBackColor = True
        '
        'btnBustyContent
        '
        Me.btnBustyContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBustyContent.Location = New System.Drawing.Point(2, 129)
        Me.btnBustyContent.Name = "btnBustyContent"
        Me.btnBustyContent.Size = New System.Drawing.Size(198, 41)
        Me.btnBustyContent.TabIndex = 0
        Me.btnBustyContent.Text = "فهرست مصوبات داراي متون بهمريخته"
        Me.btnBustyContent.UseVisualStyleBackColor = True
        '
        'btnInvalidCharInContent
        '
        Me.btnInvalidCharInContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInvalidCharInContent.Location = New System.Drawing.Point(2, 170)
        Me.btnInvalidCharInContent.Name = "btnInvalidCharInContent"
        Me.btnInvalidCharInContent.Size = New System.Drawing.Size(198, 41)
        Me.btnInvalidCharInContent.TabIndex = 0
        Me.btnInvalidCharInContent.Text = "فهرست مصوبات داراي واژه هاي ""ههه"" بجاي برخي اعداد"
        Me.btnInvalidCharInContent.UseVisualStyleBackColor = True
        '
        'btnNoDetailedContent
        '
        Me.btnNoDetailedContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNoDetailedContent.Location = New System.Drawing.Point(2, 211)
        Me.btnNoDetailedContent.Name = "btnNoDetailedContent"
        Me.btnNoDetailedContent.Size = New System.Drawing.Size(198, 41)
        Me.btnNoDetailedContent.TabIndex = 0
        Me.btnNoDetailedContent.Text = "فهرست مصوبات جزءنگاري نشده"
        Me.btnNoDetailedContent.UseVisualStyleBackColor = True
        '
        'btnControlViaRRK
        '
        Me.btnControlViaRRK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaRRK.Location = New System.Drawing.Point(2, 252)
        Me.btnControlViaRRK.Name = "btnControlViaRRK"
        Me.btnControlViaRRK.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaRRK.TabIndex = 0
        Me.btnControlViaRRK.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با روزنامه رسمي"
        Me.btnControlViaRRK.UseVisualStyleBackColor = True
        '
        'btnControlViaDastour
        '
        Me.btnControlViaDastour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaDastour.Location = New System.Drawing.Point(2, 293)
        Me.btnControlViaDastour.Name = "btnControlViaDastour"
        Me.btnControlViaDastour.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaDastour.TabIndex = 0
        Me.btnControlViaDastour.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با دستور"
        Me.btnControlViaDastour.UseVisualStyleBackColor = True
        '
        'btnControlViaDotic
        '
        Me.btnControlViaDotic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaDotic.Location = New System.Drawing.Point(2, 334)
        Me.btnControlViaDotic.Name = "btnControlViaDotic"
        Me.btnControlViaDotic.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaDotic.TabIndex = 0
        Me.btnControlViaDotic.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با داتيک"
        Me.btnControlViaDotic.UseVisualStyleBackColor = True
        '
        'btnControlViaRCMajles
        '
        Me.btnControlViaRCMajles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaRCMajles.Location = New System.Drawing.Point(2, 375)
        Me.btnControlViaRCMajles.Name = "btnControlViaRCMajles"
        Me.btnControlViaRCMajles.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaRCMajles.TabIndex = 0
        Me.btnControlViaRCMajles.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با مرکز پژوهش ها"
        Me.btnControlViaRCMajles.UseVisualStyleBackColor = True
        '
        'btnControlViaShooraNegahban
        '
        Me.btnControlViaShooraNegahban.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaShooraNegahban.Location = New System.Drawing.Point(2, 416)
        Me.btnControlViaShooraNegahban.Name = "btnControlViaShooraNegahban"
        Me.btnControlViaShooraNegahban.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaShooraNegahban.TabIndex = 0
        Me.btnControlViaShooraNegahban.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با شوراي نگهبان"
        Me.btnControlViaShooraNegahban.UseVisualStyleBackColor = True
        '
        'btnControlViaDivanEdalat
        '
        Me.btnControlViaDivanEdalat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControlViaDivanEdalat.Location = New System.Drawing.Point(2, 457)
        Me.btnControlViaDivanEdalat.Name = "btnControlViaDivanEdalat"
        Me.btnControlViaDivanEdalat.Size = New System.Drawing.Size(198, 41)
        Me.btnControlViaDivanEdalat.TabIndex = 0
        Me.btnControlViaDivanEdalat.Text = "کنترل و مغايرت گيري فهرست-متون مصوبات با ديوان عدالت"
        Me.btnControlViaDivanEdalat.UseVisualStyleBackColor = True
        '
        'spltMain
        '
        Me.spltMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltMain.Location = New System.Drawing.Point(0, 0)
        Me.spltMain.Name = "spltMain"
        '
        'spltMain.Panel1
        '
        Me.spltMain.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.spltMain.Panel1.Controls.Add(Me.btnNoFirstContent)
        Me.spltMain.Panel1.Controls.Add(Me.btncontradictionFullPath)
        Me.spltMain.Panel1.Controls.Add(Me.btncontradictionEffected)
        Me.spltMain.Panel1.Controls.Add(Me.btncontradictionEffecter)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaDivanEdalat)
        Me.spltMain.Panel1.Controls.Add(Me.btnNoLatesContent)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaShooraNegahban)
        Me.spltMain.Panel1.Controls.Add(Me.btnDuplicatedApproved)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaRCMajles)
        Me.spltMain.Panel1.Controls.Add(Me.btnBustyContent)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaDotic)
        Me.spltMain.Panel1.Controls.Add(Me.btnInvalidCharInContent)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaDastour)
        Me.spltMain.Panel1.Controls.Add(Me.btnNoDetailedContent)
        Me.spltMain.Panel1.Controls.Add(Me.btnControlViaRRK)
        Me.spltMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltMain.Panel2
        '
        Me.spltMain.Panel2.Controls.Add(Me.spltContent)
        Me.spltMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltMain.Size = New System.Drawing.Size(999, 640)
        Me.spltMain.SplitterDistance = 206
        Me.spltMain.TabIndex = 1
        '
        'btncontradictionFullPath
        '
        Me.btncontradictionFullPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncontradictionFullPath.Location = New System.Drawing.Point(2, 595)
        Me.btncontradictionFullPath.Name = "btncontradictionFullPath"
        Me.btncontradictionFullPath.Size = New System.Drawing.Size(198, 41)
        Me.btncontradictionFullPath.TabIndex = 0
        Me.btncontradictionFullPath.Text = "مغايرت بين مسير کامل ماده-تبصره-بند ...  با خود ماده يا..."
        Me.btncontradictionFullPath.UseVisualStyleBackColor = True
        '
        'btncontradictionEffected
        '
        Me.btncontradictionEffected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncontradictionEffected.Location = New System.Drawing.Point(2, 555)
        Me.btncontradictionEffected.Name = "btncontradictionEffected"
        Me.btncontradictionEffected.Size = New System.Drawing.Size(198, 41)
        Me.btncontradictionEffected.TabIndex = 0
        Me.btncontradictionEffected.Text = "عمليات تنقيحي داراي مغايريت بين مصوبه و ماده مرتبط - متاثر"
        Me.btncontradictionEffected.UseVisualStyleBackColor = True
        '
        'btncontradictionEffecter
        '
        Me.btncontradictionEffecter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncontradictionEffecter.Location = New System.Drawing.Point(3, 513)
        Me.btncontradictionEffecter.Name = "btncontradictionEffecter"
        Me.btncontradictionEffecter.Size = New System.Drawing.Size(198, 41)
        Me.btncontradictionEffecter.TabIndex = 0
        Me.btncontradictionEffecter.Text = "عمليات تنقيحي داراي مغايريت بين مصوبه و ماده مرتبط - موثر"
        Me.btncontradictionEffecter.UseVisualStyleBackColor = True
        '
        'spltContent
        '
        Me.spltContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltContent.Location = New System.Drawing.Point(0, 0)
        Me.spltContent.Name = "spltContent"
        Me.spltContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltContent.Panel1
        '
        Me.spltContent.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spltContent.Panel1.Controls.Add(Me.dgv1)
        Me.spltContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'spltContent.Panel2
        '
        Me.spltContent.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.spltContent.Panel2.Controls.Add(Me.wb2)
        Me.spltContent.Panel2.Controls.Add(Me.dgv2)
        Me.spltContent.Panel2.Controls.Add(Me.wb1)
        Me.spltContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.spltContent.Size = New System.Drawing.Size(789, 640)
        Me.spltContent.SplitterDistance = 220
        Me.spltContent.TabIndex = 0
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.ContextMenuStrip = Me.cmnu1
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(789, 220)
        Me.dgv1.TabIndex = 0
        '
        'cmnu1
        '
        Me.cmnu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnu1_copyFirstMatnFromLastMatn, Me.cmnu1_fav, Me.cmnu1_Tanghih, Me.cmnu1_LawCodofication, Me.cmnu1_ApprovedRelatedCondid, Me.cmnu1_LawAllNaskh, Me.cmnu1_sep1, Me.cmnu1_ApprovedRelationList, Me.cmnu1_ApprovedRelationListEffective, Me.cmnu1_sep2, Me.cmnu1_delLaw, Me.cmnu1_delLawAll, Me.cmnu1_showLawTextRaw})
        Me.cmnu1.Name = "cmnu1"
        Me.cmnu1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmnu1.Size = New System.Drawing.Size(412, 258)
        '
        'cmnu1_copyFirstMatnFromLastMatn
        '
        Me.cmnu1_copyFirstMatnFromLastMatn.Name = "cmnu1_copyFirstMatnFromLastMatn"
        Me.cmnu1_copyFirstMatnFromLastMatn.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_copyFirstMatnFromLastMatn.Text = "کپي متن نهايي در متن اوليه"
        '
        'cmnu1_fav
        '
        Me.cmnu1_fav.Name = "cmnu1_fav"
        Me.cmnu1_fav.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_fav.Text = "سبد کاربر"
        '
        'cmnu1_Tanghih
        '
        Me.cmnu1_Tanghih.Name = "cmnu1_Tanghih"
        Me.cmnu1_Tanghih.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_Tanghih.Text = "تنقيح هوشمند"
        '
        'cmnu1_LawCodofication
        '
        Me.cmnu1_LawCodofication.Name = "cmnu1_LawCodofication"
        Me.cmnu1_LawCodofication.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawCodofication.Text = "مشاهده فرم کديفيکاسيون"
        '
        'cmnu1_ApprovedRelatedCondid
        '
        Me.cmnu1_ApprovedRelatedCondid.Name = "cmnu1_ApprovedRelatedCondid"
        Me.cmnu1_ApprovedRelatedCondid.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelatedCondid.Text = "مصوبات مرتبط پيشنهادي"
        '
        'cmnu1_LawAllNaskh
        '
        Me.cmnu1_LawAllNaskh.Name = "cmnu1_LawAllNaskh"
        Me.cmnu1_LawAllNaskh.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_LawAllNaskh.Text = "فهرست عمليات تنقيحي(نسخ : اصلاح، نسخ صريح، ضمني و ...) مصوبه"
        '
        'cmnu1_sep1
        '
        Me.cmnu1_sep1.Name = "cmnu1_sep1"
        Me.cmnu1_sep1.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_ApprovedRelationList
        '
        Me.cmnu1_ApprovedRelationList.Name = "cmnu1_ApprovedRelationList"
        Me.cmnu1_ApprovedRelationList.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationList.Text = "لیست مصوبات مرتبط (ناسخ-اصلاح کننده-تفسیر و ....)"
        '
        'cmnu1_ApprovedRelationListEffective
        '
        Me.cmnu1_ApprovedRelationListEffective.Name = "cmnu1_ApprovedRelationListEffective"
        Me.cmnu1_ApprovedRelationListEffective.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_ApprovedRelationListEffective.Text = "لیست مصوبات مرتبط اثرپذير از اين مصوبه"
        '
        'cmnu1_sep2
        '
        Me.cmnu1_sep2.Name = "cmnu1_sep2"
        Me.cmnu1_sep2.Size = New System.Drawing.Size(408, 6)
        '
        'cmnu1_delLaw
        '
        Me.cmnu1_delLaw.Name = "cmnu1_delLaw"
        Me.cmnu1_delLaw.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_delLaw.Text = "حذف مصوبه"
        '
        'cmnu1_delLawAll
        '
        Me.cmnu1_delLawAll.Name = "cmnu1_delLawAll"
        Me.cmnu1_delLawAll.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_delLawAll.Text = "حذف همه موارد تکراری استفاده نشده"
        '
        'cmnu1_showLawTextRaw
        '
        Me.cmnu1_showLawTextRaw.Name = "cmnu1_showLawTextRaw"
        Me.cmnu1_showLawTextRaw.Size = New System.Drawing.Size(411, 22)
        Me.cmnu1_showLawTextRaw.Text = "نمايش و ويرايش متن اوليه يکپارچه"
        '
        'wb2
        '
        Me.wb2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb2.Location = New System.Drawing.Point(356, 102)
        Me.wb2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb2.Name = "wb2"
        Me.wb2.Size = New System.Drawing.Size(430, 302)
        Me.wb2.TabIndex = 2
        '
        'dgv2
        '
        Me.dgv2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.ContextMenuStrip = Me.cmnu1
        Me.dgv2.Location = New System.Drawing.Point(3, 3)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.Size = New System.Drawing.Size(783, 93)
        Me.dgv2.TabIndex = 1
        '
        'wb1
        '
        Me.wb1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb1.Location = New System.Drawing.Point(9, 102)
        Me.wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb1.Name = "wb1"
        Me.wb1.Size = New System.Drawing.Size(341, 306)
        Me.wb1.TabIndex = 0
        '
        'NORVEVIAAdminErrorDetection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(999, 640)
        Me.Controls.Add(Me.spltMain)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "NORVEVIAAdminErrorDetection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت اشتباهات و خطاها"
        Me.spltMain.Panel1.ResumeLayout(False)
        Me.spltMain.Panel2.ResumeLayout(False)
        CType(Me.spltMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltMain.ResumeLayout(False)
        Me.spltContent.Panel1.ResumeLayout(False)
        Me.spltContent.Panel2.ResumeLayout(False)
        CType(Me.spltContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spltContent.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu1.ResumeLayout(False)
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNoFirstContent As System.Windows.Forms.Button
    Friend WithEvents btnNoLatesContent As System.Windows.Forms.Button
    Friend WithEvents btnDuplicatedApproved As System.Windows.Forms.Button
    Friend WithEvents btnBustyContent As System.Windows.Forms.Button
    Friend WithEvents btnInvalidCharInContent As System.Windows.Forms.Button
    Friend WithEvents btnNoDetailedContent As System.Windows.Forms.Button
    Friend WithEvents btnControlViaRRK As System.Windows.Forms.Button
    Friend WithEvents btnControlViaDastour As System.Windows.Forms.Button
    Friend WithEvents btnControlViaDotic As System.Windows.Forms.Button
    Friend WithEvents btnControlViaRCMajles As System.Windows.Forms.Button
    Friend WithEvents btnControlViaShooraNegahban As System.Windows.Forms.Button
    Friend WithEvents btnControlViaDivanEdalat As System.Windows.Forms.Button
    Friend WithEvents spltMain As System.Windows.Forms.SplitContainer
    Friend WithEvents spltContent As System.Windows.Forms.SplitContainer
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents btncontradictionEffected As System.Windows.Forms.Button
    Friend WithEvents btncontradictionEffecter As System.Windows.Forms.Button
    Friend WithEvents btncontradictionFullPath As System.Windows.Forms.Button
    Friend WithEvents cmnu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnu1_copyFirstMatnFromLastMatn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_fav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_Tanghih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawCodofication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelatedCondid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_LawAllNaskh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_ApprovedRelationList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_ApprovedRelationListEffective As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmnu1_delLaw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents wb2 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmnu1_delLawAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnu1_showLawTextRaw As System.Windows.Forms.ToolStripMenuItem
End Class
