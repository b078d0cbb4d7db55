''' <summary>
''' Declares callback contracts between controls and their hosts: a filter notification carrying a
''' user name and plan id, mouse capture, page navigation, and list actions that address an entity
''' either by decimal id or by its bound row.
''' </summary>
Public Interface IAIPFilerListiner
    Sub filter(ByRef a_sender As UCFilterPlanUser, ByVal a_userName As String, ByVal a_planId As String)
End Interface
Public Interface IAIPCapture
    Sub mouse_capture(ByVal a_object As Object)
End Interface
Public Interface IAIPPaging
    Sub goLast()
    Sub goFirst()
    Sub goNext()
    Sub goPrev()
    Sub goToPage(ByVal a_pageNo As Integer)
End Interface

Public Interface IAIPListOP
    Sub edit(ByVal a_entId As Decimal)
    Sub view(ByVal a_entId As Decimal)
    Sub delete(ByVal a_entId As Decimal)

    Sub edit(ByVal a_row As DataRowView)
    Sub view(ByVal a_row As DataRowView)
    Sub delete(ByVal a_row As DataRowView)

    Sub selectedRow(ByVal a_row As DataRowView)
End Interface
