''' <summary>
''' Builds a color-coded HTML report of the law sections attached to plans and shows it in the wb1
''' browser control, filtered by the law type chosen in cmblawtype. init must run first: it fills
''' the combo with six fixed types, each with a color read from and written back to the per-user
''' application settings. search runs two queries, one for the distinct laws and one for all their
''' sections, then filters the sections per law and uses getColor, which reads the combo's table, to
''' tint each block. btnColor and setColor keep the combo row, the saved setting and the button's
''' back color in step, while v_ignoreChangeColor stops setColor from running while the combo is
''' being bound.
''' </summary>
Public Class frmPlanReport
    Private v_ignoreChangeColor As Boolean = False
    Private Sub frmPlanReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)

        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" & vbCrLf & "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "")
        End Try
    End Sub
    ''' <summary>
    ''' While the flag is True, SelectedValueChanged events raised by binding the DataSource return
    ''' early, and setColor runs once at the end instead. The flag is reset after the Try block, so
    ''' it is cleared even when filling fails.
    ''' </summary>
    Sub init()
        Me.v_ignoreChangeColor = True
        Try
            ''**** fill cmblawtype  
            Dim dt As New DataTable("lawtype")
            dt.Columns.Add("id", GetType(Integer))
            dt.Columns.Add("caption", GetType(String))
            dt.Columns.Add("lawcolor", GetType(String))

            Dim newrow As DataRow = dt.NewRow
            newrow("id") = 1
            newrow("caption") = "ساير"
            ' GetSetting falls back to the default color's ARGB integer as text (White gives
            ' "-1"), and the SaveSetting that follows stores that default under key lawtypecolor_1
            ' on first run. Each later row repeats this pattern with its own id and default.
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.White.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            newrow = dt.NewRow
            newrow("id") = 2
            newrow("caption") = "بودجه"
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.Red.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            newrow = dt.NewRow
            newrow("id") = 3
            newrow("caption") = "شورا"
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.Green.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            newrow = dt.NewRow
            newrow("id") = 4
            newrow("caption") = "برنامه"
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.Brown.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            newrow = dt.NewRow
            newrow("id") = 5
            newrow("caption") = "موافقتنامه"
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.LightSkyBlue.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            ' Id 6 is not a law type id: search treats it as a status and tanghih filter rather
            ' than an f_lwlawtypeid value.
            newrow = dt.NewRow
            newrow("id") = 6
            newrow("caption") = "منسوخه صريح"
            newrow("lawcolor") = GetSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, Color.Red.ToArgb.ToString.Trim)
            SaveSetting("meltatra", "setting", "lawtypecolor_" & newrow("id").ToString.Trim, newrow("lawcolor"))
            dt.Rows.Add(newrow)

            Me.cmblawtype.DataSource = dt
            Me.cmblawtype.DisplayMember = "caption"
            Me.cmblawtype.ValueMember = "id"

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "init....")
        End Try
        Me.v_ignoreChangeColor = False
        Me.setColor()
    End Sub
    Private Sub search()
        Call mdlDB.WaitCursor(Me)

        Dim alltxt As String
        alltxt = ""
        Dim ssql As String
        Try
            ' get #ids in plan
            Dim sbret As New System.Text.StringBuilder
            Dim sbCur As New System.Text.StringBuilder
            ' ## make filter for lawStatus & lawtanghihType .
            Dim v_qFilter As String = " p.recstate<>-1 "
            If cmblawtype.SelectedValue = 6 Then
                v_qFilter &= " AND l.f_lwlawtanghihid=1 AND l.f_lwlawstatusid=2 " '' is tanghih raei
            Else
                ' Val turns a non-numeric selected value into 0, so the filter stays numeric and
                ' then matches type id 0.
                v_qFilter &= " AND l.f_lwlawtypeid=" & CLng(Val(mdlDB.sd(cmblawtype.SelectedValue).ToString.Trim)).ToString
            End If
            ssql = " select distinct l.caption,l.lawno  " &
                " from lwlawplan p inner join lwsection s on s.id=p.f_lwlawsecid   " &
                " inner join lwlaw l on s.f_lwlawid=l.id "
            ssql &= " where " & v_qFilter & " order by l.caption,l.lawno "

            Dim dtLaws As DataTable = mdlDB.getSQLiteNahadDT(ssql, Nothing, "")

            ' The second query returns every matching section with its law's caption and lawno.
            ' These are the columns the per-law RowFilter below matches on.
            ssql = " select distinct l.caption,l.lawno,s.FULLPATH,s.sectiontext,l.APPROVEDATELast APPROVEDATE,s.id,s.f_lwlawid,l.f_lwlawtypeid " &
                    ",s.TEXTORDER,s.STATENO " &
                    " from lwlawplan p inner join lwsection s on s.id=p.f_lwlawsecid  " &
                    " inner join lwlaw l on s.f_lwlawid=l.id "

            ' Without a Sort on the DefaultView, the filtered view keeps this table order.
            ' Sections therefore print in text order, and row 0 supplies the approval date shown
            ' in the heading.
            ssql &= " where " & v_qFilter & " order by l.caption " & _
                    " ,lawno ,APPROVEDATELast,TEXTORDER ,STATENO "

            Dim dt As DataTable = mdlDB.getSQLiteNahadDT(ssql, Nothing, "")

            For Each dr As DataRowView In dtLaws.DefaultView
                sbCur.Clear()

                Dim strcolor As String
                ' Sections are matched to a law by lawno and caption, so two captions sharing a
                ' lawno each list only their own sections.
                dt.DefaultView.RowFilter = "lawno=" & dr("lawno").ToString.Trim & " AND ISNULL(caption,'')='" & dr("caption").ToString.Replace("'", "''") & "'"
                ' Each law is wrapped in one bordered paragraph, closed after its sections. Its
                ' heading is written only when at least one section matched.
                sbCur.Append("<p style=""border-style: solid"">")
                strcolor = Color.Black.ToArgb.ToString.Trim
                If dt.DefaultView.Count > 0 Then
                    ' The color comes from the section's own f_lwlawtypeid, not from the combo
                    ' selection. Under selection 6, laws of different types keep their own colors.
                    strcolor = getColor(dt.DefaultView(0)("f_lwlawtypeid"))
                    sbCur.Append("<p dir=""rtl""style=""color:" & strcolor & """" & dr("lawno").ToString.Trim & " ><b>عنوان قانون: </b>" & dr("caption") & "<br/>" & "<b> تاريخ تصويب: </b>" & mdlDB.sd(dt.DefaultView(0)("APPROVEDATE")) & "<b>" & " شماره شناسنامه:" & "</b>" & mdlDB.sd(dr("lawno")).ToString.Trim & "</p>")
                End If

                For Each drSec As DataRowView In dt.DefaultView
                    sbCur.Append("<p dir=""rtl"" style=""background-color:" & strcolor & """" & drSec("id").ToString.Trim & "><b>" & drSec("FULLPATH") & "</b>" & ":<br/>" & drSec("sectiontext") & "</p>")
                Next
                sbCur.Append("</p>")
                sbret.Append(sbCur)

            Next

            alltxt = sbret.ToString

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "search ... ")
        End Try

        ' This runs even when building the report failed, and in that case alltxt is still empty,
        ' so the browser is given an empty document.
        Try
            Call mdlDB.DisplayHtml(alltxt, wb1, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DisplayHtml ... ")
        End Try

        Call mdlDB.DefCursor(Me)
    End Sub
    ''' <summary>
    ''' Returns the HTML color for a type id. The id must match one of the rows init created; Red,
    ''' stored as -65536, comes back as "#FF0000".
    ''' </summary>
    Private Function getColor(ByVal a_lwlawtypeId As Integer) As String
        ' The table is copied so that the RowFilter does not hide items in the combo, which is
        ' bound to the original table's default view.
        Dim dt As DataTable = Me.cmblawtype.DataSource.copy
        dt.DefaultView.RowFilter = "id=" & a_lwlawtypeId.ToString.Trim
        Return (ColorTranslator.ToHtml(Color.FromArgb(dt.DefaultView(0)("lawcolor"))))
    End Function

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.search()
    End Sub

    ''' <summary>
    ''' Groups law ids by f_lwlawtanghihid into comma-terminated lists, for example ids 4 and 9 with
    ''' value 1 give "4,9," in txt3. A value of 0 is skipped, and any other unmatched value is shown
    ''' in a message box.
    ''' </summary>
    Private Sub getLawTanghihIds()
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT("select id,f_lwlawtanghihid from lwlaw where f_lwlawtanghihid in (-1,1,2,3) order by f_lwlawtanghihid ", Nothing, "")
        Dim tanghihSazmani As String = ""
        Dim tanghihSotooni As String = ""
        Dim tanghihShora As String = ""
        Dim tanghihBanky As String = ""
        For Each dr As DataRow In dt.Rows
            If dr("f_lwlawtanghihid") = -1 Then
                tanghihSazmani &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtanghihid") = 1 Then
                tanghihSotooni &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtanghihid") = 2 Then
                tanghihShora &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtanghihid") = 3 Then
                tanghihBanky &= dr("id").ToString.Trim & ","
            Else
                If dr("f_lwlawtanghihid") = 0 Then : Continue For
                End If
                MsgBox(dr("f_lwlawtanghihid"))
            End If
        Next
        txt2.Text = tanghihSazmani.Trim
        txt3.Text = tanghihSotooni.Trim
        txt4.Text = tanghihShora.Trim
        txt5.Text = tanghihBanky.Trim
    End Sub
    ''' <summary>
    ''' Splits law ids by f_lwlawstatusid into status 2 (txt2) and status 6 (txt6) and skips status
    ''' 1. It writes txt2 as getLawTanghihIds and getLawTypeIds do, so whichever runs last decides
    ''' what txt2 holds.
    ''' </summary>
    Private Sub getLawStatusIds()
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT("select id,f_lwlawstatusid   from lwlaw where f_lwlawstatusid >0 order by f_lwlawstatusid", Nothing, "")
        Dim pside As String = ""
        Dim mansookhe As String = ""
        For Each dr As DataRow In dt.Rows
            If dr("f_lwlawstatusid") = 2 Then
                pside &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawstatusid") = 6 Then
                mansookhe &= dr("id").ToString.Trim & ","
            Else
                If dr("f_lwlawstatusid") = 1 Then : Continue For
                End If
                MsgBox(dr("f_lwlawstatusid"))
            End If
        Next
        txt2.Text = pside.Trim
        txt6.Text = mansookhe.Trim
    End Sub
    ''' <summary>
    ''' Puts type ids 2 through 6 into txt2 through txt6 in order, with trailing commas kept because
    ''' Trim only removes whitespace. Type 1 is skipped.
    ''' </summary>
    Private Sub getLawTypeIds()
        Dim dt As DataTable = mdlDB.getSQLiteNahadDT("select id,f_lwlawtypeid from lwlaw where f_lwlawtypeid>0 order by f_lwlawtypeid", Nothing, "")
        Dim varGharAsli As String = ""
        Dim budje As String = ""
        Dim shora As String = ""
        Dim barnameh As String = ""
        Dim mavafeghtname As String = ""
        For Each dr As DataRow In dt.Rows
            If dr("f_lwlawtypeid") = 2 Then
                varGharAsli &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtypeid") = 3 Then
                budje &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtypeid") = 4 Then
                shora &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtypeid") = 5 Then
                barnameh &= dr("id").ToString.Trim & ","
            ElseIf dr("f_lwlawtypeid") = 6 Then
                mavafeghtname &= dr("id").ToString.Trim & ","
            Else
                If dr("f_lwlawtypeid") = 1 Then : Continue For
                End If
                MsgBox(dr("f_lwlawtypeid"))
            End If
        Next
        txt2.Text = varGharAsli.Trim
        txt3.Text = budje.Trim
        txt4.Text = shora.Trim
        txt5.Text = barnameh.Trim
        txt6.Text = mavafeghtname.Trim
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Try
            Dim frmColorDialog As New ColorDialog
            Dim dlgResults As DialogResult = frmColorDialog.ShowDialog
            ' Yes is accepted as well as OK, and any other result leaves the color unchanged.
            If dlgResults = Windows.Forms.DialogResult.OK OrElse dlgResults = Windows.Forms.DialogResult.Yes Then
                btnColor.BackColor = frmColorDialog.Color
                ' Writing the ARGB value into the bound row lets the next search's getColor use
                ' the new color without reading the settings again.
                Me.cmblawtype.SelectedItem("lawcolor") = frmColorDialog.Color.ToArgb
                ' This key is the same one init reads, so the chosen color is used again when the
                ' form is next opened.
                SaveSetting("meltatra", "setting", "lawtypecolor_" & Me.cmblawtype.SelectedValue.ToString.Trim, frmColorDialog.Color.ToArgb)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "change Color!!!")
        End Try
    End Sub
    Private Sub cmblawtype_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblawtype.SelectedValueChanged
        ' The combo is still being bound in init, which calls setColor itself once binding is
        ' finished.
        If Me.v_ignoreChangeColor Then : Return
        End If
        setColor()
    End Sub
    Private Sub setColor()
        Try
            ' The three checks cover having no selection, a DBNull color and a Nothing color, so
            ' the button keeps its previous color in each case.
            If Me.cmblawtype.SelectedItem IsNot Nothing Then
                If Not IsDBNull(Me.cmblawtype.SelectedItem("lawcolor")) Then
                    If Me.cmblawtype.SelectedItem("lawcolor") IsNot Nothing Then
                        Me.btnColor.BackColor = Color.FromArgb(mdlDB.sd(Me.cmblawtype.SelectedItem("lawcolor")))
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "setColor")
        End Try
    End Sub
End Class
