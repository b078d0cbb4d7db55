''' <summary>
''' Shows one of several external reference sites in the embedded browser wb1. The page is chosen by
''' a key and the window caption is set to match. Each visit is logged before and after navigation;
''' the second entry also records the resulting caption.
''' </summary>
Public Class frmNORVEVIAApproved
    Public Sub ShowForm(ByVal a_Name As String)
        ' Blanks the browser first, and the DoEvents calls let that take effect before the new
        ' page loads.
        wb1.Navigate("")
        Application.DoEvents()
        Application.DoEvents()
        insertLog_otherOP("gotoOtherResourceSite.Bef." & a_Name)

        Select Case a_Name
            Case "dotic"
                wb1.Navigate("http://law.dotic.ir/NORVEVIALaw/t_searchsimple.do")
                Me.Text = "معاونت حقوقي رياست جمهوري"
            Case "dastour"
                wb1.Navigate("http://www.dastour.ir/")
                Me.Text = "روزنامه رسمي"
            Case "shooranegahban"
                wb1.Navigate("http://nazarat.shora-rc.ir/Forms/frmKolNazar.aspx?seoMainContent_gridKolNazar=page1|size20")
                Me.Text = "نظارت شوراي نگهبان"
            Case "majles"
                wb1.Navigate("http://rc.majlis.ir/fa/law/search")
                Me.Text = "مجلس شوراي اسلامي"
            Case "mashroohmozakerat"
                wb1.Navigate("http://rc.majlis.ir/fa/agenda")
                Me.Text = "مشروح مذاکرات مجالس شورا"
            Case "asasi"
                wb1.Navigate("http://rc.majlis.ir/fa/content/iran_constitution")
                Me.Text = "قانون اساسي جمهوري اسلامي ايران"
            Case "siasat"
                wb1.Navigate("http://rc.majlis.ir/fa/law/show/132299")
                Me.Text = "سياستهاي کلي نظام"
            Case "barname"
                wb1.Navigate("http://rc.majlis.ir/fa/law/show/1014547?keyword=%D8%A8%D8%B1%D9%86%D8%A7%D9%85%D9%87%20%20%D9%BE%D9%86%D8%AC%D8%B3%D8%A7%D9%84%D9%87%20%D8%B4%D8%B4%D9%85")
                Me.Text = "قانون برنامه پنجساله ششم"
            Case "sanad"
                wb1.Navigate("http://rc.majlis.ir/fa/law/show/132295")
                Me.Text = "سند چشم انداز"
            ' This key and any unknown key navigate nowhere, leaving the blank page and the
            ' previous caption, which the log then records.
            Case "terminology"
        End Select

        insertLog_otherOP("gotoOtherResourceSite.Aft." & a_Name & "." & Me.Text)
    End Sub
End Class
