' Opens each law found in the simple search control in its own tab, reusing a tab whose Name
' equals the law id. The search control's Action event carries the law id in its sender and the
' caption in its value, and its request chooses whether the new tab takes focus. The current
' search text is passed to each new viewer as its highlight text.
Option Infer On

Public Class frmNORVEVIAApprovedMultiTab

#Region "LawsTab"

    Public Sub showLaw(ByVal a_lwLawId As Decimal,
                      ByVal a_lawCap As String,
                      ByVal a_callerName As String,
                      Optional ByVal a_isStayAtList As Boolean = False)
        addViewApproved(a_lwLawId, a_lawCap, a_callerName, a_isStayAtList)

    End Sub
    Public Sub addViewApproved(ByVal a_lwlawid As Decimal, ByVal a_lwlawCap As String, ByVal a_callerName As String, ByVal a_isStayAtList As Boolean)
        ' Matches on the trimmed law id string so that a law gets only one tab, which is selected
        ' unless a_isStayAtList is set.
        For Each tp As TabPage In tbc.TabPages
            If tp.Name.Equals(a_lwlawid.ToString.Trim) Then
                If a_isStayAtList = False Then
                    tbc.SelectedTab = tp
                End If
                Exit Sub
            End If
        Next
        Dim t As New TabPage(mmLeft(a_lwlawCap, 50))
        t.ToolTipText = a_lwlawCap
        t.Name = a_lwlawid.ToString.Trim
        Dim c As New NORVEVIAApprovedViewSimpleUC
        c.Dock = DockStyle.Fill
        t.Controls.Add(c)
        tbc.TabPages.Add(t)
        If a_isStayAtList = False Then
            tbc.SelectedTab = t
        End If

        ' Processes pending messages twice so the tab is shown before fetchLawText runs.
        Application.DoEvents()
        Application.DoEvents()
        c.txtMatnHighlight.Text = NorveviaSimpleSearchUC1.txtSearch.Text
        c.fetchLawText(a_lwlawid, a_lwlawCap, -1, "", True, Me.Name)

    End Sub
    Private Sub NorveviaSimpleSearchUC1_Action(ByRef a_sender As Object, ByVal a_val As String, ByVal a_request As String) Handles NorveviaSimpleSearchUC1.Action
        ' "showLawLstAcive" keeps the current tab selected, and any other request selects the
        ' law's tab; CDec parses the id from the sender's text and throws if it is not numeric.
        If a_request.Equals("showLawLstAcive") Then
            showLaw(CDec(a_sender.ToString.Trim), a_val, Me.Name + ".", True)
        Else
            showLaw(CDec(a_sender.ToString.Trim), a_val, Me.Name + ".", False)
        End If
    End Sub
    Public Sub init()
        NorveviaSimpleSearchUC1.init()
    End Sub

#End Region

End Class
