<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedConfirmEdit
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
        Me.chkIsISCORRECTIONLETTER = New System.Windows.Forms.CheckBox()
        Me.chkIsISCONGRESS = New System.Windows.Forms.CheckBox()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsReg = New System.Windows.Forms.CheckBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cmbApprover = New System.Windows.Forms.ComboBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblApproverNew = New System.Windows.Forms.Label()
        Me.cmbApproverNew = New System.Windows.Forms.ComboBox()
        Me.chkIsApproverIdValid = New System.Windows.Forms.CheckBox()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.txtDateValid = New System.Windows.Forms.TextBox()
        Me.chkIsDateValid = New System.Windows.Forms.CheckBox()
        Me.chkIsLawValid = New System.Windows.Forms.CheckBox()
        Me.lblLawType = New System.Windows.Forms.Label()
        Me.grpApprovedDate = New System.Windows.Forms.GroupBox()
        Me.grpIsLaw = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblcapnew = New System.Windows.Forms.Label()
        Me.txtCaptionEdited = New System.Windows.Forms.TextBox()
        Me.chkIsCapValid = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSaveAndClose = New System.Windows.Forms.Button()
        Me.gv1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtFolderDesc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFolderNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkisTasmimGhanooni = New System.Windows.Forms.CheckBox()
        Me.chkIsLawOtherType = New System.Windows.Forms.CheckBox()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colradif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colISCap = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cold1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colidt = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.coldd2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsecid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colislaw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colla1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapprover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colia = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colap1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colapi1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coluu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colfolderno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFolderDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsReg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIsCorrectLetter = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIsOpinion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIsCongress = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIsTasminGhanooni = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIsOtherLawType = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grpApprovedDate.SuspendLayout()
        Me.grpIsLaw.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIsISCORRECTIONLETTER
        '
        Me.chkIsISCORRECTIONLETTER.AutoSize = True
        Me.chkIsISCORRECTIONLETTER.Location = New System.Drawing.Point(21, 52)
        Me.chkIsISCORRECTIONLETTER.Name = "chkIsISCORRECTIONLETTER"
        Me.chkIsISCORRECTIONLETTER.Size = New System.Drawing.Size(91, 18)
        Me.chkIsISCORRECTIONLETTER.TabIndex = 7
        Me.chkIsISCORRECTIONLETTER.Text = "نامه اصلاحي"
        Me.chkIsISCORRECTIONLETTER.UseVisualStyleBackColor = True
        '
        'chkIsISCONGRESS
        '
        Me.chkIsISCONGRESS.AutoSize = True
        Me.chkIsISCONGRESS.Location = New System.Drawing.Point(112, 52)
        Me.chkIsISCONGRESS.Name = "chkIsISCONGRESS"
        Me.chkIsISCONGRESS.Size = New System.Drawing.Size(76, 18)
        Me.chkIsISCONGRESS.TabIndex = 6
        Me.chkIsISCONGRESS.Text = "طرح/لايحه"
        Me.chkIsISCONGRESS.UseVisualStyleBackColor = True
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Location = New System.Drawing.Point(188, 52)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.Size = New System.Drawing.Size(83, 18)
        Me.chkIsOpinion.TabIndex = 5
        Me.chkIsOpinion.Text = "آراء و نظرات"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        '
        'chkIsReg
        '
        Me.chkIsReg.AutoSize = True
        Me.chkIsReg.Location = New System.Drawing.Point(271, 52)
        Me.chkIsReg.Name = "chkIsReg"
        Me.chkIsReg.Size = New System.Drawing.Size(53, 18)
        Me.chkIsReg.TabIndex = 4
        Me.chkIsReg.Text = "مقرره"
        Me.chkIsReg.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Location = New System.Drawing.Point(271, 19)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 0
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(2, 357)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(86, 32)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "بستن فرم"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(96, 357)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(86, 32)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "ثبت تغييرات"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cmbApprover
        '
        Me.cmbApprover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApprover.Enabled = False
        Me.cmbApprover.FormattingEnabled = True
        Me.cmbApprover.Location = New System.Drawing.Point(134, 20)
        Me.cmbApprover.Name = "cmbApprover"
        Me.cmbApprover.Size = New System.Drawing.Size(677, 22)
        Me.cmbApprover.TabIndex = 1
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.Location = New System.Drawing.Point(136, 24)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(144, 22)
        Me.txtDate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(814, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "مرجع تصويب"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(285, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "تاريخ تصويب"
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(127, 23)
        Me.txtcaption.Multiline = True
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(686, 39)
        Me.txtcaption.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(821, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "عنوان مصوبه"
        '
        'lblApproverNew
        '
        Me.lblApproverNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApproverNew.AutoSize = True
        Me.lblApproverNew.ForeColor = System.Drawing.Color.Red
        Me.lblApproverNew.Location = New System.Drawing.Point(814, 50)
        Me.lblApproverNew.Name = "lblApproverNew"
        Me.lblApproverNew.Size = New System.Drawing.Size(141, 14)
        Me.lblApproverNew.TabIndex = 3
        Me.lblApproverNew.Text = "مرجع تصويب اصلاح شود به"
        '
        'cmbApproverNew
        '
        Me.cmbApproverNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApproverNew.ForeColor = System.Drawing.Color.Red
        Me.cmbApproverNew.FormattingEnabled = True
        Me.cmbApproverNew.Location = New System.Drawing.Point(10, 48)
        Me.cmbApproverNew.Name = "cmbApproverNew"
        Me.cmbApproverNew.Size = New System.Drawing.Size(801, 22)
        Me.cmbApproverNew.TabIndex = 4
        '
        'chkIsApproverIdValid
        '
        Me.chkIsApproverIdValid.AutoSize = True
        Me.chkIsApproverIdValid.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsApproverIdValid.ForeColor = System.Drawing.Color.Blue
        Me.chkIsApproverIdValid.Location = New System.Drawing.Point(10, 22)
        Me.chkIsApproverIdValid.Name = "chkIsApproverIdValid"
        Me.chkIsApproverIdValid.Size = New System.Drawing.Size(118, 20)
        Me.chkIsApproverIdValid.TabIndex = 2
        Me.chkIsApproverIdValid.Text = "موزد تاييد است"
        Me.chkIsApproverIdValid.UseVisualStyleBackColor = True
        '
        'lbldate
        '
        Me.lbldate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbldate.AutoSize = True
        Me.lbldate.ForeColor = System.Drawing.Color.Red
        Me.lbldate.Location = New System.Drawing.Point(284, 55)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(137, 14)
        Me.lbldate.TabIndex = 3
        Me.lbldate.Text = "تاريخ تصويب اصلاح شود به"
        '
        'txtDateValid
        '
        Me.txtDateValid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateValid.ForeColor = System.Drawing.Color.Red
        Me.txtDateValid.Location = New System.Drawing.Point(136, 52)
        Me.txtDateValid.Name = "txtDateValid"
        Me.txtDateValid.Size = New System.Drawing.Size(144, 22)
        Me.txtDateValid.TabIndex = 4
        '
        'chkIsDateValid
        '
        Me.chkIsDateValid.AutoSize = True
        Me.chkIsDateValid.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsDateValid.ForeColor = System.Drawing.Color.Blue
        Me.chkIsDateValid.Location = New System.Drawing.Point(8, 25)
        Me.chkIsDateValid.Name = "chkIsDateValid"
        Me.chkIsDateValid.Size = New System.Drawing.Size(118, 20)
        Me.chkIsDateValid.TabIndex = 2
        Me.chkIsDateValid.Text = "موزد تاييد است"
        Me.chkIsDateValid.UseVisualStyleBackColor = True
        '
        'chkIsLawValid
        '
        Me.chkIsLawValid.AutoSize = True
        Me.chkIsLawValid.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsLawValid.ForeColor = System.Drawing.Color.Blue
        Me.chkIsLawValid.Location = New System.Drawing.Point(151, 18)
        Me.chkIsLawValid.Name = "chkIsLawValid"
        Me.chkIsLawValid.Size = New System.Drawing.Size(118, 20)
        Me.chkIsLawValid.TabIndex = 1
        Me.chkIsLawValid.Text = "موزد تاييد است"
        Me.chkIsLawValid.UseVisualStyleBackColor = True
        '
        'lblLawType
        '
        Me.lblLawType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLawType.AutoSize = True
        Me.lblLawType.ForeColor = System.Drawing.Color.Red
        Me.lblLawType.Location = New System.Drawing.Point(326, 52)
        Me.lblLawType.Name = "lblLawType"
        Me.lblLawType.Size = New System.Drawing.Size(206, 14)
        Me.lblLawType.TabIndex = 3
        Me.lblLawType.Text = "اين مصوبه قانون نیست و اصلاح شود به "
        '
        'grpApprovedDate
        '
        Me.grpApprovedDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpApprovedDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.grpApprovedDate.Controls.Add(Me.txtDate)
        Me.grpApprovedDate.Controls.Add(Me.Label2)
        Me.grpApprovedDate.Controls.Add(Me.chkIsDateValid)
        Me.grpApprovedDate.Controls.Add(Me.lbldate)
        Me.grpApprovedDate.Controls.Add(Me.txtDateValid)
        Me.grpApprovedDate.Location = New System.Drawing.Point(542, 124)
        Me.grpApprovedDate.Name = "grpApprovedDate"
        Me.grpApprovedDate.Size = New System.Drawing.Size(423, 95)
        Me.grpApprovedDate.TabIndex = 1
        Me.grpApprovedDate.TabStop = False
        Me.grpApprovedDate.Text = "بررسي صحت تاريخ تصويب"
        '
        'grpIsLaw
        '
        Me.grpIsLaw.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.grpIsLaw.Controls.Add(Me.GroupBox3)
        Me.grpIsLaw.Controls.Add(Me.chkIsOpinion)
        Me.grpIsLaw.Controls.Add(Me.lblLawType)
        Me.grpIsLaw.Controls.Add(Me.chkIsLawValid)
        Me.grpIsLaw.Controls.Add(Me.chkIsReg)
        Me.grpIsLaw.Controls.Add(Me.chkIsLaw)
        Me.grpIsLaw.Controls.Add(Me.chkIsISCONGRESS)
        Me.grpIsLaw.Controls.Add(Me.chkisTasmimGhanooni)
        Me.grpIsLaw.Controls.Add(Me.chkIsLawOtherType)
        Me.grpIsLaw.Controls.Add(Me.chkIsISCORRECTIONLETTER)
        Me.grpIsLaw.Location = New System.Drawing.Point(-2, 124)
        Me.grpIsLaw.Name = "grpIsLaw"
        Me.grpIsLaw.Size = New System.Drawing.Size(538, 95)
        Me.grpIsLaw.TabIndex = 2
        Me.grpIsLaw.TabStop = False
        Me.grpIsLaw.Text = "بررسي نوع مصوبه : آيا اين مصوبه قانون است ؟؟ "
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(519, 4)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.cmbApproverNew)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblApproverNew)
        Me.GroupBox1.Controls.Add(Me.chkIsApproverIdValid)
        Me.GroupBox1.Controls.Add(Me.cmbApprover)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 225)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(965, 77)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "بررسي صحت مرجع تصويب "
        '
        'lblcapnew
        '
        Me.lblcapnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcapnew.AutoSize = True
        Me.lblcapnew.ForeColor = System.Drawing.Color.Red
        Me.lblcapnew.Location = New System.Drawing.Point(817, 75)
        Me.lblcapnew.Name = "lblcapnew"
        Me.lblcapnew.Size = New System.Drawing.Size(141, 14)
        Me.lblcapnew.TabIndex = 3
        Me.lblcapnew.Text = "عنوان مصوبه اصلاح شود به"
        '
        'txtCaptionEdited
        '
        Me.txtCaptionEdited.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaptionEdited.Location = New System.Drawing.Point(6, 67)
        Me.txtCaptionEdited.Multiline = True
        Me.txtCaptionEdited.Name = "txtCaptionEdited"
        Me.txtCaptionEdited.Size = New System.Drawing.Size(807, 39)
        Me.txtCaptionEdited.TabIndex = 4
        '
        'chkIsCapValid
        '
        Me.chkIsCapValid.AutoSize = True
        Me.chkIsCapValid.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsCapValid.ForeColor = System.Drawing.Color.Blue
        Me.chkIsCapValid.Location = New System.Drawing.Point(4, 25)
        Me.chkIsCapValid.Name = "chkIsCapValid"
        Me.chkIsCapValid.Size = New System.Drawing.Size(118, 20)
        Me.chkIsCapValid.TabIndex = 2
        Me.chkIsCapValid.Text = "موزد تاييد است"
        Me.chkIsCapValid.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.txtCaptionEdited)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtcaption)
        Me.GroupBox2.Controls.Add(Me.chkIsCapValid)
        Me.GroupBox2.Controls.Add(Me.lblcapnew)
        Me.GroupBox2.Location = New System.Drawing.Point(-2, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(966, 111)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "  بررسي صحت و مطابقت عنوان مصوبه  "
        '
        'btnSaveAndClose
        '
        Me.btnSaveAndClose.Location = New System.Drawing.Point(190, 357)
        Me.btnSaveAndClose.Name = "btnSaveAndClose"
        Me.btnSaveAndClose.Size = New System.Drawing.Size(148, 32)
        Me.btnSaveAndClose.TabIndex = 4
        Me.btnSaveAndClose.Text = "ثبت تغييرات و بستن فرم"
        Me.btnSaveAndClose.UseVisualStyleBackColor = True
        '
        'gv1
        '
        Me.gv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colid, Me.colradif, Me.colc, Me.colISCap, Me.colc1, Me.cold1, Me.colidt, Me.coldd2, Me.colsecid, Me.colislaw, Me.colla1, Me.colapprover, Me.colia, Me.colap1, Me.colapi, Me.colapi1, Me.coluu, Me.colfolderno, Me.colFolderDesc, Me.colIsReg, Me.colIsCorrectLetter, Me.colIsOpinion, Me.colIsCongress, Me.colIsTasminGhanooni, Me.colIsOtherLawType})
        Me.gv1.Location = New System.Drawing.Point(-1, 392)
        Me.gv1.MultiSelect = False
        Me.gv1.Name = "gv1"
        Me.gv1.Size = New System.Drawing.Size(970, 167)
        Me.gv1.TabIndex = 38
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.txtFolderDesc)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtFolderNo)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(1, 307)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(963, 47)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "اطلاعات پرونده "
        '
        'txtFolderDesc
        '
        Me.txtFolderDesc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolderDesc.Location = New System.Drawing.Point(7, 10)
        Me.txtFolderDesc.Multiline = True
        Me.txtFolderDesc.Name = "txtFolderDesc"
        Me.txtFolderDesc.Size = New System.Drawing.Size(659, 34)
        Me.txtFolderDesc.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(666, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "توضيحات"
        '
        'txtFolderNo
        '
        Me.txtFolderNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolderNo.Location = New System.Drawing.Point(735, 18)
        Me.txtFolderNo.Name = "txtFolderNo"
        Me.txtFolderNo.Size = New System.Drawing.Size(144, 22)
        Me.txtFolderNo.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(884, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "شماره پرونده"
        '
        'chkisTasmimGhanooni
        '
        Me.chkisTasmimGhanooni.AutoSize = True
        Me.chkisTasmimGhanooni.Location = New System.Drawing.Point(231, 69)
        Me.chkisTasmimGhanooni.Name = "chkisTasmimGhanooni"
        Me.chkisTasmimGhanooni.Size = New System.Drawing.Size(93, 18)
        Me.chkisTasmimGhanooni.TabIndex = 7
        Me.chkisTasmimGhanooni.Text = "تصميم قانوني"
        Me.chkisTasmimGhanooni.UseVisualStyleBackColor = True
        '
        'chkIsLawOtherType
        '
        Me.chkIsLawOtherType.AutoSize = True
        Me.chkIsLawOtherType.Location = New System.Drawing.Point(62, 69)
        Me.chkIsLawOtherType.Name = "chkIsLawOtherType"
        Me.chkIsLawOtherType.Size = New System.Drawing.Size(50, 18)
        Me.chkIsLawOtherType.TabIndex = 7
        Me.chkIsLawOtherType.Text = "ساير"
        Me.chkIsLawOtherType.UseVisualStyleBackColor = True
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
        Me.colradif.Width = 65
        '
        'colc
        '
        Me.colc.DataPropertyName = "c"
        Me.colc.HeaderText = "عنوان مصوبه"
        Me.colc.Name = "colc"
        Me.colc.Width = 350
        '
        'colISCap
        '
        Me.colISCap.DataPropertyName = "ic"
        Me.colISCap.HeaderText = "تاييد عنوان"
        Me.colISCap.Name = "colISCap"
        Me.colISCap.Width = 60
        '
        'colc1
        '
        Me.colc1.DataPropertyName = "c1"
        Me.colc1.HeaderText = "عنوان تغییر یافته"
        Me.colc1.Name = "colc1"
        Me.colc1.Width = 350
        '
        'cold1
        '
        Me.cold1.DataPropertyName = "d1"
        Me.cold1.HeaderText = "تاريخ تصويب"
        Me.cold1.Name = "cold1"
        Me.cold1.Width = 80
        '
        'colidt
        '
        Me.colidt.DataPropertyName = "idt"
        Me.colidt.HeaderText = "تاييد تاريخ"
        Me.colidt.Name = "colidt"
        Me.colidt.Width = 65
        '
        'coldd2
        '
        Me.coldd2.DataPropertyName = "d2"
        Me.coldd2.HeaderText = "تاریخ تصویب تغییریافته"
        Me.coldd2.Name = "coldd2"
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
        'colla1
        '
        Me.colla1.DataPropertyName = "la1"
        Me.colla1.HeaderText = "قانون تایید شده"
        Me.colla1.Name = "colla1"
        Me.colla1.Visible = False
        '
        'colapprover
        '
        Me.colapprover.DataPropertyName = "ap"
        Me.colapprover.HeaderText = "مرجع تصويب"
        Me.colapprover.Name = "colapprover"
        Me.colapprover.Width = 200
        '
        'colia
        '
        Me.colia.DataPropertyName = "ia"
        Me.colia.HeaderText = "تاييد مرجع"
        Me.colia.Name = "colia"
        Me.colia.Width = 65
        '
        'colap1
        '
        Me.colap1.DataPropertyName = "ap1"
        Me.colap1.HeaderText = "مرجع تصويب تاييد شده"
        Me.colap1.Name = "colap1"
        Me.colap1.Width = 200
        '
        'colapi
        '
        Me.colapi.DataPropertyName = "api"
        Me.colapi.HeaderText = "شناسه مرجع تصويب"
        Me.colapi.Name = "colapi"
        Me.colapi.Visible = False
        '
        'colapi1
        '
        Me.colapi1.DataPropertyName = "api1"
        Me.colapi1.HeaderText = "شناسه مرجع تصویب تایید شده"
        Me.colapi1.Name = "colapi1"
        Me.colapi1.Visible = False
        '
        'coluu
        '
        Me.coluu.DataPropertyName = "uu"
        Me.coluu.HeaderText = "ثبت کننده"
        Me.coluu.Name = "coluu"
        '
        'colfolderno
        '
        Me.colfolderno.DataPropertyName = "fn"
        Me.colfolderno.HeaderText = "شماره پرونده"
        Me.colfolderno.Name = "colfolderno"
        Me.colfolderno.Width = 120
        '
        'colFolderDesc
        '
        Me.colFolderDesc.DataPropertyName = "fd"
        Me.colFolderDesc.HeaderText = "توضيحات"
        Me.colFolderDesc.Name = "colFolderDesc"
        Me.colFolderDesc.Width = 150
        '
        'colIsReg
        '
        Me.colIsReg.DataPropertyName = "rg"
        Me.colIsReg.FalseValue = "0"
        Me.colIsReg.HeaderText = "مقرره"
        Me.colIsReg.Name = "colIsReg"
        Me.colIsReg.TrueValue = "1"
        Me.colIsReg.Width = 70
        '
        'colIsCorrectLetter
        '
        Me.colIsCorrectLetter.DataPropertyName = "lt"
        Me.colIsCorrectLetter.FalseValue = "0"
        Me.colIsCorrectLetter.HeaderText = "نامه اصلاحي"
        Me.colIsCorrectLetter.Name = "colIsCorrectLetter"
        Me.colIsCorrectLetter.TrueValue = "1"
        Me.colIsCorrectLetter.Width = 70
        '
        'colIsOpinion
        '
        Me.colIsOpinion.DataPropertyName = "oo"
        Me.colIsOpinion.FalseValue = "0"
        Me.colIsOpinion.HeaderText = "راي"
        Me.colIsOpinion.Name = "colIsOpinion"
        Me.colIsOpinion.TrueValue = "1"
        Me.colIsOpinion.Width = 70
        '
        'colIsCongress
        '
        Me.colIsCongress.DataPropertyName = "cg"
        Me.colIsCongress.FalseValue = "0"
        Me.colIsCongress.HeaderText = "طرح/لايحه"
        Me.colIsCongress.Name = "colIsCongress"
        Me.colIsCongress.TrueValue = "1"
        Me.colIsCongress.Width = 70
        '
        'colIsTasminGhanooni
        '
        Me.colIsTasminGhanooni.DataPropertyName = "ts"
        Me.colIsTasminGhanooni.FalseValue = "0"
        Me.colIsTasminGhanooni.HeaderText = "تصميم قانوني"
        Me.colIsTasminGhanooni.Name = "colIsTasminGhanooni"
        Me.colIsTasminGhanooni.TrueValue = "1"
        Me.colIsTasminGhanooni.Width = 70
        '
        'colIsOtherLawType
        '
        Me.colIsOtherLawType.DataPropertyName = "ot"
        Me.colIsOtherLawType.FalseValue = "0"
        Me.colIsOtherLawType.HeaderText = "ساير"
        Me.colIsOtherLawType.Name = "colIsOtherLawType"
        Me.colIsOtherLawType.TrueValue = "1"
        Me.colIsOtherLawType.Width = 70
        '
        'frmNORVEVIAApprovedConfirmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(185, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(972, 556)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpIsLaw)
        Me.Controls.Add(Me.grpApprovedDate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSaveAndClose)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIAApprovedConfirmEdit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مقابله مصوبه"
        Me.grpApprovedDate.ResumeLayout(False)
        Me.grpApprovedDate.PerformLayout()
        Me.grpIsLaw.ResumeLayout(False)
        Me.grpIsLaw.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkIsISCORRECTIONLETTER As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsISCONGRESS As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsReg As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cmbApprover As System.Windows.Forms.ComboBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblApproverNew As System.Windows.Forms.Label
    Friend WithEvents cmbApproverNew As System.Windows.Forms.ComboBox
    Friend WithEvents chkIsApproverIdValid As System.Windows.Forms.CheckBox
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents txtDateValid As System.Windows.Forms.TextBox
    Friend WithEvents chkIsDateValid As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLawValid As System.Windows.Forms.CheckBox
    Friend WithEvents lblLawType As System.Windows.Forms.Label
    Friend WithEvents grpApprovedDate As System.Windows.Forms.GroupBox
    Friend WithEvents grpIsLaw As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblcapnew As System.Windows.Forms.Label
    Friend WithEvents txtCaptionEdited As System.Windows.Forms.TextBox
    Friend WithEvents chkIsCapValid As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFolderDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFolderNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkisTasmimGhanooni As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLawOtherType As System.Windows.Forms.CheckBox
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colradif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colISCap As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cold1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colidt As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents coldd2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsecid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colislaw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colla1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapprover As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colia As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colap1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapi1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coluu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfolderno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFolderDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsReg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIsCorrectLetter As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIsOpinion As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIsCongress As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIsTasminGhanooni As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colIsOtherLawType As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
