' Imports a text listing of laws into the approvedrailway table and links the law sections it
' finds to the plan named in txtPlanId. convertInternalApproved reads the file as lines and treats
' each line holding the heading marker as the start of a law. It walks back from that line to
' gather the title, looks the title up in lwlaw, and stages approvedrailway rows in an in-memory
' table. Field label lines after the heading fill columns of the last staged row. Body lines are
' matched against lwSection, which appends section ids and inserts lwlawplan rows at once, while
' approvedrailway rows are saved in one batch at the end. getMeansList returns a fixed list of
' spelling-variant pairs and is not called in this file.
Imports System.IO
Imports System.Data.SQLite
Imports System.Globalization

Partial Public Class frmRailWayImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lines are split only on vbCrLf, so a file using bare LF breaks becomes a single line.
    ''' Progress and per-law findings go to lstError and the form caption. txtPlanId must hold a
    ''' plain integer; otherwise Long.Parse throws before any database change.
    ''' </summary>
    Private Sub convertInternalApproved(ByVal a_pathName As String)


        lstError.Items.Clear()
        Dim objReader As System.IO.StreamReader
        objReader = New System.IO.StreamReader(a_pathName)

        Dim sFileContent As String
        sFileContent = objReader.ReadToEnd
        objReader.Close()

        ' The original caption is kept so that each progress update rebuilds it instead of
        ' appending to the previous text.
        Dim str As String = Me.Text
        Dim strArray() As String
        strArray = Split(sFileContent, vbCrLf)

        Dim nMax As Integer = strArray.Length

        Dim cntAssigned As Integer = 0
        Dim cntUnAssigned As Integer = 0
        Dim lastIdLaw As String = ""
        ' Parsing and reformatting with the invariant culture turns input such as "+42" into "42"
        ' before it is placed in the SQL text.
        Dim f_lwplanid As String = Long.Parse(txtPlanId.Text.Trim, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
        ' Old plan links are removed up front and new ones are inserted one by one during the
        ' scan, so a later failure leaves this plan holding only the links made so far.
        mdlDB.SQLiteNahadExec("delete from lwlawplan where f_lwplanid=" & f_lwplanid, Nothing, "")
        ' The id=-1 query yields an empty table with the approvedrailway schema; every staged row
        ' is added to it.
        Dim tblApprovedRailway As DataTable = mdlDB.getSQLDT("select * from approvedrailway where id=-1")
        ' This is the base for new ids. With max(id)=10 the base is 11, and each staged row takes
        ' base plus the staged count plus 1, giving 12, 13, 14 and so on. An empty table gives
        ' base 1, so the first id is 2.
        Dim lastid_approvedrailway As Decimal = mdlDB.getSQLDT("select isnull(max(id),0)+1 from approvedrailway ").Rows(0)(0)
        For i As Integer = LBound(strArray) To UBound(strArray)
            Dim strRow As String
            strRow = strArray(i)
            ' Blank lines are skipped here, but the backward walk and the body scan still visit
            ' them and test for blanks themselves.
            If (strRow.Trim.Equals("")) Then Continue For
            ' The title lines sit above the heading, so the walk runs back from the previous line
            ' until it reaches a line starting with قانون or passes the file start.
            If strRow.Contains("شـناسـنامه قـانـون") Then
                lstError.Items.Add("-------------------------------------------------------------------")
                Dim curLawCaption As String = ""
                lastIdLaw = ""
                Dim curLawYear As String = ""
                Dim tmpIdx As Integer = i - 1
                Do While (tmpIdx >= 0)
                    ' Prepending keeps curLawYear in file order even though the walk runs upward.
                    curLawYear = strArray(tmpIdx) & " " & curLawYear

                    If curLawCaption.Trim.Equals("") Then
                        ' If several laws match, the first returned row is taken. Once a caption
                        ' is found, later lines of the walk are not looked up. A blank line
                        ' matches every caption, so it is not taken.
                        Dim tmpTbl As DataTable = mdlDB.getSQLiteNahadDT("select id,caption from lwlaw where caption like '%" & strArray(tmpIdx).Trim.Replace("'", "''") & "%'", Nothing, "")
                        If (tmpTbl.Rows.Count > 0) AndAlso Not strArray(tmpIdx).Trim.Equals("") Then
                            cntAssigned += 1
                            curLawCaption = tmpTbl.Rows(0)("caption").ToString.Trim
                            lstError.Items.Add(" عنوان قانون پيدا شده:" & curLawCaption)
                            lastIdLaw = tmpTbl.Rows(0)("id").ToString.Trim
                            ' Rows in approved whose originid equals the matched law id serve as
                            ' templates, and each one is copied into a new staged approvedrailway
                            ' row.
                            Dim actRailwayID As DataTable = mdlDB.getSQLDT("select * from approved where originid=" & tmpTbl.Rows(0)("id").ToString.Trim)
                            ' If there is no template, a placeholder row marked title -2000 is
                            ' built in memory. It only feeds the copy below and is not saved by
                            ' this method. Its id is max(id)+1, or 2 on an empty table.
                            If (actRailwayID.Rows.Count = 0) Then
                                Dim nrw As DataRow = actRailwayID.NewRow
                                nrw("id") = mdlDB.getSQLDT("select isnull(max(id),1)+1 from approved").Rows(0)(0)
                                nrw("title") = "-2000"
                                actRailwayID.Rows.Add(nrw)
                            End If

                            For Each rw As DataRow In actRailwayID.Rows
                                Dim nRowApprovedRailway As DataRow = tblApprovedRailway.NewRow
                                ' Every column of approved is copied by name, so approvedrailway
                                ' needs a column for each such name. The id and titlerail set next
                                ' overwrite the copied values.
                                For Each clm As DataColumn In actRailwayID.Columns
                                    nRowApprovedRailway(clm.ColumnName) = rw(clm.ColumnName)
                                Next
                                nRowApprovedRailway("id") = lastid_approvedrailway + tblApprovedRailway.Rows.Count + 1
                                nRowApprovedRailway("titlerail") = strArray(tmpIdx).Trim
                                nRowApprovedRailway.EndEdit()
                                tblApprovedRailway.Rows.Add(nRowApprovedRailway)

                            Next

                        End If
                    Else
                        ' After a match, each farther line that the walk still visits stages its
                        ' own row marked title -1000 holding that line's text. The last staged row
                        ' may therefore be one of these rather than a copied one.
                        Dim nRowApprovedRailway As DataRow = tblApprovedRailway.NewRow
                        nRowApprovedRailway("id") = lastid_approvedrailway + tblApprovedRailway.Rows.Count + 1
                        nRowApprovedRailway("title") = "-1000"
                        nRowApprovedRailway("titlerail") = strArray(tmpIdx).Trim
                        nRowApprovedRailway.EndEdit()
                        tblApprovedRailway.Rows.Add(nRowApprovedRailway)

                    End If

                    ' The line that stops the walk has already been handled and added to
                    ' curLawYear.
                    If Strings.Left(strArray(tmpIdx).Trim, 5).Trim.Equals("قانون") Then Exit Do
                    tmpIdx -= 1
                Loop


                If (curLawCaption.Trim.Equals("")) Then
                    lstError.Items.Add(" عنوان قانون پيدا شده: ??????????????  ")
                    lstError.Items.Add("عنوان قانون:" & curLawYear)
                    cntUnAssigned += 1
                    ' An unmatched heading still stages its own row, marked with title -1000, for
                    ' its field and body lines below.
                    Dim nRowApprovedRailway As DataRow = tblApprovedRailway.NewRow
                    nRowApprovedRailway("id") = lastid_approvedrailway + tblApprovedRailway.Rows.Count + 1
                    nRowApprovedRailway("title") = "-1000"
                    nRowApprovedRailway("titlerail") = curLawYear.Trim
                    nRowApprovedRailway.EndEdit()
                    tblApprovedRailway.Rows.Add(nRowApprovedRailway)
                Else
                    lstError.Items.Add("عنوان قانون:" & curLawYear)
                End If

            End If

            ' Field lines always write to the last staged row, which belongs to the current
            ' heading, matched or not.
            If strRow.Contains("مرجع (مراجع) تصویب:") Then
                ' fetchCols takes lstError, the line and the label. Only the results for approver,
                ' approval date, executor, status and effective are stored; the results for the
                ' other labels are not kept.
                tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("approvercaprail") = fetchCols(lstError, strRow, "مرجع (مراجع) تصویب:")
            End If

            If strRow.Contains("تاریخ تصویب:") Then
                tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("appdaterail") = fetchCols(lstError, strRow, "تاریخ تصویب:")
            End If


            If strRow.Contains("دستگاه اجرایی:") Then
                tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("executercaprail") = fetchCols(lstError, strRow, "دستگاه اجرایی:")
            End If


            If strRow.Contains("شماره ابلاغ:") Then
                fetchCols(lstError, strRow, "شماره ابلاغ:")
            End If

            If strRow.Contains("تاریخ ابلاغ:") Then
                fetchCols(lstError, strRow, "تاریخ ابلاغ:")
            End If


            If strRow.Contains("شماره انتشار:") Then
                fetchCols(lstError, strRow, "شماره انتشار:")
            End If

            If strRow.Contains("تاریخ انتشار:") Then
                fetchCols(lstError, strRow, "تاریخ انتشار:")
            End If



            If strRow.Contains("تاریخ تایید شورای نگهبان:") Then
                fetchCols(lstError, strRow, "تاریخ تایید شورای نگهبان:")
            End If

            If strRow.Contains("تاریخ اجرا:") Then
                fetchCols(lstError, strRow, "تاریخ اجرا:")
            End If


            If strRow.Contains("مهلت اعتبار:") Then
                fetchCols(lstError, strRow, "مهلت اعتبار:")
            End If

            If strRow.Contains("وضعیت تنقیحی قانون:") Then
                fetchCols(lstError, strRow, "وضعیت تنقیحی قانون:")
            End If


            If strRow.Contains("وضعیت:") Then
                tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("statuscaprail") = fetchCols(lstError, strRow, "وضعیت:")
            End If

            If strRow.Contains("اثرگذار:") Then
                tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("effectivecaprail") = fetchCols(lstError, strRow, "اثرگذار:")
            End If
            If strRow.Contains("اثرپذیر:") Then
                fetchCols(lstError, strRow, "اثرپذیر:")
            End If

            ' The body runs from the next line up to and including the next heading line, or to
            ' the file end. The outer loop still visits these lines afterwards, so a heading among
            ' them is processed there as usual.
            If strRow.Contains("متن قانون:") Then
                Dim strBuf As String = ""
                Dim lastSecID As String = ""
                Dim lastSecTxt As String = ""


                For tmpIdx As Integer = i + 1 To UBound(strArray)
                    strBuf &= " " & strArray(tmpIdx)

                    ' When a law has been matched, a line is linked only if it is non-blank and
                    ' some section of that law contains its text; the first matching section is
                    ' used.
                    If Not lastIdLaw.Trim.Equals("") Then
                        Dim tbllwSection As DataTable = mdlDB.getSQLiteNahadDT("select id,SectionText from lwSection where F_lwLawID=" & lastIdLaw.Trim & " AND SectionText like '%" & strArray(tmpIdx).Trim.Replace("'", "''") & "%' ", Nothing, "")
                        ' A blank line matches every section, so it links none.
                        If (tbllwSection.Rows.Count > 0) AndAlso Not strArray(tmpIdx).Trim.Equals("") Then
                            lastSecTxt = tbllwSection.Rows(0)("SectionText").ToString.Trim
                            ' Only a change of section records anything, so consecutive lines of
                            ' one section count once. Lines matching sections 5, 5, 7, 5 append
                            ' ids 5, 7, 5 to bodyrailsecids, add three lines to bodyrail and
                            ' insert three lwlawplan rows.
                            If Not lastSecID.Trim.Equals(tbllwSection.Rows(0)("id").ToString.Trim) Then
                                lastSecID = tbllwSection.Rows(0)("id").ToString.Trim
                                Try
                                    ' An error here is shown in a message box, and the insert
                                    ' below still runs.
                                    tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrailsecids") = mdlDB.sd(tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrailsecids")) & " , " & tbllwSection.Rows(0)("id").ToString.Trim
                                    tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrail") = mdlDB.sd(tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrail")) & " " & strArray(tmpIdx).Trim
                                Catch ex As Exception
                                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                                End Try
                                Try
                                    ' Each link is inserted at once with an empty sectext, user
                                    ' 'system', planstate 1 and recstate 0, apart from the final
                                    ' approvedrailway save.
                                    mdlDB.SQLiteNahadExec("insert into lwlawplan (f_lwplanid,f_lwlawsecid,sectext,username,planstate,recstate) values (" & f_lwplanid & "," & lastSecID.Trim & ",'','system',1,0) ", Nothing, "")
                                Catch ex As Exception
                                    MsgBox("خطا در ثبت احکام پلان" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "خطا در ثبت احکام پلان")
                                End Try
                            End If
                        End If
                    Else
                        ' When no law was matched, every body line is appended, including the
                        ' closing heading line if one is reached.
                        tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrail") = mdlDB.sd(tblApprovedRailway.Rows(tblApprovedRailway.Rows.Count - 1)("bodyrail")) & " " & strArray(tmpIdx).Trim
                    End If
                    ' The check comes after the line has been handled, so the next heading line is
                    ' itself queried or appended before the scan stops.
                    If strArray(tmpIdx).Contains("شـناسـنامه قـانـون") Then Exit For
                Next
            End If

            ' The caption shows lines done out of the total line count, plus the unmatched,
            ' matched and total law counts. DoEvents lets the form repaint during the long loop.
            Me.Text = str & " تعداد " & (i + 1).ToString.Trim & " از تعداد کل " & nMax.ToString.Trim & " پيدا نشده: " & cntUnAssigned.ToString.Trim & " پيدا شده: " & cntAssigned.ToString.Trim & " کل مصوبات: " & (cntUnAssigned + cntAssigned).ToString.Trim
            Application.DoEvents()

        Next
        Try
            ' All staged rows are written by one adapter Update. If it fails, the message is
            ' shown, and the lwlawplan changes made earlier remain.
            mdlDB.getSQLDAComplete("select * from approvedrailway").Update(tblApprovedRailway)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "save error")
        End Try
        Application.DoEvents()

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Builds a new list of SynonymousENT pairs. Each pair holds two spellings of the same text,
    ''' such as a word joined to or split from a prefix (بمدت and به مدت), variant letter forms, or
    ''' a digit and a spelled-out number.
    ''' </summary>
    Private Function getMeansList() As List(Of SynonymousENT)
        Dim lst As New List(Of SynonymousENT)
        ' The two spellings differ only in the separator: a space in one and a zero-width
        ' non-joiner (U+200C) in the other.
        lst.Add(New SynonymousENT("راه آهن", "راه" & ChrW(&H200C) & "آهن"))
        lst.Add(New SynonymousENT("بدرياچه", "به درياچه"))
        lst.Add(New SynonymousENT("وسائل", "وسايل"))
        lst.Add(New SynonymousENT("قانون اساسي مشروطيت", "فرمان مشروطیت"))
        lst.Add(New SynonymousENT("نفط", "نفت"))
        lst.Add(New SynonymousENT("اتاق", "اطاق"))
        lst.Add(New SynonymousENT("معرفة", "معرفه"))
        lst.Add(New SynonymousENT("ژاپون", "ژاپن"))
        lst.Add(New SynonymousENT("6", "شش"))
        lst.Add(New SynonymousENT("هولست", "هولت"))
        lst.Add(New SynonymousENT("بمدت", "به مدت"))
        lst.Add(New SynonymousENT("ميرجاوه", "مير جاوه"))
        lst.Add(New SynonymousENT("براه", "به راه"))
        lst.Add(New SynonymousENT("بمخارج", "به مخارج"))
        lst.Add(New SynonymousENT("پانصدهزار", "پانصد هزار"))
        lst.Add(New SynonymousENT("كشتيراني", "كشتي راني"))
        lst.Add(New SynonymousENT("آئين", "آيين"))
        lst.Add(New SynonymousENT("بصندوق", "به صندوق"))

        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))
        lst.Add(New SynonymousENT("", ""))

        ' The last entry pairs the zero-width non-joiner itself with a plain space.
        lst.Add(New SynonymousENT(ChrW(&H200C), " "))

        Return lst

    End Function

End Class
