' Rebuilds the approved1 table from law, phase and approver rows read through a SQLite helper, and
' also holds a later pass that fills lookup columns and a helper that creates indexes.
' lawCaptionConvert empties approved1, writes one row per law, and queues INSERT statements in a
' StringBuilder that is flushed through executeAscSQL. updateExecute then fills approved1's
' executer and effective columns, and approvedsec's plan columns, by matching originid against
' lookup tables. For that reason it only has an effect after approved1 has been filled.
' createAndroidDBIndx builds CREATE INDEX statements for androidExec.
Imports RenteFen.mdlDB
Imports System.Data.SQLite

Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    Private Sub lawCaptionConvert(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start laws at " & Now.ToLongTimeString)
        Me.Text = "Deleting old laws  , please wait... "
        Application.DoEvents()
        ' approved1 is emptied before anything is fetched, so each run rebuilds the table from
        ' scratch instead of appending to earlier rows.
        mdlDB.SQLExec("truncate table approved1")
        Me.Text = "Fetching laws  , please wait... "
        Application.DoEvents()
        Dim sb As New System.Text.StringBuilder("")
        Dim dt As DataTable
        If a_isOracleSource Then
        Else
            ' There is one row per approver, ordered by law id and then by approver date. The
            ' first row of each law is therefore the one with the earliest approver date. Only
            ' laws with sections linked to a single fixed plan id are selected.
            Dim str As String = "SELECT l.F_CMBASETABLEID_LASTSTATUS,l.ISLAW , l.ISREGULATION , l.ISCORRECTIONLETTER, l.ISOPINION , l.ISCONGRESS , l.ID, l.Caption, l.ApproveDate AS lwApproveDate, ap.F_CMOrganizationID,org.caption approvercap , ap.ApproveDate AS apApproveDate, p.No, p.ApproveDate AS pApproveDate FROM lwlaw  l INNER JOIN lwphase  p ON l.ID = p.F_LWLawID INNER JOIN  lwapprover  ap ON p.ID = ap.F_LWPhaseID INNER JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID where l.id in  (select f_lwlawid from lwsection where id in ( select f_lwlawsecid from lwlawplan where f_lwplanid=758))  ORDER BY l.id ASC, apApproveDate  ASC"
            Dim slcon As SQLiteConnection = Nothing
            dt = getSQLiteNahadDT(str, slcon, "")
        End If

        ' id is both the approved1 key and the position of the current source row. pdate and
        ' phaseno track consecutive laws that share the same date.
        Dim phaseno As Integer = 1
        Dim id As Integer = 1
        Dim pdate As String = ""
        Dim idate As String = ""
        Dim appyear As String = ""
        Dim totalcnt As Integer = dt.Rows.Count
        Dim lastlawid As Decimal = 0
        For Each dr As DataRow In dt.Rows
            ' Extra approver rows of the same law are skipped, but id still advances. For example,
            ' if law A has three rows, it gets id 1, ids 2 and 3 are used up, and the next law
            ' gets id 4. This relies on the ORDER BY l.id.
            If lastlawid = dr("id") Then
                id += 1
                Me.Text = "Law2SQL count:" & id.ToString.Trim & " from " & totalcnt
                Application.DoEvents()
                Continue For
            End If
            idate = ""
            ' The date falls back from approver to phase to law date. If all three are empty,
            ' idate stays "" and only a beep marks it.
            If Not IsDBNull(dr("apApproveDate")) AndAlso dr("apApproveDate").ToString.Trim <> "" Then
                idate = dr("apApproveDate")
            ElseIf Not IsDBNull(dr("pApproveDate")) AndAlso dr("pApproveDate").ToString.Trim <> "" Then
                idate = dr("pApproveDate")
            ElseIf Not IsDBNull(dr("lwApproveDate")) AndAlso dr("lwApproveDate").ToString.Trim <> "" Then
                idate = dr("lwApproveDate")
            Else
                Beep()
            End If
            ' The all-zero date is replaced with 1200/01/01. Any value that is not 10 characters
            ' long goes through getValidDate.
            If idate.Trim.Equals("0000/00/00") Then idate = "1200/01/01"
            If idate.Trim.Length <> 10 Then
                idate = getValidDate(idate)
            End If
            ' phaseno counts laws in a row, in query order, that have an identical date. It resets
            ' to 1 whenever the date changes.
            If pdate.Trim.Equals(idate.Trim) Then
                phaseno += 1
            Else
                phaseno = 1
            End If
            Dim tmpStrAr() As String = Split(idate, "/")
            ' This expects idate to contain at least two slashes. For example, "1390/05/12" on the
            ' second consecutive law with that date gives 13900512 * 1000 + 2 = 13900512002.
            Dim rowno As Double = Val(tmpStrAr(0) & tmpStrAr(1) & tmpStrAr(2)) * 1000
            ' Val returns 0 for a value that does not start with a number, so the key then falls
            ' back to the 1200/01/01 base.
            If rowno = 0 Then rowno = 12000101000
            rowno = rowno + phaseno
            pdate = idate
            If IsDBNull(dr("Caption")) Then dr("Caption") = ""
            ' Single quotes in the title become backticks, while legalstatus and executer have
            ' their quotes doubled. Either way, the value can sit inside a quoted SQL literal.
            Dim title As String = Replace(dr("Caption"), "'", "`")
            title = getContentPersian(title)
            Dim legalstatus As String = ""
            If IsDBNull(dr("F_CMBASETABLEID_LASTSTATUS")) OrElse dr.IsNull("F_CMBASETABLEID_LASTSTATUS") OrElse sd(dr("F_CMBASETABLEID_LASTSTATUS")).ToString.Trim.Equals("") Then
                legalstatus = ""
            Else
                legalstatus = mdlDB.getLawStatusCaption(dr("F_CMBASETABLEID_LASTSTATUS"))
            End If
            legalstatus = Replace(legalstatus, "'", "''")
            ' appyear holds the numeric value of the first four characters of the date.
            appyear = Val(Strings.Left(idate, 4))
            If IsDBNull(dr("ISLAW")) OrElse dr.IsNull("ISLAW") OrElse dr.Item("ISLAW").ToString.Trim.Equals("") Then dr.Item("ISLAW") = 0
            If IsDBNull(dr("ISREGULATION")) OrElse dr.IsNull("ISREGULATION") OrElse dr.Item("ISREGULATION").ToString.Trim.Equals("") Then dr.Item("ISREGULATION") = 0
            If IsDBNull(dr("ISCORRECTIONLETTER")) OrElse dr.IsNull("ISCORRECTIONLETTER") OrElse dr.Item("ISCORRECTIONLETTER").ToString.Trim.Equals("") Then dr.Item("ISCORRECTIONLETTER") = 0
            If IsDBNull(dr("ISOPINION")) OrElse dr.IsNull("ISOPINION") OrElse dr.Item("ISOPINION").ToString.Trim.Equals("") Then dr.Item("ISOPINION") = 0
            If IsDBNull(dr("ISCONGRESS")) OrElse dr.IsNull("ISCONGRESS") OrElse dr.Item("ISCONGRESS").ToString.Trim.Equals("") Then dr.Item("ISCONGRESS") = 0
            If dr("ISLAW") = 0 AndAlso dr("ISREGULATION") = 0 AndAlso dr("ISCORRECTIONLETTER") = 0 AndAlso dr("ISOPINION") = 0 AndAlso dr("ISCONGRESS") = 0 Then dr("ISOPINION") = 1
            Dim executer As String = ""
            Dim exec As String = ""
            ' The surrounding commas make the match exact, so "3" cannot match inside ",13,". The
            ' first list maps to -2 with a fixed prefix. The second list keeps the organization
            ' id. Every other organization maps to -1 with another prefix.
            If ",13,14,15,".Contains("," & dr("F_CMOrganizationID").ToString.Trim & ",") Then
                executer = "مجالس شورا-" & dr("approvercap")
                exec = "-2"
            ElseIf ",16,133,130,145,647,751,160,749,151,259,159,".Contains("," & dr("F_CMOrganizationID").ToString.Trim & ",") Then
                executer = dr("approvercap")
                exec = dr("F_CMOrganizationID").ToString.Trim
            Else
                executer = "ساير-" & dr("approvercap")
                exec = "-1"
            End If
            executer = getContentPersian(executer)
            executer = Replace(executer, "'", "''")

            ' The beep only signals missing values; the row is still inserted.
            If exec.Trim.Equals("") OrElse dr("id").ToString.Trim.Equals("") OrElse rowno.ToString.Trim.Equals("") OrElse appyear.Trim.Equals("") Then Beep()

            ' Only a law's first row reaches this point. For 38169, 83695, 115887 and 118163, a
            ' row is inserted only when that first row has the listed phase No; otherwise the code
            ' falls through to the final Else and nothing is inserted. The other ids listed here
            ' also pass the ElseIf, so they are inserted whatever their No.
            If dr("id") = 38169 AndAlso dr("No") = 10 OrElse dr("id") = 83695 AndAlso dr("No") = 3 OrElse dr("id") = 87694 AndAlso dr("No") = 2 OrElse dr("id") = 111876 AndAlso dr("No") = 2 OrElse dr("id") = 113211 AndAlso dr("No") = 2 OrElse dr("id") = 115887 AndAlso dr("No") = 3 OrElse dr("id") = 118163 AndAlso dr("No") = 2 Then
                Try
                    ' The computed organization goes into rulegroup and rulegrouptitle.
                    ' executerid, executercap, effectiveid and effectivecap are left empty for
                    ' updateExecute to fill by originid.
                    sb = sb.Append("INSERT INTO approved1 (id,title,rowno,rulegroup,rulegrouptitle,approvaldate,body,appyear,executerid,executercap,topicid,topiccap,islaw,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,effectivecap,effectiveid,statuscap,originid) VALUES(" & id.ToString.Trim & ",'" & title & "'," & rowno.ToString.Trim & "," & exec & ",'" & executer & "','" & idate & "','" & "'," & appyear & ",'" & "','" & "','" & "','" & "'," & dr("ISLAW") & "," & dr("ISREGULATION") & "," & dr("ISCORRECTIONLETTER") & "," & dr("ISOPINION") & "," & dr("ISCONGRESS") & ",'" & "','" & "','" & legalstatus & "'," & dr("id").ToString.Trim & ") ; ")
                Catch ex As Exception
                    Beep()
                End Try
            ElseIf dr("id") <> 38169 AndAlso dr("id") <> 83695 AndAlso dr("id") <> 115887 AndAlso dr("id") <> 118163 Then
                Try
                    sb = sb.Append("INSERT INTO approved1 (id,title,rowno,rulegroup,rulegrouptitle,approvaldate,body,appyear,executerid,executercap,topicid,topiccap,islaw,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,effectivecap,effectiveid,statuscap,originid) VALUES(" & id.ToString.Trim & ",'" & title & "'," & rowno.ToString.Trim & "," & exec & ",'" & executer & "','" & idate & "','" & "'," & appyear & ",'" & "','" & "','" & "','" & "'," & dr("ISLAW") & "," & dr("ISREGULATION") & "," & dr("ISCORRECTIONLETTER") & "," & dr("ISOPINION") & "," & dr("ISCONGRESS") & ",'" & "','" & "','" & legalstatus & "'," & dr("id").ToString.Trim & ") ; ")
                Catch ex As Exception
                    Beep()
                End Try
            Else
                Beep()
            End If

            ' Batches are flushed when id reaches a multiple of 1000. Because id also advances on
            ' skipped rows, a batch holds at most 1000 statements.
            If id Mod 1000 = 0 Then
                executeAscSQL(sb.ToString).Text = Me.Text
                sb.Clear()
                Application.DoEvents()
                Application.DoEvents()
                Application.DoEvents()
            End If
            ' lastlawid is set only for processed rows. Sorting by id keeps every later row of the
            ' same law contiguous.
            lastlawid = dr("id")
            id += 1
            Me.Text = "Law2SQL count:" & id.ToString.Trim & " from " & totalcnt
            Application.DoEvents()
        Next
        ' This final flush writes whatever is left after the last full batch.
        executeAscSQL(sb.ToString).Text = Me.Text
        sb.Clear()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    Private Sub updateExecute()
        '*****************************************Plan part
        Me.Text = "body updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        Me.Text = "planids updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        ' These correlated subqueries have no isnull, so an approvedsec row with no match in
        ' approvedsecplan gets NULL.
        SQLExec("UPDATE approvedsec SET planids=(SELECT planid FROM approvedsecplan WHERE approvedsecplan.F_LWSecID=approvedsec.originid)")
        lstRes.Items.Add("planids updated in " & Now.ToLongTimeString)
        Me.Text = "plancaps updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        SQLExec("UPDATE approvedsec SET plancaps=(SELECT plancap FROM approvedsecplan WHERE approvedsecplan.F_LWSecID=approvedsec.originid)")
        lstRes.Items.Add("plancaps updated in " & Now.ToLongTimeString)

        '*****************************************Plan part

        Me.Text = "executerid updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        ' isnull turns a missing approvedexecuter match into ''. This only affects rows that
        ' lawCaptionConvert has already inserted with their originid.
        SQLExec("update approved1 set approved1.executerid=isnull((select executerid from approvedexecuter where approvedexecuter.F_LWLawID=approved1.originid),'')")
        lstRes.Items.Add("executerid updated in " & Now.ToLongTimeString)

        Me.Text = "executercap updating ... " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        SQLExec("update approved1 set approved1.executercap=isnull((select executercap from approvedexecuter where approvedexecuter.F_LWLawID=approved1.originid),'')")
        lstRes.Items.Add("executercap updated in " & Now.ToLongTimeString)

        Me.Text = "effectiveid updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        ' Effective values come from approvedeffective in the same way, again keyed on the law id
        ' stored in originid.
        SQLExec("update approved1 set approved1.effectiveid=isnull((select effectiveid from approvedeffective where approvedeffective.F_LWLawID=approved1.originid),'')")
        lstRes.Items.Add("effectiveid updated in " & Now.ToLongTimeString)

        Me.Text = "effectivecap updating ... at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()
        SQLExec("update approved1 set approved1.effectivecap=isnull((select effectivecap from approvedeffective where approvedeffective.F_LWLawID=approved1.originid),'')")
        lstRes.Items.Add("effectivecap updated in " & Now.ToLongTimeString)

    End Sub
    ''' <summary>
    ''' All names are trimmed and double-quoted. A blank a_fldName2 gives a single-column ascending
    ''' index; otherwise a two-column index is built. For example, ("t","a","ix") gives CREATE INDEX
    ''' "ix" ON "t" ("a" ASC).
    ''' </summary>
    Private Sub createAndroidDBIndx(ByVal a_tblName As String, ByVal a_fldName As String, ByVal a_indxName As String, Optional ByVal a_fldName2 As String = "")
        If a_fldName2.Trim.Equals("") Then
            androidExec("CREATE INDEX """ & a_indxName.Trim & """ ON """ & a_tblName.Trim & """ (""" & a_fldName.Trim & """ ASC)")
        Else
            androidExec("CREATE INDEX """ & a_indxName.Trim & """ ON """ & a_tblName.Trim & """ (""" & a_fldName.Trim & """ ASC, """ & a_fldName2.Trim & """ ASC)")
        End If
    End Sub
End Class
