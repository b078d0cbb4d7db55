<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlan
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSavePrimPlan = New System.Windows.Forms.Button()
        Me.tv1 = New System.Windows.Forms.TreeView()
        Me.wbSecText = New System.Windows.Forms.WebBrowser()
        Me.txtSelectedText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnExit.Location = New System.Drawing.Point(384, 443)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(145, 30)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "خروج"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnSavePrimPlan
        '
        Me.btnSavePrimPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSavePrimPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btnSavePrimPlan.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnSavePrimPlan.Location = New System.Drawing.Point(540, 443)
        Me.btnSavePrimPlan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSavePrimPlan.Name = "btnSavePrimPlan"
        Me.btnSavePrimPlan.Size = New System.Drawing.Size(145, 30)
        Me.btnSavePrimPlan.TabIndex = 1
        Me.btnSavePrimPlan.Text = "ثبت "
        Me.btnSavePrimPlan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSavePrimPlan.UseVisualStyleBackColor = False
        '
        'tv1
        '
        Me.tv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tv1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tv1.CheckBoxes = True
        Me.tv1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.tv1.Location = New System.Drawing.Point(12, 149)
        Me.tv1.Name = "tv1"
        Me.tv1.RightToLeftLayout = True
        Me.tv1.Size = New System.Drawing.Size(673, 292)
        Me.tv1.TabIndex = 0
        '
        'wbSecText
        '
        Me.wbSecText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbSecText.Location = New System.Drawing.Point(12, 52)
        Me.wbSecText.MinimumSize = New System.Drawing.Size(20, 18)
        Me.wbSecText.Name = "wbSecText"
        Me.wbSecText.Size = New System.Drawing.Size(668, 91)
        Me.wbSecText.TabIndex = 5
        '
        'txtSelectedText
        '
        Me.txtSelectedText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedText.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSelectedText.Location = New System.Drawing.Point(12, 2)
        Me.txtSelectedText.Multiline = True
        Me.txtSelectedText.Name = "txtSelectedText"
        Me.txtSelectedText.Size = New System.Drawing.Size(580, 46)
        Me.txtSelectedText.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(594, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "متن انتخاب شده"
        '
        'frmPlan
        '
        Me.AcceptButton = Me.btnSavePrimPlan
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(692, 476)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSelectedText)
        Me.Controls.Add(Me.wbSecText)
        Me.Controls.Add(Me.tv1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSavePrimPlan)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPlan"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم مديريت ساختار موضوعي"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSavePrimPlan As System.Windows.Forms.Button
    Friend WithEvents tv1 As System.Windows.Forms.TreeView
    Friend WithEvents wbSecText As System.Windows.Forms.WebBrowser
    Friend WithEvents txtSelectedText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
