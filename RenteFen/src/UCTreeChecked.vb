''' <summary>
''' Shows the rows of a DataTable as a checkable tree and reports which rows the user ticked.
''' initView copies the table and adds a root node for each row whose parent column matches '0',
''' 'null' or 'NULL'. getChildNodes then attaches, recursively, the rows whose parent column matches
''' a node's value, and pre-checks nodes whose value is in a comma list. The query functions walk
''' the finished tree depth first, each pairing a public entry with a recursive overload that shares
''' a ByRef accumulator. The vp_ignoreCheckedChange flag keeps Action silent while initView sets
''' check states.
''' </summary>
Public Class UCTreeChecked
    ''' <summary>
    ''' Handlers get the TreeViewEventArgs as the sender, the request text "changechecked" and the
    ''' node's retValue as the extra value.
    ''' </summary>
    Public Delegate Sub ActionEventHandler(ByRef a_sender As Object, ByVal a_req As String, ByVal a_extraValue As String)
    Public Event Action As ActionEventHandler
    '=====================================================================================
    Dim vp_ignoreCheckedChange As Boolean = False
    ''' <summary>
    ''' Private copy of the table given to initView; getItemsAll reads every row of it, whether
    ''' shown in the tree or not.
    ''' </summary>
    Dim v_dt As DataTable = Nothing
    ''' <summary>
    ''' Column names read by getChildNodes and the query functions, so initView must run before
    ''' those are used.
    ''' </summary>
    Public vp_parentFiledName As String = "F_ParentID"
    Public vp_displayName As String = ""
    Public vp_valueName As String = ""
    '=========================================================================
    Public Property CaptionLabal() As String
        Get
            Return Me.lbl1.Text
        End Get
        Set(ByVal value As String)
            Me.lbl1.Text = value
        End Set
    End Property
    '=========================================================================
    Public Sub initView(ByVal a_dt As DataTable, ByVal a_displayName As String, ByVal a_valueName As String, ByVal a_parentFiledName As String, Optional ByVal a_selecteds As String = "")
        ' Setting Checked on each new node raises AfterCheck, so events are muted for the whole
        ' build.
        vp_ignoreCheckedChange = True
        Try
            Me.v_dt = a_dt.Copy
            vp_parentFiledName = a_parentFiledName
            vp_displayName = a_displayName
            vp_valueName = a_valueName
            Dim ls_selecteds As String = a_selecteds
            ' Wrapping in commas makes Contains match whole values: "3,12" becomes ",3,12," and
            ' value 1 searches ",1,", which is not found, while a bare "1" would have matched
            ' inside "12".
            If Not ls_selecteds.Trim.Equals("") Then ls_selecteds = "," + ls_selecteds + ","
            Me.chkTv.Nodes.Clear()
            Dim temp_dt As DataTable = v_dt.Copy
            ' Root rows are those whose parent column matches the text 0, null or NULL through a
            ' LIKE filter on the copy's default view.
            temp_dt.DefaultView.RowFilter = a_parentFiledName + " like '0' or " + a_parentFiledName + " like 'null' " + _
            " or " + a_parentFiledName + " like 'NULL' "
            For Each rv_row As DataRowView In temp_dt.DefaultView
                ' Value and caption are trimmed, and the row view is kept so getSelected can later
                ' read any column of it.
                Dim newNode As New NodeGen(rv_row(a_valueName).ToString.Trim, rv_row(a_displayName).ToString.Trim, rv_row)
                Me.chkTv.Nodes.Add(newNode)
                If ls_selecteds.Trim.Equals("") Then
                    newNode.Checked = False
                Else
                    newNode.Checked = ls_selecteds.Contains("," + rv_row(a_valueName).ToString.Trim + ",")
                End If
                ' Each call gets its own copy because getChildNodes replaces the RowFilter of the
                ' table it receives, which would otherwise alter the view this loop enumerates.
                getChildNodes(newNode, temp_dt.Copy, ls_selecteds)
            Next
        Catch ex As Exception

        End Try
        ' Placed after the Try block so events resume even when the build threw.
        vp_ignoreCheckedChange = False
    End Sub
    ''' <summary>
    ''' Parent links must not form a cycle, since each matched row recurses again with no depth
    ''' limit.
    ''' </summary>
    Private Sub getChildNodes(ByRef a_node As NodeGen, ByVal a_dt As DataTable, ByVal a_selecteds As String)
        ' For a node whose retValue is 5, this keeps the rows whose parent column is LIKE '5'.
        a_dt.DefaultView.RowFilter = vp_parentFiledName + " like '" + a_node.retValue + "' "
        For Each rv_row As DataRowView In a_dt.DefaultView
            Dim newNode As New NodeGen(rv_row(vp_valueName).ToString.Trim, rv_row(vp_displayName).ToString, rv_row)
            If a_selecteds.Trim.Equals("") Then
                newNode.Checked = False
            Else
                newNode.Checked = a_selecteds.Contains("," + rv_row(vp_valueName).ToString.Trim + ",")
            End If
            a_node.Nodes.Add(newNode)
            ' A fresh copy again keeps this level's view unchanged while deeper levels refilter.
            getChildNodes(newNode, a_dt.Copy, a_selecteds)
        Next
    End Sub
    '=========================================================================
    Public Function getSelected(Optional ByVal a_fieldName As String = "", Optional ByVal a_hasSingleQot As Boolean = False, Optional ByVal a_seprator As String = ",") As String
        Dim ls_ret As String = ""
        Dim l_Qots As String = IIf(a_hasSingleQot, "'", "").ToString
        If Me.chkTv.Nodes Is Nothing Then Return ""
        ' An empty field name falls back to the value column; any other column of the source row
        ' may be named.
        Dim l_fieldName As String = IIf(a_fieldName.Trim.Equals(""), vp_valueName, a_fieldName).ToString
        For Each l_node As NodeGen In Me.chkTv.Nodes
            If l_node.Checked Then
                ' The first item gets no separator in front.
                If ls_ret.Equals("") Then
                    ls_ret = ls_ret + l_Qots + l_node.row(l_fieldName).ToString.Trim + l_Qots
                Else
                    ls_ret = ls_ret + a_seprator + l_Qots + l_node.row(l_fieldName).ToString.Trim + l_Qots
                End If
            End If
            ' The overload appends the checked descendants straight into ls_ret through ByRef.
            getSelected(l_node.Nodes, ls_ret, l_fieldName, l_Qots, a_seprator)
        Next
        Return ls_ret
    End Function
    ''' <summary>
    ''' Recursive worker for getSelected, extending a_ret in the same depth-first order.
    ''' </summary>
    Public Sub getSelected(ByVal a_nodes As TreeNodeCollection, ByRef a_ret As String, ByVal a_fieldName As String, ByVal a_QotaStr As String, Optional ByVal a_seprator As String = ",")
        If a_nodes Is Nothing Then Return
        For Each l_node As NodeGen In a_nodes
            If l_node.Checked Then
                If a_ret.Equals("") Then
                    a_ret = a_ret + a_QotaStr + l_node.row(a_fieldName).ToString.Trim + a_QotaStr
                Else
                    a_ret = a_ret + a_seprator + a_QotaStr + l_node.row(a_fieldName).ToString.Trim + a_QotaStr
                End If
            End If
            getSelected(l_node.Nodes, a_ret, a_fieldName, a_QotaStr, a_seprator)
        Next
    End Sub

    '=========================================================================
    Public Function getSelectedItemsCaption(Optional ByVal a_seprator As String = ",", _
                                            Optional ByVal a_hasSingleQota As Boolean = True) As String
        Dim ls_ret As String = ""
        If Me.chkTv.Nodes Is Nothing Then Return ""
        Dim l_sqNota As String = IIf(a_hasSingleQota, "'", "").ToString
        For Each l_node As NodeGen In Me.chkTv.Nodes
            If l_node.Checked Then
                If ls_ret.Equals("") Then
                    ls_ret = ls_ret + l_sqNota + l_node.displayValue.ToString.Trim + l_sqNota
                Else
                    ls_ret = ls_ret + a_seprator + l_sqNota + l_node.displayValue.ToString.Trim + l_sqNota
                End If
            End If
            ' Descendants' captions are appended into ls_ret through the ByRef parameter.
            getSelectedItemsCaption(l_node.Nodes, ls_ret, a_seprator, l_sqNota)
        Next
        Return ls_ret
    End Function
    Public Sub getSelectedItemsCaption(ByVal a_nodes As TreeNodeCollection, ByRef a_ret As String, _
                                       Optional ByVal a_seprator As String = ",", Optional ByVal a_Qota As String = "")
        If a_nodes Is Nothing Then Return
        For Each l_node As NodeGen In a_nodes
            If l_node.Checked Then
                If a_ret.Equals("") Then
                    a_ret = a_ret + a_Qota + l_node.displayValue.ToString.Trim + a_Qota
                Else
                    a_ret = a_ret + a_seprator + a_Qota + l_node.displayValue.ToString.Trim + a_Qota
                End If
            End If
            getSelectedItemsCaption(l_node.Nodes, a_ret, a_seprator, a_Qota)
        Next
    End Sub
    '=========================================================================
    Private Sub chkIsAllSelection_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsAllSelection.CheckedChanged
        ' Applies the all box's state to every node at every depth; each change raises AfterCheck,
        ' so Action fires once per node.
        If Me.chkTv.Nodes Is Nothing Then Return
        For Each l_node As NodeGen In chkTv.Nodes
            l_node.Checked = Me.chkIsAllSelection.Checked
            selecteNodesAll(l_node.Nodes)
        Next
    End Sub
    Public Sub selecteNodesAll(ByVal a_nodes As TreeNodeCollection)
        If a_nodes Is Nothing Then Return
        For Each l_node As NodeGen In a_nodes
            l_node.Checked = Me.chkIsAllSelection.Checked
            selecteNodesAll(l_node.Nodes)
        Next
    End Sub
    '=========================================================================
    Public Function getItemsAll(Optional ByVal a_fieldName As String = "", Optional ByVal a_hasSingleQot As Boolean = False, Optional ByVal a_seprator As String = ",") As String
        Dim ls_ret As String = ""
        Dim l_Qots As String = IIf(a_hasSingleQot, "'", "").ToString
        Dim l_fieldName As String = IIf(a_fieldName.Trim.Equals(""), vp_valueName, a_fieldName).ToString
        For Each l_row As DataRow In Me.v_dt.Rows
            If ls_ret.Equals("") Then
                ls_ret = ls_ret + l_Qots + l_row(l_fieldName).ToString.Trim + l_Qots
            Else
                ls_ret = ls_ret + a_seprator + l_Qots + l_row(l_fieldName).ToString.Trim + l_Qots
            End If
        Next
        Return ls_ret
    End Function
    '=========================================================================
    Public Function isSelectedAll() As Boolean
        Dim l_selCnt As Integer = 0
        Dim l_allCnt As Integer = 0
        If Me.chkTv.Nodes Is Nothing Then Return False
        For Each l_node As NodeGen In chkTv.Nodes
            If l_node.Checked Then l_selCnt = l_selCnt + 1
            selectedCounting(l_node.Nodes, l_selCnt)
        Next
        ' The total is taken over the whole tree, roots included.
        nodesCounting(Me.chkTv.Nodes, l_allCnt)
        Return l_allCnt = l_selCnt
    End Function
    Private Sub nodesCounting(ByVal a_nodes As TreeNodeCollection, ByRef a_cnt As Integer)
        If a_nodes Is Nothing Then Return
        For Each l_node As TreeNode In a_nodes
            a_cnt = a_cnt + 1
            nodesCounting(l_node.Nodes, a_cnt)
        Next
    End Sub
    Public Sub selectedCounting(ByVal a_nodes As TreeNodeCollection, ByRef a_cnt As Integer)
        If a_nodes Is Nothing Then Return
        For Each l_node As NodeGen In a_nodes
            If l_node.Checked Then a_cnt = a_cnt + 1
            selectedCounting(l_node.Nodes, a_cnt)
        Next
    End Sub
    '=========================================================================
    Public Function isSelectionNone() As Boolean
        Dim l_selCnt As Integer = 0
        If Me.chkTv.Nodes Is Nothing Then Return True
        For Each l_node As NodeGen In chkTv.Nodes
            ' Catches a positive count left by selectedAny on the previous root.
            If l_selCnt > 0 Then Return False
            If l_node.Checked Then
                l_selCnt = l_selCnt + 1
                Exit For
            End If
            ' Fills l_selCnt through ByRef so the check above can stop the loop.
            selectedAny(l_node.Nodes, l_selCnt)
        Next
        Return l_selCnt = 0
    End Function
    Public Sub selectedAny(ByVal a_nodes As TreeNodeCollection, ByRef a_cnt As Integer)
        If a_nodes Is Nothing Then Return
        For Each l_node As NodeGen In a_nodes
            ' Stops once an earlier branch has found a checked node.
            If a_cnt > 0 Then Return
            If l_node.Checked Then
                a_cnt = a_cnt + 1
                Exit For
            End If
            ' The deeper levels are counted fully by selectedCounting; any positive total makes
            ' the caller answer False.
            selectedCounting(l_node.Nodes, a_cnt)
        Next
    End Sub
    '=========================================================================
    Private Sub chkTv_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles chkTv.AfterCheck
        If vp_ignoreCheckedChange Then Return
        ' The cast assumes every node in the tree is a NodeGen, which initView and getChildNodes
        ' guarantee.
        Dim l_val As String = CType(e.Node, NodeGen).retValue
        RaiseEvent Action(e, "changechecked", l_val)
    End Sub

End Class
''' <summary>
''' TreeNode that carries the key value shown as checked and the DataRowView it was built from.
''' </summary>
Public Class NodeGen
    Inherits TreeNode
    Private vp_row As DataRowView
    Public Property row() As DataRowView
        Get
            Return vp_row
        End Get
        Set(ByVal value As DataRowView)
            vp_row = value
        End Set
    End Property

    Private vp_retValue As String
    Public Property retValue() As String
        Get
            Return vp_retValue
        End Get
        Set(ByVal value As String)
            ' The setter trims, but the constructor writes the field directly, so the value passed
            ' there is stored as given.
            vp_retValue = value.Trim
        End Set
    End Property

    Public Property displayValue() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property


    Public Sub New(ByVal a_retValue As String, ByVal a_displayValue As String, ByVal a_row As DataRowView)
        ' The base constructor already sets Text to the caption.
        MyBase.New(a_displayValue)
        displayValue = a_displayValue
        vp_retValue = a_retValue
        vp_row = a_row
    End Sub
End Class
