<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORVEVIAApprovedMultiTab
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNORVEVIAApprovedMultiTab))
        Me.tbc = New RenteFen.NORVEVIATabControl()
        Me.tpSearch = New System.Windows.Forms.TabPage()
        Me.NorveviaSimpleSearchUC1 = New RenteFen.NORVEVIASimpleSearchUC()
        Me.imgLst1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbc.SuspendLayout()
        Me.tpSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbc
        '
        Me.tbc.AllowDrop = True
        Me.tbc.ColorTab = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbc.ColorTabBar = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.tbc.ColorTabBarLine = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbc.ColorTabLine = System.Drawing.Color.Red
        Me.tbc.ColorTabSeleted = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbc.ColorTabSeletedBorder = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tbc.Controls.Add(Me.tpSearch)
        Me.tbc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbc.ImageList = Me.imgLst1
        Me.tbc.ItemSize = New System.Drawing.Size(50, 35)
        Me.tbc.Location = New System.Drawing.Point(0, 0)
        Me.tbc.Name = "tbc"
        Me.tbc.SelectedIndex = 0
        Me.tbc.ShowToolTips = True
        Me.tbc.Size = New System.Drawing.Size(915, 454)
        Me.tbc.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tbc.TabIndex = 0
        '
        'tpSearch
        '
        Me.tpSearch.AllowDrop = True
        Me.tpSearch.BackColor = System.Drawing.Color.White
        Me.tpSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tpSearch.Controls.Add(Me.NorveviaSimpleSearchUC1)
        Me.tpSearch.Location = New System.Drawing.Point(4, 39)
        Me.tpSearch.Name = "tpSearch"
        Me.tpSearch.Padding = New System.Windows.Forms.Padding(5)
        Me.tpSearch.Size = New System.Drawing.Size(907, 411)
        Me.tpSearch.TabIndex = 0
        Me.tpSearch.Text = "جستجو"
        '
        'NorveviaSimpleSearchUC1
        '
        Me.NorveviaSimpleSearchUC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.NorveviaSimpleSearchUC1.capField = Nothing
        Me.NorveviaSimpleSearchUC1.dateField = Nothing
        Me.NorveviaSimpleSearchUC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NorveviaSimpleSearchUC1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NorveviaSimpleSearchUC1.isLaw = True
        Me.NorveviaSimpleSearchUC1.isOpinion = False
        Me.NorveviaSimpleSearchUC1.isRegulation = False
        Me.NorveviaSimpleSearchUC1.Location = New System.Drawing.Point(5, 5)
        Me.NorveviaSimpleSearchUC1.Name = "NorveviaSimpleSearchUC1"
        Me.NorveviaSimpleSearchUC1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.NorveviaSimpleSearchUC1.secField = Nothing
        Me.NorveviaSimpleSearchUC1.Size = New System.Drawing.Size(893, 397)
        Me.NorveviaSimpleSearchUC1.TabIndex = 0
        Me.NorveviaSimpleSearchUC1.TextSearch = ""
        '
        'imgLst1
        '
        Me.imgLst1.ImageStream = CType(resources.GetObject("imgLst1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgLst1.TransparentColor = System.Drawing.Color.Transparent
        Me.imgLst1.Images.SetKeyName(0, "law_nb.png")
        Me.imgLst1.Images.SetKeyName(1, "law1_nb.png")
        Me.imgLst1.Images.SetKeyName(2, "law2_nb.png")
        '
        'frmNORVEVIAApprovedMultiTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 454)
        Me.Controls.Add(Me.tbc)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name = "frmNORVEVIAApprovedMultiTab"
        Me.tbc.ResumeLayout(False)
        Me.tpSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbc As RenteFen.NORVEVIATabControl
    Friend WithEvents tpSearch As System.Windows.Forms.TabPage
    Friend WithEvents NorveviaSimpleSearchUC1 As RenteFen.NORVEVIASimpleSearchUC
    Friend WithEvents imgLst1 As System.Windows.Forms.ImageList

End Class
