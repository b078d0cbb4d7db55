' Rebuilds three lookup tables from law data: approvedexecuter (executing organisations per law),
' approvedsecplan (plans per law section) and approvedsec (section texts of laws linked to plan
' 758). Each procedure empties its target table, loads rows into a DataTable and walks them
' through a DataView sorted on the grouping columns. It builds INSERT statements in a
' StringBuilder, sends them through executeAscSQL in batches and once more after the loop. The two
' grouping procedures keep comma-wrapped lists for the current group and write that group only
' when the key changes or the rows run out. Progress goes to lstRes and the form's Text, and
' Application.DoEvents keeps the window responsive during the long loops.
Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    Private Sub lawExecuterConvert(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start executer at " & Now.ToLongTimeString())
        Text = "deleting old executer , please wait... "
        Application.DoEvents()
        ' The table is emptied first because the loop only inserts and never updates, so each run
        ' writes the full set again.
        SQLExec("truncate table approvedexecuter")

        Dim dtRes As DataTable
        ' Both lists start as a lone comma and every entry is followed by a comma, so each id sits
        ' between commas; a value of "," means the current group is still empty.
        Dim strAllExecuter As String = ","
        Dim strAllExecuterid As String = ","
        Dim cntLaw As Integer = 0
        ' Holds the law id of the previous row; 0 means no group has started yet, and a group with
        ' id 0 is never written.
        Dim cntOldLaw As Decimal = 0
        Dim cntExecuterCount As Integer
        Dim strSqlInsert As New System.Text.StringBuilder("")
        Text = "Fetching executers , please wait... "
        Application.DoEvents()
        If a_isOracleSource = True Then
        Else
            Dim strSQLLaw As String = "select le.F_LWLAWID , le.F_CMORGANIZATIONID , org.caption from LWEXECUTOR le inner join cmorganization org on org.id=le.F_CMORGANIZATIONID   order by le.F_LWLAWID"
            dtRes = getSQLiteNahadDT(strSQLLaw, Nothing, "")
        End If
        Dim cntMax As String = dtRes.Rows.Count.ToString.Trim
        ' Grouping below needs all rows of one law to be adjacent, which this sort guarantees.
        dtRes.DefaultView.Sort = "F_LWLawID"
        cntExecuterCount = 0
        For Each oRow As DataRowView In dtRes.DefaultView
            If oRow("F_LWLawID") = cntOldLaw Then
                ' Wrapping the id in commas matches whole entries only: with ",12,5," the id 1
                ' becomes ",1,", is not found and gets added, while 5 is found and skipped.
                ' Captions are deduplicated through their id, not their text.
                If InStr(strAllExecuterid, "," & oRow("F_CMORGANIZATIONID").ToString.Trim & ",", CompareMethod.Text) = 0 _
                    Then
                    strAllExecuterid &= oRow("F_CMORGANIZATIONID").ToString.Trim & ","
                    strAllExecuter &= getContentPersian(oRow("caption").ToString.Trim) & ","
                End If
            Else
                ' A law change closes the previous group. For rows (5,10,A), (5,12,B), (7,3,C),
                ' the third row arrives here with ids ",10,12," and captions ",A,B," (as returned
                ' by getContentPersian), which gives one insert for law 5.
                If strAllExecuter.Equals(",") = False Then
                    If cntOldLaw > 0 Then

                        ' Single quotes are doubled so that the lists stay inside their SQL string
                        ' literals.
                        strSqlInsert = strSqlInsert.Append("insert into approvedexecuter (F_LWLawID,executerid,executercap) values (" & cntOldLaw.ToString.Trim & ",'" & Replace(strAllExecuterid, "'", "''") & "','" & Replace(strAllExecuter, "'", "''") & "') ; ")
                        cntExecuterCount += 1
                        ' Every 1000 groups the collected statements go out in one call and the
                        ' builder is emptied, which keeps each batch bounded.
                        If cntExecuterCount Mod 1000 = 0 Then
                            executeAscSQL(strSqlInsert.ToString).Text = Text
                            strSqlInsert.Clear()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                        End If
                    End If
                End If
                ' The new group starts from the current row, so the first row of each law is
                ' included without the duplicate check.
                strAllExecuterid = "," & oRow("F_CMORGANIZATIONID").ToString.Trim & ","
                strAllExecuter = "," & getContentPersian(oRow("caption").ToString.Trim) & ","


            End If
            cntOldLaw = oRow("F_LWLawID")
            cntLaw += 1
            Text = "executer counter:" & cntLaw.ToString.Trim & " from " & cntMax

            Application.DoEvents()

        Next
        ' The last group never meets a key change inside the loop, so it is appended here; the
        ' call below also sends the rest of the final partial batch.
        If strAllExecuter.Equals(",") = False AndAlso cntOldLaw > 0 Then
            strSqlInsert = strSqlInsert.Append("insert into approvedexecuter (F_LWLawID,executerid,executercap) values (" & cntOldLaw.ToString.Trim & ",'" & Replace(strAllExecuterid, "'", "''") & "','" & Replace(strAllExecuter, "'", "''") & "') ; ")
            cntExecuterCount += 1
        End If
        executeAscSQL(strSqlInsert.ToString).Text = Text & " executerCount:" & cntExecuterCount.ToString.Trim
        strSqlInsert.Clear()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    Private Sub lawTopicConvert(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start lwplan at " & Now.ToLongTimeString())
        Text = "deleting old plan, please wait... "
        Application.DoEvents()
        SQLExecCMD("truncate table approvedsecplan", "")

        Dim dtRes As DataTable
        Dim strAllExecuter As String = ","

        ' Holds hierarchy values for the current group, while strAllExecuter here collects plan
        ' captions.
        Dim strAllTopicid As String = ","
        Dim cntLaw As Integer = 0
        Dim cntOldLaw As Decimal = 0
        Dim cntOldLawSec As Decimal
        Dim cntTopicCount As Integer
        Dim strSqlInsert As New System.Text.StringBuilder("")
        Text = "Fetching topics , please wait... "
        Application.DoEvents()
        If a_isOracleSource = True Then
        Else
            Dim strSQLLaw As String = "select p.f_lwlawsecid,f_lwplanid,s.f_lwlawid,lp.hierarchy,lp.caption from lwlawplan p inner join lwplan lp on lp.id=p.f_lwplanid left join lwsection s on s.id=p.f_lwlawsecid where lp.id=758"
            dtRes = getSQLiteNahadDT(strSQLLaw, Nothing, "")
        End If
        Dim cntMax As String = dtRes.Rows.Count.ToString.Trim
        ' A group is one (law, section) pair, so both columns are sorted to keep each pair's rows
        ' together.
        dtRes.DefaultView.Sort = "F_LWLawID,f_lwlawsecid"
        cntOldLawSec = 0
        cntTopicCount = 0
        For Each oRow As DataRowView In dtRes.DefaultView
            ' The left join leaves section and law ids empty when no section matches. Empty values
            ' become 0 so the numeric comparisons work, and any group with law id 0 is then
            ' skipped by the cntOldLaw > 0 check.
            If sd(oRow("f_lwlawsecid")).ToString.Trim.Equals("") Then
                oRow("f_lwlawsecid") = 0
            End If
            If sd(oRow("F_LWLawID")).ToString.Trim.Equals("") Then
                oRow("F_LWLawID") = 0
            End If
            Try
                ' Commas in a hierarchy become dots because the list is comma-delimited, and a
                ' stray comma would split one value into several entries. If the replace throws,
                ' the value stays as it was.
                oRow("hierarchy") = Replace(oRow("hierarchy"), ",", ".")
            Catch ex As Exception

            End Try
            ' A change in either column starts a new group: (5,20), (5,20), (5,21) yields one row
            ' for section 20 and one for section 21.
            If oRow("F_LWLawID") = cntOldLaw AndAlso oRow("f_lwlawsecid") = cntOldLawSec Then
                If InStr(strAllTopicid, "," & oRow("hierarchy").ToString.Trim & ",", CompareMethod.Text) = 0 _
                    Then
                    strAllTopicid &= oRow("hierarchy").ToString.Trim & ","
                    strAllExecuter &= getContentPersian(oRow("caption").ToString.Trim) & ","
                End If
            Else
                If strAllExecuter.Equals(",") = False Then
                    If cntOldLaw > 0 Then


                        ' cntOldLawSec still holds the closed group's section at this point,
                        ' because it is updated only after this block.
                        strSqlInsert = strSqlInsert.Append("insert into approvedsecplan (F_LWLawID,F_LWSecID,planid,plancap) values (" & cntOldLaw.ToString.Trim & "," & cntOldLawSec.ToString.Trim & ",'" & Replace(strAllTopicid, "'", "''") & "','" & Replace(strAllExecuter, "'", "''") & "') ;")
                        cntTopicCount += 1
                        If cntTopicCount Mod 1000 = 0 Then
                            executeAscSQL(strSqlInsert.ToString).Text = Text
                            strSqlInsert.Clear()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                        End If
                    End If
                End If
                strAllTopicid = "," & oRow("hierarchy").ToString.Trim & ","
                strAllExecuter = "," & getContentPersian(oRow("caption").ToString.Trim) & ","



            End If
            cntOldLaw = oRow("F_LWLawID")
            cntOldLawSec = oRow("f_lwlawsecid")
            cntLaw += 1
            Text = "topic counter:" & cntLaw.ToString.Trim & " from " & cntMax.ToString.Trim & " topicCounter:" & cntTopicCount.ToString.Trim

            Application.DoEvents()

        Next
        ' Writes the last (law, section) group, which no key change inside the loop would close.
        If strAllExecuter.Equals(",") = False AndAlso cntOldLaw > 0 Then
            strSqlInsert = strSqlInsert.Append("insert into approvedsecplan (F_LWLawID,F_LWSecID,planid,plancap) values (" & cntOldLaw.ToString.Trim & "," & cntOldLawSec.ToString.Trim & ",'" & Replace(strAllTopicid, "'", "''") & "','" & Replace(strAllExecuter, "'", "''") & "') ;")
            cntTopicCount += 1
        End If
        Text = "topic counter:" & cntLaw.ToString.Trim & " from " & cntMax.ToString.Trim & " topicCounter:" & cntTopicCount.ToString.Trim
        Application.DoEvents()
        executeAscSQL(strSqlInsert.ToString).Text = Text
        strSqlInsert.Clear()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    Private Sub lawBodyConvert(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start body at " & Now.ToLongTimeString())
        Text = "deleting old body, please wait... "
        Application.DoEvents()
        SQLExec("truncate table approvedsec")

        Dim dtRes As DataTable

        Dim cntOldLaw As Decimal = 0

        Dim cntExecuterCount As Integer
        Dim strSqlInsert As New System.Text.StringBuilder("")
        Text = "Fetching law body , please wait... "
        Application.DoEvents()

        If a_isOracleSource = True Then
        Else
            ' Only laws that have at least one section linked to plan 758 are read, but every
            ' section of those laws is returned.
            dtRes = getSQLDT(" SELECT ls.SectionText, ls.TextOrder, ls.StateNo,ls.F_CMBaseTableID_SectionStatus ,ls.F_LWLawID,l.F_CMBASETABLEID_LASTSTATUS lwstatus,ls.id FROM lwsection ls inner join lwlaw l on l.id=ls.F_LWLawID where l.id in  (select f_lwlawid from lwsection where id in ( select f_lwlawsecid from lwlawplan where f_lwplanid=758)) ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo ASC")
        End If
        dtRes.DefaultView.Sort = " F_LWLawID ASC , TextOrder ASC ,  StateNo ASC "

        Dim strOldText As String = ""
        Dim OldTextOrder As Integer = -2
        Dim maxCnt As Integer = dtRes.DefaultView.Count
        cntOldLaw = 0
        cntExecuterCount = 0
        Dim lwstatus As Integer = 0
        Dim bodyInsertCount As Integer = 0
        ' Counts every row visited, skipped ones included, and serves as the inserted id, so ids
        ' follow the sorted position and can have gaps.
        Dim cntlaw As Decimal = 0
        Dim strSecText As String = ""
        Dim lstBodyID As String = ""
        For Each oRow As DataRowView In dtRes.DefaultView
            cntlaw += 1
            If IsDBNull(oRow("lwstatus")) Then
                lwstatus = 1
            Else
                lwstatus = oRow("lwstatus")
            End If
            ' Within a law, a row is inserted only when its TextOrder differs from the previous
            ' row's. Because StateNo ascends inside each TextOrder, the lowest StateNo wins:
            ' TextOrder 3 with StateNo 1 and 2 gives one insert, for StateNo 1.
            If oRow("F_LWLawID") = cntOldLaw Then
                If OldTextOrder <> oRow("TextOrder") Then
                    ' Single and double quotes are removed from the text rather than escaped, and
                    ' the plan, effect and note columns are written empty.
                    strSqlInsert = strSqlInsert.Append("insert into approvedsec (id,f_approvedid,sectext,textordno,planids,plancaps,effectiveids,effectivecaps,notetext,originid) values (" & cntlaw.ToString.Trim & "," & oRow("F_LWLawID").ToString.Trim & ",'" & getContentPersian(Replace(Replace(sd(oRow("SectionText")).ToString, "'", ""), """", "")) & "'," & oRow("TextOrder").ToString.Trim & ",'','','','',''," & oRow("id").ToString.Trim & ") ;")
                End If
                OldTextOrder = oRow("TextOrder")
            Else
                ' bodyInsertCount counts law boundaries, not inserted rows. The flush runs before
                ' the new law's first row is appended, so each batch holds whole laws: at the
                ' 100th boundary, reached when law 101 starts, the batch holds laws 1 to 100.
                If cntOldLaw > 0 Then
                    Try
                        bodyInsertCount += 1
                        If bodyInsertCount Mod 100 = 0 Then
                            ' If this call throws, the Catch below clears the batch, so it is
                            ' never sent twice.
                            executeAscSQL(strSqlInsert.ToString).Text = Text & " bodyInsertCount:" & bodyInsertCount.ToString.Trim
                            strSqlInsert.Clear()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()

                        End If
                        ' At every 10000th boundary a modal message box halts the run until the
                        ' user closes it.
                        If bodyInsertCount Mod 10000 = 0 Then
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            MsgBox("براي ادامه کليدي را فشار دهيد", , "")
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                            Application.DoEvents()
                        End If
                    Catch ex As Exception
                        ' The error is shown and the loop goes on with the next law; the discarded
                        ' statements are not sent again.
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "body error")
                        strSqlInsert.Clear()
                    End Try
                End If
                ' The first row of a new law is always inserted, whatever its TextOrder.
                strSqlInsert = strSqlInsert.Append("insert into approvedsec (id,f_approvedid,sectext,textordno,planids,plancaps,effectiveids,effectivecaps,notetext,originid) values (" & cntlaw.ToString.Trim & "," & oRow("F_LWLawID").ToString.Trim & ",'" & getContentPersian(Replace(Replace(sd(oRow("SectionText")).ToString, "'", ""), """", "")) & "'," & oRow("TextOrder").ToString.Trim & ",'','','','',''," & oRow("id").ToString.Trim & ") ;")
                OldTextOrder = oRow("TextOrder")


            End If

            cntOldLaw = oRow("F_LWLawID")
            cntExecuterCount += 1
            ' bodyInsertCount changes only at law boundaries, so the status refreshes on every row
            ' while the count sits on a multiple of 50, including all rows of the first law while
            ' it is 0.
            If bodyInsertCount Mod 50 = 0 Then
                Text = "body text counter:" & cntExecuterCount.ToString.Trim & " from " & maxCnt.ToString.Trim & " bodyInsertCount:" & bodyInsertCount.ToString.Trim
                Application.DoEvents()
            End If

        Next
        Text = "body text counter:" & cntExecuterCount.ToString.Trim & " from " & maxCnt.ToString.Trim & " bodyInsertCount:" & bodyInsertCount.ToString.Trim
        Application.DoEvents()
        ' No group is pending here, because rows are appended as they are read; this call only
        ' sends the last partial batch.
        executeAscSQL(strSqlInsert.ToString).Text = Text & " bodyInsertCount:" & bodyInsertCount.ToString.Trim
        strSqlInsert.Clear()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
    End Sub
End Class
