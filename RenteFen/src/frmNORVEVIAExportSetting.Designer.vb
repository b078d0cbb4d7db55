<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAExportSetting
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
        Me.chkLColumn = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtExportName = New System.Windows.Forms.TextBox()
        Me.cmbExportSettingName = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExport2Word = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkLColumn
        '
        Me.chkLColumn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLColumn.FormattingEnabled = True
        Me.chkLColumn.Location = New System.Drawing.Point(404, 31)
        Me.chkLColumn.Name = "chkLColumn"
        Me.chkLColumn.Size = New System.Drawing.Size(202, 364)
        Me.chkLColumn.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(467, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ستونهاي خروجي"
        '
        'txtExportName
        '
        Me.txtExportName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExportName.Location = New System.Drawing.Point(96, 31)
        Me.txtExportName.Name = "txtExportName"
        Me.txtExportName.Size = New System.Drawing.Size(299, 20)
        Me.txtExportName.TabIndex = 2
        '
        'cmbExportSettingName
        '
        Me.cmbExportSettingName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbExportSettingName.FormattingEnabled = True
        Me.cmbExportSettingName.Location = New System.Drawing.Point(7, 65)
        Me.cmbExportSettingName.Name = "cmbExportSettingName"
        Me.cmbExportSettingName.Size = New System.Drawing.Size(388, 21)
        Me.cmbExportSettingName.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(7, 29)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "ذخيره تنظيمات"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExport2Word
        '
        Me.btnExport2Word.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport2Word.Location = New System.Drawing.Point(7, 367)
        Me.btnExport2Word.Name = "btnExport2Word"
        Me.btnExport2Word.Size = New System.Drawing.Size(388, 30)
        Me.btnExport2Word.TabIndex = 4
        Me.btnExport2Word.Text = "خروجي به Word"
        Me.btnExport2Word.UseVisualStyleBackColor = True
        '
        'frmNORVEVIAExportSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(618, 404)
        Me.Controls.Add(Me.btnExport2Word)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmbExportSettingName)
        Me.Controls.Add(Me.txtExportName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkLColumn)
        Me.Name = "frmNORVEVIAExportSetting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "فرم تنظيمات خروجي"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkLColumn As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExportName As System.Windows.Forms.TextBox
    Friend WithEvents cmbExportSettingName As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExport2Word As System.Windows.Forms.Button
End Class
