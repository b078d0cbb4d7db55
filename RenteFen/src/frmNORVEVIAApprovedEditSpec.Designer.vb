<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedEditSpec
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
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbApprover = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkIsLaw = New System.Windows.Forms.CheckBox()
        Me.chkIsReg = New System.Windows.Forms.CheckBox()
        Me.chkIsOpinion = New System.Windows.Forms.CheckBox()
        Me.chkIsISCONGRESS = New System.Windows.Forms.CheckBox()
        Me.chkIsISCORRECTIONLETTER = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbLawType = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(853, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "عنوان مصوبه"
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.Location = New System.Drawing.Point(30, 13)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(818, 22)
        Me.txtcaption.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(853, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "تاريخ تصويب"
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.Location = New System.Drawing.Point(694, 41)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(154, 22)
        Me.txtDate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(853, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "مرجع تصويب"
        '
        'cmbApprover
        '
        Me.cmbApprover.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbApprover.FormattingEnabled = True
        Me.cmbApprover.Location = New System.Drawing.Point(30, 75)
        Me.cmbApprover.Name = "cmbApprover"
        Me.cmbApprover.Size = New System.Drawing.Size(817, 22)
        Me.cmbApprover.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(101, 135)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 27)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "ثبت تغييرات"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(12, 135)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 27)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "بستن فرم"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkIsLaw
        '
        Me.chkIsLaw.AutoSize = True
        Me.chkIsLaw.Location = New System.Drawing.Point(372, 43)
        Me.chkIsLaw.Name = "chkIsLaw"
        Me.chkIsLaw.Size = New System.Drawing.Size(51, 18)
        Me.chkIsLaw.TabIndex = 4
        Me.chkIsLaw.Text = "قانون"
        Me.chkIsLaw.UseVisualStyleBackColor = True
        '
        'chkIsReg
        '
        Me.chkIsReg.AutoSize = True
        Me.chkIsReg.Location = New System.Drawing.Point(315, 43)
        Me.chkIsReg.Name = "chkIsReg"
        Me.chkIsReg.Size = New System.Drawing.Size(53, 18)
        Me.chkIsReg.TabIndex = 4
        Me.chkIsReg.Text = "مقرره"
        Me.chkIsReg.UseVisualStyleBackColor = True
        '
        'chkIsOpinion
        '
        Me.chkIsOpinion.AutoSize = True
        Me.chkIsOpinion.Location = New System.Drawing.Point(216, 44)
        Me.chkIsOpinion.Name = "chkIsOpinion"
        Me.chkIsOpinion.Size = New System.Drawing.Size(83, 18)
        Me.chkIsOpinion.TabIndex = 4
        Me.chkIsOpinion.Text = "آراء و نظرات"
        Me.chkIsOpinion.UseVisualStyleBackColor = True
        '
        'chkIsISCONGRESS
        '
        Me.chkIsISCONGRESS.AutoSize = True
        Me.chkIsISCONGRESS.Location = New System.Drawing.Point(127, 43)
        Me.chkIsISCONGRESS.Name = "chkIsISCONGRESS"
        Me.chkIsISCONGRESS.Size = New System.Drawing.Size(76, 18)
        Me.chkIsISCONGRESS.TabIndex = 4
        Me.chkIsISCONGRESS.Text = "طرح/لايحه"
        Me.chkIsISCONGRESS.UseVisualStyleBackColor = True
        '
        'chkIsISCORRECTIONLETTER
        '
        Me.chkIsISCORRECTIONLETTER.AutoSize = True
        Me.chkIsISCORRECTIONLETTER.Location = New System.Drawing.Point(35, 44)
        Me.chkIsISCORRECTIONLETTER.Name = "chkIsISCORRECTIONLETTER"
        Me.chkIsISCORRECTIONLETTER.Size = New System.Drawing.Size(91, 18)
        Me.chkIsISCORRECTIONLETTER.TabIndex = 4
        Me.chkIsISCORRECTIONLETTER.Text = "نامه اصلاحي"
        Me.chkIsISCORRECTIONLETTER.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(853, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "نوع مصوبه"
        '
        'cmbLawType
        '
        Me.cmbLawType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLawType.FormattingEnabled = True
        Me.cmbLawType.Location = New System.Drawing.Point(30, 102)
        Me.cmbLawType.Name = "cmbLawType"
        Me.cmbLawType.Size = New System.Drawing.Size(817, 22)
        Me.cmbLawType.TabIndex = 2
        '
        'frmNORVEVIAApprovedEditSpec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(933, 174)
        Me.Controls.Add(Me.chkIsISCORRECTIONLETTER)
        Me.Controls.Add(Me.chkIsISCONGRESS)
        Me.Controls.Add(Me.chkIsOpinion)
        Me.Controls.Add(Me.chkIsReg)
        Me.Controls.Add(Me.chkIsLaw)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbLawType)
        Me.Controls.Add(Me.cmbApprover)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmNORVEVIAApprovedEditSpec"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم اصلاح اطلاعات شناسنامه اي"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbApprover As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkIsLaw As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsReg As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsOpinion As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsISCONGRESS As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsISCORRECTIONLETTER As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbLawType As ComboBox
End Class
