Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilter
    Inherits frmNORVEVIACommon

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
        Me.ucDate1 = New RenteFen.UCDateLimit()
        Me.btnFilterClose = New System.Windows.Forms.Button()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.chkIsPrinplan = New System.Windows.Forms.CheckBox()
        Me.chkIsSecplan = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ucDate1
        '
        Me.ucDate1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ucDate1.DateCaption = "تاريخ تصويب"
        Me.ucDate1.dateField = ""
        Me.ucDate1.DateFrom = ""
        Me.ucDate1.DateTo = ""
        Me.ucDate1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ucDate1.Location = New System.Drawing.Point(100, 5)
        Me.ucDate1.Name = "ucDate1"
        Me.ucDate1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ucDate1.Size = New System.Drawing.Size(327, 40)
        Me.ucDate1.TabIndex = 0
        '
        'btnFilterClose
        '
        Me.btnFilterClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFilterClose.Location = New System.Drawing.Point(-1, 36)
        Me.btnFilterClose.Name = "btnFilterClose"
        Me.btnFilterClose.Size = New System.Drawing.Size(87, 29)
        Me.btnFilterClose.TabIndex = 9
        Me.btnFilterClose.Text = "بستن فيلتر"
        Me.btnFilterClose.UseVisualStyleBackColor = True
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(-1, 2)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(87, 30)
        Me.btnFilter.TabIndex = 10
        Me.btnFilter.Text = "فيلتر"
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'chkIsPrinplan
        '
        Me.chkIsPrinplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsPrinplan.AutoSize = True
        Me.chkIsPrinplan.Checked = True
        Me.chkIsPrinplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsPrinplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsPrinplan.Location = New System.Drawing.Point(312, 48)
        Me.chkIsPrinplan.Name = "chkIsPrinplan"
        Me.chkIsPrinplan.Size = New System.Drawing.Size(113, 17)
        Me.chkIsPrinplan.TabIndex = 99
        Me.chkIsPrinplan.Text = "کد موضوعي اصلي"
        Me.chkIsPrinplan.UseVisualStyleBackColor = True
        '
        'chkIsSecplan
        '
        Me.chkIsSecplan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIsSecplan.AutoSize = True
        Me.chkIsSecplan.Checked = True
        Me.chkIsSecplan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsSecplan.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.chkIsSecplan.Location = New System.Drawing.Point(182, 48)
        Me.chkIsSecplan.Name = "chkIsSecplan"
        Me.chkIsSecplan.Size = New System.Drawing.Size(114, 17)
        Me.chkIsSecplan.TabIndex = 100
        Me.chkIsSecplan.Text = "کد موضوعي فرعي"
        Me.chkIsSecplan.UseVisualStyleBackColor = True
        '
        'frmFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 67)
        Me.Controls.Add(Me.chkIsSecplan)
        Me.Controls.Add(Me.chkIsPrinplan)
        Me.Controls.Add(Me.btnFilterClose)
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.ucDate1)
        Me.Name = "frmFilter"
        Me.Text = "فيلتر"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ucDate1 As RenteFen.UCDateLimit
    Friend WithEvents btnFilterClose As System.Windows.Forms.Button
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents chkIsPrinplan As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsSecplan As System.Windows.Forms.CheckBox
End Class
