<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTextSection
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
        Me.txtSecTypeNoText = New System.Windows.Forms.TextBox()
        Me.txtTextOrder = New System.Windows.Forms.TextBox()
        Me.cmbFullPathParentLevel1 = New System.Windows.Forms.ComboBox()
        Me.cmbSectionType = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSecTypeNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEdited = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.wb2 = New System.Windows.Forms.WebBrowser()
        Me.grpParent = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cmbFullPathParentLevel3AndMore = New System.Windows.Forms.ComboBox()
        Me.cmbFullPathParentLevel2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSecLevel = New System.Windows.Forms.TextBox()
        Me.grpParent.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSecTypeNoText
        '
        Me.txtSecTypeNoText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecTypeNoText.Location = New System.Drawing.Point(329, 72)
        Me.txtSecTypeNoText.Name = "txtSecTypeNoText"
        Me.txtSecTypeNoText.Size = New System.Drawing.Size(74, 22)
        Me.txtSecTypeNoText.TabIndex = 6
        '
        'txtTextOrder
        '
        Me.txtTextOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTextOrder.Location = New System.Drawing.Point(202, 72)
        Me.txtTextOrder.Name = "txtTextOrder"
        Me.txtTextOrder.Size = New System.Drawing.Size(67, 22)
        Me.txtTextOrder.TabIndex = 8
        '
        'cmbFullPathParentLevel1
        '
        Me.cmbFullPathParentLevel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFullPathParentLevel1.FormattingEnabled = True
        Me.cmbFullPathParentLevel1.Location = New System.Drawing.Point(686, 25)
        Me.cmbFullPathParentLevel1.Name = "cmbFullPathParentLevel1"
        Me.cmbFullPathParentLevel1.Size = New System.Drawing.Size(243, 22)
        Me.cmbFullPathParentLevel1.TabIndex = 1
        '
        'cmbSectionType
        '
        Me.cmbSectionType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSectionType.FormattingEnabled = True
        Me.cmbSectionType.Location = New System.Drawing.Point(602, 74)
        Me.cmbSectionType.Name = "cmbSectionType"
        Me.cmbSectionType.Size = New System.Drawing.Size(324, 22)
        Me.cmbSectionType.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(269, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 14)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "ترتيب بند"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(403, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "عنوان شماره بند"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(931, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 14)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "سطح اول"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(544, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "شماره بند"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(928, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "ساختار"
        '
        'txtSecTypeNo
        '
        Me.txtSecTypeNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecTypeNo.Location = New System.Drawing.Point(492, 73)
        Me.txtSecTypeNo.Name = "txtSecTypeNo"
        Me.txtSecTypeNo.Size = New System.Drawing.Size(51, 22)
        Me.txtSecTypeNo.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(929, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 14)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "ويرايش متن"
        '
        'txtEdited
        '
        Me.txtEdited.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEdited.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEdited.Location = New System.Drawing.Point(7, 96)
        Me.txtEdited.Multiline = True
        Me.txtEdited.Name = "txtEdited"
        Me.txtEdited.Size = New System.Drawing.Size(919, 90)
        Me.txtEdited.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(931, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "پيش نمايش"
        '
        'wb2
        '
        Me.wb2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb2.Location = New System.Drawing.Point(7, 190)
        Me.wb2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb2.Name = "wb2"
        Me.wb2.Size = New System.Drawing.Size(919, 117)
        Me.wb2.TabIndex = 13
        '
        'grpParent
        '
        Me.grpParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpParent.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.grpParent.Controls.Add(Me.btnRefresh)
        Me.grpParent.Controls.Add(Me.cmbFullPathParentLevel3AndMore)
        Me.grpParent.Controls.Add(Me.cmbFullPathParentLevel2)
        Me.grpParent.Controls.Add(Me.Label3)
        Me.grpParent.Controls.Add(Me.cmbFullPathParentLevel1)
        Me.grpParent.Controls.Add(Me.Label8)
        Me.grpParent.Controls.Add(Me.Label9)
        Me.grpParent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grpParent.Location = New System.Drawing.Point(7, 4)
        Me.grpParent.Name = "grpParent"
        Me.grpParent.Size = New System.Drawing.Size(993, 62)
        Me.grpParent.TabIndex = 0
        Me.grpParent.TabStop = False
        Me.grpParent.Text = "ساختار يا حکم بالادستي (فصل يا ماده يا تبصره يا ......)"
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.btnRefresh.Location = New System.Drawing.Point(3, 24)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(31, 23)
        Me.btnRefresh.TabIndex = 6
        Me.btnRefresh.Text = "R"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cmbFullPathParentLevel3AndMore
        '
        Me.cmbFullPathParentLevel3AndMore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFullPathParentLevel3AndMore.FormattingEnabled = True
        Me.cmbFullPathParentLevel3AndMore.Location = New System.Drawing.Point(38, 25)
        Me.cmbFullPathParentLevel3AndMore.Name = "cmbFullPathParentLevel3AndMore"
        Me.cmbFullPathParentLevel3AndMore.Size = New System.Drawing.Size(279, 22)
        Me.cmbFullPathParentLevel3AndMore.TabIndex = 5
        '
        'cmbFullPathParentLevel2
        '
        Me.cmbFullPathParentLevel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFullPathParentLevel2.FormattingEnabled = True
        Me.cmbFullPathParentLevel2.Location = New System.Drawing.Point(380, 25)
        Me.cmbFullPathParentLevel2.Name = "cmbFullPathParentLevel2"
        Me.cmbFullPathParentLevel2.Size = New System.Drawing.Size(241, 22)
        Me.cmbFullPathParentLevel2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(623, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "سطح دوم"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(309, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 33)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "سطح سوم به بعد"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSave.Location = New System.Drawing.Point(8, 66)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(49, 28)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "ثبت"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(150, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 14)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "ش سطح"
        '
        'txtSecLevel
        '
        Me.txtSecLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecLevel.Location = New System.Drawing.Point(110, 72)
        Me.txtSecLevel.Name = "txtSecLevel"
        Me.txtSecLevel.Size = New System.Drawing.Size(40, 22)
        Me.txtSecLevel.TabIndex = 10
        '
        'UCTextSection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpParent)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.wb2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtEdited)
        Me.Controls.Add(Me.txtSecTypeNo)
        Me.Controls.Add(Me.txtSecTypeNoText)
        Me.Controls.Add(Me.txtSecLevel)
        Me.Controls.Add(Me.txtTextOrder)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbSectionType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCTextSection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(1003, 314)
        Me.grpParent.ResumeLayout(False)
        Me.grpParent.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSecTypeNoText As System.Windows.Forms.TextBox
    Friend WithEvents txtTextOrder As System.Windows.Forms.TextBox
    Friend WithEvents cmbFullPathParentLevel1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSectionType As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSecTypeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEdited As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents wb2 As System.Windows.Forms.WebBrowser
    Friend WithEvents grpParent As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFullPathParentLevel3AndMore As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbFullPathParentLevel2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSecLevel As System.Windows.Forms.TextBox

End Class
