<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAUserActionDetail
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
        Me.btnShow = New System.Windows.Forms.Button()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.ucDate1 = New RenteFen.UCDateLimit()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colts = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colsm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colaf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(2, 7)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(137, 32)
        Me.btnShow.TabIndex = 0
        Me.btnShow.Text = "نمايش جزئيات فعاليتها"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(395, 13)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(967, 22)
        Me.cmbUser.TabIndex = 1
        '
        'ucDate1
        '
        Me.ucDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ucDate1.DateCaption = "تاريخ از"
        Me.ucDate1.dateField = ""
        Me.ucDate1.DateFrom = ""
        Me.ucDate1.DateTo = ""
        Me.ucDate1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucDate1.Location = New System.Drawing.Point(143, 7)
        Me.ucDate1.Name = "ucDate1"
        Me.ucDate1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucDate1.Size = New System.Drawing.Size(251, 32)
        Me.ucDate1.TabIndex = 8
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colu, Me.colid, Me.colts, Me.colte, Me.colsm, Me.colaf})
        Me.dgv1.Location = New System.Drawing.Point(2, 44)
        Me.dgv1.Margin = New System.Windows.Forms.Padding(2)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 28
        Me.dgv1.Size = New System.Drawing.Size(1365, 395)
        Me.dgv1.TabIndex = 9
        '
        'colu
        '
        Me.colu.DataPropertyName = "c"
        Me.colu.HeaderText = "کاربر"
        Me.colu.Name = "colu"
        Me.colu.Width = 250
        '
        'colid
        '
        Me.colid.DataPropertyName = "id"
        Me.colid.HeaderText = "id"
        Me.colid.Name = "colid"
        Me.colid.Visible = False
        '
        'colts
        '
        Me.colts.DataPropertyName = "d"
        Me.colts.HeaderText = "زمان"
        Me.colts.Name = "colts"
        Me.colts.Width = 150
        '
        'colte
        '
        Me.colte.DataPropertyName = "dl"
        Me.colte.HeaderText = "زمان تا فعاليت بعدي"
        Me.colte.Name = "colte"
        Me.colte.Width = 85
        '
        'colsm
        '
        Me.colsm.DataPropertyName = "a1"
        Me.colsm.HeaderText = "شرح فعاليت-جزئيات زبان ماشين"
        Me.colsm.Name = "colsm"
        Me.colsm.Width = 800
        '
        'colaf
        '
        Me.colaf.DataPropertyName = "af"
        Me.colaf.HeaderText = "شرح فعاليت"
        Me.colaf.Name = "colaf"
        Me.colaf.Width = 800
        '
        'frmNORVEVIAUserActionDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1372, 443)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.ucDate1)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.btnShow)
        Me.Name = "frmNORVEVIAUserActionDetail"
        Me.Text = "فرم جزئيات فعاليتهاي کاربر"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents ucDate1 As RenteFen.UCDateLimit
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents colu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colaf As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
