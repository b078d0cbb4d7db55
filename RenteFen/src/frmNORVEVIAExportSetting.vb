''' <summary>
''' Lets the user save named sets of checked columns and load them again, using the VB
''' GetSetting/SaveSetting registry calls under this form's name. The list of names is kept as one
''' string with "||" between the names. Each name's columns are stored as a comma-separated list of
''' "cn" values, under a key built from that name. init must bind the column table before saving or
''' selecting a name, because both read the checklist's data source and match its rows by "cn".
''' </summary>
Public Class frmNORVEVIAExportSetting
    Private Sub frmNORVEVIAExportSetting_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim dt As New DataTable
        dt.Columns.Add("d", GetType(String))

        Dim s() As String
        ' Names are stored wrapped as "||A||B||", so splitting gives "", "A", "B", "". The empty
        ' pieces are skipped below.
        s = Split(sd(GetSetting("ObraLin", Me.Name, "ExportSettings", "")), "||")
        For Each ss As String In s
            If ss.Trim.Equals("") Then Continue For
            Dim dr As DataRow = dt.NewRow()
            dr("d") = ss
            dt.Rows.Add(dr)
        Next

        Me.cmbExportSettingName.DataSource = dt
        Me.cmbExportSettingName.DisplayMember = "d"
        Me.cmbExportSettingName.ValueMember = "d"
    End Sub
    Public Sub init(ByVal a_dt As DataTable)
        Me.chkLColumn.DataSource = a_dt
        Me.chkLColumn.ValueMember = "cn"
        Me.chkLColumn.DisplayMember = "cnf"
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim sColName As String = ""
        Dim ss As String = "||"
        Dim dt As DataTable = Me.chkLColumn.DataSource()
        For i As Integer = 0 To Me.chkLColumn.Items.Count - 1
            If Me.chkLColumn.GetItemChecked(i) = True Then
                ' Adds a comma only after the first column, so checking columns a and c gives
                ' "a,c". The row is read through DefaultView(i), so item order must match view
                ' order.
                sColName &= IIf(sColName.Trim = "", "", ",") & dt.DefaultView(i).Item("cn").ToString.Trim
            End If
        Next

        ss = GetSetting("ObraLin", Me.Name, "ExportSettings", "")
        ' An empty store starts as "||", so every name is enclosed by "||" on both sides. This
        ' lets the Contains check below match whole names only.
        If sd(ss).ToString.Trim.Equals("") Then
            ss = "||"
        End If

        If Not ss.Contains("||" & getContentPersian(txtExportName.Text.Trim) & "||") Then
            ss &= getContentPersian(txtExportName.Text.Trim) & "||"
        End If

        ' A name that already exists is not added to the list again, but its column list is still
        ' overwritten.
        SaveSetting("ObraLin", Me.Name, "ExportSettings", ss)
        SaveSetting("ObraLin", Me.Name, "ExportSetting_" & getContentPersian(txtExportName.Text.Trim), sColName)

    End Sub

    Private Sub cmbExportSettingName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbExportSettingName.SelectedIndexChanged
        Try
            txtExportName.Text = cmbExportSettingName.Text

            ' If nothing is saved under this name, no boxes are checked. Boxes already checked
            ' are cleared first.
            Dim s As String = GetSetting("ObraLin", Me.Name, "ExportSetting_" & getContentPersian(txtExportName.Text.Trim), "")

            Dim ss() As String = Split(s, ",")
            Dim dt As DataTable = Me.chkLColumn.DataSource()

            For i As Integer = 0 To Me.chkLColumn.Items.Count - 1
                Me.chkLColumn.SetItemChecked(i, False)
            Next

            For Each sTmp As String In ss
                If sTmp.Trim.Equals("") Then Continue For
                For i As Integer = 0 To Me.chkLColumn.Items.Count - 1
                    ' Both sides are trimmed before comparing. A saved column with no matching row
                    ' is ignored.
                    If dt.DefaultView(i).Item("cn").ToString.Trim.Equals(sTmp.Trim) Then
                        Me.chkLColumn.SetItemChecked(i, True)
                    End If
                Next
            Next

        Catch ex As Exception

        End Try

    End Sub
End Class
