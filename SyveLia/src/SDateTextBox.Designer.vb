Partial Public Class SDateTextBox
    Inherits TextBox

    Friend WithEvents m_oBtn As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.m_oBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'm_oBtn
        '
        Me.m_oBtn.BackColor = System.Drawing.SystemColors.Control
        Me.m_oBtn.Name = "m_oBtn"
        Me.m_oBtn.Size = New System.Drawing.Size(22, Me.Height)
        Me.m_oBtn.Dock = DockStyle.Right
        Me.m_oBtn.TabIndex = 0
        Me.m_oBtn.TabStop = False
        Me.m_oBtn.Text = "..."
        Me.MaxLength = 10
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.m_oBtn})
        Me.ResumeLayout(False)

    End Sub

End Class
