''' <summary>
''' Used with TreeviewForm to display all Organization chart items with AutoAddOrg function in TreeVwFrm
''' which was created for reusable.
''' Last update= 10 June, 2015
''' </summary>
Public Class OrgNode
    Inherits TreeNode

    ''' <summary>
    ''' Returns a deep copy of this node and its whole subtree. The constructor does not take OrdNo,
    ''' so it is set separately. The new node has no parent and no TreeView until someone adds it to
    ''' one.
    ''' </summary>
    Public Function copy() As OrgNode
        Dim ogn As New OrgNode(id, caption, f_parentid, desc1, hierarchy, Orglevel, lawId, lawsecId, createdate)
        ogn.OrdNo = OrdNo
        copy(ogn, Nodes)
        Return ogn
    End Function

    ''' <summary>
    ''' UPDATE 10 June, 2015
    ''' </summary>
    Private Sub copy(ByRef a_parentNode As OrgNode, ByRef a_nodes As TreeNodeCollection)
        ' Every child must be an OrgNode, or the For Each cast throws InvalidCastException. Each
        ' clone's own subtree is built before the clone is added to its parent, so child order is
        ' preserved.
        For Each n As OrgNode In a_nodes
            Dim ogn As New OrgNode(n.id, n.caption, n.f_parentid, n.desc1, n.hierarchy, n.Orglevel, n.lawId, n.lawsecId, n.createdate)
            ogn.OrdNo = n.OrdNo
            ' Leaves skip the recursive call, though an empty collection would also just run zero
            ' iterations.
            If n.Nodes.Count > 0 Then
                copy(ogn, n.Nodes)
            End If
            a_parentNode.Nodes.Add(ogn)
        Next
    End Sub

    ''' <summary>
    ''' Leaves every field at its initializer default (0 or empty string) and the node Text empty.
    ''' </summary>
    Sub New()
    End Sub
    Sub New(a_id As Integer, a_caption As String, a_parentId As Integer, a_desc1 As String, a_hierarchy As String, a_Orglevel As Integer, a_lawId As String, a_lawsecId As String, a_createdate As String)
        ' The base constructor sets the displayed Text. The fields below are written directly, so
        ' the caption and lawsecId setters do not run here, and a lawsecId of "," is kept as
        ' given.
        MyBase.New(a_caption)
        v_id = a_id
        v_caption = a_caption
        v_f_parentid = a_parentId
        v_desc1 = a_desc1
        v_hierarchy = a_hierarchy
        v_Orglevel = a_Orglevel
        v_lawId = a_lawId
        v_lawsecId = a_lawsecId
        v_createdate = a_createdate
    End Sub

    Private v_id As Integer = 0
    Property id() As Integer
        Get
            Return v_id
        End Get
        Set(ByVal value As Integer)
            v_id = value
        End Set
    End Property

    Private v_caption As String = ""
    Property caption() As String
        Get
            Return v_caption
        End Get
        Set(ByVal value As String)
            v_caption = value
            ' Keeps the label shown in the tree in step with caption whenever it is reassigned.
            Me.Text = value
        End Set
    End Property

    Private v_f_parentid As Integer = 0
    Property f_parentid() As Integer
        Get
            Return v_f_parentid
        End Get
        Set(ByVal value As Integer)
            v_f_parentid = value
        End Set
    End Property

    Private v_desc1 As String = ""
    Property desc1() As String
        Get
            Return v_desc1
        End Get
        Set(ByVal value As String)
            v_desc1 = value
        End Set
    End Property

    Private v_hierarchy As String = ""
    Property hierarchy() As String
        Get
            Return v_hierarchy
        End Get
        Set(ByVal value As String)
            v_hierarchy = value
        End Set
    End Property

    Private v_Orglevel As Integer = 0
    Property Orglevel() As Integer
        Get
            Return v_Orglevel
        End Get
        Set(ByVal value As Integer)
            v_Orglevel = value
        End Set
    End Property

    Private v_lawsecId As String = ""
    Property lawsecId() As String
        Get
            Return v_lawsecId
        End Get
        Set(ByVal value As String)
            v_lawsecId = value
            ' The value is stored first and then cleared if mdlDB.sd of it, trimmed, equals a lone
            ' comma. For example, " , " ends up stored as empty.
            If mdlDB.sd(v_lawsecId).ToString.Trim.Equals(",") Then
                v_lawsecId = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Has no initializer, so it defaults to 0, and copy must carry it over by hand.
    ''' </summary>
    Private v_ordNo As Integer
    Property OrdNo() As Integer
        Get
            Return v_ordNo
        End Get
        Set(ByVal value As Integer)
            v_ordNo = value
        End Set
    End Property

    Private v_lawId As String = ""
    Property lawId() As String
        Get
            Return v_lawId
        End Get
        Set(ByVal value As String)
            v_lawId = value

        End Set
    End Property

    Private v_createdate As String = ""
    Property createdate() As String
        Get
            Return v_createdate
        End Get
        Set(ByVal value As String)
            v_createdate = value
        End Set
    End Property
End Class
