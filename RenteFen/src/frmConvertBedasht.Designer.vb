Partial Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSQLiteNadahPass = New System.Windows.Forms.TextBox()
        Me.txtSQLiteNahadDBFilePath = New System.Windows.Forms.TextBox()
        Me.btnSelectSQLIteNahadDB = New System.Windows.Forms.Button()
        Me.rdoSQL = New System.Windows.Forms.RadioButton()
        Me.rdoSQLite = New System.Windows.Forms.RadioButton()
        Me.txtMySqlPass = New System.Windows.Forms.TextBox()
        Me.txtMySqlPort = New System.Windows.Forms.TextBox()
        Me.txtMySqlUser = New System.Windows.Forms.TextBox()
        Me.txtMySqlDB = New System.Windows.Forms.TextBox()
        Me.txtMySqlServer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSetLWPlanHirerarchy = New System.Windows.Forms.Button()
        Me.txtAndroidDBFilePath = New System.Windows.Forms.TextBox()
        Me.btnAddPlanText2Section = New System.Windows.Forms.Button()
        Me.btnInternalApprovedConvert = New System.Windows.Forms.Button()
        Me.btnConvertOpinion = New System.Windows.Forms.Button()
        Me.btnConvert2MySQL = New System.Windows.Forms.Button()
        Me.btnSelectAndroidDB = New System.Windows.Forms.Button()
        Me.chkSQLServer = New System.Windows.Forms.CheckBox()
        Me.chkSQLServerAndAndroid = New System.Windows.Forms.CheckBox()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkAndroid = New System.Windows.Forms.CheckBox()
        Me.chkLaws = New System.Windows.Forms.CheckBox()
        Me.chkUpdate = New System.Windows.Forms.CheckBox()
        Me.chkBody = New System.Windows.Forms.CheckBox()
        Me.chkEffective = New System.Windows.Forms.CheckBox()
        Me.chkExecuter = New System.Windows.Forms.CheckBox()
        Me.chkNullDate = New System.Windows.Forms.CheckBox()
        Me.chkTopic = New System.Windows.Forms.CheckBox()
        Me.chkIsIndexCreate = New System.Windows.Forms.CheckBox()
        Me.chkLawOpinionMerg = New System.Windows.Forms.CheckBox()
        Me.chkOpinion = New System.Windows.Forms.CheckBox()
        Me.lstRes = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtSQLiteNadahPass)
        Me.GroupBox1.Controls.Add(Me.txtSQLiteNahadDBFilePath)
        Me.GroupBox1.Controls.Add(Me.btnSelectSQLIteNahadDB)
        Me.GroupBox1.Controls.Add(Me.rdoSQL)
        Me.GroupBox1.Controls.Add(Me.rdoSQLite)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(1063, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "انتقال اطلاعات از"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(952, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "رمز عبور"
        '
        'txtSQLiteNadahPass
        '
        Me.txtSQLiteNadahPass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLiteNadahPass.Location = New System.Drawing.Point(855, 20)
        Me.txtSQLiteNadahPass.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSQLiteNadahPass.Name = "txtSQLiteNadahPass"
        Me.txtSQLiteNadahPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSQLiteNadahPass.Size = New System.Drawing.Size(96, 21)
        Me.txtSQLiteNadahPass.TabIndex = 4
        Me.txtSQLiteNadahPass.Text = "YOUR_SQLITE_PASSWORD"
        '
        'txtSQLiteNahadDBFilePath
        '
        Me.txtSQLiteNahadDBFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLiteNahadDBFilePath.Location = New System.Drawing.Point(90, 19)
        Me.txtSQLiteNahadDBFilePath.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSQLiteNahadDBFilePath.Name = "txtSQLiteNahadDBFilePath"
        Me.txtSQLiteNahadDBFilePath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSQLiteNahadDBFilePath.Size = New System.Drawing.Size(763, 21)
        Me.txtSQLiteNahadDBFilePath.TabIndex = 3
        Me.txtSQLiteNahadDBFilePath.Text = "C:\Users\user\Desktop\Mobile\NahadMobile\deploye\LawBrowser4.db"
        '
        'btnSelectSQLIteNahadDB
        '
        Me.btnSelectSQLIteNahadDB.Location = New System.Drawing.Point(7, 17)
        Me.btnSelectSQLIteNahadDB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSelectSQLIteNahadDB.Name = "btnSelectSQLIteNahadDB"
        Me.btnSelectSQLIteNahadDB.Size = New System.Drawing.Size(81, 24)
        Me.btnSelectSQLIteNahadDB.TabIndex = 2
        Me.btnSelectSQLIteNahadDB.Text = "انتخاب فايلDB"
        Me.btnSelectSQLIteNahadDB.UseVisualStyleBackColor = True
        '
        'rdoSQL
        '
        Me.rdoSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoSQL.AutoSize = True
        Me.rdoSQL.Location = New System.Drawing.Point(1012, 76)
        Me.rdoSQL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdoSQL.Name = "rdoSQL"
        Me.rdoSQL.Size = New System.Drawing.Size(44, 17)
        Me.rdoSQL.TabIndex = 1
        Me.rdoSQL.Text = "SQL"
        Me.rdoSQL.UseVisualStyleBackColor = True
        '
        'rdoSQLite
        '
        Me.rdoSQLite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rdoSQLite.AutoSize = True
        Me.rdoSQLite.Checked = True
        Me.rdoSQLite.Location = New System.Drawing.Point(1000, 23)
        Me.rdoSQLite.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdoSQLite.Name = "rdoSQLite"
        Me.rdoSQLite.Size = New System.Drawing.Size(56, 17)
        Me.rdoSQLite.TabIndex = 0
        Me.rdoSQLite.TabStop = True
        Me.rdoSQLite.Text = "SQLite"
        Me.rdoSQLite.UseVisualStyleBackColor = True
        '
        'txtMySqlPass
        '
        Me.txtMySqlPass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMySqlPass.Location = New System.Drawing.Point(370, 18)
        Me.txtMySqlPass.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySqlPass.Name = "txtMySqlPass"
        Me.txtMySqlPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMySqlPass.Size = New System.Drawing.Size(79, 21)
        Me.txtMySqlPass.TabIndex = 4
        Me.txtMySqlPass.Text = "YOUR_MYSQL_PASSWORD"
        '
        'txtMySqlPort
        '
        Me.txtMySqlPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMySqlPort.Location = New System.Drawing.Point(798, 18)
        Me.txtMySqlPort.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySqlPort.Name = "txtMySqlPort"
        Me.txtMySqlPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMySqlPort.Size = New System.Drawing.Size(36, 21)
        Me.txtMySqlPort.TabIndex = 4
        Me.txtMySqlPort.Text = "1294"
        '
        'txtMySqlUser
        '
        Me.txtMySqlUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMySqlUser.Location = New System.Drawing.Point(502, 18)
        Me.txtMySqlUser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySqlUser.Name = "txtMySqlUser"
        Me.txtMySqlUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMySqlUser.Size = New System.Drawing.Size(75, 21)
        Me.txtMySqlUser.TabIndex = 4
        Me.txtMySqlUser.Text = "root"
        '
        'txtMySqlDB
        '
        Me.txtMySqlDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMySqlDB.Location = New System.Drawing.Point(636, 18)
        Me.txtMySqlDB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySqlDB.Name = "txtMySqlDB"
        Me.txtMySqlDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMySqlDB.Size = New System.Drawing.Size(83, 21)
        Me.txtMySqlDB.TabIndex = 4
        Me.txtMySqlDB.Text = "railway"
        '
        'txtMySqlServer
        '
        Me.txtMySqlServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMySqlServer.Location = New System.Drawing.Point(864, 18)
        Me.txtMySqlServer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtMySqlServer.Name = "txtMySqlServer"
        Me.txtMySqlServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMySqlServer.Size = New System.Drawing.Size(87, 21)
        Me.txtMySqlServer.TabIndex = 4
        Me.txtMySqlServer.Text = "127.0.0.1"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(954, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "سرويس دهنده سايت"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(832, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "پورت"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(725, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "بانک اطلاعاتي"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(580, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "نام کاربري"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(454, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "رمز عبور"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.btnSetLWPlanHirerarchy)
        Me.GroupBox2.Controls.Add(Me.txtAndroidDBFilePath)
        Me.GroupBox2.Controls.Add(Me.btnAddPlanText2Section)
        Me.GroupBox2.Controls.Add(Me.btnInternalApprovedConvert)
        Me.GroupBox2.Controls.Add(Me.btnConvertOpinion)
        Me.GroupBox2.Controls.Add(Me.btnConvert2MySQL)
        Me.GroupBox2.Controls.Add(Me.txtMySqlPass)
        Me.GroupBox2.Controls.Add(Me.btnSelectAndroidDB)
        Me.GroupBox2.Controls.Add(Me.chkSQLServer)
        Me.GroupBox2.Controls.Add(Me.txtMySqlPort)
        Me.GroupBox2.Controls.Add(Me.chkSQLServerAndAndroid)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtMySqlUser)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtMySqlDB)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtMySqlServer)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 108)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(1063, 123)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "انتقال به"
        '
        'btnSetLWPlanHirerarchy
        '
        Me.btnSetLWPlanHirerarchy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSetLWPlanHirerarchy.Location = New System.Drawing.Point(5, 10)
        Me.btnSetLWPlanHirerarchy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSetLWPlanHirerarchy.Name = "btnSetLWPlanHirerarchy"
        Me.btnSetLWPlanHirerarchy.Size = New System.Drawing.Size(111, 53)
        Me.btnSetLWPlanHirerarchy.TabIndex = 6
        Me.btnSetLWPlanHirerarchy.Text = "اصلاح شناسه هاي سلسله مراتبي پلان موضوعي"
        Me.btnSetLWPlanHirerarchy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSetLWPlanHirerarchy.UseVisualStyleBackColor = True
        '
        'txtAndroidDBFilePath
        '
        Me.txtAndroidDBFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAndroidDBFilePath.Enabled = False
        Me.txtAndroidDBFilePath.Location = New System.Drawing.Point(127, 96)
        Me.txtAndroidDBFilePath.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtAndroidDBFilePath.Name = "txtAndroidDBFilePath"
        Me.txtAndroidDBFilePath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAndroidDBFilePath.Size = New System.Drawing.Size(859, 21)
        Me.txtAndroidDBFilePath.TabIndex = 5
        Me.txtAndroidDBFilePath.Text = "C:\Users\user\Desktop\Mobile\NahadMobile\deploye\mmdotic.mmn"
        '
        'btnAddPlanText2Section
        '
        Me.btnAddPlanText2Section.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnAddPlanText2Section.Location = New System.Drawing.Point(273, 11)
        Me.btnAddPlanText2Section.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAddPlanText2Section.Name = "btnAddPlanText2Section"
        Me.btnAddPlanText2Section.Size = New System.Drawing.Size(91, 53)
        Me.btnAddPlanText2Section.TabIndex = 6
        Me.btnAddPlanText2Section.Text = "3)اضافه کردن متن پلان به مواد"
        Me.btnAddPlanText2Section.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddPlanText2Section.UseVisualStyleBackColor = True
        '
        'btnInternalApprovedConvert
        '
        Me.btnInternalApprovedConvert.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnInternalApprovedConvert.Location = New System.Drawing.Point(6, 67)
        Me.btnInternalApprovedConvert.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnInternalApprovedConvert.Name = "btnInternalApprovedConvert"
        Me.btnInternalApprovedConvert.Size = New System.Drawing.Size(200, 24)
        Me.btnInternalApprovedConvert.TabIndex = 6
        Me.btnInternalApprovedConvert.Text = "3)کانورت مقررات داخلي"
        Me.btnInternalApprovedConvert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInternalApprovedConvert.UseVisualStyleBackColor = True
        '
        'btnConvertOpinion
        '
        Me.btnConvertOpinion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnConvertOpinion.Location = New System.Drawing.Point(209, 11)
        Me.btnConvertOpinion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnConvertOpinion.Name = "btnConvertOpinion"
        Me.btnConvertOpinion.Size = New System.Drawing.Size(60, 53)
        Me.btnConvertOpinion.TabIndex = 6
        Me.btnConvertOpinion.Text = "2)کانورت آراء"
        Me.btnConvertOpinion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConvertOpinion.UseVisualStyleBackColor = True
        '
        'btnConvert2MySQL
        '
        Me.btnConvert2MySQL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnConvert2MySQL.Location = New System.Drawing.Point(120, 11)
        Me.btnConvert2MySQL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnConvert2MySQL.Name = "btnConvert2MySQL"
        Me.btnConvert2MySQL.Size = New System.Drawing.Size(86, 53)
        Me.btnConvert2MySQL.TabIndex = 6
        Me.btnConvert2MySQL.Text = "1)کانورت به پايگاه قوانين و مقررات"
        Me.btnConvert2MySQL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConvert2MySQL.UseVisualStyleBackColor = True
        '
        'btnSelectAndroidDB
        '
        Me.btnSelectAndroidDB.Enabled = False
        Me.btnSelectAndroidDB.Location = New System.Drawing.Point(7, 94)
        Me.btnSelectAndroidDB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSelectAndroidDB.Name = "btnSelectAndroidDB"
        Me.btnSelectAndroidDB.Size = New System.Drawing.Size(115, 24)
        Me.btnSelectAndroidDB.TabIndex = 4
        Me.btnSelectAndroidDB.Text = "انتخاب فايلDB موبايل"
        Me.btnSelectAndroidDB.UseVisualStyleBackColor = True
        '
        'chkSQLServer
        '
        Me.chkSQLServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSQLServer.AutoSize = True
        Me.chkSQLServer.Checked = True
        Me.chkSQLServer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSQLServer.Location = New System.Drawing.Point(905, 47)
        Me.chkSQLServer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSQLServer.Name = "chkSQLServer"
        Me.chkSQLServer.Size = New System.Drawing.Size(149, 17)
        Me.chkSQLServer.TabIndex = 1
        Me.chkSQLServer.Text = "به اس کيو ال (SQL Server)"
        Me.chkSQLServer.UseVisualStyleBackColor = True
        '
        'chkSQLServerAndAndroid
        '
        Me.chkSQLServerAndAndroid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSQLServerAndAndroid.AutoSize = True
        Me.chkSQLServerAndAndroid.Location = New System.Drawing.Point(990, 98)
        Me.chkSQLServerAndAndroid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSQLServerAndAndroid.Name = "chkSQLServerAndAndroid"
        Me.chkSQLServerAndAndroid.Size = New System.Drawing.Size(66, 17)
        Me.chkSQLServerAndAndroid.TabIndex = 0
        Me.chkSQLServerAndAndroid.Text = "به موبايل"
        Me.chkSQLServerAndAndroid.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(6, 10)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(144, 64)
        Me.btnStart.TabIndex = 1
        Me.btnStart.Text = "شروع انتقال اطلاعات به اس کيو ال و سپس به موبايل بهداشت"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.chkAndroid)
        Me.GroupBox3.Controls.Add(Me.chkLaws)
        Me.GroupBox3.Controls.Add(Me.chkUpdate)
        Me.GroupBox3.Controls.Add(Me.btnStart)
        Me.GroupBox3.Controls.Add(Me.chkBody)
        Me.GroupBox3.Controls.Add(Me.chkEffective)
        Me.GroupBox3.Controls.Add(Me.chkExecuter)
        Me.GroupBox3.Controls.Add(Me.chkNullDate)
        Me.GroupBox3.Controls.Add(Me.chkTopic)
        Me.GroupBox3.Controls.Add(Me.chkIsIndexCreate)
        Me.GroupBox3.Controls.Add(Me.chkLawOpinionMerg)
        Me.GroupBox3.Controls.Add(Me.chkOpinion)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 250)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(1062, 78)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "آيتم هاي انتقالي"
        '
        'chkAndroid
        '
        Me.chkAndroid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAndroid.AutoSize = True
        Me.chkAndroid.Checked = True
        Me.chkAndroid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAndroid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkAndroid.Location = New System.Drawing.Point(346, 26)
        Me.chkAndroid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkAndroid.Name = "chkAndroid"
        Me.chkAndroid.Size = New System.Drawing.Size(118, 17)
        Me.chkAndroid.TabIndex = 0
        Me.chkAndroid.Text = "ايجاد اطلاعات موبايل"
        Me.chkAndroid.UseVisualStyleBackColor = True
        '
        'chkLaws
        '
        Me.chkLaws.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLaws.AutoSize = True
        Me.chkLaws.Checked = True
        Me.chkLaws.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLaws.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkLaws.Location = New System.Drawing.Point(736, 50)
        Me.chkLaws.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkLaws.Name = "chkLaws"
        Me.chkLaws.Size = New System.Drawing.Size(93, 17)
        Me.chkLaws.TabIndex = 0
        Me.chkLaws.Text = "ليست مصوبات"
        Me.chkLaws.UseVisualStyleBackColor = True
        '
        'chkUpdate
        '
        Me.chkUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUpdate.AutoSize = True
        Me.chkUpdate.Checked = True
        Me.chkUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkUpdate.Location = New System.Drawing.Point(641, 26)
        Me.chkUpdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkUpdate.Name = "chkUpdate"
        Me.chkUpdate.Size = New System.Drawing.Size(75, 17)
        Me.chkUpdate.TabIndex = 0
        Me.chkUpdate.Text = "بروزرساني"
        Me.chkUpdate.UseVisualStyleBackColor = True
        '
        'chkBody
        '
        Me.chkBody.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBody.AutoSize = True
        Me.chkBody.Checked = True
        Me.chkBody.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBody.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkBody.Location = New System.Drawing.Point(785, 26)
        Me.chkBody.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBody.Name = "chkBody"
        Me.chkBody.Size = New System.Drawing.Size(44, 17)
        Me.chkBody.TabIndex = 0
        Me.chkBody.Text = "متن"
        Me.chkBody.UseVisualStyleBackColor = True
        '
        'chkEffective
        '
        Me.chkEffective.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEffective.AutoSize = True
        Me.chkEffective.Checked = True
        Me.chkEffective.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEffective.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkEffective.Location = New System.Drawing.Point(839, 50)
        Me.chkEffective.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkEffective.Name = "chkEffective"
        Me.chkEffective.Size = New System.Drawing.Size(85, 17)
        Me.chkEffective.TabIndex = 0
        Me.chkEffective.Text = "قوانين فرعي"
        Me.chkEffective.UseVisualStyleBackColor = True
        '
        'chkExecuter
        '
        Me.chkExecuter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExecuter.AutoSize = True
        Me.chkExecuter.Checked = True
        Me.chkExecuter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExecuter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkExecuter.Location = New System.Drawing.Point(833, 26)
        Me.chkExecuter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkExecuter.Name = "chkExecuter"
        Me.chkExecuter.Size = New System.Drawing.Size(91, 17)
        Me.chkExecuter.TabIndex = 0
        Me.chkExecuter.Text = "دستگاه مجري"
        Me.chkExecuter.UseVisualStyleBackColor = True
        '
        'chkNullDate
        '
        Me.chkNullDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNullDate.AutoSize = True
        Me.chkNullDate.Checked = True
        Me.chkNullDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNullDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkNullDate.Location = New System.Drawing.Point(930, 26)
        Me.chkNullDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkNullDate.Name = "chkNullDate"
        Me.chkNullDate.Size = New System.Drawing.Size(126, 17)
        Me.chkNullDate.TabIndex = 0
        Me.chkNullDate.Text = "بروزرساني تاريخ خالي"
        Me.chkNullDate.UseVisualStyleBackColor = True
        '
        'chkTopic
        '
        Me.chkTopic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTopic.AutoSize = True
        Me.chkTopic.Checked = True
        Me.chkTopic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTopic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkTopic.Location = New System.Drawing.Point(984, 47)
        Me.chkTopic.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkTopic.Name = "chkTopic"
        Me.chkTopic.Size = New System.Drawing.Size(70, 17)
        Me.chkTopic.TabIndex = 0
        Me.chkTopic.Text = "موضوعات"
        Me.chkTopic.UseVisualStyleBackColor = True
        '
        'chkIsIndexCreate
        '
        Me.chkIsIndexCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsIndexCreate.AutoSize = True
        Me.chkIsIndexCreate.Checked = True
        Me.chkIsIndexCreate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsIndexCreate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsIndexCreate.Location = New System.Drawing.Point(332, 47)
        Me.chkIsIndexCreate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIsIndexCreate.Name = "chkIsIndexCreate"
        Me.chkIsIndexCreate.Size = New System.Drawing.Size(132, 17)
        Me.chkIsIndexCreate.TabIndex = 0
        Me.chkIsIndexCreate.Text = "ايندکس اطلاعات موبايل"
        Me.chkIsIndexCreate.UseVisualStyleBackColor = True
        '
        'chkLawOpinionMerg
        '
        Me.chkLawOpinionMerg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLawOpinionMerg.AutoSize = True
        Me.chkLawOpinionMerg.Checked = True
        Me.chkLawOpinionMerg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLawOpinionMerg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkLawOpinionMerg.Location = New System.Drawing.Point(470, 26)
        Me.chkLawOpinionMerg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkLawOpinionMerg.Name = "chkLawOpinionMerg"
        Me.chkLawOpinionMerg.Size = New System.Drawing.Size(165, 17)
        Me.chkLawOpinionMerg.TabIndex = 0
        Me.chkLawOpinionMerg.Text = "يکسان سازي مصوبات و نظرات"
        Me.chkLawOpinionMerg.UseVisualStyleBackColor = True
        '
        'chkOpinion
        '
        Me.chkOpinion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOpinion.AutoSize = True
        Me.chkOpinion.Checked = True
        Me.chkOpinion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpinion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkOpinion.Location = New System.Drawing.Point(662, 50)
        Me.chkOpinion.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkOpinion.Name = "chkOpinion"
        Me.chkOpinion.Size = New System.Drawing.Size(54, 17)
        Me.chkOpinion.TabIndex = 0
        Me.chkOpinion.Text = "نظرات"
        Me.chkOpinion.UseVisualStyleBackColor = True
        '
        'lstRes
        '
        Me.lstRes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lstRes.FormattingEnabled = True
        Me.lstRes.Location = New System.Drawing.Point(10, 333)
        Me.lstRes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstRes.Name = "lstRes"
        Me.lstRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstRes.Size = New System.Drawing.Size(1061, 251)
        Me.lstRes.TabIndex = 3
        '
        'frmConvertBedasht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1079, 590)
        Me.Controls.Add(Me.lstRes)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmConvertBedasht"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "انتقال اطلاعات پلان احصاء شده ( کدگذاري شده)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
