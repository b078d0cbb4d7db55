' Lists lwlawConfirm rows last updated by one of two fixed user ids, filtered by sync status and
' an optional approval-date range, and lets the operator copy selected rows into lwlaw. init must
' run first: it sets the caption prefix and binds an empty result so the grid gets its columns.
' search builds the SQL, binds the DataTable to gv1 and numbers the rows through reorderSet. The
' sync button reads the chk column of that same bound table, logs both source rows, overwrites
' lwlaw fields and stamps the syncer, committing every ten rows.
Imports System.Data.SqlClient
Public Class frmNORVEVIALawConfirmationSync
    ''' <summary>
    ''' Caption prefix set by init; setFormCap appends status text to it, so captions before init
    ''' carry no prefix.
    ''' </summary>
    Dim v_frmCap As String = ""
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        WaitCursorMDI()
        Try
            search()
        Catch ex As Exception
            showErrorMSG(ex, "بروز اشکال در بارگذاري فهرست مصوبات درخواستي")
        End Try
        DefCursorMDI()

    End Sub
    ''' <summary>
    ''' Builds the approval-date filter for search from the two text boxes, comparing the dates as
    ''' strings. With both boxes filled as F and T it returns " AND ( ...&gt;='F' and ...&lt;='T' )
    ''' ". With only one filled it holds that single bound. With both empty it returns an empty
    ''' string, so the query is not narrowed.
    ''' </summary>
    Public ReadOnly Property getDateWC() As String
        Get
            Dim l_dateWC As String = ""
            Dim l_from As String = sqlEsc(txtDateFrom.Text.Trim)
            Dim l_to As String = sqlEsc(txtDateTo.Text.Trim)
            If Not l_from.Equals("") Then

                l_dateWC = " ISNULL(l.APPROVEDATELast,l.APPROVEDATE)>='" & l_from & "'  "

            End If
            If Not l_to.Trim.Equals("") Then

                If l_dateWC.Equals("") Then
                    l_dateWC = "ISNULL(l.APPROVEDATELast,l.APPROVEDATE)<='" & l_to & "'  "
                Else
                    l_dateWC &= " and ISNULL(l.APPROVEDATELast,l.APPROVEDATE)<='" & l_to & "'  "
                End If
            End If


            If Not l_dateWC.Equals("") Then
                l_dateWC = " AND ( " & l_dateWC & " ) "
            End If
            Return l_dateWC
        End Get
    End Property

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; search and the sync
    ''' statements use it for text fields.
    ''' </summary>
    Private Function sqlEsc(ByVal a_val As String) As String
        Return a_val.Replace("'", "''")
    End Function


    Public Sub init()
        WaitCursorMDI()
        Try

            v_frmCap = "فرم مديريت اطلاعات مقابله شده و همسان سازي با پايگاه اطلاعات تنقيح"

            search(True)

        Catch ex As Exception
            showErrorMSG(ex, "بروز اشکال در بارگذاري اوليه")
        End Try
        DefCursorMDI()
    End Sub

    ''' <summary>
    ''' Writes progress into the host form's title and pumps the message loop, so the text shows
    ''' during long loops.
    ''' </summary>
    Private Sub setFormCap(ByVal a_txt As String)

        Me.FindForm.Text = v_frmCap & "  " & a_txt
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' With a_isInitForm the query asks for id 0, which binds an empty table with the full column
    ''' set and leaves the caption unchanged. Otherwise it applies the sync-status, user, log and
    ''' date filters and shows the row count.
    ''' </summary>
    Private Sub search(Optional ByVal a_isInitForm As Boolean = False)
        Dim sqlTxt As String = ""

        ' The aliases (chk, ic, idt, ia, la1, c1, d2, api1 and others) are read by name in the
        ' sync handler, so renaming one breaks it. chk starts at 0, which means no row is selected
        ' after a search.
        sqlTxt = " select 0 chk, isAddedNew jj, isnull(l.folderdesc,'') fd, isnull(l.folderno,'') fn,isnull(u.lname,'')+' '+ isnull(u.fname,'') uu,l.id,l.CAPTION c,isnull(CAPTION1,'') c1,isnull(isConfirmedCap,0) ic, ISNULL(l.APPROVEDATE,l.APPROVEDATELast) d1,isnull(isConfirmedDate,0) idt,ISNULL(l.APPROVEDATE1,'') d2,l.approverdesc ap,isnull(approverdesc1,'') ap1 ,isnull(isConfirmedApproverId,0) ia ,l.F_CMORGANIZATIONIDApprover api , isnull(F_CMORGANIZATIONIDApprover1,-1) api1 ,isnull(l.islaw,0) la,isnull(l.isConfirmedIsLaw,0) la1,isnull(l.ISREGULATION,0) laR,isnull(l.ISOPINION,0) laO,isnull(l.ISCONGRESS,0) laC,isnull(l.ISCORRECTIONLETTER,0) laL ,isnull(l.isLawTasmim,0) laT , isnull(l.isLawOther,0) laOT , isnull(l.regdate,'') rd,isnull(l.regTime,'') rt , isnull(l.f_aipuserid_update,0) usi from lwlawConfirm l   left join NORVEVIAUser u on u.id=l.f_aipuserid_update "

        ' The chkIsSynced box picks between rows that already have a syncer and rows that do not.
        ' A row qualifies when its id appears in lwlawConfirmlog or when it is flagged isAddedNew.
        Dim sqlWC As String = " where " & IIf(chkIsSynced.Checked, " l.f_aipuserid_syncer is not null AND ", " l.f_aipuserid_syncer is null AND ").ToString & " l.f_aipuserid_update in (20224,20225) and (l.id in (select id from lwlawConfirmlog) or isnull(l.isAddedNew,0)<>0) " & getDateWC
        If a_isInitForm Then
            sqlTxt &= " where l.id=0 "
        Else
            sqlTxt &= sqlWC
        End If


        ' The SQL orders by ISNULL(APPROVEDATELast,APPROVEDATE). The second argument is the log
        ' tag, which carries a marker on init.
        Dim tbl As DataTable = getDT(sqlTxt & " order by ISNULL(l.APPROVEDATELast,l.APPROVEDATE)  desc", Me.ParentForm.Name & "." & Me.Name & ".search." & IIf(a_isInitForm, "IsInit.FetchZeroRecord", "").ToString)

        Dim cnt As Integer = 0
        cnt = tbl.Rows.Count

        ' rn is a client-only column for row numbers, filled by reorderSet.
        tbl.Columns.Add("rn", GetType(Integer))

        ' The view re-sorts by d1. d1 is ISNULL(APPROVEDATE,APPROVEDATELast), so the displayed
        ' order follows APPROVEDATE first rather than the SQL order.
        tbl.DefaultView.Sort = "d1 desc"

        tbl.DefaultView.AllowDelete = False
        tbl.DefaultView.AllowNew = False

        gv1.DataSource = tbl
        reorderSet()
        If Not a_isInitForm Then
            setFormCap("جستجو (تعداد :" & cnt.ToString.Trim & ") ")
        End If
    End Sub

    ''' <summary>
    ''' Sets chk on every row of the bound table, including rows hidden by the view. It does nothing
    ''' before a table is bound.
    ''' </summary>
    Private Sub selectAll(ByVal a_isSelected As Boolean)
        Dim tbl As DataTable = gv1.DataSource
        If tbl Is Nothing Then Exit Sub

        For Each r As DataRow In tbl.Rows
            r("chk") = IIf(a_isSelected, 1, 0)
            r.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Numbers rows 1..n in the current view order. For example, after a grid sort the top visible
    ''' row gets rn 1.
    ''' </summary>
    Sub reorderSet()
        Dim tbl As DataTable
        Dim c As Integer
        Try

            tbl = gv1.DataSource
            If tbl Is Nothing Then Exit Sub
            c = 0
            ' The row-number column is briefly made writable for the update, then locked again;
            ' the second lock after Catch keeps it locked even if numbering fails.
            colradif.ReadOnly = False
            For Each r As DataRowView In tbl.DefaultView
                c += 1
                r("rn") = c
                r.EndEdit()
            Next
            colradif.ReadOnly = True

        Catch ex As Exception
            showErrorMSG(ex, "خطا در اصلاح شمارگان جديد رديفها")
        End Try
        colradif.ReadOnly = True
    End Sub



    ''' <summary>
    ''' Renumbers after the user sorts a grid column, so rn always follows the visible order.
    ''' </summary>
    Private Sub gv1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles gv1.Sorted
        reorderSet()

    End Sub

    Private Sub btnSyncLawConfirmation2LwLawTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncLawConfirmation2LwLawTable.Click
        Dim tbl As DataTable = gv1.DataSource
        If tbl Is Nothing Then Exit Sub
        ' Only a Yes answer continues; any other answer leaves the data untouched.
        If MsgBox("آيا از اعمال تغييرات روي پايگاه اطلاعات تنقيح مطمئن هستيد ؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "اطمينان از ادامه پردازش؟؟") <> MsgBoxResult.Yes Then Exit Sub

        WaitCursorMDI()
        WaitCursor(Me)
        Try

            Dim cnt As Integer = 0
            Dim selCnt As Integer = 0
            ' Counts are for the caption only. The loop below again skips rows whose chk is 0.
            Dim allCnt As Integer = tbl.DefaultView.Count
            For Each r As DataRowView In tbl.DefaultView
                If r("chk") = 0 Then Continue For
                selCnt += 1
            Next
            setFormCap(" تعداد کل فهرست: " & allCnt.ToString.Trim & "  تعداد انتخاب شده:" & selCnt.ToString.Trim)

            Dim sqlTxt As New System.Text.StringBuilder(" BEGIN TRANSACTION ")

            Dim idListSTR As String = ""
            Dim rdate As String = getDate()
            Dim rtime As String = getTimeServer

            For Each r As DataRowView In tbl.DefaultView
                If r("chk") = 0 Then Continue For
                ' Copies the current lwlawConfirm and lwlaw rows into their sync-log tables before
                ' lwlaw is changed, inside the same transaction.
                sqlTxt.Append(" insert into lwlawConfirmSyncLog select * from lwlawConfirm where id=" & r("id").ToString.Trim & vbCrLf)
                sqlTxt.Append(" insert into lwlawSyncLog select * from lwlaw where id=" & r("id").ToString.Trim & vbCrLf)
                Dim strUpdate As String = ""
                ' Each field group is copied from the confirmation row only when its confirmed
                ' flag is 0. For example, with ic=1 the lwlaw caption is kept, and with idt=0 both
                ' date columns get d2.
                If Not CBool(r("ic")) Then
                    strUpdate = " caption='" & sqlEsc(r("c1").ToString) & "' , "
                End If
                If Not CBool(r("idt")) Then
                    strUpdate &= " APPROVEDATE='" & sqlEsc(r("d2").ToString) & "' , APPROVEDATELast='" & sqlEsc(r("d2").ToString) & "' , "
                End If
                If Not CBool(r("ia")) Then
                    strUpdate &= " F_CMORGANIZATIONIDApprover=" & r("api1").ToString & " , approverdesc='" & sqlEsc(r("ap1").ToString) & "' , "
                End If
                ' The seven type flags are copied together, normalised to 1 or 0.
                If Not CBool(r("la1")) Then
                    strUpdate &= " isLaw=" & IIf(CBool(r("la")), "1", "0").ToString & " ,ISREGULATION=" & IIf(CBool(r("laR")), "1", "0").ToString & ",ISOPINION=" & IIf(CBool(r("laO")), "1", "0").ToString & " ,ISCONGRESS=" & IIf(CBool(r("laC")), "1", "0").ToString & " ,ISCORRECTIONLETTER=" & IIf(CBool(r("laL")), "1", "0").ToString & "  ,isLawTasmim=" & IIf(CBool(r("laT")), "1", "0").ToString & "  , isLawOther=" & IIf(CBool(r("laOT")), "1", "0").ToString & "  , "
                End If
                ' The folder number and description are always copied, whatever the flags say.
                ' Every fragment ends with a comma because the syncer assignment always follows.
                strUpdate &= " majlesno='" & sqlEsc(r("fn").ToString) & "' , "
                strUpdate &= " desc1='" & sqlEsc(r("fd").ToString) & "' , "
                ' lwlaw and lwlawConfirm get the same syncer, date and time, taken once before the
                ' loop, so all rows of one run share one stamp.
                sqlTxt.Append(" update lwlaw set " & strUpdate & " f_aipuserid_syncer =" & g_UserCurr.UserId.ToString.Trim & " , regDate_sync='" & rdate & "' , regTime_sync='" & rtime & "'  where id=" & r("id").ToString.Trim & vbCrLf)
                sqlTxt.Append(" update lwlawConfirm  set  f_aipuserid_syncer =" & g_UserCurr.UserId.ToString.Trim & " , regDate_sync='" & rdate & "' , regTime_sync='" & rtime & "'  where id=" & r("id").ToString.Trim & vbCrLf)

                ' The underscore-separated id list only tags the log entry of each batch.
                idListSTR &= r("id").ToString.Trim & "_"
                cnt += 1

                ' Every ten rows are committed as one batch. With 23 selected rows, batches run at
                ' 10 and 20, and the final execute after the loop carries the last 3. A failure
                ' stops the loop, but batches already committed stay in place.
                If cnt Mod 10 = 0 Then
                    sqlTxt.Append(" COMMIT TRANSACTION ")
                    SQLExecCMD(sqlTxt.ToString, Me.Name & ".SyncLawConfirmation2LwLawTable.LawIDs." & idListSTR)
                    idListSTR = ""
                    sqlTxt.Clear()
                    sqlTxt.Append(" BEGIN TRANSACTION ")
                End If
                setFormCap(" تعداد کل فهرست: " & allCnt.ToString.Trim & "  تعداد انتخاب شده:" & selCnt.ToString.Trim & " در حال همسان سازي ، تعداد : " & cnt.ToString.Trim)
            Next
            ' Runs even when nothing remains, and then sends an empty transaction.
            sqlTxt.Append(" COMMIT TRANSACTION ")
            SQLExecCMD(sqlTxt.ToString, Me.Name & ".SyncLawConfirmation2LwLawTable.LawIDs." & idListSTR)
            idListSTR = ""
            sqlTxt.Clear()
            setFormCap(" تعداد کل فهرست: " & allCnt.ToString.Trim & "  تعداد انتخاب شده:" & selCnt.ToString.Trim & " در حال همسان سازي ، تعداد : " & cnt.ToString.Trim)
            showMSG("همسان سازی اطاعات مقابله شده با پايگاه اطلاعات قوانين و مقررات خاتمه يافت", "اتمام موفقيت آميز همسان سازي")

        Catch ex As Exception
            showErrorMSG(ex, "بروز اشکال در همسان سازي اطلاعات مابله شده با اطلاعات شناسنامه اي پايگاه تنقيح")
        End Try
        DefCursor(Me)
        DefCursorMDI()

    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        selectAll(True)
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        selectAll(False)
    End Sub

    ''' <summary>
    ''' Shows only a critical message box and performs no export.
    ''' </summary>
    Private Sub btnExportDB2ITofMajles_Click(sender As Object, e As EventArgs) Handles btnExportDB2ITofMajles.Click
        MsgBox("شما دسترسي به اين فرآيند نداريد ، لطفا با مدير سامانه تماس گرفته و اطلاع دهيد", MsgBoxStyle.Critical, "عدم دسترسي مجاز")
    End Sub
End Class
