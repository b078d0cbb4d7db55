''' <summary>
''' Turns a record count into numbered page buttons. It forwards every page change to an IAIPPaging
''' handler, which loads the data itself. init works out the page count and builds a row of number
''' labels starting at page 1. initNums fills the panel with as many labels as fit its width, and
''' records the first and last visible page in v_pageNoCurrF and v_pageNoCurrL. The navigation
''' buttons move within that visible window, or rebuild it when the new page falls outside it. They
''' call the handler only after the labels are updated.
''' </summary>
Public Class UCPaging
    Public v_pageRecCNT As Integer = 20 'ابن تعداد مقدار خالی می باشد که قبل از هر فراخوای تابع تغییر داده می شود
    Private v_count As Integer = 0
    Private v_countRec As Integer = 0
    Private v_pagingHandler As IAIPPaging = Nothing
    Private v_pageNoCurr As Integer = 0
    Private v_pageNoCurrF As Integer = 0
    Private v_pageNoCurrL As Integer = 0
    Public v_colorSelected As Color = Color.Yellow
    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub init(ByVal a_count As Integer, ByRef a_pagingHandler As IAIPPaging)
        v_countRec = a_count
        ' The page size is read at call time, so it must be set before init; for example, 45
        ' records at 20 per page gives Ceiling(2.25) = 3 pages.
        v_count = CInt(Math.Ceiling(a_count / v_pageRecCNT))
        v_pagingHandler = a_pagingHandler
        v_pageNoCurr = 0
        ' With no records, the navigation controls are hidden, so the click handlers that compare
        ' against v_count are not reachable from the UI.
        If v_count <= 0 Then
            btnFirst.Visible = False
            btnLast.Visible = False
            btnNext.Visible = False
            btnPrev.Visible = False
            pnlNumbers.Visible = False
            lblResualt.Text = "تعداد : " + v_count.ToString.Trim + " صفحه  و " + v_countRec.ToString.Trim + " رکورد "
            Exit Sub
        End If
        btnFirst.Visible = True
        btnLast.Visible = True
        btnNext.Visible = True
        btnPrev.Visible = True
        pnlNumbers.Visible = True
        lblResualt.Text = "تعداد : " + v_count.ToString.Trim + " صفحه  و " + v_countRec.ToString.Trim + " رکورد "
        initNums(1)
    End Sub


    Private Sub initNums(ByVal a_startNo As Integer)
        Dim v_pnlWidth As Integer
        Try
            For Each v_lbl As Control In pnlNumbers.Controls
                Try
                    RemoveHandler v_lbl.Click, AddressOf lblN_Click
                Catch ex As Exception

                End Try

            Next
            ' The controls are copied to an array before Clear so they can be disposed after
            ' removal; lblN is kept because it serves as the template for the new labels' colour
            ' and font.
            Dim v_old(pnlNumbers.Controls.Count - 1) As Control
            pnlNumbers.Controls.CopyTo(v_old, 0)
            pnlNumbers.Controls.Clear()
            For Each v_c As Control In v_old
                If v_c IsNot lblN Then v_c.Dispose()
            Next
        Catch ex As Exception

        End Try


        v_pnlWidth = pnlNumbers.Width - 4
        Dim v_lblCnt As Label
        For i As Integer = a_startNo To v_count
            v_lblCnt = New Label
            v_lblCnt.AutoSize = True
            v_lblCnt.Text = i.ToString.Trim
            v_lblCnt.BackColor = lblN.BackColor
            v_lblCnt.Font = lblN.Font
            ' The loop stops at the first label that no longer fits the remaining width, so
            ' v_pageNoCurrL ends as the last page that got a label.
            If v_pnlWidth - 2 < v_lblCnt.Width Then Exit For
            v_pageNoCurrL = i
            ' This places labels left to right with a 2-pixel gap; for a panel 100 wide, the first
            ' Left is 6, and after a label 10 wide the next Left is 18.
            v_lblCnt.Left = pnlNumbers.Width + 2 - v_pnlWidth
            v_pnlWidth = v_pnlWidth - 2 - v_lblCnt.Width
            v_lblCnt.Top = 3
            If i = a_startNo Then
                v_pageNoCurrF = a_startNo
                v_lblCnt.BackColor = v_colorSelected
                ' The panel's Tag holds the highlighted label, so highlightLabel can restore its
                ' colour later.
                pnlNumbers.Tag = v_lblCnt
            End If
            AddHandler v_lblCnt.Click, AddressOf lblN_Click
            pnlNumbers.Controls.Add(v_lblCnt)
        Next
        v_pageNoCurr = a_startNo
    End Sub


    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        initNums(1)
        If v_pagingHandler IsNot Nothing Then v_pagingHandler.goFirst()
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        If v_count > 0 Then
            initNums(v_count)
        End If
        If v_pagingHandler IsNot Nothing Then v_pagingHandler.goLast()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If v_pageNoCurr = v_count Then Exit Sub
        v_pageNoCurr = v_pageNoCurr + 1
        If v_pageNoCurr > v_pageNoCurrL Then
            initNums(v_pageNoCurr)
        Else
            ' The child index equals the page minus the first visible page, which relies on labels
            ' being added in page order; with pages 5 to 9 shown, page 7 is index 2.
            highlightLabel(CType(pnlNumbers.Controls(v_pageNoCurr - v_pageNoCurrF), Label))
        End If
        If v_pagingHandler IsNot Nothing Then v_pagingHandler.goNext()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        If v_pageNoCurr = 1 Then Exit Sub
        v_pageNoCurr = v_pageNoCurr - 1
        If v_pageNoCurr < v_pageNoCurrF Then
            ' Stepping before the window rebuilds it with the new page as its first label.
            initNums(v_pageNoCurr)
        Else
            highlightLabel(CType(pnlNumbers.Controls(v_pageNoCurr - v_pageNoCurrF), Label))
        End If
        If v_pagingHandler IsNot Nothing Then v_pagingHandler.goPrev()
    End Sub

    Private Sub lblN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblN.Click
        highlightLabel(CType(sender, Label))
        ' Val reads the page number from the label's text, which initNums set to the page number.
        v_pageNoCurr = CInt(Val(CType(sender, Label).Text.Trim))
        If v_pagingHandler IsNot Nothing Then v_pagingHandler.goToPage(Val(CType(sender, Label).Text.Trim))
    End Sub

    Private Sub highlightLabel(ByVal a_lbl As Label)
        If pnlNumbers.Tag IsNot Nothing Then
            CType(pnlNumbers.Tag, Label).BackColor = lblN.BackColor
        End If
        a_lbl.BackColor = v_colorSelected
        pnlNumbers.Tag = a_lbl
    End Sub

End Class
