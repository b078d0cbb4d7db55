<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAOrganization
    Inherits RenteFen.frmNORVEVIACommon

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
        Me.txtDesc1 = New System.Windows.Forms.RichTextBox()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tv1 = New System.Windows.Forms.TreeView()
        Me.btnCopyKeysIntoAllSubNodes = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnTopicNahad = New System.Windows.Forms.Button()
        Me.btncmkeywordNahad = New System.Windows.Forms.Button()
        Me.btnKeyword = New System.Windows.Forms.Button()
        Me.btnFav = New System.Windows.Forms.Button()
        Me.btnNewRoot = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnNewChild = New System.Windows.Forms.Button()
        Me.btnCancelPaste = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnCut = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcreatedate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtlawid = New System.Windows.Forms.TextBox()
        Me.txtlwsectionid = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtDesc1
        '
        Me.txtDesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc1.Location = New System.Drawing.Point(12, 519)
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.Size = New System.Drawing.Size(771, 47)
        Me.txtDesc1.TabIndex = 40
        Me.txtDesc1.Text = ""
        '
        'txtcaption
        '
        Me.txtcaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcaption.BackColor = System.Drawing.Color.White
        Me.txtcaption.Location = New System.Drawing.Point(12, 468)
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.Size = New System.Drawing.Size(771, 22)
        Me.txtcaption.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(788, 471)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 14)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "عنوان"
        '
        'tv1
        '
        Me.tv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tv1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tv1.Location = New System.Drawing.Point(12, 5)
        Me.tv1.Name = "tv1"
        Me.tv1.RightToLeftLayout = True
        Me.tv1.Size = New System.Drawing.Size(824, 457)
        Me.tv1.TabIndex = 20
        '
        'btnCopyKeysIntoAllSubNodes
        '
        Me.btnCopyKeysIntoAllSubNodes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopyKeysIntoAllSubNodes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopyKeysIntoAllSubNodes.Location = New System.Drawing.Point(85, 574)
        Me.btnCopyKeysIntoAllSubNodes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCopyKeysIntoAllSubNodes.Name = "btnCopyKeysIntoAllSubNodes"
        Me.btnCopyKeysIntoAllSubNodes.Size = New System.Drawing.Size(56, 54)
        Me.btnCopyKeysIntoAllSubNodes.TabIndex = 38
        Me.btnCopyKeysIntoAllSubNodes.Text = "ليست کاربران"
        Me.btnCopyKeysIntoAllSubNodes.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExit.Location = New System.Drawing.Point(12, 574)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(71, 54)
        Me.btnExit.TabIndex = 37
        Me.btnExit.Text = "خروج"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnTopicNahad
        '
        Me.btnTopicNahad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTopicNahad.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTopicNahad.Location = New System.Drawing.Point(147, 604)
        Me.btnTopicNahad.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnTopicNahad.Name = "btnTopicNahad"
        Me.btnTopicNahad.Size = New System.Drawing.Size(217, 24)
        Me.btnTopicNahad.TabIndex = 36
        Me.btnTopicNahad.Text = "مقررات و بخشنامه هاي درون سازماني"
        Me.btnTopicNahad.UseVisualStyleBackColor = False
        '
        'btncmkeywordNahad
        '
        Me.btncmkeywordNahad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncmkeywordNahad.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btncmkeywordNahad.Location = New System.Drawing.Point(147, 574)
        Me.btncmkeywordNahad.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btncmkeywordNahad.Name = "btncmkeywordNahad"
        Me.btncmkeywordNahad.Size = New System.Drawing.Size(217, 26)
        Me.btncmkeywordNahad.TabIndex = 35
        Me.btncmkeywordNahad.Text = "ليست مصوبات مرتبط"
        Me.btncmkeywordNahad.UseVisualStyleBackColor = False
        '
        'btnKeyword
        '
        Me.btnKeyword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKeyword.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnKeyword.Location = New System.Drawing.Point(364, 604)
        Me.btnKeyword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnKeyword.Name = "btnKeyword"
        Me.btnKeyword.Size = New System.Drawing.Size(180, 24)
        Me.btnKeyword.TabIndex = 34
        Me.btnKeyword.Text = "واژگان مرتبط چارت"
        Me.btnKeyword.UseVisualStyleBackColor = False
        '
        'btnFav
        '
        Me.btnFav.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFav.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFav.Location = New System.Drawing.Point(364, 574)
        Me.btnFav.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnFav.Name = "btnFav"
        Me.btnFav.Size = New System.Drawing.Size(180, 24)
        Me.btnFav.TabIndex = 33
        Me.btnFav.Text = "سبدهاي مرتبط چارت"
        Me.btnFav.UseVisualStyleBackColor = False
        '
        'btnNewRoot
        '
        Me.btnNewRoot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewRoot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRoot.Location = New System.Drawing.Point(741, 574)
        Me.btnNewRoot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNewRoot.Name = "btnNewRoot"
        Me.btnNewRoot.Size = New System.Drawing.Size(90, 24)
        Me.btnNewRoot.TabIndex = 25
        Me.btnNewRoot.Text = "ريشه جديد"
        Me.btnNewRoot.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDel.Location = New System.Drawing.Point(690, 604)
        Me.btnDel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(51, 24)
        Me.btnDel.TabIndex = 28
        Me.btnDel.Text = "حذف"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnNewChild
        '
        Me.btnNewChild.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewChild.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewChild.Location = New System.Drawing.Point(741, 604)
        Me.btnNewChild.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNewChild.Name = "btnNewChild"
        Me.btnNewChild.Size = New System.Drawing.Size(90, 24)
        Me.btnNewChild.TabIndex = 26
        Me.btnNewChild.Text = "زيرمجموعه جديد"
        Me.btnNewChild.UseVisualStyleBackColor = False
        '
        'btnCancelPaste
        '
        Me.btnCancelPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelPaste.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancelPaste.Enabled = False
        Me.btnCancelPaste.Location = New System.Drawing.Point(544, 604)
        Me.btnCancelPaste.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancelPaste.Name = "btnCancelPaste"
        Me.btnCancelPaste.Size = New System.Drawing.Size(95, 24)
        Me.btnCancelPaste.TabIndex = 32
        Me.btnCancelPaste.Text = "صرفنظر از الصاق"
        Me.btnCancelPaste.UseVisualStyleBackColor = False
        '
        'btnPaste
        '
        Me.btnPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPaste.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPaste.Enabled = False
        Me.btnPaste.Location = New System.Drawing.Point(544, 574)
        Me.btnPaste.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(95, 24)
        Me.btnPaste.TabIndex = 31
        Me.btnPaste.Text = "الصاق"
        Me.btnPaste.UseVisualStyleBackColor = False
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCopy.Location = New System.Drawing.Point(639, 574)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(51, 24)
        Me.btnCopy.TabIndex = 29
        Me.btnCopy.Text = "کپي"
        Me.btnCopy.UseVisualStyleBackColor = False
        '
        'btnCut
        '
        Me.btnCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCut.Location = New System.Drawing.Point(639, 604)
        Me.btnCut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCut.Name = "btnCut"
        Me.btnCut.Size = New System.Drawing.Size(51, 24)
        Me.btnCut.TabIndex = 30
        Me.btnCut.Text = "برش"
        Me.btnCut.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(690, 574)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(51, 24)
        Me.btnSave.TabIndex = 27
        Me.btnSave.Text = "ثبت "
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(788, 494)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 14)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "تاريخ ايجاد"
        '
        'txtcreatedate
        '
        Me.txtcreatedate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcreatedate.BackColor = System.Drawing.Color.White
        Me.txtcreatedate.Location = New System.Drawing.Point(690, 493)
        Me.txtcreatedate.Name = "txtcreatedate"
        Me.txtcreatedate.Size = New System.Drawing.Size(93, 22)
        Me.txtcreatedate.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(555, 495)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 14)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "مصوبه ايجاد کننده"
        '
        'txtlawid
        '
        Me.txtlawid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtlawid.BackColor = System.Drawing.Color.White
        Me.txtlawid.Location = New System.Drawing.Point(457, 493)
        Me.txtlawid.Name = "txtlawid"
        Me.txtlawid.Size = New System.Drawing.Size(93, 22)
        Me.txtlawid.TabIndex = 22
        '
        'txtlwsectionid
        '
        Me.txtlwsectionid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtlwsectionid.BackColor = System.Drawing.Color.White
        Me.txtlwsectionid.Location = New System.Drawing.Point(12, 493)
        Me.txtlwsectionid.Name = "txtlwsectionid"
        Me.txtlwsectionid.Size = New System.Drawing.Size(441, 22)
        Me.txtlwsectionid.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(788, 521)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 14)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "توضيحات"
        '
        'frmNORVEVIAOrganization
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 634)
        Me.Controls.Add(Me.txtDesc1)
        Me.Controls.Add(Me.txtlawid)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtcreatedate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtlwsectionid)
        Me.Controls.Add(Me.txtcaption)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tv1)
        Me.Controls.Add(Me.btnCopyKeysIntoAllSubNodes)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnTopicNahad)
        Me.Controls.Add(Me.btncmkeywordNahad)
        Me.Controls.Add(Me.btnKeyword)
        Me.Controls.Add(Me.btnFav)
        Me.Controls.Add(Me.btnNewRoot)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnNewChild)
        Me.Controls.Add(Me.btnCancelPaste)
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnCut)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "frmNORVEVIAOrganization"
        Me.Text = "فرم مديريت ساختار اداري سازمان"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDesc1 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtcaption As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
    Friend WithEvents btnCopyKeysIntoAllSubNodes As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnTopicNahad As System.Windows.Forms.Button
    Friend WithEvents btncmkeywordNahad As System.Windows.Forms.Button
    Friend WithEvents btnKeyword As System.Windows.Forms.Button
    Friend WithEvents btnFav As System.Windows.Forms.Button
    Friend WithEvents btnNewRoot As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnNewChild As System.Windows.Forms.Button
    Friend WithEvents btnCancelPaste As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnCut As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcreatedate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtlawid As System.Windows.Forms.TextBox
    Friend WithEvents txtlwsectionid As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
