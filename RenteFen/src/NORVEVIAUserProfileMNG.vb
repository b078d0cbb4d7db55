''' <summary>
''' Shows a font dialog preset from the current user's saved font and, on OK, saves the new choice
''' and rebuilds the shared g_matnStyle CSS string. Settings are stored per user under application
''' "MMLawTanghih", in section username &amp; "UsrPrf".
''' </summary>
Public Class NORVEVIAUserProfileMNG

    Public Sub ShowFont()
        Dim fntDef As New System.Windows.Forms.FontDialog
        ' Each read falls back to the dialog's default font value when nothing is saved yet.
        Dim fconfig_N As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTN", fntDef.Font.FontFamily.Name)
        Dim fconfig_S As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTS", fntDef.Font.Size)
        Dim fconfig_I As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTI", fntDef.Font.Italic)
        Dim fconfig_B As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTB", fntDef.Font.Bold)
        Dim fconfig_SO As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTSO", fntDef.Font.Strikeout)
        Dim fconfig_U As String = GetSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTU", fntDef.Font.Underline)

        ' Only the saved family and size are applied to the dialog's starting font.
        fntDef.Font = New System.Drawing.Font(fconfig_N, CSng(fconfig_S))
        Dim result As DialogResult = fntDef.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then

            ' Saving happens only on OK, so Cancel leaves the settings and g_matnStyle unchanged.
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTN", fntDef.Font.FontFamily.Name)
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTS", fntDef.Font.Size)
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTI", fntDef.Font.Italic)
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTB", fntDef.Font.Bold)
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTSO", fntDef.Font.Strikeout)
            SaveSetting("MMLawTanghih", g_UserCurr.usrname & "UsrPrf", "FNTU", fntDef.Font.Underline)

            ' Invariant culture keeps a decimal point, so Arial at 12.5 yields "font-family:
            ' "Arial",Tahoma, Times, serif;font-size: 12.5px;" including its outer quotes.
            g_matnStyle = """font-family: """ & fntDef.Font.FontFamily.Name & """,Tahoma, Times, serif;font-size: " & fntDef.Font.Size.ToString(System.Globalization.CultureInfo.InvariantCulture) & "px;"""

        End If

    End Sub

End Class
