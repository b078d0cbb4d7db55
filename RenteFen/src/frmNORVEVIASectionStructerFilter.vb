''' <summary>
''' Pushes each topic attached to a section down to that section's descendant sections, writing the
''' results into lwsectiontopicExtTopic. init must run first so ucStructure has structure items to
''' choose from. The button then runs StartProcess, which checks the inputs and loads the matching
''' section-topic rows into dgv1. It then empties the target table and runs one insert per loaded
''' row.
''' </summary>
Public Class frmNORVEVIASectionStructerFilter

    Private Sub frmNORVEVIASectionStructerFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub init()
        ' Must run before StartProcess, which reads its selection from ucStructure.
        ucStructure.init(NORVEVIATanghihCommon.getDTLawStructureALL(Name & ".init."), "c", "id", "25,43", True)
    End Sub
    Private Sub btnStartProcess_Click(sender As Object, e As EventArgs) Handles btnStartProcess.Click
        StartProcess()
        ' Early Exit Sub paths inside StartProcess skip its own cursor reset, so the cursor is
        ' restored here too.
        DefCursor(Me)
    End Sub
    Private Sub StartProcess()
        WaitCursor(Me)
        Try
            Dim sStruc As String = ucStructure.getSelected("", False, ",")
            If sStruc.Trim.Equals("") Then
                MsgBox("گزينه اي جهت تسري انتخاب نشده است", MsgBoxStyle.Critical, "عدم انتخاب سرشاخه مناسب جهت تسري")
                Exit Sub
            End If
            ' Exactly one of the two boxes must be checked; both checked or both clear is
            ' rejected.
            If chkIsLaw.Checked = chkIsAll.Checked Then
                MsgBox("لطفا نوع مصوبه اعم از قوانين و يا همه مصوبات را بدرستي انتخاب نماييد", MsgBoxStyle.Critical, "عدم انتخاب صحيح نوع مصوبات (قوانين يا همه مصوبات)")
                Exit Sub
            End If
            If chkIsAll.Checked Then
                If Not MsgBox("پردازش همه مصوبات ، اعم از قوانين و مقررات و آراء  و .... زمانبر خواهد بود " & vbCrLf & "آيا از انتخاب همه مصوبات مطمئن هستيد؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "اطمينان از انتخاب همه مصوبات؟؟؟") = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            Dim sql As String = " select distinct ls.F_LWLAWID l ,ls.id,st.F_TOPICID t,ls.HIERARCHY h  from lwsectiontopic st  " & vbCrLf
            ' The islaw filter is added only for the law-only choice, so the all choice keeps
            ' every law.
            sql &= " inner join lwsection ls on st.F_SECTIONID=ls.id  " & IIf(chkIsLaw.Checked AndAlso Not chkIsAll.Checked, " AND (ls.F_LWLAWID in (select id from lwlaw where islaw<>0)) ", "").ToString & vbCrLf
            sql &= " inner join lwlawstructure ss on ls.F_LWLAWSTRUCTUREID=ss.id and ss.F_BASETABLEID_SECTIONTYPE in (" & sStruc.Trim & ") " & vbCrLf
            sql &= " order by ls.F_LWLAWID,ls.id,st.F_TOPICID " & vbCrLf
            ' Hiding the button stops a second run from starting during the DoEvents calls below.
            btnStartProcess.Visible = False
            txtCNTProcessed.Text = "در حال بارگذاري اطلاعات سرشاخه ها...."
            Application.DoEvents()
            Dim dt As DataTable = getDT(sql, Name & ".StartProcess.getSection4TopicTasariInSubSection")
            txtCNTProcessed.Text = "اطلاعات سرشاخه ها بارگذاري شد"
            txtTotalCNTDesc.Text = "تعداد احکام  = " & dt.Rows.Count.ToString.Trim
            Application.DoEvents()
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowNew = False
            dgv1.DataSource = dt
            ' Truncating after the load means each run replaces the previous results, and a failed
            ' load leaves the old rows in place.
            SQLExecCMD("truncate table lwsectiontopicExtTopic", Name & ".StartProcess.clearTable.lwsectiontopicExtTopic")
            Dim cnt As Integer = 0

            For Each r As DataRow In dt.Rows
                sql = " insert into lwsectiontopicExtTopic " & vbCrLf
                sql &= " (F_SECTIONID,F_TOPICID,F_LWLAWID,F_LWPHASEID,F_SECTIONID_Parent) " & vbCrLf
                sql &= " select distinct ls.id," & r("t").ToString.Trim & ",ls.F_LWLAWID,ls.F_LWPHASEID," & r("id").ToString.Trim & " from lwsection ls   " & vbCrLf
                sql &= " left join lwsectiontopic lst on lst.F_SECTIONID = ls.id and lst.F_TOPICID=" & r("t").ToString.Trim & vbCrLf
                ' Picks direct children or sections whose HIERARCHY starts with the parent's. The
                ' parent itself matches the prefix but already has topic t, so the lst.id is null
                ' test drops it.
                sql &= " where (ls.F_PARENTID=" & r("id").ToString.Trim & " or  ls.HIERARCHY like '" & r("h").ToString.Trim.Replace("'", "''") & "%')   and lst.id is null " & vbCrLf
                cnt += 1
                txtCNTProcessed.Text = "سرشاخه در  حال پردازش =" & cnt.ToString.Trim
                SQLExecCMD(sql, Name & ".StartProcess.InsertIntoSubSecTopic.tbl.lwsectiontopicExtTopic")
                txtCNTProcessed.Text = "سرشاخه تسري داده شده  =" & cnt.ToString.Trim
                Application.DoEvents()
            Next
            txtCNTProcessed.Text = "سرشاخه تسري داده شده =" & cnt.ToString.Trim & " خاتمه تسري با موفقيت انجام شد "
            Application.DoEvents()
        Catch ex As Exception
            showErrorMSG(ex, "خطا در پردازش اطلاعات")
        End Try
        ' Reached after success or any caught error, so the button comes back either way.
        btnStartProcess.Visible = True
        DefCursor(Me)
    End Sub
End Class
