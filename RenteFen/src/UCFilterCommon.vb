' A filter user control that exposes its date-range and number-range text boxes and two check
' boxes as string and Boolean properties, so a host form can read and set filter values without
' touching the controls. Visibility properties and loadUC hide parts of the filter, and hiding the
' number range moves the check boxes into the freed slots.
Imports System.Windows.Forms

Public Class UCFilterCommon
    ''' <summary>
    ''' Values pass through as raw text with no date parsing or validation, so callers convert and
    ''' check the range themselves.
    ''' </summary>
    Public Property fDate() As String
        Set(ByVal value As String)
            txtFDate.Text = value
        End Set
        Get
            Return txtFDate.Text
        End Get
    End Property
    Public Property tDate() As String
        Set(ByVal value As String)
            txtTDate.Text = value
        End Set
        Get
            Return txtTDate.Text
        End Get
    End Property
    Public Property isLaw() As Boolean
        Set(ByVal value As Boolean)
            chkIsLaw.Checked = value
        End Set
        Get
            Return chkIsLaw.Checked
        End Get
    End Property
    Public Property isRegulation() As Boolean
        Set(ByVal value As Boolean)
            chkIsRegulation.Checked = value
        End Set
        Get
            Return chkIsRegulation.Checked
        End Get
    End Property
    Public Property fNo() As String
        Set(ByVal value As String)
            txtFNo.Text = value
        End Set
        Get
            Return txtFNo.Text
        End Get
    End Property
    Public Property tNo() As String
        Set(ByVal value As String)
            txtTNo.Text = value
        End Set
        Get
            Return txtTNo.Text
        End Get
    End Property
    Public Property visibleLawCheckBox() As Boolean
        Set(ByVal value As Boolean)
            chkIsLaw.Visible = value
        End Set
        Get
            Return chkIsLaw.Visible
        End Get
    End Property

    Public Property visibleRegCheckBox() As Boolean
        Set(ByVal value As Boolean)
            chkIsRegulation.Visible = value
        End Set
        Get
            Return chkIsRegulation.Visible
        End Get
    End Property
    Public Property visibleNO() As Boolean
        Set(ByVal value As Boolean)
            txtFNo.Visible = value
            txtTNo.Visible = value
            lblFNo.Visible = value
            lblTNo.Visible = value
            ' Hiding puts the law box where the from-number box is and the regulation box where
            ' the to-number box is. Setting True again restores visibility only, and the check
            ' boxes keep their moved positions.
            If Not value Then
                chkIsLaw.Left = txtFNo.Left
                chkIsLaw.Top = txtFNo.Top
                chkIsRegulation.Left = txtTNo.Left
                chkIsRegulation.Top = txtTNo.Top
            End If
        End Set
        Get
            ' Reads only the from-number box, which matches the other three only while they are
            ' changed through this setter.
            Return txtFNo.Visible
        End Get
    End Property

    ''' <summary>
    ''' Does the same as setting visibleLawCheckBox and visibleRegCheckBox in one call.
    ''' </summary>
    Public Sub loadUC(a_hasIsLawCheckBX As Boolean, a_hasIsRegCheckBX As Boolean)
        chkIsLaw.Visible = a_hasIsLawCheckBX
        chkIsRegulation.Visible = a_hasIsRegCheckBX

    End Sub

    Private Sub UCFilterCommon_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

End Class
