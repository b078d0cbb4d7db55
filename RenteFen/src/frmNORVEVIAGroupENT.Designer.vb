<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAGroupENT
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
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkIsActive = New System.Windows.Forms.CheckBox()
        Me.btnNORVEVIAGroupPlan = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSaveNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.txtregdatetime = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtlastupdatetim = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtexpireDate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkLst = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbNORVEVIAUser_Admin = New System.Windows.Forms.ComboBox()
        Me.cmbNORVEVIAUser_AdminAlter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNORVEVIAGroupType = New System.Windows.Forms.ComboBox()
        Me.grpUser = New System.Windows.Forms.GroupBox()
        Me.chkIsShowUserMember = New System.Windows.Forms.CheckBox()
        Me.chkLstUser = New System.Windows.Forms.CheckedListBox()
        Me.chkLstRpt = New System.Windows.Forms.CheckedListBox()
        Me.grpUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(569, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 14)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "نام گروه"
        '
        'chkIsActive
        '
        Me.chkIsActive.AutoSize = True
        Me.chkIsActive.Checked = True
        Me.chkIsActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsActive.Location = New System.Drawing.Point(1, 7)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(47, 17)
        Me.chkIsActive.TabIndex = 4
        Me.chkIsActive.Text = "فعال"
        Me.chkIsActive.UseVisualStyleBackColor = True
        '
        'btnNORVEVIAGroupPlan
        '
        Me.btnNORVEVIAGroupPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNORVEVIAGroupPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnNORVEVIAGroupPlan.Enabled = False
        Me.btnNORVEVIAGroupPlan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnNORVEVIAGroupPlan.Location = New System.Drawing.Point(121, 651)
        Me.btnNORVEVIAGroupPlan.Name = "btnNORVEVIAGroupPlan"
        Me.btnNORVEVIAGroupPlan.Size = New System.Drawing.Size(233, 29)
        Me.btnNORVEVIAGroupPlan.TabIndex = 21
        Me.btnNORVEVIAGroupPlan.Text = "دسترسي به کدهاي موضوعي(پلان موضوعي)"
        Me.btnNORVEVIAGroupPlan.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnClose.Location = New System.Drawing.Point(2, 651)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 29)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "بازگشت"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSaveNew
        '
        Me.btnSaveNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnSaveNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSaveNew.Location = New System.Drawing.Point(359, 651)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Size = New System.Drawing.Size(87, 29)
        Me.btnSaveNew.TabIndex = 20
        Me.btnSaveNew.Text = "ثبت و جديد"
        Me.btnSaveNew.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSave.Location = New System.Drawing.Point(452, 651)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 29)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnNew.Location = New System.Drawing.Point(533, 651)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 29)
        Me.btnNew.TabIndex = 18
        Me.btnNew.Text = "جديد"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(222, 5)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(344, 22)
        Me.txtcaption.TabIndex = 1
        '
        'txtregdatetime
        '
        Me.txtregdatetime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtregdatetime.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.txtregdatetime.Enabled = False
        Me.txtregdatetime.Location = New System.Drawing.Point(334, 123)
        Me.txtregdatetime.Name = "txtregdatetime"
        Me.txtregdatetime.ReadOnly = True
        Me.txtregdatetime.Size = New System.Drawing.Size(232, 22)
        Me.txtregdatetime.TabIndex = 12
        Me.txtregdatetime.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(569, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 14)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "تاريخ ثبت"
        '
        'txtlastupdatetim
        '
        Me.txtlastupdatetim.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.txtlastupdatetim.Enabled = False
        Me.txtlastupdatetim.Location = New System.Drawing.Point(3, 122)
        Me.txtlastupdatetim.Name = "txtlastupdatetim"
        Me.txtlastupdatetim.ReadOnly = True
        Me.txtlastupdatetim.Size = New System.Drawing.Size(242, 22)
        Me.txtlastupdatetim.TabIndex = 14
        Me.txtlastupdatetim.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(247, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 14)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "تاريخ آخرين تغيير"
        '
        'txtexpireDate
        '
        Me.txtexpireDate.Location = New System.Drawing.Point(52, 4)
        Me.txtexpireDate.Name = "txtexpireDate"
        Me.txtexpireDate.Size = New System.Drawing.Size(102, 22)
        Me.txtexpireDate.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(155, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 14)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "تاريخ اعتبار"
        '
        'txtdesc1
        '
        Me.txtdesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdesc1.Location = New System.Drawing.Point(2, 148)
        Me.txtdesc1.Multiline = True
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Size = New System.Drawing.Size(564, 47)
        Me.txtdesc1.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(569, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 14)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "توضيحات"
        '
        'chkLst
        '
        Me.chkLst.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLst.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkLst.FormattingEnabled = True
        Me.chkLst.Location = New System.Drawing.Point(334, 206)
        Me.chkLst.Name = "chkLst"
        Me.chkLst.Size = New System.Drawing.Size(287, 310)
        Me.chkLst.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(569, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "سرگروه"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(569, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "جانشين"
        '
        'cmbNORVEVIAUser_Admin
        '
        Me.cmbNORVEVIAUser_Admin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNORVEVIAUser_Admin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmbNORVEVIAUser_Admin.DisplayMember = "usercap"
        Me.cmbNORVEVIAUser_Admin.FormattingEnabled = True
        Me.cmbNORVEVIAUser_Admin.Location = New System.Drawing.Point(52, 63)
        Me.cmbNORVEVIAUser_Admin.Name = "cmbNORVEVIAUser_Admin"
        Me.cmbNORVEVIAUser_Admin.Size = New System.Drawing.Size(514, 22)
        Me.cmbNORVEVIAUser_Admin.TabIndex = 8
        Me.cmbNORVEVIAUser_Admin.ValueMember = "ID"
        '
        'cmbNORVEVIAUser_AdminAlter
        '
        Me.cmbNORVEVIAUser_AdminAlter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNORVEVIAUser_AdminAlter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmbNORVEVIAUser_AdminAlter.DisplayMember = "usercap"
        Me.cmbNORVEVIAUser_AdminAlter.FormattingEnabled = True
        Me.cmbNORVEVIAUser_AdminAlter.Location = New System.Drawing.Point(52, 90)
        Me.cmbNORVEVIAUser_AdminAlter.Name = "cmbNORVEVIAUser_AdminAlter"
        Me.cmbNORVEVIAUser_AdminAlter.Size = New System.Drawing.Size(514, 22)
        Me.cmbNORVEVIAUser_AdminAlter.TabIndex = 10
        Me.cmbNORVEVIAUser_AdminAlter.ValueMember = "ID"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(569, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "نوع گروه"
        '
        'cmbNORVEVIAGroupType
        '
        Me.cmbNORVEVIAGroupType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNORVEVIAGroupType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbNORVEVIAGroupType.DisplayMember = "caption"
        Me.cmbNORVEVIAGroupType.FormattingEnabled = True
        Me.cmbNORVEVIAGroupType.Location = New System.Drawing.Point(52, 29)
        Me.cmbNORVEVIAGroupType.Name = "cmbNORVEVIAGroupType"
        Me.cmbNORVEVIAGroupType.Size = New System.Drawing.Size(514, 22)
        Me.cmbNORVEVIAGroupType.TabIndex = 6
        Me.cmbNORVEVIAGroupType.ValueMember = "ID"
        '
        'grpUser
        '
        Me.grpUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpUser.Controls.Add(Me.chkIsShowUserMember)
        Me.grpUser.Controls.Add(Me.chkLstUser)
        Me.grpUser.Location = New System.Drawing.Point(3, 201)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(325, 447)
        Me.grpUser.TabIndex = 24
        Me.grpUser.TabStop = False
        Me.grpUser.Text = "اعضاء گروه"
        '
        'chkIsShowUserMember
        '
        Me.chkIsShowUserMember.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsShowUserMember.AutoSize = True
        Me.chkIsShowUserMember.Location = New System.Drawing.Point(203, 423)
        Me.chkIsShowUserMember.Name = "chkIsShowUserMember"
        Me.chkIsShowUserMember.Size = New System.Drawing.Size(114, 18)
        Me.chkIsShowUserMember.TabIndex = 1
        Me.chkIsShowUserMember.Text = "فقط نمايش اعضاء"
        Me.chkIsShowUserMember.UseVisualStyleBackColor = True
        '
        'chkLstUser
        '
        Me.chkLstUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLstUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.chkLstUser.FormattingEnabled = True
        Me.chkLstUser.Location = New System.Drawing.Point(6, 21)
        Me.chkLstUser.Name = "chkLstUser"
        Me.chkLstUser.Size = New System.Drawing.Size(313, 395)
        Me.chkLstUser.TabIndex = 0
        '
        'chkLstRpt
        '
        Me.chkLstRpt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLstRpt.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.chkLstRpt.FormattingEnabled = True
        Me.chkLstRpt.Location = New System.Drawing.Point(334, 524)
        Me.chkLstRpt.Name = "chkLstRpt"
        Me.chkLstRpt.Size = New System.Drawing.Size(287, 123)
        Me.chkLstRpt.TabIndex = 27
        '
        'frmNORVEVIAGroupENT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(162, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(624, 679)
        Me.Controls.Add(Me.chkLstRpt)
        Me.Controls.Add(Me.grpUser)
        Me.Controls.Add(Me.cmbNORVEVIAGroupType)
        Me.Controls.Add(Me.cmbNORVEVIAUser_AdminAlter)
        Me.Controls.Add(Me.cmbNORVEVIAUser_Admin)
        Me.Controls.Add(Me.chkLst)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.chkIsActive)
        Me.Controls.Add(Me.txtdesc1)
        Me.Controls.Add(Me.txtlastupdatetim)
        Me.Controls.Add(Me.txtexpireDate)
        Me.Controls.Add(Me.txtregdatetime)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.btnNORVEVIAGroupPlan)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSaveNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIAGroupENT"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم تعريف گروههاي کاري"
        Me.grpUser.ResumeLayout(False)
        Me.grpUser.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnNORVEVIAGroupPlan As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSaveNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents txtregdatetime As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtlastupdatetim As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtexpireDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkLst As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbNORVEVIAUser_Admin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNORVEVIAUser_AdminAlter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbNORVEVIAGroupType As System.Windows.Forms.ComboBox
    Friend WithEvents grpUser As System.Windows.Forms.GroupBox
    Friend WithEvents chkLstUser As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkIsShowUserMember As System.Windows.Forms.CheckBox
    Friend WithEvents chkLstRpt As System.Windows.Forms.CheckedListBox
End Class
