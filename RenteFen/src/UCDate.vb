''' <summary>
''' Declares the UCDate class, which defines no members in this declaration.
''' </summary>
Public Class UCDate
End Class
