<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCFilterCommon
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
        Me.lblFDate = New System.Windows.Forms.Label()
        Me.lblTDate = New System.Windows.Forms.Label()
        Me.txtFDate = New System.Windows.Forms.TextBox()
        Me.txtTDate = New System.Windows.Forms.TextBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsRegulation = New System.Windows.Forms.CheckBox()
        Me.lblFNo = New System.Windows.Forms.Label()
        Me.lblTNo = New System.Windows.Forms.Label()
        Me.txtFNo = New System.Windows.Forms.TextBox()
        Me.txtTNo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblFDate
        '
        Me.lblFDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFDate.AutoSize = True
        Me.lblFDate.Location = New System.Drawing.Point(266, 11)
        Me.lblFDate.Name = "lblFDate"
        Me.lblFDate.Size = New System.Drawing.Size(38, 13)
        Me.lblFDate.TabIndex = 0
        Me.lblFDate.Text = "تاريخ از"
        '
        'lblTDate
        '
        Me.lblTDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTDate.AutoSize = True
        Me.lblTDate.Location = New System.Drawing.Point(159, 11)
        Me.lblTDate.Name = "lblTDate"
        Me.lblTDate.Size = New System.Drawing.Size(13, 13)
        Me.lblTDate.TabIndex = 2
        Me.lblTDate.Text = "تا"
        '
        'txtFDate
        '
        Me.txtFDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFDate.Location = New System.Drawing.Point(177, 9)
        Me.txtFDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFDate.Name = "txtFDate"
        Me.txtFDate.Size = New System.Drawing.Size(86, 21)
        Me.txtFDate.TabIndex = 1
        '
        'txtTDate
        '
        Me.txtTDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTDate.Location = New System.Drawing.Point(69, 9)
        Me.txtTDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTDate.Name = "txtTDate"
        Me.txtTDate.Size = New System.Drawing.Size(86, 21)
        Me.txtTDate.TabIndex = 3
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Location = New System.Drawing.Point(10, 10)
        Me.chkIsLaw.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(49, 17)
        Me.chkIsLaw.TabIndex = 8
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsRegulation
        '
        Me.chkIsRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsRegulation.AutoSize = True
        Me.chkIsRegulation.Location = New System.Drawing.Point(7, 32)
        Me.chkIsRegulation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkIsRegulation.Name = "chkIsRegulation"
        Me.chkIsRegulation.Size = New System.Drawing.Size(52, 17)
        Me.chkIsRegulation.TabIndex = 9
        Me.chkIsRegulation.Text = "مقرره"
        Me.chkIsRegulation.UseVisualStyleBackColor = True
        '
        'lblFNo
        '
        Me.lblFNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFNo.AutoSize = True
        Me.lblFNo.Location = New System.Drawing.Point(266, 35)
        Me.lblFNo.Name = "lblFNo"
        Me.lblFNo.Size = New System.Drawing.Size(79, 13)
        Me.lblFNo.TabIndex = 4
        Me.lblFNo.Text = "شماره مصوبه از"
        '
        'lblTNo
        '
        Me.lblTNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTNo.AutoSize = True
        Me.lblTNo.Location = New System.Drawing.Point(159, 35)
        Me.lblTNo.Name = "lblTNo"
        Me.lblTNo.Size = New System.Drawing.Size(13, 13)
        Me.lblTNo.TabIndex = 6
        Me.lblTNo.Text = "تا"
        '
        'txtFNo
        '
        Me.txtFNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFNo.Location = New System.Drawing.Point(177, 32)
        Me.txtFNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFNo.Name = "txtFNo"
        Me.txtFNo.Size = New System.Drawing.Size(86, 21)
        Me.txtFNo.TabIndex = 5
        '
        'txtTNo
        '
        Me.txtTNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTNo.Location = New System.Drawing.Point(69, 32)
        Me.txtTNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTNo.Name = "txtTNo"
        Me.txtTNo.Size = New System.Drawing.Size(86, 21)
        Me.txtTNo.TabIndex = 7
        '
        'UCFilterCommon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.chkIsRegulation)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.txtTNo)
        Me.Controls.Add(Me.txtTDate)
        Me.Controls.Add(Me.txtFNo)
        Me.Controls.Add(Me.lblTNo)
        Me.Controls.Add(Me.txtFDate)
        Me.Controls.Add(Me.lblFNo)
        Me.Controls.Add(Me.lblTDate)
        Me.Controls.Add(Me.lblFDate)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCFilterCommon"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(350, 58)
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents lblFDate As System.Windows.Forms.Label
    Friend WithEvents lblTDate As System.Windows.Forms.Label
    Friend WithEvents txtFDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTDate As System.Windows.Forms.TextBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRegulation As System.Windows.Forms.CheckBox
    Friend WithEvents lblFNo As System.Windows.Forms.Label
    Friend WithEvents lblTNo As System.Windows.Forms.Label
    Friend WithEvents txtFNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTNo As System.Windows.Forms.TextBox

End Class
