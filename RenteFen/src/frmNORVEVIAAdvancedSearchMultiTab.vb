''' <summary>
''' Advanced search: the dynamic law search, each law found opening in its own tab.
''' </summary>
Public Class frmNORVEVIAAdvancedSearchMultiTab
End Class
