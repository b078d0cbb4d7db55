<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanRemoveAllSecALaw
    Inherits frmNORVEVIACommon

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
        Me.chkIsSecondaryPlan = New System.Windows.Forms.CheckBox()
        Me.chkIsPrinary = New System.Windows.Forms.CheckBox()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPlan = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.txtSNO = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelPhysical = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelLogical = New System.Windows.Forms.Button()
        Me.btnShowApproved = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnShowCodificationForm = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkIsSecondaryPlan
        '
        Me.chkIsSecondaryPlan.AutoSize = True
        Me.chkIsSecondaryPlan.Location = New System.Drawing.Point(12, 11)
        Me.chkIsSecondaryPlan.Name = "chkIsSecondaryPlan"
        Me.chkIsSecondaryPlan.Size = New System.Drawing.Size(55, 18)
        Me.chkIsSecondaryPlan.TabIndex = 70
        Me.chkIsSecondaryPlan.Text = "فرعي"
        Me.chkIsSecondaryPlan.UseVisualStyleBackColor = True
        '
        'chkIsPrinary
        '
        Me.chkIsPrinary.AutoSize = True
        Me.chkIsPrinary.Location = New System.Drawing.Point(73, 11)
        Me.chkIsPrinary.Name = "chkIsPrinary"
        Me.chkIsPrinary.Size = New System.Drawing.Size(54, 18)
        Me.chkIsPrinary.TabIndex = 70
        Me.chkIsPrinary.Text = "اصلي"
        Me.chkIsPrinary.UseVisualStyleBackColor = True
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.cmbUser.ForeColor = System.Drawing.Color.Yellow
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(12, 40)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(806, 22)
        Me.cmbUser.TabIndex = 69
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label7.Location = New System.Drawing.Point(819, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "مربوط به کاربر"
        '
        'cmbPlan
        '
        Me.cmbPlan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPlan.FormattingEnabled = True
        Me.cmbPlan.Location = New System.Drawing.Point(133, 9)
        Me.cmbPlan.Name = "cmbPlan"
        Me.cmbPlan.Size = New System.Drawing.Size(687, 22)
        Me.cmbPlan.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.Location = New System.Drawing.Point(819, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 14)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "حذف پلان(کد موضوعي)"
        '
        'txtCaption
        '
        Me.txtCaption.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCaption.Location = New System.Drawing.Point(133, 97)
        Me.txtCaption.Multiline = True
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(687, 288)
        Me.txtCaption.TabIndex = 63
        '
        'txtSNO
        '
        Me.txtSNO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSNO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtSNO.Location = New System.Drawing.Point(684, 70)
        Me.txtSNO.Name = "txtSNO"
        Me.txtSNO.Size = New System.Drawing.Size(134, 21)
        Me.txtSNO.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(818, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "در مصوبه شماره"
        '
        'btnDelPhysical
        '
        Me.btnDelPhysical.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelPhysical.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.btnDelPhysical.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDelPhysical.Location = New System.Drawing.Point(0, 241)
        Me.btnDelPhysical.Name = "btnDelPhysical"
        Me.btnDelPhysical.Size = New System.Drawing.Size(128, 56)
        Me.btnDelPhysical.TabIndex = 65
        Me.btnDelPhysical.Text = "حذف کد از کل متن مصوبه و سابقه آن"
        Me.btnDelPhysical.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(0, 351)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(128, 31)
        Me.btnClose.TabIndex = 65
        Me.btnClose.Text = "بستن فرم"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDelLogical
        '
        Me.btnDelLogical.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelLogical.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.btnDelLogical.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDelLogical.Location = New System.Drawing.Point(0, 296)
        Me.btnDelLogical.Name = "btnDelLogical"
        Me.btnDelLogical.Size = New System.Drawing.Size(128, 56)
        Me.btnDelLogical.TabIndex = 65
        Me.btnDelLogical.Text = "حذف کد از کل متن مصوبه"
        Me.btnDelLogical.UseVisualStyleBackColor = False
        '
        'btnShowApproved
        '
        Me.btnShowApproved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowApproved.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.btnShowApproved.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnShowApproved.Location = New System.Drawing.Point(655, 65)
        Me.btnShowApproved.Name = "btnShowApproved"
        Me.btnShowApproved.Size = New System.Drawing.Size(29, 29)
        Me.btnShowApproved.TabIndex = 65
        Me.btnShowApproved.Text = "..."
        Me.btnShowApproved.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(1217, -217)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(213, 21)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Text = "مشاهده مصوبه در فرم کيفيکاسيون"
        '
        'btnShowCodificationForm
        '
        Me.btnShowCodificationForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowCodificationForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.btnShowCodificationForm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnShowCodificationForm.Location = New System.Drawing.Point(445, 65)
        Me.btnShowCodificationForm.Name = "btnShowCodificationForm"
        Me.btnShowCodificationForm.Size = New System.Drawing.Size(209, 29)
        Me.btnShowCodificationForm.TabIndex = 65
        Me.btnShowCodificationForm.Text = "مشاهده مصوبه در فرم کيفيکاسيون"
        Me.btnShowCodificationForm.UseVisualStyleBackColor = False
        '
        'frmPlanRemoveAllSecALaw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(947, 387)
        Me.Controls.Add(Me.chkIsSecondaryPlan)
        Me.Controls.Add(Me.chkIsPrinary)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbPlan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txtSNO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnShowCodificationForm)
        Me.Controls.Add(Me.btnShowApproved)
        Me.Controls.Add(Me.btnDelPhysical)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelLogical)
        Me.Name = "frmPlanRemoveAllSecALaw"
        Me.Text = "فرم حذف کدگذاري اشتباه از کل متن يک مصوبه"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPlan As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSNO As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelLogical As System.Windows.Forms.Button
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents chkIsPrinary As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSecondaryPlan As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelPhysical As System.Windows.Forms.Button
    Friend WithEvents btnShowApproved As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnShowCodificationForm As System.Windows.Forms.Button

End Class
