' Represents one plan entry as a Windows Forms tree node, holding its id, parent id, hierarchy,
' level, type, order and two id strings alongside the displayed text. The constructor and the
' caption property keep the node's Text in step with the caption, and the lawsecId property turns
' a lone comma into an empty string. Copy builds a detached deep clone by recreating the node and
' then recursing through its children.
Imports System.Windows.Forms

Public Class PlanNode
    Inherits TreeNode

    Private v_id As Integer = 0
    Private v_caption As String = ""
    Private v_f_parentid As Integer = 0
    Private v_desc1 As String = ""
    Private v_hierarchy As String = ""
    Private v_planlevel As Integer = 0
    Private v_lawsecId As String = ""
    Private v_plantype As Integer = 0

    ''' <summary>
    ''' Unlike the other fields this has no initializer and is not a constructor parameter, so it
    ''' starts at 0 and must be set separately, as both copy routines do.
    ''' </summary>
    Private v_ordNo As Integer

    Private v_topicnahadIds As String = ""
    Private v_keynahadIds As String = ""

    ''' <summary>
    ''' Returns a new node with the same field values and an equally shaped subtree; being new
    ''' TreeNode objects, the copies belong to no parent or TreeView yet.
    ''' </summary>
    Public Function copy() As PlanNode
        Dim p As New PlanNode(Me.id, Me.caption, Me.f_parentid, Me.desc1, Me.hierarchy, Me.planlevel, Me.lawsecId, Me.plantype, Me.topicnahadIds, Me.keynahadIds)
        p.OrdNo = Me.OrdNo
        copy(p, Me.Nodes)
        Return p
    End Function

    ''' <summary>
    ''' Mirrors a_nodes under a_parentNode depth first; each child's subtree is filled before the
    ''' child is attached, and siblings keep their original order. Every node in the collection must
    ''' be a PlanNode, because the loop variable casts each one.
    ''' </summary>
    Private Sub copy(ByRef a_parentNode As PlanNode, ByRef a_nodes As TreeNodeCollection)
        For Each n As PlanNode In a_nodes
            Dim nd As New PlanNode(n.id, n.caption, n.f_parentid, n.desc1, n.hierarchy, n.planlevel, n.lawsecId, n.plantype, n.topicnahadIds, n.keynahadIds)
            nd.OrdNo = n.OrdNo
            If n.Nodes.Count > 0 Then
                copy(nd, n.Nodes)
            End If
            a_parentNode.Nodes.Add(nd)
        Next
    End Sub

    ''' <summary>
    ''' Leaves every field at its initializer, so Text and caption are empty and the numeric values
    ''' are 0.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal a_id As Integer, ByVal a_caption As String, ByVal a_parentId As Integer, ByVal a_desc1 As String, ByVal a_hierarchy As String, ByVal a_planlevel As Integer, ByVal a_lawsecId As String, ByVal a_plantype As Integer,
                  ByVal a_topicnahadIds As String, ByVal a_keynahadIds As String)
        ' Passing the caption to the base constructor sets the visible Text, matching what the
        ' caption setter does.
        MyBase.New(a_caption)
        v_id = a_id
        v_caption = a_caption
        v_f_parentid = a_parentId
        v_desc1 = a_desc1
        v_hierarchy = a_hierarchy
        v_planlevel = a_planlevel
        ' Goes through the property rather than the field so the lone-comma rule also applies on
        ' construction.
        Me.lawsecId = a_lawsecId
        v_plantype = a_plantype
        v_topicnahadIds = a_topicnahadIds
        v_keynahadIds = a_keynahadIds
    End Sub

    Public Property id() As Integer
        Set(ByVal value As Integer)
            v_id = value
        End Set
        Get
            Return v_id
        End Get
    End Property

    Public Property caption() As String
        Set(ByVal value As String)
            v_caption = value
            ' Keeps the tree display in step with the caption; assigning Text directly would leave
            ' the stored caption unchanged.
            Me.Text = value
        End Set
        Get
            Return v_caption
        End Get
    End Property

    Public Property f_parentid() As Integer
        Set(ByVal value As Integer)
            v_f_parentid = value
        End Set
        Get
            Return v_f_parentid
        End Get
    End Property

    Public Property desc1() As String
        Set(ByVal value As String)
            v_desc1 = value
        End Set
        Get
            Return v_desc1
        End Get
    End Property

    Public Property hierarchy() As String
        Set(ByVal value As String)
            v_hierarchy = value
        End Set
        Get
            Return v_hierarchy
        End Get
    End Property

    Public Property planlevel() As Integer
        Set(ByVal value As Integer)
            v_planlevel = value
        End Set
        Get
            Return v_planlevel
        End Get
    End Property

    Public Property lawsecId() As String
        Set(ByVal value As String)
            v_lawsecId = value
            ' If the result of sd for the new value, once trimmed, is exactly ",", the stored
            ' value becomes empty; for instance a result of " , " clears it.
            If sd(v_lawsecId).ToString.Trim.Equals(",") Then v_lawsecId = ""
        End Set
        Get
            Return v_lawsecId
        End Get
    End Property

    Public Property plantype() As Integer
        Set(ByVal value As Integer)
            v_plantype = value
        End Set
        Get
            Return v_plantype
        End Get
    End Property

    Public Property OrdNo() As Integer
        Set(ByVal value As Integer)
            v_ordNo = value
        End Set
        Get
            Return v_ordNo
        End Get
    End Property

    Public Property topicnahadIds() As String
        Set(ByVal value As String)
            v_topicnahadIds = value
        End Set
        Get
            Return v_topicnahadIds
        End Get
    End Property

    Public Property keynahadIds() As String
        Set(ByVal value As String)
            v_keynahadIds = value
        End Set
        Get
            Return v_keynahadIds
        End Get
    End Property

End Class
