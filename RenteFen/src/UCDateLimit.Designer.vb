<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCDateLimit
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
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtDateF = New SyveLia.SDateTextBox()
        Me.txtDateTo = New SyveLia.SDateTextBox()
        Me.lblDateTo = New System.Windows.Forms.Label()
        Me.btnNextDay = New System.Windows.Forms.Button()
        Me.btnPrevDay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(226, 12)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(71, 13)
        Me.lblCaption.TabIndex = 8
        Me.lblCaption.Text = "تاريخ تصويب از"
        '
        'txtDateF
        '
        Me.txtDateF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateF.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateF.Location = New System.Drawing.Point(151, 9)
        Me.txtDateF.MaxLength = 10
        Me.txtDateF.Name = "txtDateF"
        Me.txtDateF.NullText = ""
        Me.txtDateF.Size = New System.Drawing.Size(84, 21)
        Me.txtDateF.TabIndex = 9
        '
        'txtDateTo
        '
        Me.txtDateTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtDateTo.Location = New System.Drawing.Point(3, 9)
        Me.txtDateTo.MaxLength = 10
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.NullText = ""
        Me.txtDateTo.Size = New System.Drawing.Size(130, 21)
        Me.txtDateTo.TabIndex = 11
        '
        'lblDateTo
        '
        Me.lblDateTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(135, 11)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(13, 13)
        Me.lblDateTo.TabIndex = 10
        Me.lblDateTo.Text = "تا"
        '
        'btnNextDay
        '
        Me.btnNextDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNextDay.Location = New System.Drawing.Point(53, 7)
        Me.btnNextDay.Name = "btnNextDay"
        Me.btnNextDay.Size = New System.Drawing.Size(48, 23)
        Me.btnNextDay.TabIndex = 12
        Me.btnNextDay.Text = "روز بعد"
        Me.btnNextDay.UseVisualStyleBackColor = True
        Me.btnNextDay.Visible = False
        '
        'btnPrevDay
        '
        Me.btnPrevDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevDay.Location = New System.Drawing.Point(103, 7)
        Me.btnPrevDay.Name = "btnPrevDay"
        Me.btnPrevDay.Size = New System.Drawing.Size(48, 23)
        Me.btnPrevDay.TabIndex = 12
        Me.btnPrevDay.Text = "روز قبل"
        Me.btnPrevDay.UseVisualStyleBackColor = True
        Me.btnPrevDay.Visible = False
        '
        'UCDateLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Controls.Add(Me.btnPrevDay)
        Me.Controls.Add(Me.btnNextDay)
        Me.Controls.Add(Me.txtDateF)
        Me.Controls.Add(Me.txtDateTo)
        Me.Controls.Add(Me.lblDateTo)
        Me.Controls.Add(Me.lblCaption)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "UCDateLimit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(299, 37)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents txtDateF As SyveLia.SDateTextBox
    Friend WithEvents txtDateTo As SyveLia.SDateTextBox
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents btnNextDay As System.Windows.Forms.Button
    Friend WithEvents btnPrevDay As System.Windows.Forms.Button

End Class
