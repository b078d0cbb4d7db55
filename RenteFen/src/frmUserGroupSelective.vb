''' <summary>
''' Form for choosing group types, groups and users that turns the choice into an " and field in
''' (...)" SQL fragment. init stores the request and field names and fills the three lists from
''' copies of g_UserCurr tables. Checking a group type refilters the group list to rows whose t
''' column is among the checked types. Select-and-close builds the fragment from all three lists,
''' raises Action with it and vp_reqName, and closes the form, so init must run first.
''' </summary>
Public Class frmUserGroupSelective
    Public Event Action(ByRef a_sender As Object, ByVal a_req As String)
    Public vp_reqName As String = "selectedWhereClause"
    Public vp_fldName As String = "lp.username"
    Private Sub lstGroupType_Action(ByRef a_sender As Object, ByVal a_req As String, ByVal a_extraValue As String) Handles lstGroupType.Action
        If a_req.Equals("changechecked") Then
            ' ItemCheckEventArgs carries a change that is not yet applied, so the selection read
            ' here is joined with or stripped of the new id by hand below.
            Dim vl_selIds As String = lstGroupType.getSelected("", False, ",")
            Dim vl_newCheckState As System.Windows.Forms.CheckState _
                = DirectCast(a_sender, System.Windows.Forms.ItemCheckEventArgs).NewValue
            Dim vl_newId As String = a_extraValue
            If vl_selIds.Equals("") Then
                If vl_newCheckState <> CheckState.Unchecked Then
                    vl_selIds = vl_newId
                    ' Filtering a copy keeps the shared dtUserGroupALL view unfiltered.
                    Dim vl_dt As DataTable = g_UserCurr.dtUserGroupALL.Copy
                    vl_dt.DefaultView.RowFilter = "t in (" & vl_selIds & ")"
                    lstGroup.initView(vl_dt, "c", "id", "")
                Else
                    lstGroup.init(g_UserCurr.dtUserGroupALL, "c", "id", "", True)
                End If
            Else
                Dim vl_dt As DataTable = g_UserCurr.dtUserGroupALL.Copy
                If vl_newCheckState <> CheckState.Unchecked Then
                    vl_selIds = vl_selIds & "," & vl_newId
                Else
                    ' Removal covers each position of the id in the comma list. For "3,5,7",
                    ' removing 5 matches ",5," and gives "3,7". Removing 7 matches ",7" and gives
                    ' "3,5". Removing 3 matches "3," and gives "5,7". A lone "3" becomes "".
                    If vl_selIds.Contains("," & vl_newId & ",") Then
                        vl_selIds = MReplace(vl_selIds, "," & vl_newId & ",", ",")
                    ElseIf (vl_selIds.IndexOf("," & vl_newId) > -1) AndAlso (vl_selIds.IndexOf("," & vl_newId) = vl_selIds.LastIndexOf("," & vl_newId)) Then
                        vl_selIds = MReplace(vl_selIds, "," & vl_newId, "")
                    ElseIf (vl_selIds.IndexOf(vl_newId & ",") > -1) AndAlso (vl_selIds.IndexOf(vl_newId & ",") = vl_selIds.LastIndexOf(vl_newId & ",")) Then
                        vl_selIds = MReplace(vl_selIds, vl_newId & ",", "")
                    ElseIf vl_selIds.Equals(vl_newId) Then
                        vl_selIds = ""
                    End If
                End If
                ' With no type checked, every group is shown again.
                If vl_selIds.Equals("") Then
                    vl_dt.DefaultView.RowFilter = ""
                    lstGroup.init(vl_dt, "c", "id", "", True)
                Else
                    vl_dt.DefaultView.RowFilter = "t in (" & vl_selIds & ")"
                    lstGroup.initView(vl_dt, "c", "id", "")
                End If
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSelectAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAndClose.Click
        Me.selectAndClose()
    End Sub
    Public Sub init(ByVal a_reqName As String, ByVal a_fldName As String)
        vp_reqName = a_reqName
        vp_fldName = a_fldName
        lstGroup.init(g_UserCurr.dtUserGroupALL, "c", "id", "", True)
        Dim vl_dt As DataTable = g_UserCurr.dtGroupType.Copy
        For ii = 0 To vl_dt.Rows.Count - 1
            ' The group type with id 10 is dropped from the list's copy. AcceptChanges removes the
            ' row at once, and Exit For stops before the shorter Rows is indexed.
            If vl_dt.Rows(ii).Item("id") = 10 Then
                vl_dt.Rows(ii).Delete()
                vl_dt.AcceptChanges()
                Exit For
            End If
        Next
        lstGroupType.init(vl_dt, "caption", "id", "", True)

        Dim vl_dtUsers As DataTable = g_UserCurr.dtUserListAccessed.Copy
        For ii = 0 To vl_dtUsers.Rows.Count - 1
            ' Likewise, the user row with id -1 is left out of the user list.
            If vl_dtUsers.Rows(ii).Item("id") = -1 Then
                vl_dtUsers.Rows(ii).Delete()
                vl_dtUsers.AcceptChanges()
                Exit For
            End If
        Next
        lstUser.init(vl_dtUsers, "usrcap", "id", "", True)
    End Sub
    Private Sub selectAndClose()
        Dim vl_wc_user As String = ""
        Dim vl_selectedUsers As String = lstUser.getSelected("usrname", True, ",")
        ' When any selected id string contains "-1", the usernames come from dtUserListSameGroupWC
        ' instead of the picked rows.
        If lstUser.getSelected("", False, ",").Contains("-1") Then vl_selectedUsers = g_UserCurr.dtUserListSameGroupWC("usrname", True)
        Dim vl_selectedGrps As String = lstGroup.getSelected("", False, ",")
        Dim vl_selectedGrpTypes As String = lstGroupType.getSelected("", False, ",")

        ' Types without explicit groups expand to every group of those types, read from
        ' NORVEVIAGroup and joined with commas.
        If Not vl_selectedGrpTypes.Equals("") AndAlso vl_selectedGrps.Trim.Equals("") Then
            Dim vl_dt As DataTable = getDT("select id from NORVEVIAGroup where f_aipgrouptypeid in (" & vl_selectedGrpTypes & ")", Me.Name & ".showReport" + vp_reqName + ".getGrpFromGroupType")
            For Each vl_dr As DataRow In vl_dt.Rows
                vl_selectedGrps = vl_selectedGrps & IIf(vl_selectedGrps.Equals(""), "", ",").ToString _
                    & vl_dr.Item("id").ToString.Trim
            Next
        End If
        If Not vl_selectedGrps.Equals("") Then
            ' With groups chosen, the field must match a member of those groups, and with users
            ' chosen as well, a member who is also among those users. With users only, it is a
            ' plain in-list. With nothing chosen, the fragment stays "".
            vl_wc_user = " and " + vp_fldName + " in (select usrname from NORVEVIAUser where id in (select f_aipuserid from NORVEVIAUser_Group where F_NORVEVIAGroupID in (" & vl_selectedGrps & "))) "
            If Not vl_selectedUsers.Trim.Equals("") Then
                vl_wc_user = " and " + vp_fldName + " in (select usrname from NORVEVIAUser where usrname in (" & vl_selectedUsers & ")" _
                    & " AND  id in (select f_aipuserid from NORVEVIAUser_Group where F_NORVEVIAGroupID in (" & vl_selectedGrps & "))) "
            End If
        Else
            If Not vl_selectedUsers.Trim.Equals("") Then
                vl_wc_user = " and " + vp_fldName + " in (" & vl_selectedUsers & ") "
            End If
        End If

        ' The fragment travels as the event's sender, and vp_reqName tells listeners which request
        ' it answers.
        RaiseEvent Action(vl_wc_user, vp_reqName)
        Me.Close()
    End Sub
End Class
