' Copies opinion records from a SQLite source into the SQL Server table OPOPINION and reports
' progress in the form title and in lstRes. SQLiteOrOracleNazar2SQL first fills blank dates,
' subjects and law ids in the source. It then loads the opinion-topic pairs and the opinions. Next
' it empties the target table, builds one INSERT per opinion, and runs them in batches through
' executeAscSQL. Application.DoEvents after each status change lets the form repaint during the
' long run.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports RenteFen.mdlDB
Imports BP.UI.Win
Imports MMBase
Imports System.Runtime.InteropServices

Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' a_isOracleSource only changes the final status text, because both Oracle branches are empty.
    ''' </summary>
    Private Sub SQLiteOrOracleNazar2SQL(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start Nazr 2 SQL At " & Now.ToLongTimeString)
        Me.Text = "updating opinion ...." & "at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()

        ' Collects INSERT statements until the next batch is run, so rows are not sent one at a
        ' time.
        Dim v_qry As New Text.StringBuilder("")
        Dim dt As Data.DataTable
        Dim DT3 As Data.DataTable

        If a_isOracleSource Then
        Else
            ' Blank values are fixed in the source before the fetch, so the later date checks
            ' mostly see filled values.
            Dim l_qry As String = "update OPOPINION set OPINIONDATE='1300/01/01' where OPINIONDATE is null or ltrim(rtrim(OPINIONDATE))=''"
            mdlDB.SQLiteNahadExec(l_qry, Nothing, "")

            l_qry = "update OPOPINION set SUBJECT='' where SUBJECT is null or ltrim(rtrim(SUBJECT))=''"
            mdlDB.SQLiteNahadExec(l_qry, Nothing, "")
            l_qry = "update OPOPINION set F_LWLAWID=0 where F_LWLAWID is null "
            mdlDB.SQLiteNahadExec(l_qry, Nothing, "")

        End If

        Me.Text = "Fetching opinion .... " & "at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()

        If a_isOracleSource Then
        Else
            ' One row per topic of each opinion, with the topic caption and hierarchy code.
            dt = getSQLiteNahadDT("select ot.F_OPOPINIONID,t.id,t.caption,t.hierarchy from OPOPINIONTOPIC ot inner join lwtopic t on ot.F_LWTOPICID=t.id order by ot.F_OPOPINIONID", Nothing, "")
            ' The inner joins drop opinions that have no matching law or giver, and only givers 10
            ' and 11 are read. A missing document leaves DOCTEXT null.
            DT3 = getSQLiteNahadDT("select o.id,o.[SUBJECT] , o.OPINIONDATE , o.F_OPOPINIONGIVERID , o.F_LWLAWID , g.CAPTION,d.DOCTEXT ,l.F_CMBASETABLEID_LASTSTATUS,l.caption lwcaption,l.islaw,l.id originid from OPOPINION o inner join lwlaw l on o.f_lwlawid=l.id inner join OPOPINIONGIVER g on g.id=o.F_OPOPINIONGIVERID left join PRDOC d on o.f_PRDOCid=d.id where  o.F_OPOPINIONGIVERID in (10,11) order by  o.OPINIONDATE", Nothing, "")
        End If


        ' Sorting the view by opinion id makes each per-opinion RowFilter below look up against
        ' that key.
        dt.DefaultView.Sort = "F_OPOPINIONID"

        Dim v_topic_cap As String = ""
        Dim v_hierarchyStr As String = ""
        Dim i As Integer = 0

        Me.Text = "Deleting opinion .... " & "at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()

        ' The target table is emptied before any insert, so the run replaces its contents rather
        ' than merging with them.
        SQLExec("truncate table OPOPINION")
        Dim v_subject As String = ""
        Dim V_lawcaption As String = ""

        Me.Text = "Converting opinion .... " & "at " & Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()

        For Each dr In DT3.Rows

            ' Empty or all-zero dates become the placeholder 1200/01/01. Any other value whose
            ' length is not 10 is passed to getValidDate.
            If sd(dr("OPINIONDATE")).ToString.Trim.Equals("") OrElse dr("OPINIONDATE").Trim.Equals("0000/00/00") Then
                dr("OPINIONDATE") = "1200/01/01"
            End If

            If dr("OPINIONDATE").Trim.Length <> 10 Then
                dr("OPINIONDATE") = getValidDate(dr("OPINIONDATE"))
            End If

            dt.DefaultView.RowFilter = " F_OPOPINIONID=" & dr("ID").ToString.Trim
            If dt.DefaultView.Count > 0 Then
                v_topic_cap = ","
                v_hierarchyStr = ","
                For Each drv As Data.DataRowView In dt.DefaultView
                    ' Each hierarchy code is kept once, wrapped in commas. For example, codes 1.2,
                    ' 1.2 and 3 give ",1.2,3,", and only the first caption of a repeated code is
                    ' added. The text comparison ignores case.
                    If InStr(v_hierarchyStr, "," & drv("hierarchy").ToString.Trim & ",", CompareMethod.Text) = 0 Then
                        v_hierarchyStr &= drv("hierarchy").ToString.Trim & ","
                        v_topic_cap &= getContentPersian(drv("caption").ToString.Trim) & ","

                    End If
                Next
            Else
                v_topic_cap = ""
                v_hierarchyStr = ""
            End If

            If IsDBNull(dr("DOCTEXT")) Then dr("DOCTEXT") = ""

            v_subject = getContentPersian(dr("DOCTEXT"))
            ' A missing status is treated as 1. Status 11 adds a bold prefix, and the color always
            ' comes from getLawStatusColor.
            If IsDBNull(dr("F_CMBASETABLEID_LASTSTATUS")) Then dr("F_CMBASETABLEID_LASTSTATUS") = 1
            If dr("F_CMBASETABLEID_LASTSTATUS") = 11 Then
                ' Quotes and apostrophes are removed from the body because it is placed between
                ' single quotes without escaping.
                v_subject = "<p style=" & ControlChars.Quote & "color:" & getLawStatusColor(dr("F_CMBASETABLEID_LASTSTATUS")) & ControlChars.Quote & "><b>تفسير :</b>" & Replace(Replace(v_subject, "'", ""), ControlChars.Quote, "") & "</p>"
            Else
                v_subject = "<p style=" & ControlChars.Quote & "color:" & getLawStatusColor(dr("F_CMBASETABLEID_LASTSTATUS")) & ControlChars.Quote & ">" & Replace(Replace(v_subject, "'", ""), ControlChars.Quote, "") & "</p>"
            End If

            ' The caption falls back to the law caption when the opinion subject is empty.
            If IsDBNull(dr("SUBJECT")) OrElse dr("SUBJECT").ToString.Trim = "" Then
                V_lawcaption = getContentPersian(dr("lwcaption"))
            Else
                V_lawcaption = getContentPersian(dr("SUBJECT"))

            End If


            If IsDBNull(dr("IsLaw")) Then dr("IsLaw") = 0

            ' Giver 10 maps to rule group -3 and giver 11 to -4. IsLaw becomes 0 or 1.
            v_qry.Append("insert into OPOPINION (id,caption,OPINIONDATE,rulegroup,rulegrouptitle,islaw,topiccap,topicid,lawid,body,originid) VALUES (" & dr("id") & ",'" & Replace(V_lawcaption, "'", "''") & "','" & Replace(dr("OPINIONDATE").ToString, "'", "''") & "'," & IIf(dr("F_OPOPINIONGIVERID") = 10, "-3", "-4") & ",'" & Replace(dr("caption").ToString, "'", "''") & "'," & IIf(dr("islaw") = 0, "0", "1") & ",'" & Replace(v_topic_cap, "'", "''") & "','" & Replace(v_hierarchyStr, "'", "''") & "'," & dr("F_LWLAWID").ToString.Trim & ",'" & v_subject & "'," & dr("originid").ToString.Trim & ") ; ")
            ' Because i is still 0 on the first row, the first batch holds a single insert. After
            ' that, a batch runs every 500 rows, at i = 500, 1000 and so on.
            If i Mod 500 = 0 Then
                executeAscSQL(v_qry.ToString).Text = Me.Text
                v_qry.Clear()
                Application.DoEvents()
                Application.DoEvents()
                Application.DoEvents()

            End If
            i += 1
            Me.Text = "nazar to sql count:" & i.ToString.Trim
            Application.DoEvents()

        Next

        ' Runs the remaining statements that did not fill a full batch.
        executeAscSQL(v_qry.ToString).Text = Me.Text
        v_qry.Clear()

        If a_isOracleSource Then
            Me.Text = "Oracle nazar 2 SQL Completed in " & Now.ToLongTimeString
        Else
            Me.Text = "SQLite nazar 2 SQL Completed in " & Now.ToLongTimeString
        End If
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()


    End Sub

End Class
