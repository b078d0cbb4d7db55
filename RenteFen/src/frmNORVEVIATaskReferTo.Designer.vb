<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIATaskReferTo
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
        Me.grpRefer = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbUserSender = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbUser_rec = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEstimateDate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEstimateTime = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtReferDesc = New System.Windows.Forms.TextBox()
        Me.grpResponse = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtActionCaption = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtResponseDesc = New System.Windows.Forms.TextBox()
        Me.btnPlanReferSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpRefer.SuspendLayout()
        Me.grpResponse.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpRefer
        '
        Me.grpRefer.Controls.Add(Me.Label1)
        Me.grpRefer.Controls.Add(Me.cmbUserSender)
        Me.grpRefer.Controls.Add(Me.Label2)
        Me.grpRefer.Controls.Add(Me.cmbUser_rec)
        Me.grpRefer.Controls.Add(Me.Label3)
        Me.grpRefer.Controls.Add(Me.txtEstimateDate)
        Me.grpRefer.Controls.Add(Me.Label4)
        Me.grpRefer.Controls.Add(Me.txtEstimateTime)
        Me.grpRefer.Controls.Add(Me.Label5)
        Me.grpRefer.Controls.Add(Me.txtReferDesc)
        Me.grpRefer.Location = New System.Drawing.Point(5, 5)
        Me.grpRefer.Name = "grpRefer"
        Me.grpRefer.Size = New System.Drawing.Size(590, 220)
        Me.grpRefer.TabIndex = 0
        Me.grpRefer.Text = "ارجاع"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(470, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ارجاع دهنده :"
        '
        'cmbUserSender
        '
        Me.cmbUserSender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUserSender.Location = New System.Drawing.Point(20, 20)
        Me.cmbUserSender.Name = "cmbUserSender"
        Me.cmbUserSender.Size = New System.Drawing.Size(250, 22)
        Me.cmbUserSender.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(470, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "گيرنده :"
        '
        'cmbUser_rec
        '
        Me.cmbUser_rec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser_rec.Location = New System.Drawing.Point(20, 48)
        Me.cmbUser_rec.Name = "cmbUser_rec"
        Me.cmbUser_rec.Size = New System.Drawing.Size(250, 22)
        Me.cmbUser_rec.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(470, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "مهلت (تاريخ) :"
        '
        'txtEstimateDate
        '
        Me.txtEstimateDate.Location = New System.Drawing.Point(20, 76)
        Me.txtEstimateDate.Name = "txtEstimateDate"
        Me.txtEstimateDate.Size = New System.Drawing.Size(120, 22)
        Me.txtEstimateDate.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(470, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "مهلت (ساعت) :"
        '
        'txtEstimateTime
        '
        Me.txtEstimateTime.Location = New System.Drawing.Point(20, 104)
        Me.txtEstimateTime.Name = "txtEstimateTime"
        Me.txtEstimateTime.Size = New System.Drawing.Size(120, 22)
        Me.txtEstimateTime.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(470, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "شرح ارجاع :"
        '
        'txtReferDesc
        '
        Me.txtReferDesc.Location = New System.Drawing.Point(20, 132)
        Me.txtReferDesc.Multiline = True
        Me.txtReferDesc.Name = "txtReferDesc"
        Me.txtReferDesc.Size = New System.Drawing.Size(440, 80)
        Me.txtReferDesc.TabIndex = 9
        '
        'grpResponse
        '
        Me.grpResponse.Controls.Add(Me.Label6)
        Me.grpResponse.Controls.Add(Me.txtActionCaption)
        Me.grpResponse.Controls.Add(Me.Label7)
        Me.grpResponse.Controls.Add(Me.txtResponseDesc)
        Me.grpResponse.Location = New System.Drawing.Point(5, 230)
        Me.grpResponse.Name = "grpResponse"
        Me.grpResponse.Size = New System.Drawing.Size(590, 150)
        Me.grpResponse.TabIndex = 1
        Me.grpResponse.Text = "پاسخ / اقدام"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(470, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "اقدام :"
        '
        'txtActionCaption
        '
        Me.txtActionCaption.Location = New System.Drawing.Point(20, 20)
        Me.txtActionCaption.Name = "txtActionCaption"
        Me.txtActionCaption.Size = New System.Drawing.Size(440, 22)
        Me.txtActionCaption.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(470, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "شرح پاسخ :"
        '
        'txtResponseDesc
        '
        Me.txtResponseDesc.Location = New System.Drawing.Point(20, 48)
        Me.txtResponseDesc.Multiline = True
        Me.txtResponseDesc.Name = "txtResponseDesc"
        Me.txtResponseDesc.Size = New System.Drawing.Size(440, 90)
        Me.txtResponseDesc.TabIndex = 3
        '
        'btnPlanReferSave
        '
        Me.btnPlanReferSave.Location = New System.Drawing.Point(5, 390)
        Me.btnPlanReferSave.Name = "btnPlanReferSave"
        Me.btnPlanReferSave.Size = New System.Drawing.Size(100, 30)
        Me.btnPlanReferSave.TabIndex = 2
        Me.btnPlanReferSave.Text = "ثبت"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(110, 390)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 30)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "بستن"
        '
        'frmNORVEVIATaskReferTo
        '
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.grpRefer)
        Me.Controls.Add(Me.grpResponse)
        Me.Controls.Add(Me.btnPlanReferSave)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmNORVEVIATaskReferTo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Text = "ارجاع نامه"
        Me.grpRefer.ResumeLayout(False)
        Me.grpRefer.PerformLayout()
        Me.grpResponse.ResumeLayout(False)
        Me.grpResponse.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpRefer As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbUserSender As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbUser_rec As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEstimateDate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEstimateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReferDesc As System.Windows.Forms.TextBox
    Friend WithEvents grpResponse As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtActionCaption As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtResponseDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnPlanReferSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
