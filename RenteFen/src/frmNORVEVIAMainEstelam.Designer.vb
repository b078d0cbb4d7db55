<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAMainEstelam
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsubjectdesc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbnemayandeh = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtorgname = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtletterno = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtletterdate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtbaridno = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbKarshenas = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(510, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "موضوع استعلام :"
        '
        'txtsubjectdesc
        '
        Me.txtsubjectdesc.Location = New System.Drawing.Point(20, 8)
        Me.txtsubjectdesc.Name = "txtsubjectdesc"
        Me.txtsubjectdesc.Size = New System.Drawing.Size(480, 60)
        Me.txtsubjectdesc.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(510, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "نماينده مجلس :"
        '
        'cmbnemayandeh
        '
        Me.cmbnemayandeh.Location = New System.Drawing.Point(20, 34)
        Me.cmbnemayandeh.Name = "cmbnemayandeh"
        Me.cmbnemayandeh.Size = New System.Drawing.Size(480, 22)
        Me.cmbnemayandeh.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(510, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "نام دستگاه :"
        '
        'txtorgname
        '
        Me.txtorgname.Location = New System.Drawing.Point(20, 61)
        Me.txtorgname.Name = "txtorgname"
        Me.txtorgname.Size = New System.Drawing.Size(480, 22)
        Me.txtorgname.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(510, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "شماره نامه وارده :"
        '
        'txtletterno
        '
        Me.txtletterno.Location = New System.Drawing.Point(20, 87)
        Me.txtletterno.Name = "txtletterno"
        Me.txtletterno.Size = New System.Drawing.Size(480, 22)
        Me.txtletterno.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(510, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "تاريخ نامه وارده :"
        '
        'txtletterdate
        '
        Me.txtletterdate.Location = New System.Drawing.Point(20, 113)
        Me.txtletterdate.Name = "txtletterdate"
        Me.txtletterdate.Size = New System.Drawing.Size(480, 22)
        Me.txtletterdate.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(510, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "شماره ثبت بريد :"
        '
        'txtbaridno
        '
        Me.txtbaridno.Location = New System.Drawing.Point(20, 139)
        Me.txtbaridno.Name = "txtbaridno"
        Me.txtbaridno.Size = New System.Drawing.Size(480, 22)
        Me.txtbaridno.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(510, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "کارشناس :"
        '
        'cmbKarshenas
        '
        Me.cmbKarshenas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKarshenas.Location = New System.Drawing.Point(20, 165)
        Me.cmbKarshenas.Name = "cmbKarshenas"
        Me.cmbKarshenas.Size = New System.Drawing.Size(480, 22)
        Me.cmbKarshenas.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(510, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "توضيحات :"
        '
        'txtdesc1
        '
        Me.txtdesc1.Location = New System.Drawing.Point(20, 192)
        Me.txtdesc1.Name = "txtdesc1"
        Me.txtdesc1.Size = New System.Drawing.Size(480, 60)
        Me.txtdesc1.TabIndex = 15
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(20, 223)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(90, 28)
        Me.btnNew.TabIndex = 16
        Me.btnNew.Text = "جديد"
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(115, 223)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 28)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "ثبت"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(210, 223)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 28)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "بستن"
        '
        'frmNORVEVIAMainEstelam
        '
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtsubjectdesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbnemayandeh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtorgname)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtletterno)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtletterdate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtbaridno)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbKarshenas)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtdesc1)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmNORVEVIAMainEstelam"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "فرم گردش استعلامات"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsubjectdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbnemayandeh As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtorgname As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtletterno As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtletterdate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtbaridno As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbKarshenas As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
