' Builds law-approval data and its HTML output. It produces a caption line for a plan row,
' DataTables of related laws and of section changes, cached lookup tables, keyword row inserts and
' updates, and HTML tables made from a DataTable or from row markup the caller has already built.
' The lookup getters fill class-level tables on their first call and return those same tables
' afterwards, so the contents stay as first loaded. The HTML builders produce the same
' right-to-left table and, when given a path, save it and offer to open it. Two routines open MDI
' child forms under g_mdiForm and drive them in a fixed order.
Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class NORVEVIATanghihCommon

    ''' <summary>
    ''' Returns the row's caption, then an optional part in parentheses, then "&lt;br/&gt;" and a
    ''' newline. A user flagged isUserMojriOnly who neither owns the row (trimmed, case-insensitive
    ''' match) nor passes hasUserAccess gets only the times, never usernames. Example with both
    ''' flags on, recstate 0, username "u1", regdate "d", regtime "t": the result is caption &amp;
    ''' "(u1d t) &lt;br/&gt;".
    ''' </summary>
    Public Shared Function getPlanDesc(ByVal a_rowPlan As DataRow, ByVal a_isShowUsername As Boolean, ByVal a_isShowtime As Boolean) As String
        ' IIf evaluates both branches, so the date and time columns are read even when times are
        ' hidden. The row must therefore contain them in every case.
        Dim strTime As String = CStr(IIf(a_isShowtime, sd(a_rowPlan("regdate")) & " " & sd(a_rowPlan("regtime")), ""))
        Dim strTimeDel As String = CStr(IIf(a_isShowtime, sd(a_rowPlan("regdatedel")) & " " & sd(a_rowPlan("regtimedel")), ""))
        Dim v_objRight As String = ""

        If g_UserCurr.isUserMojriOnly Then
            ' Both sides are trimmed and lowered before comparing, so the owner check ignores case
            ' and surrounding spaces.
            If Not sd(a_rowPlan("username")).ToString.ToLower.Trim.Equals(g_UserCurr.usrname.ToLower.Trim) AndAlso Not hasUserAccess(sd(a_rowPlan("username")).ToString.Trim) Then
                ' The deletion marker and deletion time are appended only when recstate is -1.
                ' Other rows show just the creation time.
                v_objRight = a_rowPlan("caption") & IIf(a_isShowtime, "(" & IIf(a_rowPlan("recstate") = -1, strTime & "=حذف شده:" & strTimeDel, strTime) & ") " & "<br/>", "<br/>") & vbNewLine
                Return v_objRight
            End If
        End If

        ' An empty string here makes the creator's name vanish from every string built below.
        Dim strUser As String = CStr(IIf(a_isShowUsername, a_rowPlan("username"), ""))
        ' With no deleter recorded, the creator part (empty when usernames are hidden) is placed
        ' before the deletion time. Otherwise the deleter's name is used, and only when usernames
        ' are shown.
        Dim strUserDel As String = CStr(IIf(a_rowPlan("username_deleter").ToString.Trim.Equals(""), strUser & strTimeDel, IIf(a_isShowUsername, a_rowPlan("username_deleter"), "") & strTimeDel))
        Dim v_br = "<br/>"
        ' With both flags off, the result is just caption & "<br/>", even for a deleted row.
        If a_isShowtime OrElse a_isShowUsername Then
            strUserDel = "=حذف شده :" & strUserDel
            v_br = "(" & IIf(a_rowPlan("recstate") = -1, strUser & strTime & strUserDel, strUser & strTime) & ") " & "<br/>"
        End If
        v_objRight = a_rowPlan("caption") & v_br & vbNewLine
        Return v_objRight
    End Function

    ''' <summary>
    ''' Returns lwlaw_rel links where the given law is on either side, with both laws joined and the
    ''' related section optional. The date falls back to APPROVEDATELast when APPROVEDATE is null,
    ''' and section text is cut to 1000 characters with a trailing marker. A non-numeric id makes
    ''' CDec throw; the message box then shows and Nothing is returned.
    ''' </summary>
    Public Shared Function getDTApprovedRelationCandidate(ByVal a_lawId As String, ByVal a_callerName As String) As DataTable
        ' The tag combines the caller name and the law id so the query can be told apart in
        ' whatever getDT does with it.
        Dim v_cmd As String = a_callerName & "getDTApprovedRelationCandidate.lwLawID" & a_lawId
        Dim v_dt As DataTable = Nothing
        Try
            Dim v_sql As String
            v_sql = " select  l1.id id1,l1.lawno n1 ,l1.caption c1,isnull(l1.APPROVEDATE,l1.APPROVEDATELast) d1,l1.approverdesc a1, " & _
                    " l.lawno n ,l.caption c,isnull(l.APPROVEDATE,l.APPROVEDATELast) d,l.approverdesc a,ls.FULLPATH p,left(ls.SECTIONTEXT,1000) +' ...... ' s,l.id , ls.id seId" & _
                    " from lwlaw_rel lr " & _
                    " inner join lwlaw l1 on l1.id=lr.f_lwlawid  " & _
                    " inner join lwlaw l on l.id=lr.f_lwlawid_rel" & _
                    " left join lwsection ls on ls.id=lr.f_lwsecid_rel" & _
                    " where  lr.f_lwlawid=" & CDec(a_lawId.Trim).ToString & " or lr.f_lwlawid_rel=" & CDec(a_lawId.Trim).ToString
            v_sql = v_sql & " "
            v_dt = getDT(v_sql, v_cmd)
            ' Sorting the DefaultView by "d" leaves the rows in place; only code that reads
            ' through DefaultView sees them in approval-date order.
            v_dt.DefaultView.Sort = "d"
        Catch ex As Exception
            MsgBox("خطا در دريافت اطلاعات مصوبات مرتبط احتمالي", MsgBoxStyle.Critical, a_lawId)
        End Try
        Return v_dt
    End Function

    ''' <summary>
    ''' Returns section-change rows for a law. With a_isEffecterList True it lists changes that
    ''' affect this law (F_LWLAWID_EFFECTED). With False it lists changes this law makes
    ''' (F_LWLAWID_EFFECTIVE). The two SELECT lists are identical except that the False branch also
    ''' returns le.id as l1. Callers reading l1 must use False.
    ''' </summary>
    Public Shared Function getDTApprovedChanges(ByVal a_lawId As String, ByVal a_isEffecterList As Boolean, ByVal a_callerName As String) As DataTable
        Dim v_cmd As String = a_callerName & "getDTApprovedChanges.lwLawID" & a_lawId
        Dim v_dt As DataTable = Nothing
        Try
            Dim v_sql As String = ""
            If a_isEffecterList Then
                ' l and ls1 are left joins, so ln, dt1, c and fp can be null; id, s, leId and
                ' lseId are turned into 0 or '' by isnull.
                v_sql = "Select sss.caption ss ,isnull(ls.id,0) id,isnull(lc.[DESCRIPTION],'') ds,ls.FULLPATH fp" & _
                ",l.lawno ln,l.APPROVEDATE dt1,l.CAPTION c,isnull(ls1.SECTIONTEXT,'') s,lc.stateno sn" & _
                ",isnull(lc.F_LWLAWID_EFFECTIVE,0) leId,le.caption ce" & _
                ",le.lawno ne,le.approvedate de,le.approverdesc ae" & _
                ",isnull(lc.F_LWSECTIONID_EFFECTIVE,0) lseId " & _
                " from lwsectionchange lc" & _
                " inner JOIN lwlawsectionstatus sss on sss.id=lc.F_CMBASETABLEID_SECTIONSTATUS " & _
                " inner join lwlaw le on lc.F_LWLAWID_EFFECTED=le.id" & _
                " left join lwlaw l On lc.F_LWLAWID_EFFECTIVE=l.id" & _
                " left join lwsection ls On lc.F_LWSECTIONID_EFFECTED=ls.id" & _
                " left join lwsection ls1 On ls1.id=lc.F_LWSECTIONID_EFFECTIVE "
            Else
                v_sql = "Select sss.caption ss ,isnull(ls.id,0) id,isnull(lc.[DESCRIPTION],'') ds,ls.FULLPATH fp" & _
                ",l.lawno ln,l.APPROVEDATE dt1,l.CAPTION c,isnull(ls1.SECTIONTEXT,'') s,lc.stateno sn" & _
                ",isnull(lc.F_LWLAWID_EFFECTIVE,0) leId,le.caption ce" & _
                ",le.lawno ne,le.approvedate de,le.approverdesc ae" & _
                ",le.id l1" & _
                ",isnull(lc.F_LWSECTIONID_EFFECTIVE,0) lseId" & _
                " from lwsectionchange lc" & _
                " inner JOIN lwlawsectionstatus sss on sss.id=lc.F_CMBASETABLEID_SECTIONSTATUS" & _
                " inner join lwlaw le on lc.F_LWLAWID_EFFECTED=le.id" & _
                " left join lwlaw l On lc.F_LWLAWID_EFFECTIVE=l.id" & _
                " left join lwsection ls On lc.F_LWSECTIONID_EFFECTED=ls.id" & _
                " left join lwsection ls1 On ls1.id=lc.F_LWSECTIONID_EFFECTIVE "
            End If
            ' This filter picks the mode; the SELECT above only decides which columns come back.
            If a_isEffecterList Then
                v_sql = v_sql & " where lc.F_LWLAWID_EFFECTED = " & CDec(a_lawId).ToString
            Else
                v_sql = v_sql & " where lc.F_LWLAWID_EFFECTIVE = " & CDec(a_lawId).ToString
            End If
            v_sql = v_sql & " "
            ' ".getLwChanges" is appended so this query's tag differs from the caller's base tag.
            v_dt = getDT(v_sql, v_cmd & ".getLwChanges")
            ' dt1 is the effective law's approval date and is null when no such law joins.
            ' DefaultView readers see the rows ordered by it.
            v_dt.DefaultView.Sort = "dt1"
        Catch ex As Exception
            MsgBox("خطا در دريافت اطلاعات سوابق تغييرات مصوبه", MsgBoxStyle.Critical, a_lawId)
        End Try
        Return v_dt
    End Function

    ''' <summary>
    ''' The first call loads lwlawstatus into a shared field; later calls return that same table
    ''' without querying. Edits made to it by one caller are therefore seen by all. a_callerName
    ''' only affects the tag of the first load.
    ''' </summary>
    Public Shared Function getDTLawStatus(ByVal a_callerName As String) As DataTable
        If Not v_dtLawStatus Is Nothing Then
            Return v_dtLawStatus
        End If
        v_dtLawStatus = getDT("select * from lwlawstatus order by id", a_callerName & "lawStatus")
        Return v_dtLawStatus
    End Function
    ''' <summary>
    ''' Cached the same way as getDTLawStatus: loaded once, then shared.
    ''' </summary>
    Public Shared Function getDTLawTanghih(ByVal a_callerName As String) As DataTable
        If Not v_dtLawTanghih Is Nothing Then
            Return v_dtLawTanghih
        End If
        v_dtLawTanghih = getDT("select * from lwlawtanghih order by id", a_callerName & "lawTanghih")
        Return v_dtLawTanghih
    End Function

    ''' <summary>
    ''' Lists only organizations flagged as law approvers that are the approver of at least one row
    ''' with ISLAW set. An organization with no laws yet is left out. The result is cached after the
    ''' first load.
    ''' </summary>
    Public Shared Function getDTCMApprover(ByVal a_callerName As String) As DataTable
        If Not v_dtCMApprover Is Nothing Then
            Return v_dtCMApprover
        End If
        v_dtCMApprover = getDT("select id ,caption c from cmorganization  where isnull(ISLAWAPPROVER,0)<>0 and id in (select distinct F_CMORGANIZATIONIDApprover from lwlaw where ISLAW<>0)  order by id", a_callerName & "cmapprover ")
        Return v_dtCMApprover
    End Function

    ''' <summary>
    ''' Lists only section statuses that are currently the last status of some law, so statuses not
    ''' in use are not offered. The result is cached after the first load.
    ''' </summary>
    Public Shared Function getDTCMStatus(ByVal a_callerName As String) As DataTable
        If Not v_dtCMStatus Is Nothing Then
            Return v_dtCMStatus
        End If
        v_dtCMStatus = getDT("select id ,caption c from lwlawsectionstatus  where id in (select distinct F_CMBASETABLEID_LASTSTATUS from lwlaw where ISLAW<>0)  order by id", a_callerName & "cmstatus")
        Return v_dtCMStatus
    End Function
    ''' <summary>
    ''' Both structure lists draw from cmbasetable type 5, ordered by caption. This one keeps a
    ''' fixed set of ids, and getDTLawStructureALL below drops that filter. Each has its own cache
    ''' field.
    ''' </summary>
    Public Shared Function getDTLawStructure(ByVal a_callerName As String) As DataTable
        If Not v_dtLawStructure Is Nothing Then
            Return v_dtLawStructure
        End If
        v_dtLawStructure = getDT("select caption c, id from cmbasetable where F_CMBASETABLETYPEID=5 and id in (27,35,39,52,33,1504,1505,1506,1507) order by caption", a_callerName & "cmbasetable_LawStructure")
        Return v_dtLawStructure
    End Function
    Public Shared Function getDTLawStructureALL(ByVal a_callerName As String) As DataTable
        If Not v_dtLawStructureALL Is Nothing Then
            Return v_dtLawStructureALL
        End If
        v_dtLawStructureALL = getDT("select caption c, id from cmbasetable where F_CMBASETABLETYPEID=5 order by caption", a_callerName & "cmbasetable_LawStructureALL")
        Return v_dtLawStructureALL
    End Function

    ''' <summary>
    ''' Inserts or updates a keyword row for a plan. A passed a_keyId of -1 means insert: the new id
    ''' is then read back and written into the ByRef argument, so a repeat call with the same
    ''' variable updates that row instead of inserting again. Any other value updates that row's
    ''' caption and word link.
    ''' </summary>
    Public Shared Sub saveKeyword(ByVal a_keyCap As String, ByRef a_keyId As Decimal, ByVal a_planId As Decimal, ByVal a_callerName As String)
        Dim v_cmd As String = a_callerName & ".saveKeyword." & a_keyCap

        ' The word id is looked up before either branch, so both the insert and the update store
        ' the current link for this caption.
        Dim keyIdFK = getWordId(a_keyCap)
        If a_keyId = -1 Then
            ' The caption is trimmed and its single quotes doubled so it fits inside the SQL
            ' string literal.
            SQLExecCMD("insert into MMKeyword (caption,OrderNo,f_lwplanid,f_lwkeywordid) values ('" & a_keyCap.Trim.Replace("'", "''") & "',1," & a_planId.ToString.Trim & "," & keyIdFK & ")", v_cmd & ".Insert")
            ' The new row is found by plan id plus word id, and the first row returned is taken.
            ' Rows(0) throws if nothing matches.
            a_keyId = getDT("select id from MMKeyword where f_lwplanid=" & a_planId.ToString.Trim & " AND f_lwkeywordid=" & keyIdFK & " ", v_cmd & ".getID").Rows(0).Item(0)
        Else
            SQLExecCMD("update MMKeyword set caption='" & a_keyCap.Trim.Replace("'", "''") & "',f_lwkeywordid=" & keyIdFK & "  where id=" & a_keyId.ToString.Trim, v_cmd & ".Update")
        End If

    End Sub

    ''' <summary>
    ''' Renders a DataTable as an RTL HTML table. There are three column modes. a_farsiCap
    ''' ("field=Header,...") takes priority; otherwise a_capOrder lists column names; otherwise
    ''' every column is used in table order. a_ignoredFlds is matched as a ",name," substring, so
    ''' each name in it needs a comma on both sides, including the first and last. The header pass
    ''' and the row pass apply the same rules, so cells line up under headers.
    ''' </summary>
    Public Shared Function DatatableToHTML(ByVal dtTemp As DataTable, ByVal a_fileNamePath As String, Optional ByVal a_farsiCap As String = "", Optional ByVal a_hasBorder As Boolean = True, Optional ByVal a_capOrder As String = "", Optional ByVal a_ignoredFlds As String = "") As String

        Dim dt As DataTable = dtTemp
        Dim dataColumn As DataColumn
        Dim dataRowView As DataRowView

        Dim intRowsCount = 0, intColumnCount = 0
        Dim columnWidth As Integer = 40

        Dim arr(1) As String
        If Not a_farsiCap.Trim.Equals("") Then
            ' Each entry is split on "=", with the field name on the left and the header text on
            ' the right.
            arr = a_farsiCap.Split(",")
        End If

        Dim html As New Text.StringBuilder
        html.Append("<table  dir='rtl' cellpadding='5' cellspacing='0' style='width:100%; border: 1px solid #ccc;font-size: 12pt;font-family:Tahoma'>")

        html.Append("<tr>")
        intColumnCount = 0
        If Not a_farsiCap.Trim.Equals("") Then
            For Each itm As String In arr
                If Not sd(itm).ToString.Trim.Equals("") Then
                    Dim a_arr() = itm.Split("=")
                    If Not a_arr(0).Trim.Equals("") Then
                        If Not a_ignoredFlds.Trim.Equals("") Then
                            ' This header check ignores case, like the cell check below, so
                            ' headers and cells are dropped
                            ' together.
                            If a_ignoredFlds.ToLower.Contains("," & a_arr(0).ToLower.Trim & ",") Then
                                Continue For
                            End If
                        End If
                    End If

                    ' An entry without "=" has no a_arr(1). The exception is caught here after the
                    ' count was raised, the message is shown, and the loop goes on.
                    Try
                        intColumnCount += 1
                        html.Append("<th style='background-color: #B8DBFD;border: 1px solid #ccc'>" + (sd(a_arr(1)) + "</th>"))
                        WaitCursor(g_mdiForm)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                    End Try
                End If
            Next
        Else
            If a_capOrder.Trim.Equals("") Then
                For Each dataColumn In dt.Columns

                    If Not a_ignoredFlds.Trim.Equals("") Then
                        If a_ignoredFlds.ToLower.Contains("," & dataColumn.ColumnName.ToLower.Trim & ",") Then
                            Continue For
                        End If
                    End If

                    intColumnCount += 1
                    html.Append("<th style='background-color: #B8DBFD;border: 1px solid #ccc'>" & dataColumn.ColumnName & "</th>")
                    WaitCursor(g_mdiForm)
                Next
            Else
                ' In this mode the ignore check does not lower the case, in both the header and
                ' the cell loop, so the two still drop the same columns. Names not present in the
                ' table are skipped in both loops.
                For Each strcol As String In a_capOrder.Split(",")
                    If Not strcol.Trim.Equals("") Then
                        If Not a_ignoredFlds.Trim.Equals("") Then
                            If a_ignoredFlds.Contains("," & strcol.Trim & ",") Then
                                Continue For
                            End If
                        End If
                        If dt.Columns.Contains(strcol) Then
                            intColumnCount += 1
                            html.Append("<th style='background-color: #B8DBFD;border: 1px solid #ccc'>" & strcol & "</th>")
                            WaitCursor(g_mdiForm)
                        End If
                    End If
                Next
            End If
        End If
        html.Append("</tr>")
        ' The forced 1 avoids dividing by zero when every column was skipped.
        If intColumnCount = 0 Then
            intColumnCount = 1
        End If
        ' This gives each cell an equal percentage width. For example, 6 columns give 100/6 =
        ' 16.67, which CInt rounds to 17%.
        Dim intWd As Integer = CInt(100 / intColumnCount)
        Dim strTD As String = ""
        ' Rows come from DefaultView, so any Sort or RowFilter set on the table (such as the sorts
        ' set by the getDT functions above) decides which rows appear and their order.
        For Each dataRowView In dt.DefaultView
            intRowsCount += 1
            ' The count is reset for each row. The width was already fixed in intWd, so this count
            ' does not change it.
            intColumnCount = 0
            WaitCursor(g_mdiForm)
            html.Append("<tr>")
            If a_farsiCap.Trim.Equals("") Then
                If a_capOrder.Trim.Equals("") Then
                    For Each dataColumn In dt.Columns

                        If Not a_ignoredFlds.Trim.Equals("") Then
                            If a_ignoredFlds.ToLower.Contains("," & dataColumn.ColumnName.ToLower.Trim & ",") Then
                                Continue For
                            End If
                        End If
                        intColumnCount += 1
                        ' Line breaks in a value become <br/>. For the lawnote column, the long
                        ' dashed separator line also becomes <hr/>.
                        strTD = MReplace(dataRowView(dataColumn.ColumnName).ToString, vbNewLine, "<br/>")
                        If dataColumn.ColumnName.ToLower.Trim.Equals("lawnote") Then
                            strTD = MReplace(strTD, "-------------------------------------", " <hr/> ")
                        End If
                        html.Append("<td style='width:" & intWd.ToString.Trim & "%;border: 1px solid #ccc'>" & strTD & "</td>")
                    Next
                Else
                    Dim arrColumnsOrder As String() = a_capOrder.Split(",")
                    For Each strcol As String In arrColumnsOrder
                        If Not strcol.Trim.Equals("") Then
                            If Not a_ignoredFlds.Trim.Equals("") Then
                                If a_ignoredFlds.Contains("," & strcol.Trim & ",") Then
                                    Continue For
                                End If
                            End If
                            If dt.Columns.Contains(strcol) Then

                                intColumnCount += 1
                                strTD = MReplace(dataRowView(strcol).ToString, vbNewLine, "<br/>")
                                If strcol.ToLower.Trim.Equals("lawnote") Then
                                    strTD = MReplace(strTD, "-------------------------------------", " <hr/> ")
                                End If
                                html.Append("<td style='width:" & intWd.ToString.Trim & "%;border: 1px solid #ccc'>" & strTD & "</td>")
                            End If
                        End If

                    Next
                End If
            Else
                ' In caption mode a cell is emitted for every listed, non-ignored entry, even when
                ' the field is absent from the table. The empty td keeps the row the same width as
                ' the header row.
                For Each itm As String In arr
                    If Not sd(itm).ToString.Trim.Equals("") Then
                        Dim a_arr() = itm.Split("=")
                        If Not a_arr(0).Trim.Equals("") Then
                            If Not a_ignoredFlds.Trim.Equals("") Then
                                If a_ignoredFlds.ToLower.Contains("," & a_arr(0).ToLower.Trim & ",") Then
                                    Continue For
                                End If
                            End If
                        End If
                        intColumnCount += 1
                        If dt.Columns.Contains(a_arr(0)) Then
                            strTD = MReplace(dataRowView(a_arr(0)).ToString, vbNewLine, "<br/>")
                            If a_arr(0).ToLower.Trim.Equals("lawnote") Then
                                strTD = MReplace(strTD, "-------------------------------------", " <hr/> ")
                            End If
                            html.Append("<td style='width:" & intWd.ToString.Trim & "%;border: 1px solid #ccc'>" & strTD & "</td>")
                        Else
                            html.Append("<td style='width:" & intWd.ToString.Trim & "%;border: 1px solid #ccc'></td>")
                        End If
                    End If
                Next
            End If
            html.Append("</tr>")
        Next
        html.Append("</table>")
        WaitCursor(g_mdiForm)
        ' An empty path skips the file step; the HTML is returned either way.
        If Not a_fileNamePath.Trim.Equals("") Then
            Try
                WaitCursor(g_mdiForm)
                Dim utf8NoBom = New Text.UTF8Encoding(False)
                ' The False argument replaces an existing file instead of appending to it. Text is
                ' written as UTF-8 without a byte order mark.
                Dim file As New System.IO.StreamWriter(a_fileNamePath, False, utf8NoBom)
                file.Write(html)
                file.Close()
                ' The file is offered for opening only after it has been written and closed. Any
                ' error in writing or opening is shown in a message box and not raised.
                If MsgBox("فايل درخواستي ايجاد شد، آيا مايل هستيد آنرا باز کنيد؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim p As New Process
                    p.Start(a_fileNamePath)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            End Try
        End If
        Return html.ToString

    End Function
    ''' <summary>
    ''' Takes prebuilt row markup and wraps it in the same RTL table as DatatableToHTML, at 10pt
    ''' instead of 12pt. Only the header row comes from a_farsiCap; a_tableData must already hold
    ''' complete &lt;tr&gt; rows, because it is appended as is.
    ''' </summary>
    Public Shared Function getHTML(ByVal a_tableData As String, ByVal a_fileNamePath As String, ByVal a_farsiCap As String, Optional ByVal a_hasBorder As Boolean = True) As String
        Dim columnWidth As Integer = 40

        Dim arr(1) As String
        If Not a_farsiCap.Trim.Equals("") Then
            arr = a_farsiCap.Split(",")
        End If

        Dim html As New Text.StringBuilder
        html.Append("<table  dir='rtl' cellpadding='5' cellspacing='0' style='width:100%; border: 1px solid #ccc;font-size: 10pt;font-family:Tahoma'>")
        html.Append("<tr>")
        ' Entries with an empty field name are skipped, so a leading, trailing or doubled comma
        ' adds no header.
        For Each itm As String In arr
            If Not sd(itm).ToString.Trim.Equals("") Then
                Dim a_arr() = itm.Split("=")
                If a_arr(0).Trim.Equals("") Then
                    Continue For
                End If
                Try
                    html.Append("<th style='background-color: #B8DBFD;border: 1px solid #ccc'>" + (sd(a_arr(1)) + "</th>"))
                    WaitCursor(g_mdiForm)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                End Try
            End If
        Next
        html.Append("</tr>")
        ' The caller's markup goes between the header row and the closing tag, so its cell count
        ' must match the headers.
        html.Append(a_tableData)
        html.Append("</table>")
        WaitCursor(g_mdiForm)
        If Not a_fileNamePath.Trim.Equals("") Then
            Try
                WaitCursor(g_mdiForm)
                Dim utf8NoBom = New Text.UTF8Encoding(False)
                Dim file As New System.IO.StreamWriter(a_fileNamePath, False, utf8NoBom)
                file.Write(html)
                file.Close()
                If MsgBox("فايل درخواستي ايجاد شد، آيا مايل هستيد آنرا باز کنيد؟", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim p As New Process
                    p.Start(a_fileNamePath)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
            End Try
        End If
        Return html.ToString

    End Function

    ''' <summary>
    ''' Builds a full fragment with head, style and body in a new StringBuilder and writes no file.
    ''' Table and header styles live in the style block, and a_tdStyle is inserted there as raw CSS,
    ''' so callers can style td or other elements without repeating inline styles.
    ''' </summary>
    Public Shared Function getHTML(ByVal a_tableData As Text.StringBuilder, ByVal a_farsiCap As String, Optional ByVal a_hasBorder As Boolean = True, Optional ByVal a_tdStyle As String = "") As Text.StringBuilder
        Dim columnWidth As Integer = 40

        Dim arr(1) As String
        If Not a_farsiCap.Trim.Equals("") Then
            arr = a_farsiCap.Split(",")
        End If

        Dim html As New Text.StringBuilder
        html.Append("<head><style>table {  border: 1px solid #ccc;font-size: 10pt;font-family:Tahoma; width:100% ;} th {background-color: #B8DBFD;border: 1px solid #ccc;}  " & a_tdStyle & " </style></head><BODY dir='rtl'><table  dir='rtl' cellpadding='5' cellspacing='0'>")
        html.Append("<tr>")
        For Each itm As String In arr
            If Not sd(itm).ToString.Trim.Equals("") Then
                Dim a_arr() = itm.Split("=")
                If a_arr(0).Trim.Equals("") Then
                    Continue For
                End If
                Try
                    html.Append("<th>" + (sd(a_arr(1)) + "</th>"))
                    WaitCursor(g_mdiForm)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                End Try
            End If
        Next
        html.Append("</tr>")
        ' Appending the builder copies its current text, so later changes to a_tableData do not
        ' affect the result.
        html.Append(a_tableData)
        html.Append("</table></body>")
        WaitCursor(g_mdiForm)
        Return html

    End Function

    ''' <summary>
    ''' Opens the codification form on a law and optionally a plan. The law id must be non-empty and
    ''' positive by Val; "abc" gives 0 and is rejected.
    ''' </summary>
    Public Shared Sub showCodification(ByVal a_lwLawId As String, ByVal a_planId As String, ByVal a_callerName As String)
        Try

            If a_lwLawId.Trim.Equals("") OrElse Val(a_lwLawId) <= 0 Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            Dim l_frm As New frmNORVEVIAApprovedManagement
            l_frm.v_callerName = a_callerName & "lwCodific."
            l_frm.MdiParent = g_mdiForm
            ' The form is shown and loaded before gotoLawWithID, and DoEvents lets pending UI work
            ' finish before the plan combo is set.
            l_frm.Show()
            l_frm.loadData()
            l_frm.gotoLawWithID(a_lwLawId, True)
            Application.DoEvents()
            If Not a_planId.Trim.Equals("") AndAlso Val(a_planId) > 0 Then
                ' Val normalizes the id before it is matched against the combo values; for
                ' example, " 007" becomes 7 and is set as "7".
                l_frm.cmbPlan.SelectedValue = CStr(Val(a_planId))
            Else
                ' Index -1 clears the plan selection when no valid plan id was given.
                l_frm.cmbPlan.SelectedIndex = -1
            End If
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the plan-approvals report on one plan. The id must be non-empty and positive by Val,
    ''' but it is passed on unchanged.
    ''' </summary>
    Public Shared Sub showTNGRpt(ByVal a_planId As String, ByVal a_callerName As String)
        Try

            If a_planId.Trim.Equals("") OrElse Val(a_planId) <= 0 Then
                MsgBox("کد موضوعي درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب کد موضوعي-پلان")
                Exit Sub
            End If
            Dim l_frm As New frmPlanApprovalsRpt
            l_frm.vp_callerName = a_callerName
            l_frm.MdiParent = g_mdiForm
            ' The form is shown, and DoEvents runs, before init is called. The tree gets focus
            ' before selectPlan and the browser control after, and a final DoEvents lets the UI
            ' refresh. Any exception is caught and shown in a message box.
            l_frm.Show()
            Application.DoEvents()
            l_frm.init()
            l_frm.Text = "نمايش مصوبات  به تفکيک ساختار موضوعي"
            l_frm.tv1.Focus()
            l_frm.selectPlan(Nothing, a_planId)
            l_frm.wb1.Focus()
            Application.DoEvents()
        Catch ex As Exception
            MsgBox("بروز خطا:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
        End Try
    End Sub

End Class
