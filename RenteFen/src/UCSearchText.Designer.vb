<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSearchText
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
        Me.lblCap = New System.Windows.Forms.Label()
        Me.lblMatn = New System.Windows.Forms.Label()
        Me.lblNot = New System.Windows.Forms.Label()
        Me.txtContainsCap = New System.Windows.Forms.TextBox()
        Me.txtContainsMatn = New System.Windows.Forms.TextBox()
        Me.txtContainsNotCap = New System.Windows.Forms.TextBox()
        Me.txtContainsNotMatn = New System.Windows.Forms.TextBox()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsNotLaw = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblCap
        '
        Me.lblCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCap.AutoSize = True
        Me.lblCap.Location = New System.Drawing.Point(315, 6)
        Me.lblCap.Name = "lblCap"
        Me.lblCap.Text = "عنوان"
        '
        'lblMatn
        '
        Me.lblMatn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMatn.AutoSize = True
        Me.lblMatn.Location = New System.Drawing.Point(315, 30)
        Me.lblMatn.Name = "lblMatn"
        Me.lblMatn.Text = "متن"
        '
        'lblNot
        '
        Me.lblNot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNot.AutoSize = True
        Me.lblNot.Location = New System.Drawing.Point(315, 54)
        Me.lblNot.Name = "lblNot"
        Me.lblNot.Text = "به جز"
        '
        'txtContainsCap
        '
        Me.txtContainsCap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContainsCap.Location = New System.Drawing.Point(5, 3)
        Me.txtContainsCap.Name = "txtContainsCap"
        Me.txtContainsCap.Size = New System.Drawing.Size(305, 20)
        '
        'txtContainsMatn
        '
        Me.txtContainsMatn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContainsMatn.Location = New System.Drawing.Point(5, 27)
        Me.txtContainsMatn.Name = "txtContainsMatn"
        Me.txtContainsMatn.Size = New System.Drawing.Size(305, 20)
        '
        'txtContainsNotCap
        '
        Me.txtContainsNotCap.Location = New System.Drawing.Point(158, 51)
        Me.txtContainsNotCap.Name = "txtContainsNotCap"
        Me.txtContainsNotCap.Size = New System.Drawing.Size(152, 20)
        '
        'txtContainsNotMatn
        '
        Me.txtContainsNotMatn.Location = New System.Drawing.Point(5, 51)
        Me.txtContainsNotMatn.Name = "txtContainsNotMatn"
        Me.txtContainsNotMatn.Size = New System.Drawing.Size(150, 20)
        '
        'chkIsLaw
        '
        Me.chkIsLaw.Checked = True
        Me.chkIsLaw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsLaw.Location = New System.Drawing.Point(220, 71)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(90, 16)
        Me.chkIsLaw.Text = "قانون"
        '
        'chkIsNotLaw
        '
        Me.chkIsNotLaw.Location = New System.Drawing.Point(120, 71)
        Me.chkIsNotLaw.Name = "chkIsNotLaw"
        Me.chkIsNotLaw.Size = New System.Drawing.Size(90, 16)
        Me.chkIsNotLaw.Text = "مقررات"
        '
        'UCSearchText
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblCap)
        Me.Controls.Add(Me.lblMatn)
        Me.Controls.Add(Me.lblNot)
        Me.Controls.Add(Me.txtContainsCap)
        Me.Controls.Add(Me.txtContainsMatn)
        Me.Controls.Add(Me.txtContainsNotCap)
        Me.Controls.Add(Me.txtContainsNotMatn)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.chkIsNotLaw)
        Me.Name = "UCSearchText"
        Me.Size = New System.Drawing.Size(380, 100)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCap As System.Windows.Forms.Label
    Friend WithEvents lblMatn As System.Windows.Forms.Label
    Friend WithEvents lblNot As System.Windows.Forms.Label
    Friend WithEvents txtContainsCap As System.Windows.Forms.TextBox
    Friend WithEvents txtContainsMatn As System.Windows.Forms.TextBox
    Friend WithEvents txtContainsNotCap As System.Windows.Forms.TextBox
    Friend WithEvents txtContainsNotMatn As System.Windows.Forms.TextBox
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsNotLaw As System.Windows.Forms.CheckBox
End Class
