''' <summary>
''' Checked-list control that pairs each caption with a return value and its source row. `init` and
''' `initView` rebuild the list and a private table `v_dt` that maps each list index (`Indx`) to the
''' value and row. `getSelected`, `getItemsAll` and the item-check handler look values up in `v_dt`
''' by list index. Fetching values before either init runs fails, because `v_dt` is Nothing. The
''' `Action` event reports user check changes, and the ignore flag silences it during rebuilds.
''' </summary>
Public Class UCListChecked

    Public Event Action(ByRef a_sender As Object, ByVal a_req As String, ByVal a_extraValue As String)

    ''' <summary>
    ''' True only while `init`/`initView` rebuild the list, so adding pre-checked items does not
    ''' raise `Action`.
    ''' </summary>
    Private vp_ignoreCheckedChange As Boolean = False

    ''' <summary>
    ''' One row per list item: the value to return, the list index it was added at, and the original
    ''' source row.
    ''' </summary>
    Private v_dt As DataTable = Nothing 'retvalue , Indx , dr

    Property CaptionLabal() As String
        Get

            Return Me.lbl1.Text
        End Get
        Set(value As String)
            Me.lbl1.Text = value
        End Set
    End Property

    Public Sub init(ByVal a_dt As System.Data.DataTable, ByVal a_displayName As String _
                    , ByVal a_valueName As String, Optional ByVal a_selecteds As String = "" _
                     , Optional ByVal a_isRetValNumeric As Boolean = True)
        ' Reset in both the Catch and after the Try, so a failed load does not leave later user
        ' checks silently ignored.
        vp_ignoreCheckedChange = True
        Try
            Dim vl_selecteds As String = a_selecteds
            If vl_selecteds.Trim.Equals("") = False Then
                ' Wrapping in commas makes `Contains` match whole tokens: "3,12" becomes ",3,12,",
                ' which contains ",12," but not ",1,". Values must be given without spaces around
                ' the commas.
                vl_selecteds = "," & vl_selecteds & ","
            End If
            Me.chkLst.Items.Clear()
            v_dt = New DataTable("dt")
            If a_isRetValNumeric Then
                ' With numeric return values, a source value that cannot be stored as Decimal
                ' throws here; the flag is reset and the exception rethrown.
                v_dt.Columns.Add("retvalue", GetType(Decimal))
            Else
                v_dt.Columns.Add("retvalue", GetType(String))
            End If
            v_dt.Columns.Add("Indx", GetType(Integer))
            v_dt.Columns.Add("dr", GetType(DataRow))
            ' Sorting the view on `Indx` lets `DefaultView.Find(listIndex)` locate the row for a
            ' given list position.
            v_dt.DefaultView.Sort = "Indx"
            For Each dr As DataRow In a_dt.Rows
                Dim indx As Integer = -100
                If vl_selecteds.Trim.Equals("") Then
                    indx = Me.chkLst.Items.Add(dr(a_displayName).ToString.Trim, False)
                Else
                    indx = Me.chkLst.Items.Add(dr(a_displayName).ToString.Trim, vl_selecteds.Contains("," & dr(a_valueName).ToString.Trim & ","))
                End If

                Dim dr1 As DataRow = v_dt.NewRow
                dr1("retvalue") = dr(a_valueName)
                dr1("Indx") = indx
                dr1("dr") = dr
                dr1.EndEdit()
                v_dt.Rows.Add(dr1)
            Next
            v_dt.AcceptChanges()

        Catch ex As Exception
            vp_ignoreCheckedChange = False
            Throw
        End Try
        vp_ignoreCheckedChange = False

    End Sub

    ''' <summary>
    ''' Same as `init`, but walks the source table's `DefaultView`, so that view's sort and filter
    ''' decide which rows appear and in what order. Return values are always stored as Decimal.
    ''' </summary>
    Public Sub initView(ByVal a_dt As System.Data.DataTable, ByVal a_displayName As String _
                    , ByVal a_valueName As String, Optional ByVal a_selecteds As String = "")
        vp_ignoreCheckedChange = True
        Try
            Dim vl_selecteds As String = a_selecteds
            If vl_selecteds.Trim.Equals("") = False Then
                vl_selecteds = "," & vl_selecteds & ","
            End If
            Me.chkLst.Items.Clear()
            v_dt = New DataTable("dt")
            v_dt.Columns.Add("retvalue", GetType(Decimal))
            v_dt.Columns.Add("Indx", GetType(Integer))
            v_dt.Columns.Add("dr", GetType(DataRow))
            v_dt.DefaultView.Sort = "Indx"
            For Each dr As DataRowView In a_dt.DefaultView
                Dim indx As Integer = -100
                If vl_selecteds.Trim.Equals("") Then
                    indx = Me.chkLst.Items.Add(dr(a_displayName).ToString.Trim, False)
                Else
                    indx = Me.chkLst.Items.Add(dr(a_displayName).ToString.Trim, vl_selecteds.Contains("," & dr(a_valueName).ToString.Trim & ","))
                End If

                Dim dr1 As DataRow = v_dt.NewRow
                dr1("retvalue") = dr(a_valueName)
                dr1("Indx") = indx
                ' Stores the underlying `DataRow` behind the view row, so `a_fieldName` lookups
                ' read the source table's columns.
                dr1("dr") = dr.Row
                dr1.EndEdit()
                v_dt.Rows.Add(dr1)
            Next
            v_dt.AcceptChanges()

        Catch ex As Exception
            vp_ignoreCheckedChange = False
            Throw
        End Try
        vp_ignoreCheckedChange = False

    End Sub

    ''' <summary>
    ''' Joins the values of the checked items in list order; a non-blank `a_fieldName` reads that
    ''' column of the source row instead of the return value. Example: values 5 and 7 checked with
    ''' quoting on give "'5','7'". Nothing checked gives "".
    ''' </summary>
    Public Function getSelected(Optional ByVal a_fieldName As String = "", _
                           Optional ByVal a_hasSingleQot As Boolean = False _
                           , Optional ByVal a_seprator As String = ",") As String

        getSelected = ""
        Dim vl_qot As String = IIf(a_hasSingleQot, "'", "")
        For i As Integer = 0 To Me.chkLst.Items.Count - 1
            If Me.chkLst.GetItemChecked(i) Then
                If getSelected.Equals("") Then
                    If a_fieldName.Trim.Equals("") Then
                        getSelected &= vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("retvalue").ToString.Trim & vl_qot
                    Else
                        getSelected &= vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("dr")(a_fieldName).ToString.Trim & vl_qot
                    End If
                Else
                    If a_fieldName.Trim.Equals("") Then
                        getSelected &= a_seprator & vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("retvalue").ToString.Trim & vl_qot
                    Else
                        getSelected &= a_seprator & vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("dr")(a_fieldName).ToString.Trim & vl_qot
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Joins the captions of the checked items rather than their values; quoting is on by default
    ''' here, unlike `getSelected`.
    ''' </summary>
    Public Function getAllItemCaption(Optional ByVal a_seprator As String = ",", Optional ByVal a_hasSingleQota As Boolean = True) As String
        getAllItemCaption = ""
        For i As Integer = 0 To Me.chkLst.Items.Count - 1
            If Me.chkLst.GetItemChecked(i) Then
                If getAllItemCaption.Equals("") Then
                    getAllItemCaption &= IIf(a_hasSingleQota, "'", "") & Me.chkLst.Items(i).ToString.Trim & IIf(a_hasSingleQota, "'", "")
                Else
                    getAllItemCaption &= a_seprator & IIf(a_hasSingleQota, "'", "") & Me.chkLst.Items(i).ToString.Trim & IIf(a_hasSingleQota, "'", "")
                End If
            End If
        Next
    End Function

    Private Sub chkIsAllSelection_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsAllSelection.CheckedChanged
        ' The ignore flag is not set here, so the item-check handler runs for these changes and
        ' can raise `Action` for each item.
        For indx As Integer = 0 To Me.chkLst.Items.Count - 1
            Me.chkLst.SetItemChecked(indx, Me.chkIsAllSelection.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Like `getSelected`, but includes every item whether checked or not.
    ''' </summary>
    Public Function getItemsAll(Optional ByVal a_fieldName As String = "", _
                               Optional ByVal a_hasSingleQot As Boolean = False _
                               , Optional ByVal a_seprator As String = ",") As String
        getItemsAll = ""
        Dim vl_qot As String = IIf(a_hasSingleQot, "'", "")
        For i As Integer = 0 To Me.chkLst.Items.Count - 1
            If getItemsAll.Equals("") Then
                If a_fieldName.Trim.Equals("") Then
                    getItemsAll &= vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("retvalue").ToString.Trim & vl_qot
                Else
                    getItemsAll &= vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("dr")(a_fieldName).ToString.Trim & vl_qot
                End If
            Else
                If a_fieldName.Trim.Equals("") Then
                    getItemsAll &= a_seprator & vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("retvalue").ToString.Trim & vl_qot
                Else
                    getItemsAll &= a_seprator & vl_qot & v_dt.DefaultView.Item(v_dt.DefaultView.Find(i))("dr")(a_fieldName).ToString.Trim & vl_qot
                End If
            End If
        Next
    End Function
    Public Function isSelectedAll() As Boolean
        Dim count As Integer = 0
        For i As Integer = 0 To Me.chkLst.Items.Count - 1
            If Me.chkLst.GetItemChecked(i) Then
                count += 1
            End If
        Next
        ' An empty list counts as all selected (0 = 0).
        Return (Me.chkLst.Items.Count = count)
    End Function
    Public Function isSelectionNone() As Boolean
        Dim count As Integer = 0
        For i As Integer = 0 To Me.chkLst.Items.Count - 1
            If Me.chkLst.GetItemChecked(i) Then
                count += 1
                ' Stops at the first checked item, since one is enough to answer. An empty list
                ' returns True.
                Exit For
            End If
        Next
        Return (count = 0)
    End Function

    ''' <summary>
    ''' `ItemCheck` fires before the item's state changes, so listeners receive the event args as
    ''' sender and can read `NewValue` from them. The extra value is the item's return value, found
    ''' through `Indx`.
    ''' </summary>
    Private Sub chkLst_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chkLst.ItemCheck
        If vp_ignoreCheckedChange Then
            Exit Sub
        End If
        Dim retValue As String = v_dt.DefaultView.Item(v_dt.DefaultView.Find(e.Index))("retvalue").ToString.Trim
        RaiseEvent Action(e, "changechecked", retValue)
    End Sub
End Class
