''' <summary>
''' فرم جستجوي پويا
''' </summary>
''' <remarks>
''' در اين فرم شما مي توانيد مصوباتي را كه در سيستم تعريف شده است بر اساس متن مصوبه يا برخي از ويژگي هاي آن، جستجو كنيد.
'''«ويژگي هاي مصوبه» بر اساس اطلاعات تعريف شده در پايگاه داده سيستم و با استفاده از يك سيستم پويا (ايجاد پرس و جو از پايگاه داده به صورت هوشمند،
''' بر اساس كليدهايي كه واژگان مربوط به ويژگي هاي کيفي (ثبتي) مصوبه را درون خود دارند) فراهم شده است.
'''در اين حالت، جستجو با بازگرداندن متن مصوباتي كه «كليد»هاي آنها با آنچه در «متن کليدي جستجو» مشخص شده است منطبق مي باشد همراه است.
'''<ul type="disc">
''' <li>با استفاده از اقدام "ثبت و تنظيم مصوبات"، شما تعيين مي کنيد که از چه واژگاني براي هر يك از ويژگيهاي مصوبه (قانون و ...) بتوان استفاده کرد.</li>
'''<li>مهم-این ویژگی از طریق ویرایش فرم "کلید واژگان مربوط به ویژگی های مصوبه (قانون)" انجام می شود.</li>
'''<li>اين واژگان درفرم جستجو مطابق دسته بندی مشخص شده تحت عنوانین زیر در پنل قرار گرفته است:</li>
''' <list type="table">
''' <item>
'''<term>گروه بندي کلمات</term>
'''<description>براساس دسته‌هاي تعيين شده، اطلاعات وارد شده فراهم مي‌شود.</description>
''' </item>
''' <item>
'''<term>تاريخ (تصويب قانون، پایان مهلت اجرا و اطلاعیه الحاقي، تاريخ تصويب و تاريخ اجرا)</term>
'''<description>براي جستجوي مصوبات در بازه زماني معينی باید از این قسمت استفاده شود. براي اين کار، ابتدا تاريخ آغازي را در متن آغازي و پاياني را در متن پاياني تاريخ وارد مي‌کنيم. سپس با کلیک بر روی «افزودن: شرط بازه زماني» شرط جستجو در این بازه زمانی فراهم مي‌شود.  اگر بخواهیم دستور جستجو دامنه گسترده ای را دربرگیرد می توانیم شرط مربوط به هما یک از انواع زمانی مورد نظر برای جستجو را تعیین کنیم.
'''<para>تذکر : اگر هریک از تاریخ های آغازین یا پایانی خالی باشد در این صورت در تعیین دامنه زمانی ابتدا تا انتها در نظر گرفته خواهد شد.</para></description>
''' </item>
''' <item>
'''<term>کلمات کليدي مرتبط با قانون</term>
'''<description>اگر مايليد با استفاده از واژگان مرتبط با هر يک از ویژگی های فوق، قانوني را جستجو کنيد، همان واژگان را با استفاده از کاما ، جدا سازي کرده و وارد کنيد.مثلا رابطه بين عوامل توليد و برنامه اول توسعه اقتصادي اجتماعي را بنويسيد. </description>
''' </item>
''' </list>
'''<para>تذکر: در جستجو با استفاده از ویژگی های تاریخ، بازه زمانی در اولویت جستجو است یعنی اگر ویژگی های زمانی دیگر هم به جستجو اضافه شود فقط برای جستجوي درون بازه زمانی انتخابی است.</para>
'''</li>
'''<li>با تعریف الگوهای جستجو، جستجوهای پرکاربرد بدون نیاز به وارد کردن اطلاعات مربوطه، به صورت خودکار فراخوانی می شود.
'''بدین ترتیب می توان امکانات فرم جستجوی کنونی را توسعه داد و نیازمندی های جدید را نیز فراهم نمود.</li>
''' <result>الگوهای جستجو از طریق فرم های زیر قابل تعریف است:
'''<list type="table">
''' <item>
'''<term>فرم ویرایش الگوهای جستجو</term>
'''<description>این فرم، برای تعریف الگوهای جستجو توسط کارشناسان و مدیران سیستم است. این فرم قابل دسترسی توسط منوی فرعی انتهای منوی «ثبت فرم های جستجوی پویای سفارشی» (اقدامات/ثبت یا ویرایش اطلاعات قوانین و مصوبات/ثبت فرم های جستجوی پویای سفارشی/\ثبت مصوبات اجرایي)می باشد.</description>
''' </item>
''' <item>
'''<term>فرم جستجوی الگوهای جستجو</term>
'''<description>این فرم، برای جستجو و اجرای الگوهای جستجو قابل استفاده توسط کاربر است. این فرم قابل دسترسی توسط اقدام (منو): «جستجوی مصوبات اجرایي با برخی ویژگي های قانوني آن» است.</description>
''' </item>
''' </list>
'''</result>
''' </ul>
'''</remarks>
Public Class frmNORVEVIAApprovedList : Inherits frmNORVEVIACommon : Implements IAIPListOP
    Public Overloads Sub delete(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.delete
    End Sub
    Public Overloads Sub delete(ByVal a_entId As Decimal) Implements IAIPListOP.delete

    End Sub

    Public Overloads Sub edit(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.edit

    End Sub
    Public Overloads Sub edit(ByVal a_entId As Decimal) Implements IAIPListOP.edit

    End Sub

    Public Overloads Sub selectedRow(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.selectedRow
        ' The caller trace is the inherited prefix, then this form's name, the law id and its
        ' caption (column "c").
        Dim callerName As String = v_callerName & Me.Name & ".selectedRow.id." & a_row("id").ToString().Trim() & "." & a_row("c")
        mdlDB.WaitCursor(Me)
        Try
            addViewApproved(CType(a_row("id"), Decimal), CType(a_row("c"), String), callerName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "اشکال نمايش مصوبه")
        End Try
        ' The cursor is restored after the Try block, so it comes back even when showing the law
        ' fails, because the Catch only reports the error.
        mdlDB.DefCursor(Me)
    End Sub

    ''' <Summary>اضافه کردن یک مصوبه به صورت  -tabPage</Summary>
    Public Sub addViewApproved(ByVal a_lwlawid As Decimal, ByVal a_lwlawCap As String, ByVal a_callerName As String)
        ' The lower panel holds the result tabs. It is expanded so the tab opened below is
        ' visible.
        If splMain.Panel2Collapsed Then
            splMain.Panel2Collapsed = False
        End If
        ' Each law gets at most one tab. The tab Name is the trimmed law id, so selecting the same
        ' law again switches to its tab and returns early. That early return also skips the
        ' highlight and fetch below, so a reopened tab keeps the terms it was first opened with.
        For Each l_tabpage As TabPage In tblView.TabPages
            If (l_tabpage.Name.Equals(a_lwlawid.ToString().Trim())) Then
                tblView.SelectedTab = l_tabpage
                Exit Sub
            End If
        Next
        ' The tab caption is shortened with mmLeft to 50. The full caption stays available as the
        ' tooltip.
        Dim item As New TabPage(mdlDB.mmLeft(a_lwlawCap, 50))
        item.ToolTipText = a_lwlawCap
        ' This must stay in the same trimmed-id form the loop above compares against. A different
        ' format would let duplicate tabs open for the same law.
        item.Name = a_lwlawid.ToString().Trim()
        Dim l_uc As New UCApprovedView
        l_uc.Dock = DockStyle.Fill
        l_uc.isHideFilter = True
        item.Controls.Add(l_uc)
        tblView.TabPages.Add(item)
        tblView.SelectedTab = item

        ' These pump pending window messages so the new tab and its control are created and shown
        ' before the law text is fetched into them.
        Application.DoEvents()
        Application.DoEvents()

        ' The highlight text joins the caption and body terms from both the "contains" and the
        ' "does not contain" boxes of the search control.
        Dim l_matnHighlight As String = UcSearchApproved1.ucTxt.TextContainsCap & " " & UcSearchApproved1.ucTxt.TextContainsMatn & " " & _
                                        UcSearchApproved1.ucTxt.TextNotContainsCap & " " & UcSearchApproved1.ucTxt.TextNotContainsMatn
        l_uc.txtMatnHighlight.Text = l_matnHighlight
        l_uc.fetchLawText(a_lwlawid, a_lwlawCap, -1, "", True, Me.Name)
    End Sub

    Public Overloads Sub view(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.view
    End Sub

    Public Overloads Sub view(ByVal a_entId As Decimal) Implements IAIPListOP.view
    End Sub

    Private Sub UcSearchApproved1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcSearchApproved1.Load
        UcSearchApproved1.init(Me, Me, 2000)
    End Sub

    Private Sub cntMnuSearch_Codification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuSearch_Codification.Click
        Dim l_dgv As DataGridView = UcSearchApproved1.Dgv
        ' This does nothing when the grid has no current cell or no DataTable bound, for example
        ' before any search has run.
        If l_dgv.CurrentCell Is Nothing Then Exit Sub
        ' This is the grid row index, used below as an index into DefaultView. A grid bound to a
        ' DataTable shows its DefaultView rows, so the two indexes line up.
        Dim l_r As Integer = l_dgv.CurrentCell.RowIndex
        Dim l_dt As DataTable = CType(l_dgv.DataSource, DataTable)
        If l_r < 0 OrElse l_dt Is Nothing Then
            Return
        End If
        showCodification(CType(l_dt.DefaultView(l_r)("id"), String))
    End Sub
    Private Sub showCodification(ByVal a_lwLawId As String)
        Try
            ' Blank ids are rejected. Val returns 0 for text that does not start with a number, so
            ' such ids fail the "<= 0" test and are rejected too.
            If (a_lwLawId.Trim().Equals("")) OrElse (Val(a_lwLawId) <= 0) Then
                MsgBox("مصوبه جهت نمایش در فرم کدیفیکاسیون درست انتخاب نشده است", MsgBoxStyle.Critical, "اشکال در انتخاب مصوبه")
                Exit Sub
            End If
            Dim l_frm As New frmNORVEVIAApprovedManagement
            l_frm.v_callerName = Me.Name & ".lwCodific."
            l_frm.MdiParent = mdlDB.g_mdiForm
            l_frm.Show()
            l_frm.loadData()
            Dim l_matnHighlight As String = UcSearchApproved1.ucTxt.TextContainsCap & " " & UcSearchApproved1.ucTxt.TextContainsMatn & " " & _
                                                UcSearchApproved1.ucTxt.TextNotContainsCap & " " & UcSearchApproved1.ucTxt.TextNotContainsMatn
            l_frm.txtMatnHighlight.Text = l_matnHighlight
            l_frm.gotoLawWithID(CDec(a_lwLawId), True)
            ' This processes the messages queued by gotoLawWithID before the plan combo is
            ' cleared. Clearing it first could let those queued messages run after it.
            Application.DoEvents()
            l_frm.cmbPlan.SelectedIndex = -1
        Catch ex As Exception
            MsgBox("بروز خطا:" & ControlChars.NewLine & ex.Message, MsgBoxStyle.Critical, "خطا در نمایش مصوبه")
            Exit Sub
        End Try

    End Sub

    Private Sub cntMnuSearch_effecterList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuSearch_effecterList.Click
        showEffectionLawList(True)
    End Sub

    ''' <summary>
    ''' True shows the effecter list and False shows the effected list, for the law in the current
    ''' grid row.
    ''' </summary>
    Public Sub showEffectionLawList(ByVal a_isEffecterLis As Boolean)
        Dim l_dgv As DataGridView = UcSearchApproved1.Dgv
        If l_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim l_r As Integer = l_dgv.CurrentCell.RowIndex
        Dim l_dt As DataTable = CType(l_dgv.DataSource, DataTable)
        If l_r < 0 OrElse l_dt Is Nothing Then
            Return
        End If
        Dim l_lawId As String = l_dt.DefaultView(l_r)("id").ToString().Trim()
        ' The id is read from the current view row. CDec raises an error if that text is not
        ' numeric.
        NORVEVIATanghihCommon.showEffecter_EffectedList(a_isEffecterLis, _
                                    CDec(l_lawId), _
                                    CType(l_dt.DefaultView(l_r)("c"), String), _
                                    0, _
                                    v_callerName & Me.Name & ".effecterList.lawId." & l_lawId & ".")
    End Sub

    Private Sub cntMnuSearch_effectedList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntMnuSearch_effectedList.Click
        showEffectionLawList(False)

    End Sub

    Private Sub cnuMnuSearch_approvedRelated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnuMnuSearch_approvedRelated.Click
        Dim l_dgv As DataGridView = UcSearchApproved1.Dgv
        If l_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim l_r As Integer = l_dgv.CurrentCell.RowIndex
        Dim l_dt As DataTable = CType(l_dgv.DataSource, DataTable)
        If l_r < 0 OrElse l_dt Is Nothing Then
            Return
        End If
        Dim l_frm As New frmNORVEVIAApprovedRelatedCandidate
        l_frm.v_callerName = v_callerName & Me.Name & ".lwRelated."
        l_frm.loadData(l_dt.DefaultView(l_r)("id").ToString().Trim(), "-1", v_callerName & Me.Name)
        l_frm.MdiParent = mdlDB.g_mdiForm
        l_frm.Show()
    End Sub

    Private Sub CnuMnuSearch_LawNaskhAll_Click(sender As Object, e As EventArgs) Handles cnuMnuSearch_LawNaskhAll.Click
        Dim l_dgv As DataGridView = UcSearchApproved1.Dgv
        If l_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim l_r As Integer = l_dgv.CurrentCell.RowIndex
        Dim l_dt As DataTable = CType(l_dgv.DataSource, DataTable)
        If l_r < 0 OrElse l_dt Is Nothing Then
            Return
        End If
        NORVEVIATanghihCommon.showNaskh(CType(l_dt.DefaultView(l_r)("id"), Decimal), Decimal.Zero, CType(l_dt.DefaultView(l_r)("c"), String), "", 0, v_callerName & Me.Name & ".LawNaskhAll")
    End Sub
    ''' <summary>
    ''' This prefix is prepended to every caller trace string built on this form. It is empty unless
    ''' the opener sets it.
    ''' </summary>
    Public v_callerName As String = ""
    ''' <summary>
    ''' One handler serves both menu items. The sender decides the list: the relation-list item
    ''' passes True, the "effective" item passes False.
    ''' </summary>
    Private Sub CnuMnuSearch_ApprovedRelationList_Click(sender As Object, e As EventArgs) Handles cnuMnuSearch_ApprovedRelationList.Click, cnuMnuSearch_ApprovedRelationListEffective.Click
        mdlDB.WaitCursor(Me)
        Try
            showApprovedEffected_EffectiveList(sender Is cnuMnuSearch_ApprovedRelationList)
        Catch ex As Exception
            mdlDB.showErrorMSG(ex, "خطا در بارگذاري فرم مصوبات مقدم/موخر")
        End Try
        ' This runs after the Catch, so the wait cursor is cleared whether or not loading the list
        ' failed.
        mdlDB.DefCursor(Me)
    End Sub
    Public Sub showApprovedEffected_EffectiveList(ByVal a_isEffecterList As Boolean)
        Dim l_dgv As DataGridView = UcSearchApproved1.Dgv
        If l_dgv.CurrentCell Is Nothing Then Exit Sub
        Dim l_r As Integer = l_dgv.CurrentCell.RowIndex
        Dim l_dt As DataTable = CType(l_dgv.DataSource, DataTable)
        If l_r < 0 OrElse l_dt Is Nothing Then
            Return
        End If
        NORVEVIATanghihCommon.showEffecter_EffectedList(a_isEffecterList, _
                                    CType(l_dt.DefaultView(l_r)("id"), Decimal), _
                                    CType(l_dt.DefaultView(l_r)("c"), String), _
                                    0, _
                                    v_callerName & Me.Name & ".showApprovedEffected_EffectiveList.")
    End Sub

End Class
