''' <summary>
''' The law view of the dynamic search tabs: the simple law view with its filter strip optionally hidden.
''' </summary>
Public Class UCApprovedView
    Inherits NORVEVIAApprovedViewSimpleUC

    Public Property isHideFilter As Boolean
        Get
            Return Not mnuSec_ShowFilter.Checked
        End Get
        Set(ByVal value As Boolean)
            mnuSec_ShowFilter.Checked = Not value
        End Set
    End Property
End Class
