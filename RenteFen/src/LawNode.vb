''' <summary>
''' Tree node for a law or one of its sections. It keeps the law and section ids, a node type and
''' the section text. Its visible text is a shortened, line-broken form of the caption.
''' </summary>
Public Class LawNode
    Inherits TreeNode


    Public Property caption() As String
        Get
            Return v_caption
        End Get
        Set(ByVal Value As String)
            v_caption = Value
            ' Only Text is shortened, while v_caption keeps the full value. mmLeft with
            ' g_taghtiCNT limits the shown part, and both "<br/>" and "<br>" become line breaks.
            Me.Text = Replace(Replace(mmLeft(v_caption, g_taghtiCNT), "<br/>", vbCrLf), "<br>", vbCrLf)
            ' The ellipsis is added only when the length from sd exceeds g_taghtiCNT, so a caption
            ' within the limit shows without it.
            If sd(v_caption).Length > g_taghtiCNT Then
                Me.Text = Me.Text + " ..... "
            End If

        End Set
    End Property
    Public Property lawId() As Decimal
        Get
            Return v_lawId
        End Get
        Set(ByVal Value As Decimal)
            v_lawId = Value
        End Set
    End Property
    Public Property lwSectionID() As Decimal
        Get
            Return v_lwSectionID
        End Get
        Set(ByVal Value As Decimal)
            v_lwSectionID = Value
        End Set
    End Property
    Public Property nodeType() As String
        Get
            Return v_nodeType
        End Get
        Set(ByVal Value As String)
            v_nodeType = Value
        End Set
    End Property
    Public Property sectionText() As String
        Get
            Return v_sectionText
        End Get
        Set(ByVal Value As String)
            v_sectionText = Value
        End Set
    End Property

    Sub New(ByVal a_caption As String, ByVal a_lawId As Decimal, ByVal a_lwSectionId As Decimal, ByVal a_nodeType As String, ByVal a_sectionText As String, ByRef a_mnu As ContextMenuStrip)
        MyBase.New()

        v_lawId = a_lawId
        v_nodeType = a_nodeType
        v_lwSectionID = a_lwSectionId
        v_sectionText = a_sectionText
        ' This goes through the property rather than v_caption so that Text gets built.
        Me.caption = a_caption
        Me.ContextMenuStrip = a_mnu
    End Sub
    Private v_caption As String
    Private v_lawId As Decimal
    Private v_lwSectionID As Decimal
    Private v_nodeType As String = ""
    Private v_sectionText As String
End Class
