' Finds other laws related to one law. The caller sets v_lawId and v_lawCap and then calls
' showTng, which fills one checklist with the caption's words and another with fixed status
' keywords. The search button builds an SQL query over laws left-joined to their sections and
' binds the result to the grid.
Imports System.Data.SQLite


Public Class frmTanghih
   Public Event Action(ByRef a_sender As Object, ByVal a_request As String)

#Region " Private Vars "
   ''' <summary>
   ''' A value of -1 means no law was set, and showTng then closes the form. The where clause leaves
   ''' rows with this id out of the results.
   ''' </summary>
   Public v_lawId As Decimal = -1
   Public v_lawCap As String = ""
   Public v_callerName As String = ""
   ''' <summary>
   ''' Keeps the form's first caption, so repeated showTng calls replace the law caption instead of
   ''' adding another one.
   ''' </summary>
   Private v_capForm As String = ""
#End Region

#Region " Form Event "
    Private Sub frmTanghih_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
      Catch mEx As Exception
         MsgBox("خطا در دسترسي ها!!!" & vbCrLf & _
                "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" & vbCrLf & _
                mEx.Message, MsgBoxStyle.Critical, "")
      End Try
   End Sub
#End Region

#Region " Show "

   Public Sub showTng()
      If v_lawId = -1 Then Me.Close() : Return
      chlMatn.Items.Clear() : chlAddKey.Items.Clear()
      If v_capForm.Equals("") Then v_capForm = Me.Text
      Me.Text = v_capForm + " مصوبه: " + v_lawCap
      Dim eles() As String

      ' Runs of spaces give empty entries, which are skipped. Single-character words are listed
      ' unchecked and longer words checked. For example, "A b CD" gives A and b unchecked and CD
      ' checked.
      eles = Split(v_lawCap, " ")
      For Each str As String In eles
         If str.Trim.Equals("") Then
         ElseIf str.Trim.Length = 1 Then
            chlMatn.Items.Add(str, False)
         Else
            chlMatn.Items.Add(str, True)
         End If
      Next

      Dim checkwordarray() As String = {"منسوخ", "نسخ", "معتبر", "اعتبار", "نامعتبر", "نا معتبر", "اصلاح", "الحاق", "تغيير", "منتفي", "موقت", "جايگزين", "تفسير", "معلق", "راکد", "مغاير", "لازم الاجرا", "لازم الرعايه"}
      For Each str As String In checkwordarray
         If str.Trim.Equals("") Then
         Else
            chlAddKey.Items.Add(str, True)
         End If
      Next
   End Sub

#End Region

#Region " Search "

   Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
      Me.Cursor = Cursors.WaitCursor
      Application.DoEvents()
      Dim l_select As String = getQ()
      Dim l_where As String = getWhereClause()
      Dim str As String = l_select & l_where & " order by l.APPROVEDATELast,l.caption,ls.textorder"
      Dim dt As DataTable
        Dim slctnCn As SQLiteConnection = Nothing
        dt = getSQLiteNahadDT(str, slctnCn, "")
      dt.DefaultView.AllowDelete = False
      dt.DefaultView.AllowNew = False

      dgv1.DataSource = dt
      Me.Cursor = Cursors.Default
      Application.DoEvents()
   End Sub

   Private Function getQ() As String
      Dim lstr As String = "select l.id,l.CAPTION,l.LAWNO,l.APPROVEDATELast,l.approverdesc "
      lstr &= " ,ls.CAPTION secCap ,ls.SECTIONTEXT , ls.FULLPATH,ls.SECTIONTYPENOTEXT "
      lstr &= " from "
      lstr &= " lwlaw l left join lwsection ls on l.id=ls.f_lwlawid "
      Return lstr
   End Function

   Private Function sqlText(ByVal a_value As String) As String
      ' Doubles single quotes so the text can sit inside a quoted SQL literal.
      Return a_value.Replace("'", "''")
   End Function

   ''' <summary>
   ''' Every checked word must appear in the law caption, or every checked word must appear in the
   ''' section text. For checked X and Y this gives ((l.caption like '%X%' and l.caption like '%Y%')
   ''' OR (ls.SECTIONTEXT like '%X%' and ls.SECTIONTEXT like '%Y%')).
   ''' </summary>
   Private Function getWhereClause() As String
      Dim str As String = ""
      Dim i As Integer = 0
      Dim strsec As String = ""
      For i = 0 To chlMatn.Items.Count - 1
         If chlMatn.GetItemChecked(i) = True Then
            If strsec.Trim.Equals("") Then
               str &= "  ( l.caption like '%" & sqlText(chlMatn.Items(i).ToString.Trim) & "%' "

               strsec = "  ( ls.SECTIONTEXT like '%" & sqlText(chlMatn.Items(i).ToString.Trim) & "%' "
            Else
               str &= " and l.caption like '%" & sqlText(chlMatn.Items(i).ToString.Trim) & "%' "

               strsec &= " and ls.SECTIONTEXT like '%" & sqlText(chlMatn.Items(i).ToString.Trim) & "%' "
            End If
         End If
      Next

      If strsec.Trim.Equals("") Then
      Else
         str &= " ) "
         strsec &= " ) "
         str = " ( " & str & " OR " & strsec & " ) "
      End If

      strsec = ""

        ' With no word checked, the clause stays empty and the query returns every row. With the
        ' exact option, the word condition is dropped and only rows holding the whole caption are
        ' kept. Otherwise a whole-caption match or a word match is accepted.
        If str.Trim.Equals("") = False Then
            If chkIsCaptionExactly.Checked Then
                str = " where  (l.id<> " & v_lawId.ToString.Trim & " and (l.caption like '%" & sqlText(v_lawCap.Trim) & "%' or ls.sectiontext like '%" & sqlText(v_lawCap.Trim) & "%') ) "
            Else
                str = " where  (l.id<> " & v_lawId.ToString.Trim & " and (l.caption like '%" & sqlText(v_lawCap.Trim) & "%' or ls.sectiontext like '%" & sqlText(v_lawCap.Trim) & "%') ) OR (l.id<> " & v_lawId.ToString.Trim & " AND " & str & " ) "
            End If
        End If
      Return str
   End Function
#End Region
End Class
