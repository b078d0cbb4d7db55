<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCApprovedInfo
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
        Me.btnsave = New System.Windows.Forms.Button()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.cmbApprover = New System.Windows.Forms.ComboBox()
        Me.txtdoticno = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmajlesfolderno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtapprovedate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.txtsno = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtexpiredate = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPublishDate = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPublishNo = New System.Windows.Forms.TextBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsLayehe = New System.Windows.Forms.CheckBox()
        Me.chkIsTarh = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtprintdate = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtprintno = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEblaghDate = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEblaghNo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnsave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnsave.Location = New System.Drawing.Point(7, 184)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(69, 26)
        Me.btnsave.TabIndex = 29
        Me.btnsave.Text = "ثبت"
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'cmbStatus
        '
        Me.cmbStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(81, 185)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(177, 22)
        Me.cmbStatus.TabIndex = 14
        '
        'cmbApprover
        '
        Me.cmbApprover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApprover.FormattingEnabled = True
        Me.cmbApprover.Location = New System.Drawing.Point(340, 185)
        Me.cmbApprover.Name = "cmbApprover"
        Me.cmbApprover.Size = New System.Drawing.Size(435, 22)
        Me.cmbApprover.TabIndex = 12
        '
        'txtdoticno
        '
        Me.txtdoticno.Location = New System.Drawing.Point(7, 55)
        Me.txtdoticno.Name = "txtdoticno"
        Me.txtdoticno.Size = New System.Drawing.Size(100, 22)
        Me.txtdoticno.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(112, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 14)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "شناسه رياست جمهوري"
        '
        'txtmajlesfolderno
        '
        Me.txtmajlesfolderno.Location = New System.Drawing.Point(7, 79)
        Me.txtmajlesfolderno.Name = "txtmajlesfolderno"
        Me.txtmajlesfolderno.Size = New System.Drawing.Size(100, 22)
        Me.txtmajlesfolderno.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(112, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 14)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "شماره پرونده"
        '
        'txtapprovedate
        '
        Me.txtapprovedate.Location = New System.Drawing.Point(7, 31)
        Me.txtapprovedate.Name = "txtapprovedate"
        Me.txtapprovedate.Size = New System.Drawing.Size(100, 22)
        Me.txtapprovedate.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 14)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "تاريخ تصويب"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(260, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 14)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "آخرين وضعيت"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(775, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 14)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "مرجع تصويب"
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(247, 8)
        Me.txtcaption.Multiline = True
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(528, 92)
        Me.txtcaption.TabIndex = 1
        '
        'txtsno
        '
        Me.txtsno.Location = New System.Drawing.Point(7, 8)
        Me.txtsno.Name = "txtsno"
        Me.txtsno.Size = New System.Drawing.Size(100, 22)
        Me.txtsno.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(775, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "عنوان مصوبه"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(112, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "شناسه تنقيح"
        '
        'txtexpiredate
        '
        Me.txtexpiredate.Location = New System.Drawing.Point(7, 105)
        Me.txtexpiredate.Name = "txtexpiredate"
        Me.txtexpiredate.Size = New System.Drawing.Size(100, 22)
        Me.txtexpiredate.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "اعتبار تا تاريخ"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(112, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 14)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "تاريخ انتشار"
        '
        'txtPublishDate
        '
        Me.txtPublishDate.Location = New System.Drawing.Point(7, 128)
        Me.txtPublishDate.Name = "txtPublishDate"
        Me.txtPublishDate.Size = New System.Drawing.Size(100, 22)
        Me.txtPublishDate.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(112, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 14)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "شماره انتشار"
        '
        'txtPublishNo
        '
        Me.txtPublishNo.Location = New System.Drawing.Point(7, 151)
        Me.txtPublishNo.Name = "txtPublishNo"
        Me.txtPublishNo.Size = New System.Drawing.Size(100, 22)
        Me.txtPublishNo.TabIndex = 28
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Location = New System.Drawing.Point(725, 108)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 2
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Location = New System.Drawing.Point(672, 108)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsRegulation.Size = New System.Drawing.Size(53, 18)
        Me.chkIsRegulation.TabIndex = 3
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Location = New System.Drawing.Point(608, 108)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsOpinion.Size = New System.Drawing.Size(64, 18)
        Me.chkIsOpinion.TabIndex = 4
        Me.chkIsOpinion.Text = "نظر/راي"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        '
        'chkIsLayehe
        '
        Me.chkIsLayehe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLayehe.AutoSize = True
        Me.chkIsLayehe.Location = New System.Drawing.Point(536, 108)
        Me.chkIsLayehe.Name = "chkIsLayehe"
        Me.chkIsLayehe.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsLayehe.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLayehe.TabIndex = 5
        Me.chkIsLayehe.Text = "لايحه"
        Me.chkIsLayehe.UseVisualStyleBackColor = True
        '
        'chkIsTarh
        '
        Me.chkIsTarh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsTarh.AutoSize = True
        Me.chkIsTarh.Location = New System.Drawing.Point(490, 108)
        Me.chkIsTarh.Name = "chkIsTarh"
        Me.chkIsTarh.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIsTarh.Size = New System.Drawing.Size(46, 18)
        Me.chkIsTarh.TabIndex = 6
        Me.chkIsTarh.Text = "طرح"
        Me.chkIsTarh.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(730, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 14)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "تاريخ چاپ"
        '
        'txtprintdate
        '
        Me.txtprintdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtprintdate.Location = New System.Drawing.Point(625, 134)
        Me.txtprintdate.Name = "txtprintdate"
        Me.txtprintdate.Size = New System.Drawing.Size(100, 22)
        Me.txtprintdate.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(730, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 14)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "شماره چاپ"
        '
        'txtprintno
        '
        Me.txtprintno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtprintno.Location = New System.Drawing.Point(625, 159)
        Me.txtprintno.Name = "txtprintno"
        Me.txtprintno.Size = New System.Drawing.Size(100, 22)
        Me.txtprintno.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(550, 137)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 14)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "تاريخ ابلاغ"
        '
        'txtEblaghDate
        '
        Me.txtEblaghDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEblaghDate.Location = New System.Drawing.Point(445, 134)
        Me.txtEblaghDate.Name = "txtEblaghDate"
        Me.txtEblaghDate.Size = New System.Drawing.Size(100, 22)
        Me.txtEblaghDate.TabIndex = 10
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(550, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 14)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "شماره ابلاغ"
        '
        'txtEblaghNo
        '
        Me.txtEblaghNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEblaghNo.Location = New System.Drawing.Point(445, 159)
        Me.txtEblaghNo.Name = "txtEblaghNo"
        Me.txtEblaghNo.Size = New System.Drawing.Size(100, 22)
        Me.txtEblaghNo.TabIndex = 10
        '
        'UCApprovedInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.chkIsTarh)
        Me.Controls.Add(Me.chkIsLayehe)
        Me.Controls.Add(Me.chkIsOpinion)
        Me.Controls.Add(Me.chkIsRegulation)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.txtEblaghNo)
        Me.Controls.Add(Me.txtEblaghDate)
        Me.Controls.Add(Me.txtprintno)
        Me.Controls.Add(Me.txtPublishNo)
        Me.Controls.Add(Me.txtprintdate)
        Me.Controls.Add(Me.txtPublishDate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtexpiredate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.cmbApprover)
        Me.Controls.Add(Me.txtdoticno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtmajlesfolderno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtapprovedate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.txtsno)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCApprovedInfo"
        Me.Size = New System.Drawing.Size(855, 214)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbApprover As System.Windows.Forms.ComboBox
    Friend WithEvents txtdoticno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmajlesfolderno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtapprovedate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents txtsno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtexpiredate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPublishDate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPublishNo As System.Windows.Forms.TextBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsLayehe As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsTarh As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtprintdate As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtprintno As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEblaghDate As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtEblaghNo As System.Windows.Forms.TextBox

End Class
