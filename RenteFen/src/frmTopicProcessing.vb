' Counts how often each space-separated word appears in the captions of lwlaw rows flagged as
' laws, and shows those counts in dgv1. It also builds a filtered join across sections, topics,
' laws, phases, approvers and organizations from the search options, and shows that result in
' dgv1. Whatever table dgv1 currently holds can be exported to an XML file. On load, the form
' hands itself to g_UserCurr for access setup.
Imports System.Data.SQLite

Public Class frmTopicProcessing
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        TopicProcessing()
    End Sub
    ''' <summary>
    ''' Makes a single pass over the law rows and keeps one running tally row per distinct word, so
    ''' memory grows with vocabulary size rather than with the number of captions.
    ''' </summary>
    Public Sub TopicProcessing()
        Dim vTOTAL As Integer
        Dim vSQL As String = "select id,caption from lwlaw  where islaw<>0"
        Dim conn As SQLiteConnection = Nothing
        Dim vdt As DataTable = mdlDB.getSQLiteNahadDT(vSQL, conn, "")
        vTOTAL = vdt.Rows.Count

        Dim dtWOrd As DataTable
        ' Borrows the caption column plus a literal cnt column as the shape of the tally table;
        ' any rows this query does return are treated as words already seen.
        Dim vsqlWord As String = "select caption ,0 cnt from lwlaw where id=-1"
        conn = Nothing
        dtWOrd = mdlDB.getSQLiteNahadDT(vsqlWord, conn, "")
        Dim vWordCnt As Integer = 0
        ' Sorting the view on caption is what lets Find look up a word, and rows added later are
        ' placed into the sorted view, so they are found too; with the DataTable default, the
        ' lookup ignores case.
        dtWOrd.DefaultView.Sort = "caption"
        Dim liProcess As Integer = 0
        For Each dr As DataRow In vdt.Rows
            If Not IsDBNull(dr("caption")) AndAlso Not dr.IsNull("caption") AndAlso Not dr("caption").ToString.Trim.Equals("") Then
                ' Splitting on single spaces yields empty entries for runs of spaces, which the
                ' check below skips; for example, captions "a b" and "b c" give a=1, b=2, c=1 and
                ' vWordCnt=3.
                Dim vAry() As String = Split(dr("caption"), " ")
                For i As Integer = LBound(vAry) To UBound(vAry)
                    If Not vAry(i).Trim.Equals("") Then
                        Dim vIndex As Integer = dtWOrd.DefaultView.Find(vAry(i))
                        If vIndex = -1 Then
                            Dim newDR As DataRow = dtWOrd.NewRow
                            newDR("caption") = vAry(i)
                            newDR("cnt") = 1
                            dtWOrd.Rows.Add(newDR)
                            vWordCnt = vWordCnt + 1
                        Else
                            ' Find returns a position in the sorted view, not in dtWOrd.Rows, so
                            ' the increment must go through DefaultView.Item.
                            dtWOrd.DefaultView.Item(vIndex)("cnt") = dtWOrd.DefaultView.Item(vIndex)("cnt") + 1
                        End If
                    End If
                Next
            End If
            liProcess = liProcess + 1
            Application.DoEvents()

            Application.DoEvents()
            ' The title bar reports progress once per law row, including rows whose caption was
            ' empty.
            Me.Text = " Words Count:" + vWordCnt.ToString.Trim + " Record Processed : " + liProcess.ToString.Trim + " from " + vTOTAL.ToString.Trim
            Application.DoEvents()
            Application.DoEvents()
        Next
        dgv1.DataSource = dtWOrd
        Application.DoEvents()

        Application.DoEvents()


    End Sub
    ''' <summary>
    ''' Builds the WHERE text directly from the search box and checkboxes, then binds a read-only
    ''' view of the result to dgv1.
    ''' </summary>
    Private Sub search()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Application.DoEvents()
        Dim dt As DataTable
        Dim vWhereCls As String = ""
        Dim vAndCls As String = ""

        ' With an empty search box the query has no WHERE clause, so the law-type checkboxes have
        ' no effect.
        If txtSearch.Text.Trim.Equals("") Then
            Dim vSQL As String = "select  org.caption apcaption,l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus, t.caption topiccap  from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID  inner join lwsection ls on lst.F_SECTIONID=ls.id inner join lwlaw l on l.id=ls.F_lwlawid inner join LWPHASE p on l.id=p.F_LWLAWID inner join lwapprover ap on p.id=ap.F_LWPHASEID  INNER JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID   ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC"
            Dim conn As SQLiteConnection = Nothing
            dt = mdlDB.getSQLiteNahadDT(vSQL, conn, "")
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dt.Rows.Count.ToString.Trim
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            Application.DoEvents()
        Else
            ' The normalized text is written back into the search box before being split, so the
            ' user sees exactly the text that was searched.
            txtSearch.Text = mdlDB.getContentPersian(txtSearch.Text)
            Dim vSearchKeys() As String
            ' With whole-phrase mode on, the entire text is a single key; otherwise Split with no
            ' delimiter breaks it on spaces.
            If chkIsWordComplete.Checked Then
                ReDim vSearchKeys(0)
                vSearchKeys(0) = txtSearch.Text
            Else
                vSearchKeys = Split(txtSearch.Text)
            End If
            For i As Integer = LBound(vSearchKeys) To UBound(vSearchKeys)
                If vSearchKeys(i).Trim.Equals("") Then Continue For

                vAndCls = ""
                ' Single quotes are doubled because the key is embedded inside a quoted LIKE
                ' literal.
                Dim vKey As String = Replace(vSearchKeys(i), "'", "''")

                ' For each key, the checked fields are combined with OR into one group; with
                ' caption and section checked and keys "x y" in AND mode, the result is (
                ' l.caption like '%x%' OR ls.SectionText like '%x%' ) AND ( the same for y ).
                If chkIsCaption.Checked Then
                    vAndCls = " l.caption like '%" + vKey + "%' "
                End If
                If chkIsSection.Checked Then
                    If vAndCls.Trim.Equals("") Then
                        vAndCls = " ls.SectionText like '%" + vKey + "%' "
                    Else
                        vAndCls = vAndCls + " OR ls.SectionText like '%" + vKey + "%' "
                    End If
                End If
                If chkIsTopic.Checked Then
                    If vAndCls.Trim.Equals("") Then
                        vAndCls = " t.caption like '%" + vKey + "%' "
                    Else
                        vAndCls = vAndCls + " OR t.caption like '%" + vKey + "%' "
                    End If
                End If

                ' If no field checkbox is ticked, every key adds nothing and only the type filter
                ' or 1=1 remains.
                If vAndCls.Trim.Equals("") Then Continue For
                If vWhereCls.Trim.Equals("") Then
                    vWhereCls = "( " + vAndCls + " ) "
                Else
                    If chkIsAND.Checked Then
                        vWhereCls = vWhereCls + " AND ( " + vAndCls + " ) "
                    Else
                        vWhereCls = vWhereCls + " OR ( " + vAndCls + " ) "
                    End If

                End If
            Next
            vAndCls = ""
            ' The law, regulation and opinion flags are combined with OR among themselves, then
            ' joined to the key groups with AND.
            If chkIsLaw.Checked Then
                vAndCls = " l.ISLAW<>0 "
            End If
            If chkIsReg.Checked Then
                If vAndCls.Trim.Equals("") Then
                    vAndCls = " l.ISREGULATION<>0 "
                Else
                    vAndCls = vAndCls + " OR l.ISREGULATION<>0 "
                End If
            End If
            If chkIsOpinion.Checked Then
                If vAndCls.Trim.Equals("") Then
                    vAndCls = " l.ISOPINION<>0 "
                Else
                    vAndCls = vAndCls + " OR l.ISOPINION<>0 "
                End If
            End If
            If Not vAndCls.Trim.Equals("") Then
                If vWhereCls.Trim.Equals("") Then
                    vWhereCls = vAndCls
                Else
                    vWhereCls = vWhereCls + " AND  (" + vAndCls + " ) "
                End If
            End If
            ' 1=1 keeps the WHERE keyword valid when no condition was produced.
            If vWhereCls.Trim.Equals("") Then vWhereCls = " 1=1 "

            Dim vSQL As String = " select org.caption apcaption, l.RULENO,l.LAWNO,ap.APPROVEDATE,l.caption ,ls.SectionText,ls.TextOrder,ls.StateNo,ls.F_CMBaseTableID_SectionStatus , t.caption topiccap  from LWSECTIONTOPIC lst inner join LWTopic t on t.id=lst.F_TopicID  inner join lwsection ls on lst.F_SECTIONID=ls.id inner join lwlaw l on l.id=ls.F_lwlawid  inner join LWPHASE p on l.id=p.F_LWLAWID inner join lwapprover ap on p.id=ap.F_LWPHASEID  INNER JOIN cmorganization org on org.id=ap.F_CMORGANIZATIONID  where " + vWhereCls + "  ORDER BY ls.F_LWLawID ASC , ls.TextOrder ASC,  ls.StateNo DESC "
            Dim conn As SQLiteConnection = Nothing
            dt = mdlDB.getSQLiteNahadDT(vSQL, conn, "")
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            Me.Text = "مشاهده محتوي قوانين و مقررات تعداد يافت شده : " + dt.Rows.Count.ToString.Trim
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            Application.DoEvents()
        End If

    End Sub

    Private Sub btnExport2XML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport2XML.Click
        ' The export writes whichever table is bound at the moment, either word counts or search
        ' results.
        Dim dt2Export As DataTable = CType(dgv1.DataSource, DataTable)
        If dt2Export Is Nothing Then Exit Sub
        ' Setting TableName gives WriteXml a name to use for each row element, regardless of which
        ' query produced the table.
        dt2Export.TableName = "mmdotic"
        Try
            dt2Export.WriteXml("e:\mmdotic.xml")
            MsgBox("export 2 xml e:\mmdotic.xml completed")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub

 
    Private v_currentRowIndex As Integer = -1
 

    Private Sub frmTopicProcessing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Both access-setup calls take the form and its name; any exception from either one is
            ' reported here and the form still opens.
            Call g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            Call g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbNewLine & _
            "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
End Class
