''' <summary>
''' The signed-in user: identity, permissions (NORVEVIAPermission through NORVEVIAUser_Permission and
''' NORVEVIAGroup_Permission), groups, plans and user lists. Permission keys are "FormName.ControlName";
''' a control or menu item no permission row names stays as designed.
''' </summary>
Public Class NORVEVIAUserCurr

    ''' <summary>
    ''' Every tag handed to getDT, SQLExecCMD and getServerDate starts with this name, then the
    ''' member name and the user's id or name, so each query names the place it came from.
    ''' </summary>
    Private Const cv_nameSpace As String = "NORVEVIAUserCurr"
    ''' <summary>
    ''' Group type ids as stored in NORVEVIAGroup.F_NORVEVIAGroupTypeID. isOnly weighs only these
    ''' three against each other, so a group of any other type never stops a user from counting as
    ''' "only" one of them.
    ''' </summary>
    Private Const cv_grpTypeMojri As Integer = 1
    Private Const cv_grpTypeNazer As Integer = 2
    Private Const cv_grpTypeMoshaver As Integer = 5
    ''' <summary>
    ''' Stored in F_NORVEVIAPermissionTypeID by addPermissions: 2 for form controls from
    ''' addPermissionFormCTLs and 1 for menu items from addPermissionFormMenues.
    ''' </summary>
    Private Const cv_prmTypeCTL As Integer = 2
    Private Const cv_prmTypeMenu As Integer = 1

    ''' <summary>
    ''' Set once by the constructor. UserId goes unquoted into most of the SQL below, and into every
    ''' cache tag.
    ''' </summary>
    Public UserId As Integer = 0
    Public usrname As String = ""
    Public usrpass As String = ""
    Public fname As String = ""
    Public lname As String = ""
    ''' <summary>
    ''' dtUserListAccessed searches this column of other users with like '%,&lt;UserId&gt;,%', so it
    ''' holds user ids, each wrapped in commas.
    ''' </summary>
    Public hierarchyUserCreator As String = ""

    ''' <summary>
    ''' The cached values below start empty or Nothing and are filled on first read. Only
    ''' addPermissions clears any of them (the two permission tables), so the rest keep their first
    ''' result for the life of the object.
    ''' </summary>
    Private vp_dateCurr As String = ""
    Private vp_dtPermission As DataTable
    Private vp_dtPermissionALL As DataTable
    Private vp_dtPlanId As DataTable
    ''' <summary>
    ''' Nothing means not read yet. After a read it holds the ids, or "" when the user has no plans,
    ''' so an empty answer is cached too.
    ''' </summary>
    Private vp_planIdsAssigned As String = Nothing
    Private vp_dtUserListAccessed As DataTable
    Private vp_dtUserListAccessed4Letter As DataTable
    Private vp_dtUserSameGroup As DataTable
    Private vp_dtUserGroupALL As DataTable
    Private vp_dtGroupType As DataTable
    Private vp_dtLwLawType As DataTable
    Private vp_dtCodificationStep As DataTable
    ''' <summary>
    ''' Nothing until myGrpTypes first reads it; afterwards a comma-wrapped list of type ids, as
    ''' built by grpTypesOf.
    ''' </summary>
    Private vp_grpTypes As String = Nothing

    ''' <summary>
    ''' CInt needs an id that is present and numeric. The other columns go through sd and are
    ''' trimmed, except usrpass, which is kept exactly as stored.
    ''' </summary>
    Public Sub New(ByVal a_drUser As DataRow)
        UserId = CInt(a_drUser("id"))
        usrname = sd(a_drUser("usrname")).ToString.Trim
        usrpass = sd(a_drUser("usrpass")).ToString
        fname = sd(a_drUser("fname")).ToString.Trim
        lname = sd(a_drUser("lname")).ToString.Trim
        hierarchyUserCreator = sd(a_drUser("hierarchyUserCreator")).ToString.Trim
    End Sub

#Region "identity"
    ''' <summary>
    ''' Spreads users over three values: UserId 7 gives 1, and 9 gives 0.
    ''' </summary>
    Public ReadOnly Property UserIdMod3 As Integer
        Get
            Return UserId Mod 3
        End Get
    End Property

    ''' <summary>
    ''' The one-based form of UserIdMod3, as text: UserId 7 gives "2", and 9 gives "1".
    ''' </summary>
    Public ReadOnly Property InternetLineNo As String
        Get
            Return (UserIdMod3 + 1).ToString.Trim
        End Get
    End Property

    ''' <summary>The server's date (local-file mode: the client's), read once.</summary>
    Public ReadOnly Property getDateCurr As String
        Get
            ' An empty string means not read yet. If the source itself returns "", it is asked
            ' again on the next read.
            If vp_dateCurr.Trim.Equals("") Then
                ' v_useInternetDb picks between the remote database's server date and the client's
                ' clock.
                If v_useInternetDb Then
                    vp_dateCurr = g_dbRmt.getServerDate(cv_nameSpace & ".getDateCurrSrv.usr." & usrname)
                Else
                    vp_dateCurr = getDateClient()
                End If
            End If
            Return vp_dateCurr
        End Get
    End Property
#End Region

#Region "permissions"
    Public ReadOnly Property dtPermission As DataTable
        Get
            ' Cached after the first read. getTrusty and all the setTrusty methods search this
            ' table, so a grant changed in the database is seen only after addPermissions drops
            ' the cache, or with a new object.
            If vp_dtPermission Is Nothing Then
                ' A permission counts when there is an active direct grant (a null isActive counts
                ' as active) or a group grant from groupPermissionIdsSQL. Distinct keeps one row
                ' when both give the same permission.
                vp_dtPermission = getDT("select distinct p.id,p.permission,p.permissionFA from NORVEVIAPermission p where " & _
                                        " p.id in (select F_NORVEVIAPermissionID from NORVEVIAUser_Permission where isnull(isActive,1)<>0 and F_NORVEVIAUserID=" & UserId.ToString.Trim & ")" & _
                                        " OR p.id in (" & groupPermissionIdsSQL() & ")", _
                                        cv_nameSpace & ".dtPermission.usrID." & UserId.ToString.Trim)
                ' Sorting on permission is what lets DefaultView.Find in getTrusty look a row up
                ' by its key, because Find searches the view's sort column.
                vp_dtPermission.DefaultView.Sort = "permission"
            End If
            Return vp_dtPermission
        End Get
    End Property

    ''' <summary>The permissions the user's groups give: active grants of active groups not expired by the server date (none when it is unknown).</summary>
    Private Function groupPermissionIdsSQL() As String
        ' Removing the slashes lets the date compare as a number with expiredateno: a date written
        ' yyyy/mm/dd becomes the eight digits yyyymmdd.
        Dim l_today As String = MReplace(getDateCurr, "/", "").Trim
        ' A non-numeric date gives the bound 99999999, so group grants pass only for groups whose
        ' expiredateno reaches it. g.isActive is tested without isnull, so a group whose isActive
        ' is null fails the <>0 test in SQL.
        Return "select F_NORVEVIAPermissionID from NORVEVIAGroup_Permission where isnull(isActive,1)<>0 and F_NORVEVIAGroupID in (select g.id from NORVEVIAGroup g inner join NORVEVIAUser_Group ug on ug.F_NORVEVIAGroupID=g.id" & _
               " where ug.F_NORVEVIAUserID=" & UserId.ToString.Trim & " and g.isActive<>0 and g.expiredateno>=" & IIf(IsNumeric(l_today), l_today, "99999999") & ")"
    End Function

    ''' <summary>
    ''' Every registered permission, cached and sorted on permission like dtPermission so that
    ''' isRegistered can use Find. Whether a control is governed at all depends on this table.
    ''' </summary>
    Public ReadOnly Property dtPermissionALL As DataTable
        Get
            If vp_dtPermissionALL Is Nothing Then
                vp_dtPermissionALL = getDT("select id,permission,permissionFA,F_NORVEVIAPermissionTypeID from NORVEVIAPermission", cv_nameSpace & ".dtPermissionALL.usrID." & UserId.ToString.Trim)
                vp_dtPermissionALL.DefaultView.Sort = "permission"
            End If
            Return vp_dtPermissionALL
        End Get
    End Property

    ''' <summary>True when the user holds the permission key.</summary>
    Public Function getTrusty(ByVal a_permission As String) As Boolean
        ' Find gives the row index in the sorted view, or -1 when the key is absent. The key is
        ' trimmed, but case is matched by the DataTable's own CaseSensitive setting.
        Return dtPermission.DefaultView.Find(a_permission.Trim) > -1
    End Function

    Private Function isRegistered(ByVal a_permission As String) As Boolean
        Return dtPermissionALL.DefaultView.Find(a_permission.Trim) > -1
    End Function

    Private Function isTrustyCTL(ByVal a_permission As String) As Boolean
        ' An unregistered key gives True, so a control that no permission row names stays enabled.
        ' A registered key needs a grant.
        Return Not isRegistered(a_permission) OrElse getTrusty(a_permission)
    End Function

    ''' <summary>
    ''' The key is the form name, a dot and the control name, for example "frmX.btnSave".
    ''' </summary>
    Public Sub setTrusty(ByRef a_ctl As Control, ByRef a_frm As Form)
        a_ctl.Enabled = isTrustyCTL(a_frm.Name & "." & a_ctl.Name)
    End Sub

    ''' <summary>
    ''' Walks the whole control tree. Only named controls with a registered key get Enabled set; the
    ''' others keep their designer state. The children of an unnamed or unregistered container are
    ''' still visited.
    ''' </summary>
    Public Sub setTrustyFormCTLs(ByVal a_ctl As Control, ByVal a_formName As String)
        For Each l_ctl As Control In a_ctl.Controls
            If Not sd(l_ctl.Name).ToString.Trim.Equals("") AndAlso isRegistered(a_formName & "." & l_ctl.Name) Then
                l_ctl.Enabled = getTrusty(a_formName & "." & l_ctl.Name)
            End If
            If l_ctl.HasChildren Then setTrustyFormCTLs(l_ctl, a_formName)
        Next
    End Sub

    ''' <summary>
    ''' Covers the context menus and tool strips found anywhere under a_ctl, through getMenuItems.
    ''' Only Enabled is set here; Visible is left alone, unlike in setMenuTrusty.
    ''' </summary>
    Public Sub setTrustyFormMenues(ByVal a_ctl As Control, ByVal a_formName As String)
        For Each l_item As ToolStripItem In getMenuItems(a_ctl)
            If isRegistered(a_formName & "." & l_item.Name) Then
                l_item.Enabled = getTrusty(a_formName & "." & l_item.Name)
            End If
        Next
    End Sub

    ''' <summary>Main menu: an item a permission names is shown and enabled only for its holders.</summary>
    Public Sub setMenuTrusty(ByVal a_mnu As MenuStrip)
        Dim l_frmName As String = IIf(a_mnu.FindForm Is Nothing, "frmMain", a_mnu.FindForm.Name)
        For Each l_item As ToolStripItem In getToolStripItems(a_mnu.Items)
            ' A registered item gets both Visible and Enabled from the grant, so a denied item
            ' disappears from the main menu. Unregistered items stay as designed.
            If isRegistered(l_frmName & "." & l_item.Name) Then
                Dim l_has As Boolean = getTrusty(l_frmName & "." & l_item.Name)
                l_item.Visible = l_has
                l_item.Enabled = l_has
            End If
        Next
    End Sub

    ''' <summary>
    ''' Flattens the item tree depth first, each parent before its drop-down items. Unnamed items
    ''' are left out of the list, but their sub-items are still walked.
    ''' </summary>
    Private Function getToolStripItems(ByVal a_items As ToolStripItemCollection) As List(Of ToolStripItem)
        Dim l_lst As New List(Of ToolStripItem)
        For Each l_item As ToolStripItem In a_items
            If Not sd(l_item.Name).ToString.Trim.Equals("") Then l_lst.Add(l_item)
            If TypeOf l_item Is ToolStripDropDownItem Then l_lst.AddRange(getToolStripItems(CType(l_item, ToolStripDropDownItem).DropDownItems))
        Next
        Return l_lst
    End Function

    ''' <summary>
    ''' Collects every control's context menu and the items of every ToolStrip, MenuStrip included,
    ''' in the subtree, recursing through Controls.
    ''' </summary>
    Private Function getMenuItems(ByVal a_ctl As Control) As List(Of ToolStripItem)
        Dim l_lst As New List(Of ToolStripItem)
        If a_ctl.ContextMenuStrip IsNot Nothing Then l_lst.AddRange(getToolStripItems(a_ctl.ContextMenuStrip.Items))
        If TypeOf a_ctl Is ToolStrip Then l_lst.AddRange(getToolStripItems(CType(a_ctl, ToolStrip).Items))
        For Each l_ctl As Control In a_ctl.Controls
            l_lst.AddRange(getMenuItems(l_ctl))
        Next
        Return l_lst
    End Function

    ''' <summary>Registers the form's buttons, lists and grids as permissions and gives them to this user.</summary>
    Public Sub addPermissionFormCTLs(ByVal a_ctl As Control, ByVal a_text As String, ByVal a_name As String)
        ' collectCTLs keeps only ButtonBase, ListControl and DataGridView controls, so labels,
        ' text boxes and containers never become permissions.
        Dim l_lst As New List(Of Control)
        collectCTLs(a_ctl, l_lst)
        Dim l_names As New List(Of String)
        Dim l_caps As New List(Of String)
        For Each l_ctl As Control In l_lst
            l_names.Add(l_ctl.Name)
            ' The caption stored is the form text, a colon and the control's text, or its name
            ' when the text is blank. Form text "Users" with a blank button named btnDel gives
            ' "Users:btnDel".
            l_caps.Add(IIf(sd(l_ctl.Text).ToString.Trim.Equals(""), l_ctl.Name, l_ctl.Text))
        Next
        addPermissions(a_name, a_text, l_names, l_caps, cv_prmTypeCTL)
    End Sub

    Public Sub addPermissionFormMenues(ByVal a_ctl As Control, ByVal a_text As String, ByVal a_name As String)
        Dim l_names As New List(Of String)
        Dim l_caps As New List(Of String)
        For Each l_item As ToolStripItem In getMenuItems(a_ctl)
            l_names.Add(l_item.Name)
            l_caps.Add(IIf(sd(l_item.Text).ToString.Trim.Equals(""), l_item.Name, l_item.Text))
        Next
        addPermissions(a_name, a_text, l_names, l_caps, cv_prmTypeMenu)
    End Sub

    ''' <summary>
    ''' Depth first, each parent before its children. Containers such as panels are searched but are
    ''' not added themselves.
    ''' </summary>
    Private Sub collectCTLs(ByVal a_ctl As Control, ByRef a_lst As List(Of Control))
        For Each l_ctl As Control In a_ctl.Controls
            If Not sd(l_ctl.Name).ToString.Trim.Equals("") AndAlso (TypeOf l_ctl Is ButtonBase OrElse TypeOf l_ctl Is ListControl OrElse TypeOf l_ctl Is DataGridView) Then
                a_lst.Add(l_ctl)
            End If
            If l_ctl.HasChildren Then collectCTLs(l_ctl, a_lst)
        Next
    End Sub

    ''' <summary>
    ''' a_names and a_caps are parallel lists of equal length. For each unregistered key, two
    ''' statements are built: the permission row, then a grant of it to this user found by the key,
    ''' so whoever registers a control holds it at once.
    ''' </summary>
    Private Sub addPermissions(ByVal a_formName As String, ByVal a_formText As String, ByVal a_names As List(Of String), ByVal a_caps As List(Of String), ByVal a_type As Integer)
        Dim l_sb As New Text.StringBuilder
        For l_i As Integer = 0 To a_names.Count - 1
            ' The doubled-quote key goes inside the SQL literals, while isRegistered is given the
            ' raw key.
            Dim l_key As String = Replace(a_formName & "." & a_names(l_i), "'", "''")
            ' Keys already in the cached table are skipped, so running this again on the same form
            ' adds nothing. The check reads only the cached table, not the statements built
            ' earlier in this loop.
            If isRegistered(a_formName & "." & a_names(l_i)) Then Continue For
            l_sb.AppendLine(" insert into NORVEVIAPermission (permission,permissionFA,F_NORVEVIAPermissionTypeID) values ('" & l_key & "','" & _
                            Replace(a_formText & ":" & a_caps(l_i), "'", "''") & "'," & a_type.ToString & ") ")
            l_sb.AppendLine(" insert into NORVEVIAUser_Permission (F_NORVEVIAUserID,F_NORVEVIAPermissionID,isActive,expireDate) select " & _
                            UserId.ToString.Trim & ",id,1,null from NORVEVIAPermission where permission='" & l_key & "' ")
        Next
        ' With nothing new there is no round trip, and the caches are kept.
        If l_sb.Length = 0 Then Exit Sub
        SQLExecCMD(l_sb.ToString, cv_nameSpace & ".addPermissions." & a_formName & ".usr." & usrname)
        ' Both caches are dropped so that the next getTrusty or isRegistered call reads them again
        ' and sees the new rows and grants.
        vp_dtPermission = Nothing
        vp_dtPermissionALL = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same grant rule as dtPermission, but only for keys of the
    ''' frmNORVEVIALawPlanApproving form. It is read fresh on each call, ordered by id, with the
    ''' columns named fa and en.
    ''' </summary>
    Public Function dtApprovedPlanPermission() As DataTable
        Return getDT("select p.permissionFA fa,p.permission en from NORVEVIAPermission p where p.permission like 'frmNORVEVIALawPlanApproving.%' and (" & _
                     " p.id in (select F_NORVEVIAPermissionID from NORVEVIAUser_Permission where isnull(isActive,1)<>0 and F_NORVEVIAUserID=" & UserId.ToString.Trim & ")" & _
                     " OR p.id in (" & groupPermissionIdsSQL() & "))" & _
                     " order by p.id", cv_nameSpace & ".dtApprovedPlanPermission.usrID." & UserId.ToString.Trim)
    End Function
#End Region

#Region "plans"
    ''' <summary>Plans given to the user or to the user's groups, comma separated.</summary>
    Private Function planIdsAssigned() As String
        ' Plans come from direct grants and from the user's groups; the union removes duplicates.
        ' Unlike groupPermissionIdsSQL, group activity and expiry are not checked here.
        If vp_planIdsAssigned Is Nothing Then
            Dim l_dt As DataTable = getDT("select F_lwplanID from NORVEVIAUser_lwplan where F_NORVEVIAUserID=" & UserId.ToString.Trim & _
                                          " union select F_lwplanID from NORVEVIAGroup_lwplan where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" & UserId.ToString.Trim & ")", _
                                          cv_nameSpace & ".planIdsAssigned.usrID." & UserId.ToString.Trim)
            Dim l_ids As New List(Of String)
            For Each l_dr As DataRow In l_dt.Rows
                ' Null ids are skipped. The result is like "3,7,12", or "" when the user has no
                ' plans.
                If Not IsDBNull(l_dr(0)) Then l_ids.Add(l_dr(0).ToString.Trim)
            Next
            vp_planIdsAssigned = String.Join(",", l_ids)
        End If
        Return vp_planIdsAssigned
    End Function

    Public ReadOnly Property dtPlanId As DataTable
        Get
            If vp_dtPlanId Is Nothing Then
                ' With no plans the condition becomes 1=2, so the query returns an empty table
                ' instead of running with an empty where.
                Dim l_wc As String = getPlanAllWC4User("")
                vp_dtPlanId = getDT("select id from lwplan where " & IIf(l_wc.Equals(""), "1=2", l_wc), cv_nameSpace & ".dtPlanId.usrID." & UserId.ToString.Trim)
            End If
            Return vp_dtPlanId
        End Get
    End Property

    ''' <summary>The user's plans and every plan under them, as a condition on lwplan; "" when the user has none.</summary>
    Public Shared Function getPlanAllWC4User(ByVal a_pref As String) As String
        ' Being Shared, it reads g_UserCurr's plans, not those of any other instance. Each id adds
        ' one OR term: with a_pref "p." and plans 3 and 7 the result is p.hierarchy like '%,3,%'
        ' OR p.hierarchy like '%,7,%', which matches each plan and every plan whose comma-wrapped
        ' hierarchy holds it.
        Dim l_wc As String = ""
        For Each l_id As String In Split(g_UserCurr.planIdsAssigned(), ",")
            If l_id.Trim.Equals("") Then Continue For
            l_wc &= IIf(l_wc.Equals(""), "", " OR ") & a_pref & "hierarchy like '%," & l_id.Trim & ",%' "
        Next
        Return l_wc
    End Function

    ''' <summary>The ids of the user's plans as "(1,2)"; "" when the user has none.</summary>
    Public Shared Function getPlanWC() As String
        ' Built from dtPlanId, so plans below the assigned ones are included: plans 3 and 7, with
        ' 9 under 3, give "(3,7,9)", in the order the database returns them.
        Dim l_ids As New List(Of String)
        For Each l_dr As DataRow In g_UserCurr.dtPlanId.Rows
            l_ids.Add(l_dr("id").ToString.Trim)
        Next
        If l_ids.Count = 0 Then Return ""
        Return "(" & String.Join(",", l_ids) & ")"
    End Function

    ''' <summary>The first-level plans above the user's plans, comma separated.</summary>
    Public Shared Function AccessPlanIDs_FirstLevel() As String
        ' For each assigned plan it takes the first non-empty entry of its hierarchy, the top of
        ' its path: ",2,5,9," gives 2. Each id is kept once, so two plans under 2 yield just "2".
        Dim l_ids As New List(Of String)
        Dim l_assigned As String = g_UserCurr.planIdsAssigned()
        If l_assigned.Trim.Equals("") Then Return ""
        Dim l_dt As DataTable = getDT("select hierarchy from lwplan where id in (" & l_assigned & ")", cv_nameSpace & ".AccessPlanIDs_FirstLevel.usrID." & g_UserCurr.UserId.ToString.Trim)
        For Each l_dr As DataRow In l_dt.Rows
            For Each l_s As String In Split(sd(l_dr("hierarchy")).ToString, ",")
                If l_s.Trim.Equals("") Then Continue For
                If Not l_ids.Contains(l_s.Trim) Then l_ids.Add(l_s.Trim)
                ' Stops after the first non-empty entry, so only the top level is taken.
                Exit For
            Next
        Next
        Return String.Join(",", l_ids)
    End Function
#End Region

#Region "users and groups"
    ''' <summary>
    ''' An SQL expression giving "lname fname (usrname)", with a null first or last name written as
    ''' empty.
    ''' </summary>
    Private Function usrCapSQL(ByVal a_pref As String) As String
        Return "isnull(" & a_pref & "lname,'')+' '+isnull(" & a_pref & "fname,'')+' ('+" & a_pref & "usrname+')'"
    End Function

    Public ReadOnly Property dtUserListAccessed As DataTable
        Get
            If vp_dtUserListAccessed Is Nothing Then
                ' A first row with id -1, an empty usrname and a fixed caption comes before the
                ' users, and UCAIPApprovedManagement reads id -1 as the user's group. The users
                ' are the user himself, everyone sharing a group with him, and everyone whose
                ' hierarchyUserCreator holds his id.
                vp_dtUserListAccessed = getDT("select -1 id,'' usrname,'همه کاربران' usrcap union all select id,usrname," & usrCapSQL("") & " usrcap from NORVEVIAUser where id=" & UserId.ToString.Trim & _
                                              " OR id in (select F_NORVEVIAUserID from NORVEVIAUser_Group where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" & UserId.ToString.Trim & "))" & _
                                              " OR hierarchyUserCreator like '%," & UserId.ToString.Trim & ",%'", _
                                              cv_nameSpace & ".dtUserListAccessed.usrID." & UserId.ToString.Trim)
            End If
            Return vp_dtUserListAccessed
        End Get
    End Property

    Public ReadOnly Property dtUserListAccessed4Letter As DataTable
        Get
            If vp_dtUserListAccessed4Letter Is Nothing Then
                ' Every active user (a null isActive counts as active), not limited to those the
                ' user can reach, ordered by last name and then first name.
                vp_dtUserListAccessed4Letter = getDT("select id,usrname," & usrCapSQL("") & " usrCap from NORVEVIAUser where isnull(isActive,1)<>0 order by lname,fname", _
                                                     cv_nameSpace & ".dtUserListAccessed4Letter.usrID." & UserId.ToString.Trim)
            End If
            Return vp_dtUserListAccessed4Letter
        End Get
    End Property

    ''' <summary>
    ''' a_userId and the members of every group where a_userId is admin or alternate admin. Not
    ''' cached.
    ''' </summary>
    Public Function dtUserListOfAdmin(ByVal a_userId As Integer) As DataTable
        Return getDT("select id,usrname," & usrCapSQL("") & " usrcap from NORVEVIAUser where id=" & a_userId.ToString.Trim & _
                     " OR id in (select F_NORVEVIAUserID from NORVEVIAUser_Group where F_NORVEVIAGroupID in (select id from NORVEVIAGroup where F_NORVEVIAUserID_admin=" & a_userId.ToString.Trim & " or F_NORVEVIAUserID_adminAlter=" & a_userId.ToString.Trim & "))" & _
                     " order by lname,fname", cv_nameSpace & ".dtUserListOfAdmin.usrID." & a_userId.ToString.Trim)
    End Function

    Private Function dtUserSameGroup() As DataTable
        If vp_dtUserSameGroup Is Nothing Then
            ' Includes the user himself whenever he is in any group. A user in no group gets an
            ' empty table.
            vp_dtUserSameGroup = getDT("select id,usrname from NORVEVIAUser where id in (select F_NORVEVIAUserID from NORVEVIAUser_Group where F_NORVEVIAGroupID in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID=" & UserId.ToString.Trim & "))", _
                                       cv_nameSpace & ".getUserListSameGroup.getDT.usrId." & UserId.ToString.Trim)
        End If
        Return vp_dtUserSameGroup
    End Function

    ''' <summary>The a_field values of the users sharing a group with this user, comma separated (quoted for SQL when asked).</summary>
    Public Function getUserListSameGroup(ByVal a_field As String, ByVal a_isQuoted As Boolean, ByVal a_isMeIncluded As Boolean) As String
        Dim l_vals As New List(Of String)
        ' The user's own value is his id when a_field is "id" in any case, and his usrname for any
        ' other field.
        Dim l_me As String = IIf(a_field.ToLower.Equals("id"), UserId.ToString.Trim, usrname)
        For Each l_dr As DataRow In dtUserSameGroup.Rows
            Dim l_v As String = sd(l_dr(a_field)).ToString.Trim
            If l_v.Equals("") Then Continue For
            ' The user is left out by a case-insensitive compare; duplicates are then dropped by
            ' an exact compare.
            If Not a_isMeIncluded AndAlso l_v.ToLower.Equals(l_me.ToLower) Then Continue For
            If l_vals.Contains(l_v) Then Continue For
            l_vals.Add(l_v)
        Next
        ' The user is added last when asked for, even with no groups: no groups, usrname "ab",
        ' quoted, gives 'ab'.
        If a_isMeIncluded AndAlso Not l_vals.Contains(l_me) Then l_vals.Add(l_me)
        Dim l_res As New List(Of String)
        For Each l_v As String In l_vals
            ' Quoting doubles inner single quotes so the value can sit in an SQL literal: ab'c
            ' becomes 'ab''c'.
            l_res.Add(IIf(a_isQuoted, "'" & Replace(l_v, "'", "''") & "'", l_v))
        Next
        Return String.Join(",", l_res)
    End Function

    ''' <summary>
    ''' Always includes the current user; UserNameListSameGroupWC passes the caller's choice through
    ''' instead.
    ''' </summary>
    Public Function dtUserListSameGroupWC(ByVal a_field As String, ByVal a_isQuoted As Boolean) As String
        Return getUserListSameGroup(a_field, a_isQuoted, True)
    End Function

    Public Function UserNameListSameGroupWC(ByVal a_field As String, ByVal a_isQuoted As Boolean, ByVal a_isMeIncluded As Boolean) As String
        Return getUserListSameGroup(a_field, a_isQuoted, a_isMeIncluded)
    End Function

    Public ReadOnly Property dtUserGroupALL As DataTable
        Get
            If vp_dtUserGroupALL Is Nothing Then
                ' All groups, with short column names c and t. The tag has no user id, since the
                ' list does not depend on the user.
                vp_dtUserGroupALL = getDT("select id,caption c,F_NORVEVIAGroupTypeID t from NORVEVIAGroup order by caption", cv_nameSpace & ".dtUserGroupALL")
            End If
            Return vp_dtUserGroupALL
        End Get
    End Property

    Public ReadOnly Property dtGroupType As DataTable
        Get
            If vp_dtGroupType Is Nothing Then
                vp_dtGroupType = getDT("select id,caption from NORVEVIAGroupType order by id", cv_nameSpace & ".dtGroupType")
            End If
            Return vp_dtGroupType
        End Get
    End Property

    ''' <summary>The group types of a_usrname's groups as ",1,5,".</summary>
    Private Function grpTypesOf(ByVal a_usrname As String) As String
        ' One query on each call, matched by user name; only myGrpTypes caches the result, and
        ' only for this user.
        Dim l_dt As DataTable = getDT("select distinct g.F_NORVEVIAGroupTypeID from NORVEVIAGroup g inner join NORVEVIAUser_Group ug on ug.F_NORVEVIAGroupID=g.id" & _
                                      " inner join NORVEVIAUser u on u.id=ug.F_NORVEVIAUserID where u.usrname='" & Replace(a_usrname.Trim, "'", "''") & "'", _
                                      cv_nameSpace & ".grpTypes.usr." & a_usrname.Trim)
        ' The list starts and ends with a comma so that a type is found as ",n,": types 1 and 5
        ' give ",1,5,". With no groups the result is "," and no type matches.
        Dim l_res As String = ","
        For Each l_dr As DataRow In l_dt.Rows
            l_res &= sd(l_dr(0)).ToString.Trim & ","
        Next
        Return l_res
    End Function

    Private Function myGrpTypes() As String
        If vp_grpTypes Is Nothing Then vp_grpTypes = grpTypesOf(usrname)
        Return vp_grpTypes
    End Function

    ''' <summary>
    ''' True when the user's groups include a_type and neither of the other two known types. ",1,3,"
    ''' counts as Mojri only, and ",1,2," does not.
    ''' </summary>
    Private Function isOnly(ByVal a_type As Integer) As Boolean
        Dim l_types As String = myGrpTypes()
        If Not l_types.Contains("," & a_type.ToString & ",") Then Return False
        For Each l_other As Integer In New Integer() {cv_grpTypeMojri, cv_grpTypeNazer, cv_grpTypeMoshaver}
            If l_other <> a_type AndAlso l_types.Contains("," & l_other.ToString & ",") Then Return False
        Next
        Return True
    End Function

    Public ReadOnly Property isUserMojriOnly As Boolean
        Get
            Return isOnly(cv_grpTypeMojri)
        End Get
    End Property
    Public ReadOnly Property isUserNazerOnly As Boolean
        Get
            Return isOnly(cv_grpTypeNazer)
        End Get
    End Property
    Public ReadOnly Property isUserMoshaverOnly As Boolean
        Get
            Return isOnly(cv_grpTypeMoshaver)
        End Get
    End Property

    ''' <summary>
    ''' These three read the database on every call, for any user name.
    ''' </summary>
    Public Function isNazerUser(ByVal a_usrname As String) As Boolean
        Return grpTypesOf(a_usrname).Contains("," & cv_grpTypeNazer.ToString & ",")
    End Function
    Public Function isMojri(ByVal a_usrname As String) As Boolean
        Return grpTypesOf(a_usrname).Contains("," & cv_grpTypeMojri.ToString & ",")
    End Function
    Public Function isMoshaver(ByVal a_usrname As String) As Boolean
        Return grpTypesOf(a_usrname).Contains("," & cv_grpTypeMoshaver.ToString & ",")
    End Function

    ''' <summary>The admin (a_field F_NORVEVIAUserID_admin or _adminAlter) user names of the nazer groups; a_usrname "" for all.</summary>
    Private Function nazerAdmins(ByVal a_field As String, ByVal a_usrname As String) As DataTable
        ' a_field is placed in the SQL as a column name, and the callers pass only the two admin
        ' columns. Users are joined to nazer-type groups through that column; with a user name,
        ' only the groups that user belongs to are kept.
        Return getDT("select u.usrname from NORVEVIAUser u inner join NORVEVIAGroup g on g." & a_field & "=u.id and g.F_NORVEVIAGroupTypeID=" & cv_grpTypeNazer.ToString & _
                     IIf(a_usrname.Equals(""), "", " and g.id in (select F_NORVEVIAGroupID from NORVEVIAUser_Group where F_NORVEVIAUserID in (select id from NORVEVIAUser where usrname='" & Replace(a_usrname.Trim, "'", "''") & "'))"), _
                     cv_nameSpace & ".nazerAdmins." & a_field & ".usr." & a_usrname.Trim)
    End Function

    Private Function hasUsr(ByVal a_dt As DataTable, ByVal a_usrname As String) As Boolean
        For Each l_dr As DataRow In a_dt.Rows
            ' Names are compared trimmed and case-insensitive.
            If sd(l_dr("usrname")).ToString.Trim.ToLower.Equals(a_usrname.Trim.ToLower) Then Return True
        Next
        Return False
    End Function

    Public Function isNazerAdminUser(ByVal a_usrname As String) As Boolean
        ' Loads the admins of every nazer group, then scans them for the name.
        Return hasUsr(nazerAdmins("F_NORVEVIAUserID_admin", ""), a_usrname)
    End Function
    Public Function isNazerAdminAlterUser(ByVal a_usrname As String) As Boolean
        Return hasUsr(nazerAdmins("F_NORVEVIAUserID_adminAlter", ""), a_usrname)
    End Function
    Public Function getNazerAdminUser(ByVal a_usrname As String) As String
        Dim l_dt As DataTable = nazerAdmins("F_NORVEVIAUserID_admin", a_usrname)
        ' When the user is in several nazer groups, the first row the database returns is used;
        ' the query has no order by.
        If l_dt.Rows.Count = 0 Then Return ""
        Return sd(l_dt.Rows(0)("usrname")).ToString.Trim
    End Function
    Public Function getNazerAdminAlterUser(ByVal a_usrname As String) As String
        Dim l_dt As DataTable = nazerAdmins("F_NORVEVIAUserID_adminAlter", a_usrname)
        If l_dt.Rows.Count = 0 Then Return ""
        Return sd(l_dt.Rows(0)("usrname")).ToString.Trim
    End Function
#End Region

#Region "base lists"
    Public ReadOnly Property dtLwLawType As DataTable
        Get
            ' Lookup lists cached for the object's life, under tags not tied to the user.
            If vp_dtLwLawType Is Nothing Then vp_dtLwLawType = getDT("select id,caption c from lwlawtype order by id", cv_nameSpace & ".dtLwLawType")
            Return vp_dtLwLawType
        End Get
    End Property

    Public ReadOnly Property dtCodificationStep As DataTable
        Get
            If vp_dtCodificationStep Is Nothing Then vp_dtCodificationStep = getDT("select id,caption c from lwCodificationStep order by id", cv_nameSpace & ".dtCodificationStep")
            Return vp_dtCodificationStep
        End Get
    End Property

    Public Function dtApproverList() As DataTable
        ' Organizations flagged as law approvers, where null counts as not flagged. Read fresh on
        ' each call.
        Return getDT("select id,caption c from cmorganization where isnull(ISLAWAPPROVER,0)<>0 order by caption", cv_nameSpace & ".dtApproverList")
    End Function

    ''' <summary>
    ''' Both return the same rows as dtApproverList, each by a new query.
    ''' </summary>
    Public Function dtApproverList4AddNewApproved() As DataTable
        Return dtApproverList()
    End Function

    Public Function dtApproverListConfirm() As DataTable
        Return dtApproverList()
    End Function
#End Region

End Class
