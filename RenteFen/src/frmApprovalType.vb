''' <summary>
''' A dialog that shows a law element's HTML right-to-left in a browser control, lists the law types
''' from lwlawtype in a combo box, and saves the chosen type onto the lwlaw row whose id is v_lawId.
''' The caller sets v_lawId, v_callerName, lawElement and LawTypeCurr before showing it, and Load
''' re-applies the stored type once the combo is bound.
''' </summary>
Public Class frmApprovalType

    '//tell your form's caller who am I
    Public v_lawId As String = ""
    Public v_callerName As String = ""
    Private v_currType As Integer = 0
    Public Property LawTypeCurr() As Integer
        Get
            Return v_currType
        End Get
        Set(ByVal value As Integer)
            v_currType = value
            cmbLawType.SelectedValue = v_currType
        End Set
    End Property

    Private v_elm As HtmlElement
    Public Property lawElement As HtmlElement
        Get
            Return v_elm
        End Get
        Set(value As HtmlElement)
            ' The setter reads InnerHtml, so assigning Nothing throws here.
            v_elm = value
            Dim wcont As String
            wcont = "<p dir=" & ControlChars.Quote & "rtl" & ControlChars.Quote & ">" & v_elm.InnerHtml & "</p>"
            Call DisplayHtml(wcont, wb1, True, Nothing)
        End Set
    End Property

    Private Sub frmApprovalType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim wcallerName As String, wdt As DataTable
        '//(+1400.11.23)
        Try
            g_UserCurr.setTrustyFormCTLs(Me, Me.Name)
            g_UserCurr.setTrustyFormMenues(Me, Me.Name)
        Catch ex As Exception
            MsgBox("خطا در دسترسي ها!!!" + vbCrLf + "جهت جلوگيري از مشکلات حتما به مدير سامانه اطلاع دهيد" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "")
        End Try

        ' Each step appends its own name to this chain, giving getDT and SQLExecCMD a trace of
        ' where the call came from.
        wcallerName = v_callerName + Me.Name + ".Load"
        'get lawType
        wdt = getDT("select * from lwlawtype order by id", wcallerName + ".getlwlawtype.forCmb")
        cmbLawType.DisplayMember = "caption"
        cmbLawType.ValueMember = "id"
        cmbLawType.DataSource = wdt
        ' The type set before Load is re-applied here so the now-bound combo selects it.
        LawTypeCurr = v_currType
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim wcallerName As String
        wcallerName = v_callerName + Me.Name + ".btnSave"
        Try
            ' CLng turns both ids into numbers before they go into the SQL, so a non-numeric id
            ' throws and reaches the error message below.
            SQLExecCMD("update lwlaw set f_lwlawtypeid=" & CLng(cmbLawType.SelectedValue.ToString.Trim).ToString & " where id=" & CLng(v_lawId.Trim).ToString, wcallerName + ".update.lwlaw.id." & v_lawId.Trim & ".setlwlawtypeid." & cmbLawType.SelectedValue.ToString.Trim)
            MsgBox("ثبت نوع مصوبه با موفقيت انجام شد", MsgBoxStyle.Information, "ثبت با موفقيت")
        Catch ex As Exception
            MsgBox("خطا در ثبت نوع مصوبه" + vbCrLf + ex.Message, MsgBoxStyle.Critical, "خطا")
        End Try
    End Sub
End Class
