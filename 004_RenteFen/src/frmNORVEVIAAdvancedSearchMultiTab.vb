''' <summary>
''' Advanced search: the dynamic law search, each law found opening in its own tab.
''' </summary>
Public Class frmNORVEVIAAdvancedSearchMultiTab
    Inherits frmNORVEVIAApprovedList

    Public Sub New()
        Text = "جستجوی پيشرفته"
    End Sub
End Class
