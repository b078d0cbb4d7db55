Public Class NORVEVIALawConformity
    Implements IAIPListOP

    Public v_callerName As String = ""

    Sub New()
        Call InitializeComponent()
    End Sub

    ''' <summary>
    '''  حذف سطری از جدولی
    ''' </summary>
    Public Sub delete(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.delete
    End Sub
    Public Sub delete(ByVal a_entId As Decimal) Implements IAIPListOP.delete
    End Sub

    ''' <summary>
    '''  اصلاح سطری از جدول که انتخاب شده است
    ''' </summary>
    Public Sub edit(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.edit
    End Sub
    Public Sub edit(ByVal a_entId As Decimal) Implements IAIPListOP.edit
    End Sub

    ''' <summary>
    ''' انتخاب سطر یک جدول برای نمایش کامل اطلاعات و همچنین اعمال عملیاتهای دیگر
    ''' </summary>
    Public Sub selectedRow(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.selectedRow
        ' Built before the cursor changes, so a missing id or c column throws to the caller. With
        ' empty v_callerName, id 12 and c "A": "NORVEVIALawConformity.selectedRow.id.12.A".
        Dim _callerName As String = v_callerName & Me.Name & ".selectedRow.id." & a_row("id").ToString.Trim & "." & a_row("c")
         
        'تنظیم مکان نما
        Call WaitCursor(Me)
        ' Display failures, such as an id that won't convert to Decimal, are shown to the user,
        ' not rethrown.
        Try
            'آماده سازی صفحه محتوی  مصوبه
            Call addViewApproved(a_row("id"), a_row("c"), _callerName)
        Catch ex As Exception
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "اشکال نمايش مصوبه")
        End Try
        ' Always reached, because the Catch above takes every exception.
        Call DefCursor(Me)
    End Sub

    ''' <summary>
    ''' آماده سازی صفحه محتوی و لیست دکمه های مدیریتی مربوط به هر یک از سطوح موجود
    ''' </summary>
    ''' <param name="a_lwlawid">شماره ردیف</param>
    ''' <param name="a_lwlawCap">عنوان يک رديف از جدول </param>
    ''' <param name="a_callerName">نام فرم فرمانده</param>
    Public Sub addViewApproved(ByVal a_lwlawid As Decimal, ByVal a_lwlawCap As String, ByVal a_callerName As String)
        ' Choosing an item reopens the details pane if it was collapsed.
        If Me.splMain.Panel2Collapsed = True Then
            Me.splMain.Panel2Collapsed = False
        End If
        ' Prefix "P.", id 12 and caption "A" give "P.NORVEVIALawConformity.getLaw.id.12.A.".
        Dim _callerName As String = a_callerName & Me.Name & ".getLaw.id." & a_lwlawid.ToString.Trim & "." & a_lwlawCap & "."

        'مقداردهی به محتوی
        Call UcApprovedProperty1.init(a_lwlawid, a_lwlawCap, _callerName)
    End Sub
    ''' <summary>
    ''' نمایش جزئیات بیشتر یک سطر
    ''' </summary>
    Public Sub view(ByVal a_row As System.Data.DataRowView) Implements IAIPListOP.view
    End Sub
    Public Sub view(ByVal a_entId As Decimal) Implements IAIPListOP.view
    End Sub

    Private Sub UcSearchApproved1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UcSearchApproved1.Load
        Call Me.UcSearchApproved1.init(Me, Me, 2000)
    End Sub
End Class
