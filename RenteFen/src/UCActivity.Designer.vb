<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCActivity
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
        Me.lblUser_f_aipuserid = New System.Windows.Forms.Label()
        Me.cmbUser_f_aipuserid = New System.Windows.Forms.ComboBox()
        Me.lblFactdate = New System.Windows.Forms.Label()
        Me.txtFactdate = New System.Windows.Forms.TextBox()
        Me.lblstime = New System.Windows.Forms.Label()
        Me.txtstime = New RenteFen.UCTime()
        Me.lbletime = New System.Windows.Forms.Label()
        Me.txtetime = New RenteFen.UCTime()
        Me.lblactdesc = New System.Windows.Forms.Label()
        Me.txtactdesc = New System.Windows.Forms.TextBox()
        Me.lblteamleaderdesc = New System.Windows.Forms.Label()
        Me.txtteamleaderdesc = New System.Windows.Forms.TextBox()
        Me.lblleaderdesc = New System.Windows.Forms.Label()
        Me.txtleaderdesc = New System.Windows.Forms.TextBox()
        Me.lblhrdesc = New System.Windows.Forms.Label()
        Me.txthrdesc = New System.Windows.Forms.TextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUser_f_aipuserid
        '
        Me.lblUser_f_aipuserid.Location = New System.Drawing.Point(5, 8)
        Me.lblUser_f_aipuserid.Name = "lblUser_f_aipuserid"
        Me.lblUser_f_aipuserid.Size = New System.Drawing.Size(110, 20)
        Me.lblUser_f_aipuserid.Text = "کارشناس :"
        '
        'cmbUser_f_aipuserid
        '
        Me.cmbUser_f_aipuserid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser_f_aipuserid.Location = New System.Drawing.Point(120, 5)
        Me.cmbUser_f_aipuserid.Name = "cmbUser_f_aipuserid"
        Me.cmbUser_f_aipuserid.Size = New System.Drawing.Size(200, 21)
        '
        'lblFactdate
        '
        Me.lblFactdate.Location = New System.Drawing.Point(5, 35)
        Me.lblFactdate.Name = "lblFactdate"
        Me.lblFactdate.Size = New System.Drawing.Size(110, 20)
        Me.lblFactdate.Text = "تاريخ :"
        '
        'txtFactdate
        '
        Me.txtFactdate.Location = New System.Drawing.Point(120, 32)
        Me.txtFactdate.Name = "txtFactdate"
        Me.txtFactdate.Size = New System.Drawing.Size(200, 20)
        '
        'lblstime
        '
        Me.lblstime.Location = New System.Drawing.Point(5, 61)
        Me.lblstime.Name = "lblstime"
        Me.lblstime.Size = New System.Drawing.Size(110, 20)
        Me.lblstime.Text = "از ساعت :"
        '
        'txtstime
        '
        Me.txtstime.Location = New System.Drawing.Point(120, 58)
        Me.txtstime.Name = "txtstime"
        '
        'lbletime
        '
        Me.lbletime.Location = New System.Drawing.Point(5, 92)
        Me.lbletime.Name = "lbletime"
        Me.lbletime.Size = New System.Drawing.Size(110, 20)
        Me.lbletime.Text = "تا ساعت :"
        '
        'txtetime
        '
        Me.txtetime.Location = New System.Drawing.Point(120, 89)
        Me.txtetime.Name = "txtetime"
        '
        'lblactdesc
        '
        Me.lblactdesc.Location = New System.Drawing.Point(5, 123)
        Me.lblactdesc.Name = "lblactdesc"
        Me.lblactdesc.Size = New System.Drawing.Size(110, 20)
        Me.lblactdesc.Text = "شرح فعاليت :"
        '
        'txtactdesc
        '
        Me.txtactdesc.Location = New System.Drawing.Point(120, 120)
        Me.txtactdesc.Multiline = True
        Me.txtactdesc.Name = "txtactdesc"
        Me.txtactdesc.Size = New System.Drawing.Size(450, 40)
        '
        'lblteamleaderdesc
        '
        Me.lblteamleaderdesc.Location = New System.Drawing.Point(5, 169)
        Me.lblteamleaderdesc.Name = "lblteamleaderdesc"
        Me.lblteamleaderdesc.Size = New System.Drawing.Size(110, 20)
        Me.lblteamleaderdesc.Text = "نظر سرپرست :"
        '
        'txtteamleaderdesc
        '
        Me.txtteamleaderdesc.Location = New System.Drawing.Point(120, 166)
        Me.txtteamleaderdesc.Multiline = True
        Me.txtteamleaderdesc.Name = "txtteamleaderdesc"
        Me.txtteamleaderdesc.Size = New System.Drawing.Size(450, 40)
        '
        'lblleaderdesc
        '
        Me.lblleaderdesc.Location = New System.Drawing.Point(5, 215)
        Me.lblleaderdesc.Name = "lblleaderdesc"
        Me.lblleaderdesc.Size = New System.Drawing.Size(110, 20)
        Me.lblleaderdesc.Text = "نظر مدير :"
        '
        'txtleaderdesc
        '
        Me.txtleaderdesc.Location = New System.Drawing.Point(120, 212)
        Me.txtleaderdesc.Multiline = True
        Me.txtleaderdesc.Name = "txtleaderdesc"
        Me.txtleaderdesc.Size = New System.Drawing.Size(450, 40)
        '
        'lblhrdesc
        '
        Me.lblhrdesc.Location = New System.Drawing.Point(5, 261)
        Me.lblhrdesc.Name = "lblhrdesc"
        Me.lblhrdesc.Size = New System.Drawing.Size(110, 20)
        Me.lblhrdesc.Text = "نظر منابع انساني :"
        '
        'txthrdesc
        '
        Me.txthrdesc.Location = New System.Drawing.Point(120, 258)
        Me.txthrdesc.Multiline = True
        Me.txthrdesc.Name = "txthrdesc"
        Me.txthrdesc.Size = New System.Drawing.Size(450, 40)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(120, 304)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(90, 28)
        Me.btnNew.Text = "جديد"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(215, 304)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 28)
        Me.btnSave.Text = "ثبت"
        '
        'UCActivity
        '
        Me.AutoScroll = True
        Me.Controls.Add(Me.lblUser_f_aipuserid)
        Me.Controls.Add(Me.cmbUser_f_aipuserid)
        Me.Controls.Add(Me.lblFactdate)
        Me.Controls.Add(Me.txtFactdate)
        Me.Controls.Add(Me.lblstime)
        Me.Controls.Add(Me.txtstime)
        Me.Controls.Add(Me.lbletime)
        Me.Controls.Add(Me.txtetime)
        Me.Controls.Add(Me.lblactdesc)
        Me.Controls.Add(Me.txtactdesc)
        Me.Controls.Add(Me.lblteamleaderdesc)
        Me.Controls.Add(Me.txtteamleaderdesc)
        Me.Controls.Add(Me.lblleaderdesc)
        Me.Controls.Add(Me.txtleaderdesc)
        Me.Controls.Add(Me.lblhrdesc)
        Me.Controls.Add(Me.txthrdesc)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "UCActivity"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUser_f_aipuserid As System.Windows.Forms.Label
    Friend WithEvents cmbUser_f_aipuserid As System.Windows.Forms.ComboBox
    Friend WithEvents lblFactdate As System.Windows.Forms.Label
    Friend WithEvents txtFactdate As System.Windows.Forms.TextBox
    Friend WithEvents lblstime As System.Windows.Forms.Label
    Friend WithEvents txtstime As RenteFen.UCTime
    Friend WithEvents lbletime As System.Windows.Forms.Label
    Friend WithEvents txtetime As RenteFen.UCTime
    Friend WithEvents lblactdesc As System.Windows.Forms.Label
    Friend WithEvents txtactdesc As System.Windows.Forms.TextBox
    Friend WithEvents lblteamleaderdesc As System.Windows.Forms.Label
    Friend WithEvents txtteamleaderdesc As System.Windows.Forms.TextBox
    Friend WithEvents lblleaderdesc As System.Windows.Forms.Label
    Friend WithEvents txtleaderdesc As System.Windows.Forms.TextBox
    Friend WithEvents lblhrdesc As System.Windows.Forms.Label
    Friend WithEvents txthrdesc As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
