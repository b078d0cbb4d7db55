''' <summary>
''' Implements IAIPCapture with a mouse_capture handler whose body is empty.
''' </summary>
Public Class NORVEVIACapture
    Implements IAIPCapture

    Sub mouse_capture(a_object As Object) Implements IAIPCapture.mouse_capture
    End Sub
End Class
