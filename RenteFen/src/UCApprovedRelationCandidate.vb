''' <summary>
''' A user control that lists approval relation rows for one law in a read-only grid. Its context
''' menu either opens an approval form filled from the selected row or raises Action to the host.
''' loadApprovedRelation must run first, because it stores the law id, plan id and caller name that
''' showNaskh and showCodification read later, and it binds the table. Both menu paths decide which
''' side of a row to use by comparing the row's id1 column with the stored law id.
''' </summary>
Public Class UCApprovedRelationCandidate
    ''' <summary>
    ''' Raised only by showCodification, which passes the selected id as sender,
    ''' "approveddoubleclicked" as the request and the caption as the data.
    ''' </summary>
    Public Event Action(ByRef a_sender As Object, ByVal a_request As String, ByVal a_data As String)
    Public v_lwplanId As String = ""
    Public v_callerName As String = ""
    ''' <summary>
    ''' Stays "0" until loadApprovedRelation stores a real id, so comparisons against id1 before
    ''' loading only match rows whose id1 is "0".
    ''' </summary>
    Public v_lwLawId As String = "0"

    Public Property dtGrid() As DataTable
        Get
            Return dgv1.DataSource
        End Get
        Set(ByVal value As DataTable)
            dgv1.DataSource = value
        End Set
    End Property
    'Read only Property
    Public ReadOnly Property dtGridCount() As Integer
        Get
            ' Returns 0 when no table is bound yet, for example before loadApprovedRelation has
            ' run.
            Dim tbl As DataTable = dtGrid
            If tbl IsNot Nothing Then
                Return tbl.Rows.Count
            End If
            Return 0
        End Get
    End Property

    Public Sub loadApprovedRelation(ByVal a_lwLawId As String, ByVal a_lwplanId As String, ByVal a_callerName As String)
        v_lwplanId = a_lwplanId
        v_callerName = a_callerName
        v_lwLawId = a_lwLawId
        ' The caller string is plain concatenation: for caller "frmMain." on a control named UC1
        ' and law 12 it becomes "frmMain.UC1.loadApprovedRelation.lwLawId12", with no separator
        ' before the id.
        Dim dt As DataTable = NORVEVIATanghihCommon.getDTApprovedRelationCandidate(a_lwLawId, a_callerName & Me.Name & ".loadApprovedRelation.lwLawId" & a_lwLawId)

        ' The view is locked against delete, add and edit, and both menu actions read rows through
        ' DefaultView, so grid row indexes are used as view indexes.
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False

        ' With auto-generation off, only the designer columns appear, and the DisplayIndex values
        ' fix their order from 0 to 12.
        dgv1.AutoGenerateColumns = False
        collawno1.DisplayIndex = 0
        colcaption.DisplayIndex = 1
        colapproveddate.DisplayIndex = 2
        colapproverddesc.DisplayIndex = 3
        collawno2.DisplayIndex = 4
        colcapeffected.DisplayIndex = 5
        coldateeffectivd.DisplayIndex = 6
        colapprovereffected.DisplayIndex = 7
        colfp.DisplayIndex = 8
        colsectext.DisplayIndex = 9
        colss.DisplayIndex = 10
        colid.DisplayIndex = 11
        colid1.DisplayIndex = 12

        dgv1.DataSource = dt

    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

    End Sub

    Private Sub cntMnuRelation_TanghihNew_Click(sender As Object, e As EventArgs) Handles cntMnuRelation_TanghihNew.Click
        showNaskh()
    End Sub

    Public Sub showNaskh()
        ' CurrentCell is Nothing when the grid is empty or nothing is selected, and then no form
        ' opens.
        If (dgv1.CurrentCell Is Nothing) Then
            Return
        End If
        Dim rowIndex As Integer = dgv1.CurrentCell.RowIndex
        Dim dt As DataTable = dgv1.DataSource
        If rowIndex >= 0 AndAlso dt IsNot Nothing Then
            Dim frm As frmApprovalTanghih
            ' The wait cursor is set on the MDI parent and then on the new form; the form's cursor
            ' is reset at the end of Try or in Catch, and the parent's after the block.
            mdlDB.WaitCursor(g_mdiForm)
            Try
                Dim caller As String = v_callerName & Me.Name & ".btnNaskh.lawId." & v_lwLawId & ".plnId." & v_lwplanId
                Dim lawId As String = v_lwLawId
                Dim lawsecId As String
                frm = New frmApprovalTanghih
                mdlDB.WaitCursor(frm)
                'اين ماده يکي از ماده هاي قانون اصلي فعلاً مانده است
                If sd(dt.DefaultView(rowIndex).Item("id1")).ToString().Trim().Equals(v_lwLawId.Trim()) Then
                    lawId = sd(dt.DefaultView(rowIndex).Item("id1")).ToString().Trim()
                    frm.v_lawId_Eff = sd(dt.DefaultView(rowIndex).Item("id"))
                    frm.v_lawsecId_Eff = sd(dt.DefaultView(rowIndex).Item("seId")).ToString().Trim()
                Else
                    'اين ماده يکي از مصوبات فروانسته است
                    lawId = sd(dt.DefaultView(rowIndex).Item("id")).ToString().Trim()
                    frm.v_lawId_Eff = sd(dt.DefaultView(rowIndex).Item("id1"))
                End If
                ' seId becomes the section in both branches.
                lawsecId = sd(dt.DefaultView(rowIndex).Item("seId")).ToString().Trim()
                frm.v_isFirstSectionText = True

                frm.v_lawId = lawId
                frm.v_lawSecId = lawsecId
                frm.v_lwplanId = v_lwplanId

                ' The old ids start equal to the current ones, so the form opens with an unchanged
                ' identity.
                frm.v_lawIdOld = lawId
                frm.v_lawSecIdOld = lawsecId

                frm.v_callerName = caller & "."
                frm.chkIsTaghti.Checked = False
                mdlDB.DisplayHtml("<p dir=""rtl""> </p>", frm.wbTaghti, True)
                ' Lets pending UI messages run before the two lookup tables are fetched.
                Application.DoEvents()
                Dim dtStatus As DataTable = NORVEVIATanghihCommon.getDTLawStatus(caller & ".")
                Dim dtTanghih As DataTable = NORVEVIATanghihCommon.getDTLawTanghih(caller & ".")
                mdlDB.setCombo(frm.cmblwLawStatus, dtStatus, "caption", "id")
                mdlDB.setCombo(frm.cmblwLawTanghih, dtTanghih, "caption", "id")
                ' After filling, both combos are cleared so that no status or tanghih value is
                ' preselected.
                frm.cmblwLawTanghih.SelectedIndex = -1
                frm.cmblwLawStatus.SelectedValue = -1
                frm.txtNote.Text = ""
                frm.v_noteId = (-1)
                frm.v_userName = mdlDB.g_UserCurr.usrname

                frm.btnDel.Visible = False
                frm.btnDel.Enabled = False
                ' The same id1 test picks the display. On a match, wb1 shows the c1, d1, n1 and a1
                ' fields, while the law number, caption and section come from n, c and s.
                ' Otherwise wb1 shows the text built from c, d, n, a, p and s, the law number and
                ' caption come from the id1 side, and the section panel is left blank.
                If sd(dt.DefaultView(rowIndex).Item("id1")).ToString().Trim().Equals(v_lwLawId.Trim()) Then
                    Dim ss As String = "<p dir=""rtl"">" & sd(dt.DefaultView(rowIndex).Item("c1")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("d1")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("n1")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("a1")) & "</p>"
                    mdlDB.DisplayHtml(ss, frm.wb1, True)
                    frm.txtLawNoEff.Text = sd(dt.DefaultView(rowIndex).Item("n"))
                    ss = "<p dir=""rtl"">" & sd(dt.DefaultView(rowIndex).Item("c")) & "</p>"
                    mdlDB.DisplayHtml(ss, frm.wbLawCap, True)
                    ss = "<p dir=""rtl"">" & sd(dt.DefaultView(rowIndex).Item("s")) & "</p>"
                    mdlDB.DisplayHtml(ss, frm.wbLawSec, True)

                Else
                    frm.v_secCapText = sd(dt.DefaultView(rowIndex).Item("c")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("d")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("n")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("a")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("p")) & "<br/>" & sd(dt.DefaultView(rowIndex).Item("s"))
                    Dim ss As String = "<p dir=""rtl"">" & frm.v_secCapText & "</p>"
                    mdlDB.DisplayHtml(ss, frm.wb1, True)
                    frm.txtLawNoEff.Text = sd(dt.DefaultView(rowIndex).Item("n1"))
                    ss = "<p dir=""rtl"">" & sd(dt.DefaultView(rowIndex).Item("c1")) & "</p>"
                    mdlDB.DisplayHtml(ss, frm.wbLawCap, True)
                    ss = "<p dir=""rtl"">  </p>"
                    mdlDB.DisplayHtml(ss, frm.wbLawSec, True)

                End If
                ' The copy flag is set before fetchNoteList runs.
                frm.v_copyFlag = 1
                frm.fetchNoteList()
                mdlDB.DefCursor(frm)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "")
                mdlDB.DefCursor(frm)
            End Try

            ' This sits outside Try, so the cursor resets and the form is shown even after an
            ' error message.
            mdlDB.DefCursor(g_mdiForm)
            frm.MdiParent = g_mdiForm
            frm.Show()

        End If
    End Sub

    Private Sub cntMnuRelation_codificationEffected_Click(sender As Object, e As EventArgs) Handles cntMnuRelation_codificationEffected.Click
        showCodification()
    End Sub

    Public Sub showCodification()
        If (dgv1.CurrentCell Is Nothing) Then
            Return
        End If

        Dim line As Integer = dgv1.CurrentCell.RowIndex
        Dim dt As DataTable = dgv1.DataSource
        ' A negative row index or an unbound grid ends the call without raising Action.
        If line < 0 OrElse dt Is Nothing Then
            Return
        End If
        Try
            Dim selId As String = "0"
            Dim selCap As String = ""

            ' This is the reverse of the showNaskh choice: when id1 matches the stored law, the id
            ' and c columns are reported, otherwise the id1 and c1 columns.
            If sd(dt.DefaultView(line).Item("id1")).ToString().Trim().Equals(v_lwLawId.Trim()) Then
                selId = sd(dt.DefaultView(line).Item("id")).ToString().Trim()
                selCap = sd(dt.DefaultView(line).Item("c")).ToString().Trim()

            Else
                selId = sd(dt.DefaultView(line).Item("id1")).ToString().Trim()
                selCap = sd(dt.DefaultView(line).Item("c1")).ToString().Trim()
            End If
            ' Because Action's first parameter is ByRef Object, the id string goes in as sender.
            ' Any exception above is swallowed, and then the event is simply not raised.
            RaiseEvent Action(selId, "approveddoubleclicked", selCap)
        Catch ex As Exception

        End Try
    End Sub


End Class
