<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NORVEVIALawConformity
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
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.UcSearchApproved1 = New RenteFen.UCSearchApproved()
        Me.splContent = New System.Windows.Forms.SplitContainer()
        Me.UcApprovedProperty1 = New RenteFen.UCApprovedProperty()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContent.Panel1.SuspendLayout()
        Me.splContent.Panel2.SuspendLayout()
        Me.splContent.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Location = New System.Drawing.Point(0, 0)
        Me.splMain.Name = "splMain"
        Me.splMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.UcSearchApproved1)
        Me.splMain.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.splContent)
        Me.splMain.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splMain.Size = New System.Drawing.Size(1122, 543)
        Me.splMain.SplitterDistance = 369
        Me.splMain.TabIndex = 0
        '
        'UcSearchApproved1
        '
        Me.UcSearchApproved1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSearchApproved1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UcSearchApproved1.IsPaggingVisible = False
        Me.UcSearchApproved1.Location = New System.Drawing.Point(0, 0)
        Me.UcSearchApproved1.Name = "UcSearchApproved1"
        Me.UcSearchApproved1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UcSearchApproved1.Size = New System.Drawing.Size(1122, 369)
        Me.UcSearchApproved1.TabIndex = 1
        '
        'splContent
        '
        Me.splContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContent.Location = New System.Drawing.Point(0, 0)
        Me.splContent.Name = "splContent"
        '
        'splContent.Panel1
        '
        Me.splContent.Panel1.Controls.Add(Me.UcApprovedProperty1)
        Me.splContent.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'splContent.Panel2
        '
        Me.splContent.Panel2.Controls.Add(Me.pic1)
        Me.splContent.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.splContent.Size = New System.Drawing.Size(1122, 170)
        Me.splContent.SplitterDistance = 866
        Me.splContent.TabIndex = 0
        '
        'UcApprovedProperty1
        '
        Me.UcApprovedProperty1.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UcApprovedProperty1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcApprovedProperty1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UcApprovedProperty1.Location = New System.Drawing.Point(0, 0)
        Me.UcApprovedProperty1.Name = "UcApprovedProperty1"
        Me.UcApprovedProperty1.Size = New System.Drawing.Size(866, 170)
        Me.UcApprovedProperty1.TabIndex = 0
        '
        'pic1
        '
        Me.pic1.BackColor = System.Drawing.Color.White
        Me.pic1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic1.Location = New System.Drawing.Point(0, 0)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(252, 170)
        Me.pic1.TabIndex = 0
        Me.pic1.TabStop = False
        '
        'NORVEVIALawConformity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1122, 543)
        Me.Controls.Add(Me.splMain)
        Me.Name = "NORVEVIALawConformity"
        Me.Text = "فرم مديريت تطبيق مصوبات و اسناد مرتبط"
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.splContent.Panel1.ResumeLayout(False)
        Me.splContent.Panel2.ResumeLayout(False)
        CType(Me.splContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContent.ResumeLayout(False)
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents UcSearchApproved1 As RenteFen.UCSearchApproved
    Friend WithEvents splContent As System.Windows.Forms.SplitContainer
    Friend WithEvents UcApprovedProperty1 As RenteFen.UCApprovedProperty
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
End Class
