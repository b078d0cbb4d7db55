''' <summary>
''' Tab control that paints its tabs in the colours the forms set on it.
''' </summary>
Public Class NORVEVIATabControl
    Inherits TabControl

    Public Property ColorTab As Color = SystemColors.Control
    Public Property ColorTabBar As Color = SystemColors.Control
    Public Property ColorTabBarLine As Color = SystemColors.ControlDark
    Public Property ColorTabLine As Color = SystemColors.ControlDark
    Public Property ColorTabSeleted As Color = SystemColors.Window
    Public Property ColorTabSeletedBorder As Color = SystemColors.Highlight

    Public Sub New()
        ' Owner drawing makes the control call OnDrawItem once for each tab.
        DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        Dim l_rc As Rectangle = GetTabRect(e.Index)
        Dim l_isSel As Boolean = (e.Index = SelectedIndex)
        ' The selected tab uses its own fill and border colours, and the other tabs share ColorTab
        ' and ColorTabLine.
        Using l_br As New SolidBrush(If(l_isSel, ColorTabSeleted, ColorTab)), l_pen As New Pen(If(l_isSel, ColorTabSeletedBorder, ColorTabLine))
            e.Graphics.FillRectangle(l_br, l_rc)
            e.Graphics.DrawRectangle(l_pen, l_rc)
        End Using
        ' The text is drawn over the filled rectangle in the control's ForeColor, centred and laid
        ' out right to left.
        TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, Font, l_rc, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.RightToLeft)
        ' Calling the base lets DrawItem handlers still run.
        MyBase.OnDrawItem(e)
    End Sub
End Class
