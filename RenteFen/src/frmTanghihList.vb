''' <summary>
''' Lists laws that have at least one section linked to a plan, and builds text summaries of their
''' plans, plan sections and revision notes for a grid that can be exported to XML. A search runs
''' the queries, groups the section, plan-caption and note rows under each law in memory, then binds
''' the grid. Because the search pumps window messages to show progress in the title bar, the busy
''' flag blocks a second search, an export or an immediate close while it runs. A close requested
''' mid-search is deferred and performed once the search finishes.
''' </summary>
Public Class frmTanghihList
    Private m_busy As Boolean = False
    Private m_closeAsked As Boolean = False

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        ' Application.DoEvents inside search lets this handler be clicked again, so the flag stops
        ' a nested search.
        If m_busy Then Return
        m_busy = True
        WaitCursor(Me)
        search()
        DefCursor(Me)
        m_busy = False
        ' m_busy is cleared first so FormClosing does not cancel this deferred close again.
        If m_closeAsked Then Close()
    End Sub

    Private Sub frmTanghihList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close asked for during a search is done when the search ends.
        If m_busy Then e.Cancel = True : m_closeAsked = True
    End Sub

    Private Sub search()
        ' The method name prefixes each getDT label so every query is identified separately.
        Dim PName As String = Me.Name & ".search"
        ' The title is changed to show progress and is restored in Finally, even on error.
        Dim oldTxt As String = Text
        Try
            Text = oldTxt & " - در حال بارگذاري اطلاعات مصوبات داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            ' The inner joins to lwsection and lwlawplan keep only laws with a planned section;
            ' distinct collapses the duplicates when several sections or plans match.
            Dim QRY As String = " select distinct l.id,l.lawno,l.caption,l.APPROVEDATELast , " & _
                                " l.approverdesc " & _
                                " , st.caption statuscap ,tng.caption tngcap,lwt.caption typecap " & _
                                " from lwlaw l " & _
                                " inner join lwsection ls on ls.f_lwlawid=l.id "
            QRY &= " inner join lwlawplan pl on pl.f_lwlawsecid=ls.id "

            QRY &= " left join lwlawstatus st on st.id=l.f_lwlawstatusid " & _
                   " left join lwlawtanghih tng on tng.id=l.f_lwlawtanghihid " & _
                   " left join lwlawtype lwt on lwt.id=l.f_lwlawtypeid "
            QRY &= " where l.islaw<>0 "
            ' A blank result applies no plan restriction. Otherwise the text is placed directly
            ' after "in", so it must already be a parenthesised list.
            Dim QRYwc As String = NORVEVIAUserCurr.getPlanWC()
            If Not QRYwc.Trim.Equals("") Then
                QRYwc = " AND pl.f_lwplanid in " & QRYwc & " "
                QRY &= QRYwc
            End If
            QRY &= " order by  l.APPROVEDATELast asc "
            Dim dtLaw As DataTable = getDT(QRY, PName & ".loadLawAndSecHavePlan")
            ' These five columns start empty and are filled row by row in the loop below.
            dtLaw.Columns.Add("PlansCap", GetType(String))
            dtLaw.Columns.Add("PlansSection", GetType(String))
            dtLaw.Columns.Add("PlansSectionText", GetType(String))


            dtLaw.Columns.Add("LawEffect", GetType(String))
            dtLaw.Columns.Add("SecEffected", GetType(String))
            Text = oldTxt & " - در حال بارگذاري اطلاعات مواد و تبصره داراي پلن لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            ' Loaded for all laws and grouped in memory per law through RowFilter; the ordering
            ' fixes the order of the joined lines.
            Dim dtSECherarchy As DataTable = getDT("select distinct ls.f_lwlawid,ls.fullpath,ls.sectiontext,p.caption,ls.textorder , ls.stateno from lwlawplan lp " & _
                                                   "inner join lwplan p on p.id=lp.f_lwplanid " & _
                                                   "inner join lwsection ls on ls.id=lp.f_lwlawsecid order by ls.textorder , ls.stateno", PName & ".getFullPathSecHavePlan")
            ' Plan captions are ordered by planlevel, then ordno, so each law's list follows that
            ' order.
            Dim dtLawCaption As DataTable = getDT("select distinct ls.f_lwlawid,p.caption, p.planlevel,p.ordno from lwlawplan lp " & _
                                                  "inner join lwplan p on p.id=lp.f_lwplanid " & _
                                                  "inner join lwsection ls on ls.id=lp.f_lwlawsecid order by p.planlevel,p.ordno", PName & ".getLawPlanCap")
            Text = oldTxt & " - در حال بارگذاري اطلاعات نسخ لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()
            ' Inner joins drop notes that lack a status, a tanghih row or an effecting law, while
            ' left joins keep notes with no section. The sort keeps each effecting law's notes
            ' adjacent, and the grouping below depends on that.
            Dim dtEff As DataTable = getDT("select n.f_lwlawid,n.f_lwsecid,n.f_lwlawid_eff,n.f_lwsecid_eff,ls.fullpath , n.notetext " & _
                                           ",tng.caption tngCap,st.id stId,st.caption stCap " & _
                                           ",le.caption, le.approverdesc,le.APPROVEDATELast" & _
                                           " ,lse.fullpath fullpathEff,ls.textorder,ls.stateno,lse.textorder " & _
                                           "from lwlawnote n " & _
                                           "inner join lwlawtanghih tng on tng.id=n.f_lwlawtanghihid " & _
                                           "inner join lwlawstatus st on st.id=n.f_lwlawstatusid " & _
                                           "inner join lwlaw le on le.id=n.f_lwlawid_eff " & _
                                           "left join lwsection lse on lse.id=n.f_lwsecid_eff " & _
                                           "left join lwsection ls  on ls.id=n.f_lwsecid " & _
                                           " order by n.f_lwlawid,le.APPROVEDATELast,le.caption,ls.textorder,ls.stateno,lse.textorder", PName & ".getEffect")

            Text = oldTxt & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... "
            Application.DoEvents()
            Application.DoEvents()

            Dim sPlanCap As New System.Text.StringBuilder
            Dim sCap As New System.Text.StringBuilder
            Dim progcnt As Integer = 0
            For Each xrw As DataRow In dtLaw.Rows
                progcnt += 1
                ' The caption gains approver and date lines. The table is reloaded on every
                ' search, so the text is never appended twice.
                xrw("Caption") = xrw("Caption") & vbCrLf & _
                                 " مصوب " & xrw("approverdesc") & vbCrLf & _
                                 " در تاريخ " & xrw("APPROVEDATELast")

                ' The filter compares against the id text, so each law sees only its own section
                ' rows.
                dtSECherarchy.DefaultView.RowFilter = "f_lwlawid=" & xrw("id").ToString.Trim
                sPlanCap.Clear()
                sCap.Clear()
                For Each drx As DataRowView In dtSECherarchy.DefaultView
                    ' PlansSection pairs each section path with its plan caption; PlansSectionText
                    ' pairs the same path with the section text.
                    sPlanCap.Append(drx("fullpath").ToString.Trim & drx("caption") & vbCrLf)
                    sCap.Append(drx("fullpath").ToString.Trim & sd(drx("SectionText")).ToString.Trim & vbCrLf)
                Next
                xrw("PlansSection") = sPlanCap.ToString
                xrw("PlansSectionText") = sCap.ToString

                dtLawCaption.DefaultView.RowFilter = "f_lwlawid=" & xrw("id").ToString.Trim
                sPlanCap.Clear()
                For Each drx As DataRowView In dtLawCaption.DefaultView
                    sPlanCap.Append(drx("caption").ToString.Trim & vbCrLf)
                Next
                xrw("PlansCap") = sPlanCap.ToString
                dtEff.DefaultView.RowFilter = "f_lwlawid=" & xrw("id").ToString.Trim
                sPlanCap.Clear()
                ' oldEff holds the header for the previous note's effecting law and drives the
                ' grouping below.
                Dim oldEff As String = ""
                Dim neweff As String = ""
                Dim cureffcap As String = ""
                Dim cureffFullPath As String = ""
                Dim seceffected As New System.Text.StringBuilder("")
                For Each rwEff As DataRowView In dtEff.DefaultView
                    ' Only notes whose status id is 2 add their section path to SecEffected.
                    If rwEff("stId") = 2 Then
                        seceffected.Append(rwEff("fullpath").ToString.Trim & vbCrLf)
                    End If
                    cureffcap = rwEff("caption").ToString.Trim & " مصوب " & _
                                sd(rwEff("approverdesc")).ToString.Trim & _
                                " به تاريخ " & sd(rwEff("APPROVEDATELast")).ToString.Trim
                    neweff = "مصوبه ناسخ:" & cureffcap
                    cureffFullPath = sd(rwEff("fullpath")).ToString.Trim
                    ' Same effecting law as the previous note, so no header is written and status
                    ' captions are added in parentheses. For notes A1, A2, B1 the output is:
                    ' header A, A1, A2 with status, header B, B1.
                    If oldEff.Trim.Equals(neweff.Trim) Then
                        sPlanCap.Append("يادداشت تنقيحي:" & sd(rwEff("notetext")).ToString.Trim & vbCrLf & _
                                    sd(rwEff("fullpathEff")).ToString.Trim & " نسخ کرده " & _
                                    IIf(cureffFullPath.Equals(""), " کل مصوبه ", cureffFullPath) & _
                                    "(" & sd(rwEff("tngCap")).ToString.Trim & "-" & sd(rwEff("stCap")).ToString.Trim & ")" & vbCrLf)
                    Else
                        ' A new effecting law: its header is written once, and that note carries
                        ' no status captions.
                        oldEff = "مصوبه ناسخ:" & cureffcap
                        sPlanCap.Append(oldEff & vbCrLf & "يادداشت تنقيحي:" & sd(rwEff("notetext")).ToString.Trim & vbCrLf & _
                                    sd(rwEff("fullpathEff")).ToString.Trim & " نسخ کرده " & _
                                    IIf(cureffFullPath.Equals(""), " کل مصوبه ", cureffFullPath) & vbCrLf)
                    End If

                Next
                xrw("LawEffect") = sPlanCap.ToString
                ' Trim removes the trailing line break.
                xrw("SecEffected") = seceffected.ToString.Trim
                xrw.EndEdit()
                ' The running count in the title shows progress, and DoEvents repaints it for each
                ' law.
                Text = oldTxt & " - در حال پردازش اطلاعات لطفا منتظر بمانيد .... " & progcnt.ToString.Trim
                Application.DoEvents()
            Next
            ' Cells stay editable, but the grid cannot add or delete rows.
            dtLaw.DefaultView.AllowNew = False
            dtLaw.DefaultView.AllowEdit = True
            dtLaw.DefaultView.AllowDelete = False
            ' Turning off generation before binding limits the grid to the designer columns, so
            ' extra query fields such as typecap stay hidden unless a column maps them.
            dgv1.AutoGenerateColumns = False

            colCaption.DisplayIndex = 0
            colPlansCap.DisplayIndex = 1
            colPlansSection.DisplayIndex = 2
            coltypecap.DisplayIndex = 3
            colstatuscap.DisplayIndex = 4
            coltngcap.DisplayIndex = 5
            colLawEffect.DisplayIndex = 6
            colAPPROVEDATELast.DisplayIndex = 7
            colapproverdesc.DisplayIndex = 8
            colId.DisplayIndex = 9
            colLawNo.DisplayIndex = 10

            dgv1.DataSource = dtLaw

            dgv1.AutoGenerateColumns = False
            colCaption.DisplayIndex = 0
            colPlansCap.DisplayIndex = 1
            colPlansSection.DisplayIndex = 2
            coltypecap.DisplayIndex = 3
            colstatuscap.DisplayIndex = 4
            coltngcap.DisplayIndex = 5
            colLawEffect.DisplayIndex = 6
            colAPPROVEDATELast.DisplayIndex = 7
            colapproverdesc.DisplayIndex = 8
            colId.DisplayIndex = 9
            colLawNo.DisplayIndex = 10
        Catch ex As Exception
            ' On failure the grid keeps whatever it was bound to before, because binding happens
            ' only after all processing succeeds.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "")
        Finally
            Text = oldTxt
        End Try
    End Sub

    Private Sub btnExport2XML_Click(sender As System.Object, e As System.EventArgs) Handles btnExport2XML.Click
        If m_busy Then Return
        ' Nothing is exported until a search has bound data.
        If dgv1.DataSource Is Nothing Then Return
        ' A copy is exported so that removing id and lawno leaves the bound grid unchanged.
        Dim newDt As DataTable = dgv1.DataSource.copy()
        newDt.Columns.Remove("id")
        newDt.Columns.Remove("lawno")
        Dim filename As String = ""
        Try
            Dim filedlg As New SaveFileDialog
            filedlg.CheckPathExists = True
            filedlg.Filter = "XML files (*.xml)|*.xml"
            Dim ans As DialogResult = filedlg.ShowDialog
            If ans = Windows.Forms.DialogResult.Yes OrElse _
                ans = Windows.Forms.DialogResult.OK Then
                filename = filedlg.FileName
                ' The DataSet name becomes the XML root element, and each law becomes a row
                ' element under it.
                Dim ds As New DataSet("mm")
                ds.Tables.Add(newDt)
                ds.WriteXml(filename)
                MsgBox("فايل با موفقت ايجاد شد" & vbCrLf & _
                       "فايل ايجاد شده قابل نمايش در نرم افزار اکسل ميباشد", MsgBoxStyle.Information, filename & " created ")
            End If
        Catch ex As Exception
            ' filename stays empty when the failure happens before the dialog returns a path.
            MsgBox(ex.Message, MsgBoxStyle.Critical, filename & " created faild")
        End Try


    End Sub

    Private Sub dgv1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Private Sub frmTanghihList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Control and menu settings are applied by form name. If that fails, the user is
            ' warned and the form still opens.
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                    "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & _
                    ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
End Class
