''' <summary>
''' Runs a fixed set of data-quality queries over the law tables, shows the chosen result in a
''' read-only grid, and lets the maintainer inspect, copy or delete the listed laws. Each check
''' button sends its own control to loadApproved, which uses the sender's identity to pick the SQL
''' and binds the result to dgv1. The context-menu handlers and the grid double-click handlers read
''' the "id" column of the current or selected dgv1 row and pass it to other forms or shared
''' helpers. Results from the duplicate check carry an rpids column, which the double-click and
''' bulk-delete handlers use to list or remove the repeated laws. Every status message is written by
''' appending text to vp_frmCap, so the caption never builds up across calls.
''' </summary>
Public Class NORVEVIAAdminErrorDetection
    ''' <summary>
    ''' Base window caption. Progress and count text are always appended to this value, never to the
    ''' current Text, so repeated loads replace the status instead of stacking it.
    ''' </summary>
    Public vp_frmCap As String = Me.Text
    Private Sub BtnNoFirstContent_Click(sender As Object, e As EventArgs) Handles btnNoFirstContent.Click
        loadApproved(sender)
    End Sub
    ''' <summary>
    ''' Picks one SQL statement by comparing the sender against each check button by reference, runs
    ''' it through getDT and binds the result to dgv1. The caption shows a loading message while the
    ''' query runs and the row count afterwards.
    ''' </summary>
    Public Sub loadApproved(ByVal a_sender As Object)
        ' Caller tag of the form "FormName.ButtonName." that is passed to getDT to label the
        ' query. The sender must expose a Name member, because it is read late-bound.
        Dim v_callerName As String = Me.Name & "." & a_sender.name.Trim & "."
        ' Kept as a string and set to "0" first, so the caption after End Try reads 0 if the query
        ' fails or if no query applies.
        Dim v_countRows As String = "0"
        WaitCursor(Me)
        Try
            Me.Text = vp_frmCap & "  در حال بارگذاري ، لطفا منتظر بمانيد...... "
            Dim v_mysql As String = ""
            If a_sender Is btnNoFirstContent Then
                ' Lists laws (islaw<>0) that have no rows in lwsectionf. The next query does the
                ' same check against lwsection. Both list the newest approvals first.
                v_mysql = "select id,caption  , APPROVEDATELast , approverdesc , lawno,ruleno, sno from lwlaw where islaw<>0 and id not in (select f_lwlawid from lwsectionf) order by APPROVEDATELast desc "
            ElseIf a_sender Is btnNoLatesContent Then
                v_mysql = "select id,caption  , APPROVEDATELast , approverdesc , lawno,ruleno, sno from lwlaw where islaw<>0 and id not in (select f_lwlawid from lwsection)  order by APPROVEDATELast desc "
            ElseIf a_sender Is btnBustyContent Then
            ElseIf a_sender Is btnControlViaDastour Then
            ElseIf a_sender Is btnControlViaDivanEdalat Then
            ElseIf a_sender Is btnControlViaDotic Then
            ElseIf a_sender Is btnControlViaRCMajles Then
            ElseIf a_sender Is btnControlViaRRK Then
            ElseIf a_sender Is btnControlViaShooraNegahban Then
            ElseIf a_sender Is btnDuplicatedApproved Then
                ' The OR join matches a law either as the record's own f_lwlawid or as one whole
                ' item in the comma-wrapped rpids list. For example, id 12 matches ",5,12," but
                ' not ",112,", because the LIKE pattern puts a comma on each side of the trimmed
                ' id. A law can therefore appear more than once.
                v_mysql = "select r.rpids, l.id,r.f_lwlawid,isnull(l.lawno,l.ruleno) n , l.CAPTION,l.approverdesc ap,l.APPROVEDATELast d ,ISLAW lw ,l.ISREGULATION reg from lwlaw l inner join lwlawreapetedinfo r on l.id=r.f_lwlawid or r.rpids like '%,'+ltrim(rtrim(l.id))+',%' order by l.CAPTION,l.APPROVEDATELast"
            ElseIf a_sender Is btnInvalidCharInContent Then
            ElseIf a_sender Is btnNoDetailedContent Then
            ElseIf a_sender Is btncontradictionEffecter Then
                ' Lists notes with a positive f_lwlawtanghihid whose effecting section (lse)
                ' belongs to a law other than the note's f_lwlawid_eff. The ordering shows the
                ' newest notes first.
                v_mysql = " select  n.username,n.regtime,l.lawno,l.APPROVEDATELast,l.CAPTION,ls.FULLPATH, ls.SECTIONTEXT ,le.lawno noteLawNO,lee.lawno SecLawNO,le.APPROVEDATELast,lee.APPROVEDATELast,le.CAPTION NoteLawCap,lee.CAPTION SecLawCap,lse.FULLPATH, lse.SECTIONTEXT ,n.*  from lwlawnote  n   inner join lwsectionf ls on ls.id=n.f_lwsecid  inner join lwsectionf lse on lse.id=n.f_lwsecid_eff inner join lwlaw l on  l.id=n.f_lwlawid inner join lwlaw lee on  lee.id=lse.F_LWLAWID inner join lwlaw le on  le.id=n.f_lwlawid_eff and lse.F_LWLAWID<>n.f_lwlawid_eff  where isnull(n.f_lwlawtanghihid,0)>0 order by n.id desc "
            ElseIf a_sender Is btncontradictionEffected Then
                ' Mirror of the previous check. It keeps notes whose own section ls belongs to a
                ' law other than the note's f_lwlawid.
                v_mysql = " select n.username,n.regtime,l.lawno,l.APPROVEDATELast,l.CAPTION,ls.FULLPATH, ls.SECTIONTEXT ,le.lawno noteLawNO,lee.lawno SecLawNO,le.APPROVEDATELast,lee.APPROVEDATELast,le.CAPTION NoteLawCap,lee.CAPTION SecLawCap,lse.FULLPATH, lse.SECTIONTEXT ,n.*  from lwlawnote  n   inner join lwsectionf ls on ls.id=n.f_lwsecid  and ls.F_LWLAWID<>n.f_lwlawid  inner join lwsectionf lse on lse.id=n.f_lwsecid_eff inner join lwlaw l on  l.id=n.f_lwlawid inner join lwlaw lee on  lee.id=lse.F_LWLAWID inner join lwlaw le on  le.id=n.f_lwlawid_eff   where isnull(n.f_lwlawtanghihid,0)>0 order by n.id desc "
            ElseIf a_sender Is btncontradictionFullPath Then
                ' Finds changed sections with a numeric SECTIONTYPENOTEXT whose trimmed FULLPATH
                ' does not end with the trimmed SECTIONTYPENO. For example, if SECTIONTYPENO is
                ' "3", a FULLPATH ending in "...4" is listed.
                v_mysql = " SELECT l.id ,l.lawno,l.ruleno,l.sno , l.caption , l.APPROVEDATELast,l.approverdesc,  ls.id,SECTIONTEXT,SECTIONTYPENO,SECTIONTYPENOTEXT,TEXTORDER  , FULLPATH FROM lwsectionf ls inner join lwlaw l on ls.f_lwlawid=l.id  where SECTIONTYPENOTEXT is not null and SECTIONTYPENO is not null and ls.id in (select distinct F_LWSECTIONID_EFFECTED from lwsectionchange)  and isnumeric(SECTIONTYPENOTEXT)=1 and RIGHT(ltrim(rtrim(FULLPATH)),len(ltrim(rtrim(SECTIONTYPENO)))) != ltrim(rtrim(SECTIONTYPENO))  ORDER BY f_lwlawid, TEXTORDER "
            End If
            ' A sender with no query assigned leaves the string empty, so loading is skipped and
            ' the grid keeps its previous contents.
            If v_mysql.Equals("") Then Exit Try
            Dim v_dt As DataTable = getDT(v_mysql, v_callerName & "GetLaw")
            v_countRows = v_dt.Rows.Count.ToString.Trim
            Me.Text = vp_frmCap & "  تعداد : " & v_countRows
            ' Lets the form repaint the new caption before the grid is rebound.
            Application.DoEvents()
            ' The bound view is made read-only so grid edits cannot change the DataTable that the
            ' other handlers read ids from.
            v_dt.DefaultView.AllowDelete = False
            v_dt.DefaultView.AllowEdit = False
            v_dt.DefaultView.AllowNew = False
            dgv1.DataSource = v_dt
        Catch ex As Exception
            showErrorMSG(ex, "خطا در بارگذاري اطلاعات")
        End Try
        ' Runs on success, on error and after the early Exit Try, so the loading message is always
        ' replaced and the wait cursor is reset.
        Me.Text = vp_frmCap & "  تعداد : " & v_countRows
        DefCursor(Me)
    End Sub

    Private Sub NORVEVIAAdminErrorDetection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Re-reads the caption once the form has loaded, so vp_frmCap holds the caption that is
        ' actually on screen.
        vp_frmCap = Me.Text
    End Sub

    Private Sub BtnNoLatesContent_Click(sender As Object, e As EventArgs) Handles btnNoLatesContent.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnDuplicatedApproved_Click(sender As Object, e As EventArgs) Handles btnDuplicatedApproved.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnBustyContent_Click(sender As Object, e As EventArgs) Handles btnBustyContent.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnInvalidCharInContent_Click(sender As Object, e As EventArgs) Handles btnInvalidCharInContent.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnNoDetailedContent_Click(sender As Object, e As EventArgs) Handles btnNoDetailedContent.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnControlViaRRK_Click(sender As Object, e As EventArgs) Handles btnControlViaRRK.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnControlViaDastour_Click(sender As Object, e As EventArgs) Handles btnControlViaDastour.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnControlViaDotic_Click(sender As Object, e As EventArgs) Handles btnControlViaDotic.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnControlViaRCMajles_Click(sender As Object, e As EventArgs) Handles btnControlViaRCMajles.Click
        loadApproved(sender)
    End Sub

    Private Sub BtnControlViaShooraNegahban_Click(sender As Object, e As EventArgs) Handles btnControlViaShooraNegahban.Click
        loadApproved(sender)
    End Sub

    ''' <summary>
    ''' A single handler serves four buttons. loadApproved tells them apart by sender, so the
    ''' handler name has no effect.
    ''' </summary>
    Private Sub BtnControlViaDivanEdalat_Click(sender As Object, e As EventArgs) Handles btnControlViaDivanEdalat.Click, btncontradictionEffected.Click, btncontradictionEffecter.Click, btncontradictionFullPath.Click
        loadApproved(sender)
    End Sub

    Private Sub cmnu1_fav_Click(sender As Object, e As EventArgs) Handles cmnu1_fav.Click
        add2Fav()
    End Sub
    ''' <summary>
    ''' Collects the ids of the selected dgv1 rows into a comma-wrapped list and hands it to a new
    ''' frmFav through txtCaption.Tag. If no rows are selected, the current cell's row is used
    ''' instead. For example, selected rows with ids 5 and 9 give ",5,9,".
    ''' </summary>
    Private Sub add2Fav()
        If dgv1.SelectedCells Is Nothing Then Exit Sub
        Dim v_dtCur As DataTable
        v_dtCur = dgv1.DataSource
        Dim v_IDs As String = ","
        ' Section-id list sent to frmFav through txtDesc1.Tag. Nothing in this method adds to it,
        ' so the emptiness checks depend only on v_IDs.
        Dim v_lwSecIDs As String = ","

        If v_dtCur IsNot Nothing Then
            ' Row indexes are used to index the table's DefaultView, which assumes the grid and
            ' the view are in the same order.
            For Each v_row As DataGridViewRow In dgv1.SelectedRows
                v_IDs &= v_dtCur.DefaultView(v_row.Index)("id").ToString.Trim & ","
            Next
        End If
        If v_IDs.Trim.Equals(",") AndAlso v_lwSecIDs.Trim.Equals(",") AndAlso dgv1.CurrentCell IsNot Nothing AndAlso dgv1.CurrentCell.RowIndex > -1 Then
            Dim v_RowIdx As Integer = dgv1.CurrentCell.RowIndex
            v_IDs &= v_dtCur.DefaultView(v_RowIdx)("id").ToString.Trim & ","
        End If
        ' A value of only "," means nothing was gathered from either the selection or the current
        ' cell, so the user is warned and no form opens.
        If v_IDs.Trim.Equals(",") AndAlso v_lwSecIDs.Trim.Equals(",") Then
            MsgBox("هيچ آيتمي براي اضافه به سبد انتخاب نشده است!", vbCritical, "عدم انتخاب صحيح!")
            Exit Sub
        End If
        Dim v_frmFav As New frmFav
        v_frmFav.MdiParent = Me.MdiParent
        ' Both id strings on frmFav are reset. The ids travel only through the two Tag values set
        ' next.
        v_frmFav.v_lwlawids = ""
        v_frmFav.v_lwlawsectionids = ""
        v_frmFav.txtCaption.Tag = v_IDs
        v_frmFav.txtDesc1.Tag = v_lwSecIDs
        v_frmFav.Show()
    End Sub
    Private Sub cmnu1_LawCodofication_Click(sender As Object, e As EventArgs) Handles cmnu1_LawCodofication.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
        ' Opens the approvals-management form at the current row's law. The form is shown and its
        ' data loaded before gotoLawWithID runs, so the target row exists. The plan combo is
        ' cleared last so no plan is selected when the user sees the form.
        Dim v_form As New frmNORVEVIAApprovedManagement
        Dim v_idLawCode As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
        v_form.v_callerName = "AdminActivity." & Me.Name & ".lwCodific.lwLawID." & v_idLawCode
        v_form.MdiParent = g_mdiForm
        v_form.Show()
        v_form.loadData()
        v_form.gotoLawWithID(v_idLawCode, True)
        v_form.cmbPlan.SelectedIndex = -1
    End Sub

    Private Sub cmnu1_ApprovedRelatedCondid_Click(sender As Object, e As EventArgs) Handles cmnu1_ApprovedRelatedCondid.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
        Dim v_form As New frmNORVEVIAApprovedRelatedCandidate
        v_form.v_callerName = "AdminActivity." & Me.Name & ".lwRelated."
        Dim v_countRows As String = "0"
        Dim v_idLawCond As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
        ' Data is loaded before Show, so the candidate form opens already filled. The caller tag
        ' includes the law id for tracing.
        v_form.loadData(v_idLawCond, v_countRows, "AdminActivity." & Me.Name & ".lwLawID." & v_idLawCond)
        v_form.MdiParent = g_mdiForm
        v_form.Show()
    End Sub

    Private Sub Cmnu1_LawAllNaskh_Click(sender As Object, e As EventArgs) Handles cmnu1_LawAllNaskh.Click
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
        Dim v_countRows As String = "0"
        Dim v_idLawCond As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
        ' Passes the current row's id and caption to the shared repeal-listing helper. The zero
        ' and empty arguments are passed unchanged.
        NORVEVIATanghihCommon.showNaskh(v_idLawCond, 0, v_dtCur.DefaultView(v_idxRow)("caption").ToString.Trim, "", v_countRows, "AdminActivity." & Me.Name & ".LawAllNaskh.lwLawID." & v_idLawCond)
    End Sub

    Private Sub Cmnu1_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles cmnu1_ApprovedRelationList.Click, cmnu1_ApprovedRelationListEffective.Click
        WaitCursor(Me)
        Try
            ' One handler serves two menu items. The flag is True only for
            ' cmnu1_ApprovedRelationList, which selects the effecter list.
            showApprovedEffected_EffectiveList(sender Is cmnu1_ApprovedRelationList)
        Catch ex As Exception
            showErrorMSG(ex, "خطا در بارگذاري فرم مصوبات مقدم/موخر")
        End Try
        DefCursor(Me)
    End Sub
    Sub showApprovedEffected_EffectiveList(a_isEffecterList As Boolean)
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
        Dim v_countRows As String = "0"
        Dim v_idLawCond As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
        NORVEVIATanghihCommon.showEffecter_EffectedList(a_isEffecterList, v_idLawCond, v_dtCur.DefaultView(v_idxRow)("caption"),
                                  v_countRows, "AdminActivity." & Me.Name & ".showApprovedEffected_EffectiveList.lwlawID." & v_idLawCond)
    End Sub

    Private Sub Cmnu1_copyFirstMatnFromLastMatn_Click(sender As Object, e As EventArgs) Handles cmnu1_copyFirstMatnFromLastMatn.Click
        copyFirstContentFromLastContent()
    End Sub
    ''' <summary>
    ''' Copies all lwsection rows of the current law into lwsectionf with "select *", which needs
    ''' the two tables to have matching column layouts. If the law already has lwsectionf rows, the
    ''' user must confirm before those rows are deleted and replaced.
    ''' </summary>
    Private Sub copyFirstContentFromLastContent()
        If dgv1.CurrentCell Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
        WaitCursor(Me)
        Try
            Dim v_idLawCond As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
            ' The id goes straight into an IN list, so the count covers every lwsectionf row of
            ' that law.
            Dim v_dtE As DataTable = getDT("select count(*) from lwsectionf where  f_lwlawid in (" & v_idLawCond & ") ", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.getExistSecFirst.lwlawID." & v_idLawCond)
            Dim v_countSecs As String = "0"
            ' The count comes back as an Object and is compared late-bound. Zero means the law has
            ' no first text yet.
            If v_dtE.Rows(0)(0) = 0 Then
                v_dtE = getDT("select count(*) from lwsection where  f_lwlawid in (" & v_idLawCond & ") ", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.getExistSecLast.lwlawID." & v_idLawCond)
                v_countSecs = v_dtE.Rows(0)(0).ToString.Trim
                If v_dtE.Rows(0)(0) = 0 Then
                    showMSG("کپي اطلاعات بخاطر عدم وجود متن نهايي ، ممکن نيست", "متن نهايي خاليست !!!")
                    ' Jumps past the Catch block to endOfSub, so the cursor is still restored.
                    GoTo endOfSub
                End If
                ' This law has no lwsectionf rows, so any lwsectionf row whose id matches one of
                ' its lwsection ids belongs to another law. Those rows would clash with the ids
                ' copied by "select *".
                Dim v_dtS As DataTable = getDT("select count(*) from lwsectionf where id in (select id from lwsection where f_lwlawid in (" & v_idLawCond & "))", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.getExistSecFirstOtherLawsSameIDOfSecs.lwlawID." & v_idLawCond)
                If v_dtS.Rows(0)(0) > 0 Then
                    ' Moves the clashing lwsectionf ids up by 10000000 before the insert, so the
                    ' copied rows can keep their lwsection ids. If this ran after the insert, the
                    ' clash would already have happened.
                    SQLExecCMD("update lwsectionf set ID=ID+10000000 where id in (select id from lwsection where f_lwlawid in (" & v_idLawCond & "))", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.UpdateSecIDsExistSecFirstOtherLawsSameIDOfSecs.lwlawID." & v_idLawCond)
                End If
                SQLExecCMD("insert into lwsectionf select * from lwsection where f_lwlawid in (" & v_idLawCond & ") ", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.InsertToLwSectionfVialwSection.lwlawID." & v_idLawCond)
                showMSG("کپي  " & v_countSecs & "   حکم از روي احکام متن نهايي با موفقيت انجام شد", "کپي متن اوليه از روي متن نهايي")
            Else
                If MsgBox("کپي اطلاعات قبلا انجام شده است" & vbNewLine &
              "چون مصوبه مذکور داري متن اوليه ميباشد" & vbNewLine &
              "آيا ميخواهيد متن فعلي پاک شود و مجدد متن نهايي روي متن اوليه کپي گردد؟", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "کپي متن اوليه از روي متن نهايي") = MsgBoxResult.Yes Then
                    ' Delete comes before insert so the law's first text is replaced rather than
                    ' doubled.
                    SQLExecCMD("delete lwsectionf  where f_lwlawid in (" & v_idLawCond & ") ", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.deleteExistFirstSectionText.lwlawID." & v_idLawCond)
                    SQLExecCMD("insert into lwsectionf select * from lwsection where f_lwlawid in (" & v_idLawCond & ") ", "AdminActivity." & Me.Name & ".copyFirstContentFromLastContent.overwriteInsertToLwSectionfVialwSection.lwlawID." & v_idLawCond)
                    showMSG("کپي  " & v_countSecs & "   حکم از روي احکام متن نهايي با موفقيت انجام شد", "کپي متن اوليه از روي متن نهايي")
                End If
            End If
        Catch ex As Exception
            showErrorMSG(ex, "خطا در کپي متن اوليه از روي متن نهايي")
        End Try
endOfSub:
        DefCursor(Me)
    End Sub

    ''' <summary>
    ''' Renders the current dgv1 law as HTML in wb1. If the grid holds duplicate-check results (it
    ''' has an rpids column), dgv2 is shown with every law listed in that row's rpids and wb1 is
    ''' undocked to make room. Otherwise dgv2 is hidden and wb1 fills the panel.
    ''' </summary>
    Private Sub dgv1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv1.CellMouseDoubleClick
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_dtCur Is Nothing OrElse dgv1.CurrentCell Is Nothing OrElse dgv1.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
        Dim v_idEff As Decimal = CDec(v_dtCur.DefaultView(v_idxRow)("id"))
        Dim v_IsLawView As Boolean = False
        Dim v_IsHTmlwithHeader As Boolean = False
        Dim v_IsHTmlwithStyle As Boolean = False
        Dim v_showCaptionWhole As Boolean = False
        Dim v_showCombobox As Boolean = True
        Dim v_showDeleteContent As Boolean = False
        DisplayHtml(NORVEVIATanghihCommon.getBodyContentHTML(v_idEff, v_IsLawView, v_IsHTmlwithHeader, v_IsHTmlwithStyle, v_showCaptionWhole, v_showCombobox, v_showDeleteContent, wb1, Me.Name & ".DuplicateLaw."), wb1, True)
        If v_dtCur.Columns().Contains("rpids") Then
            dgv2.Visible = True
            wb1.Dock = DockStyle.None
            ' The leading and trailing "0" wrap the comma-delimited rpids text so the commas at
            ' its ends sit between numbers in the IN list. The caption column is aliased "c",
            ' which cmnu1_delLaw relies on.
            Dim v_dt As DataTable = getDT("select id,caption c ,approverdesc ap,APPROVEDATELast d , isnull(lawno,ruleno) n , isLaw  from lwlaw where id in (0" & MReplace(v_dtCur.DefaultView(v_idxRow)("rpids").ToString.Trim, ",,", ",") & "0) ", "")
            v_dt.DefaultView.AllowNew = False
            v_dt.DefaultView.AllowDelete = False
            dgv2.DataSource = v_dt
        Else
            dgv2.Visible = False
            wb1.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Renders the law double-clicked in the duplicates grid into wb2, next to wb1, so the two
    ''' texts can be compared.
    ''' </summary>
    Private Sub dgv2_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv2.CellMouseDoubleClick
        Dim v_dtCur As DataTable = dgv2.DataSource
        If v_dtCur Is Nothing OrElse dgv2.CurrentCell Is Nothing OrElse dgv2.CurrentCell.RowIndex < 0 Then Exit Sub
        Dim v_idxRow As Integer = dgv2.CurrentCell.RowIndex
        Dim v_idEff As Decimal = CDec(v_dtCur.DefaultView(v_idxRow)("id"))
        Dim v_IsLawView As Boolean = False
        Dim v_IsHTmlwithHeader As Boolean = False
        Dim v_IsHTmlwithStyle As Boolean = False
        Dim v_showCaptionWhole As Boolean = False
        Dim v_showCombobox As Boolean = True
        Dim v_showDeleteContent As Boolean = False
        DisplayHtml(NORVEVIATanghihCommon.getBodyContentHTML(v_idEff, v_IsLawView, v_IsHTmlwithHeader, v_IsHTmlwithStyle, v_showCaptionWhole, v_showCombobox, v_showDeleteContent, wb2, Me.Name & ".DuplicateLaw."), wb2, True)
    End Sub
    ''' <summary>
    ''' Deletes one law from whichever grid has focus: dgv1 uses the "caption" column and dgv2 its
    ''' "c" alias. Deletion is refused if the law has any lwlawnote row or any lwlawPlan coding on
    ''' its lwsection rows, and otherwise needs confirmation.
    ''' </summary>
    Private Sub cmnu1_delLaw_Click(sender As Object, e As EventArgs) Handles cmnu1_delLaw.Click
        Dim v_mainCapLaw As String = ""
        Try
            Dim v_dtCurGrid As DataGridView
            Dim v_capCol As String = ""
            If dgv1.Focused Then
                v_dtCurGrid = dgv1
                v_capCol = "caption"
            Else
                v_dtCurGrid = dgv2
                v_capCol = "c"
            End If
            Dim v_dtCur As DataTable = v_dtCurGrid.DataSource
            If v_dtCur Is Nothing OrElse v_dtCurGrid.CurrentCell Is Nothing OrElse v_dtCurGrid.CurrentCell.RowIndex < 0 Then Exit Sub
            Dim v_idxRow As Integer = v_dtCurGrid.CurrentCell.RowIndex

            Dim v_idLaw As String = v_dtCur.DefaultView(v_idxRow)("id").ToString.Trim
            v_mainCapLaw = v_dtCur.DefaultView(v_idxRow)(v_capCol).ToString.Trim
            ' "top 1" returns at most one row, so a count of 1 means at least one note exists.
            If getDT("select top 1 id from lwlawnote where f_lwlawid=" & v_idLaw, "").Rows.Count = 1 Then
                MsgBox("برای اين مصوبه يادداشت يا عمليات تنقيحي ثبت شده است و امکان حذف آن نيست", MsgBoxStyle.Critical, v_mainCapLaw)
                Exit Sub
            End If
            If getDT("select top 1 id from lwlawPlan where f_lwlawsecid in (select id from lwsection where f_lwlawid=" & v_idLaw & ") ", "").Rows.Count = 1 Then
                MsgBox("اين مصوبه داراي کدگذاري بوده و امکان حذف آن نيست", MsgBoxStyle.Critical, v_mainCapLaw)
                Exit Sub
            End If
            If MsgBox("آيا از حذف مصوبه زير مطمئن هستيد؟!" & vbNewLine & v_mainCapLaw, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "آيا از حذف اطلاعات مطمئن هستيد؟") = MsgBoxResult.Yes Then
                SQLExecCMD("delete from lwlaw where id=" & v_idLaw, Me.Name & ".deleteDuplicateLaw.lwLawID" & v_idLaw)
                MsgBox("حذف با موفقيت انجام شد", MsgBoxStyle.Information, v_mainCapLaw)
            End If
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در فرآيند حذف مصوبه تکراري زير " & vbNewLine & v_mainCapLaw)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every row of the dgv1 table, which must come from the duplicate check because the "d"
    ''' and "rpids" columns are read. Rows whose law has notes or plan codings are skipped. For the
    ''' other rows, laws in rpids are deleted if they are not the row's own id, have a non-empty
    ''' sourceid, have no lawno or ruleno, and have an APPROVEDATE matching the row's date.
    ''' </summary>
    Private Sub cmnu1_delLawAll_Click(sender As Object, e As EventArgs) Handles cmnu1_delLawAll.Click
        Dim v_dtCur As DataTable = dgv1.DataSource
        If v_dtCur Is Nothing Then Exit Sub
        Dim v_idxRow As Integer = 0
        Dim v_countDeleted As Integer = 0
        Dim v_allRows As Integer = v_dtCur.Rows.Count
        For Each v_row As DataRow In v_dtCur.Rows
            v_idxRow += 1
            ' DoEvents after each caption update keeps the progress text "n of total, deleted"
            ' visible during the long loop.
            Me.Text = vp_frmCap & " تعداد " & v_idxRow.ToString.Trim & " از " & v_allRows.ToString.Trim & "  تعداد حذفی : " & v_countDeleted.ToString.Trim
            Application.DoEvents()
            If getDT("select top 1 id from lwlawnote where f_lwlawid=" & v_row("id").ToString.Trim, "").Rows.Count = 1 Then
                Continue For
            End If
            If getDT("select top 1 id from lwlawPlan where f_lwlawsecid in (select id from lwsection where f_lwlawid=" & v_row("id").ToString.Trim & ") ", "").Rows.Count = 1 Then
                Continue For
            End If
            SQLExecCMD("delete  from lwlaw where isnull(sourceid,'')<>'' and  isnull(isnull(lawno,ruleno),0)=0 and id<> " & v_row("id").ToString.Trim & " and APPROVEDATE like '" & v_row("d").ToString.Trim & "' and  id in (0" & MReplace(v_row("rpids").ToString.Trim, ",,", "") & "0)", "")
            ' Counts delete commands issued, not rows actually removed. A row whose conditions
            ' match nothing still adds one.
            v_countDeleted += 1
            Me.Text = vp_frmCap & " تعداد " & v_idxRow.ToString.Trim & " از " & v_allRows.ToString.Trim & "  تعداد حذفی : " & v_countDeleted.ToString.Trim
            Application.DoEvents()
        Next
    End Sub
    Private Sub cmnu1_showLawTextRaw_Click(sender As Object, e As EventArgs) Handles cmnu1_showLawTextRaw.Click
        Try
            If dgv1.CurrentCell Is Nothing Then Exit Sub
            Dim v_idxRow As Integer = dgv1.CurrentCell.RowIndex
            Dim v_dtCur As DataTable = dgv1.DataSource
            If v_idxRow < 0 OrElse v_dtCur Is Nothing Then Exit Sub
            ' The form is shown before showLawText so the text loads into a visible form. The id
            ' is converted through its string form to Decimal.
            Dim v_frm As New frmApprovedTextMNG
            v_frm.MdiParent = Me.MdiParent
            v_frm.Show()
            v_frm.showLawText(Decimal.Parse(CStr(v_dtCur.DefaultView(v_idxRow)("id"))), v_dtCur.DefaultView(v_idxRow)("caption").ToString, Me.Name & ".showLawTextRaw.")
        Catch ex As Exception
            showErrorMSG(ex, "بروز خطا در نمايش متن اوليه يکپارچه")
        End Try
    End Sub
End Class
