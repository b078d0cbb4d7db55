<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogIn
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
        Me.lblUsr = New System.Windows.Forms.Label()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.txtusrname = New System.Windows.Forms.TextBox()
        Me.txtusrpass = New System.Windows.Forms.TextBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.btnLogIn = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUsr
        '
        Me.lblUsr.AutoSize = True
        Me.lblUsr.Location = New System.Drawing.Point(220, 15)
        Me.lblUsr.Name = "lblUsr"
        Me.lblUsr.Text = "نام کاربري"
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(220, 45)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Text = "کلمه عبور"
        '
        'txtusrname
        '
        Me.txtusrname.Location = New System.Drawing.Point(20, 12)
        Me.txtusrname.Name = "txtusrname"
        Me.txtusrname.Size = New System.Drawing.Size(190, 20)
        '
        'txtusrpass
        '
        Me.txtusrpass.Location = New System.Drawing.Point(20, 42)
        Me.txtusrpass.Name = "txtusrpass"
        Me.txtusrpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtusrpass.Size = New System.Drawing.Size(190, 20)
        '
        'lblMsg
        '
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(20, 72)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(280, 20)
        '
        'btnLogIn
        '
        Me.btnLogIn.Location = New System.Drawing.Point(120, 105)
        Me.btnLogIn.Name = "btnLogIn"
        Me.btnLogIn.Text = "ورود"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(20, 105)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "انصراف"
        '
        'frmLogIn
        '
        Me.AcceptButton = Me.btnLogIn
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(320, 150)
        Me.Controls.Add(Me.lblUsr)
        Me.Controls.Add(Me.lblPass)
        Me.Controls.Add(Me.txtusrname)
        Me.Controls.Add(Me.txtusrpass)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnLogIn)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogIn"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ورود به سامانه"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUsr As System.Windows.Forms.Label
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents txtusrname As System.Windows.Forms.TextBox
    Friend WithEvents txtusrpass As System.Windows.Forms.TextBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnLogIn As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
