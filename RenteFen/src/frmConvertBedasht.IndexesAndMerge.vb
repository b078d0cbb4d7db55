' Builds a series of indexes through androidExec and createAndroidDBIndx, and fills the approved
' table by merging rows read from approved1, reporting progress in the form title and the lstRes
' list. androidCreateIndex runs a fixed list of index steps, each in its own Try block so that one
' failure is logged and the rest still run. It then compacts the database file. LawOpinionMerge
' empties approved, reads approved1 in approval-date order and inserts each row with a sequential
' id and a rowno derived from its date. quoteEscape doubles single quotes for the string literals
' that the merge splices into its SQL text.
Imports System.Data.SQLite
Imports System
Imports System.data

Partial Public Class frmConvertBedasht
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each step sets Me.Text to the statement being run, copies it to lstRes and pumps messages so
    ''' the window repaints before the blocking call. A step that throws is logged to lstRes and the
    ''' console, and the next step still runs, so an index that cannot be built never stops the
    ''' sequence. VACUUM comes last so compaction happens after all index builds.
    ''' </summary>
    Private Sub androidCreateIndex()
        lstRes.Items.Add("start androidCreateIndex .... ")
        Try
            Me.Text = "CREATE INDEX ""IX_AIPCONF_Cap"" ON ""aipfav"" (""caption"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            ' Pumping the message queue here lets the new title and list entry paint before the
            ' index build ties up the UI thread.
            Application.DoEvents() : Application.DoEvents()

            ' createAndroidDBIndx takes the table, first column, index name and an optional second
            ' column. The empty fourth argument is used where the matching title names a
            ' single-column index.
            createAndroidDBIndx("aipfav", "caption", "IX_AIPCONF_Cap", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_execR"" ON ""approved"" (""rowno"" ASC, ""executerid"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            ' Here the fourth argument carries the second key column, executerid, matching the
            ' two-column index named in the title.
            createAndroidDBIndx("approved", "rowno", "IX_execR", "executerid")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE INDEX ""IX_execRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""executerid"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            ' Three-column indexes, and several of the two-column ones below, are sent to
            ' androidExec as literal SQL instead of going through createAndroidDBIndx. If the call
            ' throws, the catch only logs and the method moves on.
            androidExec("CREATE INDEX ""IX_execRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""executerid"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_groupR"" ON ""approved"" (""rowno"" ASC, ""rulegroup"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            createAndroidDBIndx("approved", "rowno", "IX_groupR", "rulegroup")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_groupRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""rulegroup"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_groupRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""rulegroup"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            ' The widest index covers title, rowno and all four flag columns in that order.
            Me.Text = "CREATE INDEX ""IX_isallRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""ISLAW"" ASC, ""ISREGULATION"" ASC, ""ISOPINION"" ASC, ""ISCONGRESS"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_isallRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""ISLAW"" ASC, ""ISREGULATION"" ASC, ""ISOPINION"" ASC, ""ISCONGRESS"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_iscongR"" ON ""approved"" (""rowno"" ASC, ""ISCONGRESS"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_iscongR"" ON ""approved"" (""rowno"" ASC, ""ISCONGRESS"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_islawR"" ON ""approved"" (""rowno"" ASC, ""ISLAW"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_islawR"" ON ""approved"" (""rowno"" ASC, ""ISLAW"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_isopR"" ON ""approved"" (""rowno"" ASC, ""ISOPINION"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_isopR"" ON ""approved"" (""rowno"" ASC, ""ISOPINION"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_isregR"" ON ""approved"" (""rowno"" ASC, ""ISREGULATION"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_isregR"" ON ""approved"" (""rowno"" ASC, ""ISREGULATION"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_statusR"" ON ""approved"" (""rowno"" ASC, ""statuscap"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_statusR"" ON ""approved"" (""rowno"" ASC, ""statuscap"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_statusRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""statuscap"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_statusRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""statuscap"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_titleR"" ON ""approved"" (""title"" ASC, ""rowno"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_titleR"" ON ""approved"" (""title"" ASC, ""rowno"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_topicR"" ON ""approved"" (""rowno"" ASC, ""topicid"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_topicR"" ON ""approved"" (""rowno"" ASC, ""topicid"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            ' This is the only step on mmtopic. Like every other step, it does not depend on the
            ' outcome of the steps around it.
            Me.Text = "CREATE INDEX ""IX_topiclevel"" ON ""mmtopic"" (""fehrestlevel"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_topiclevel"" ON ""mmtopic"" (""fehrestlevel"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_yearR"" ON ""approved"" (""rowno"" ASC, ""appyear"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_yearR"" ON ""approved"" (""rowno"" ASC, ""appyear"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE INDEX ""IX_yearRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""appyear"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            androidExec("CREATE INDEX ""IX_yearRT"" ON ""approved"" (""title"" ASC, ""rowno"" ASC, ""appyear"" ASC)")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            Me.Text = "CREATE UNIQUE INDEX ""U_rowno"" ON ""approved"" (""rowno"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            createAndroidDBIndx("approved", "rowno", "U_rowno", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try
        
        Try
            ' This step and the approvedsec steps below only set the title: they add nothing to
            ' lstRes, pump no messages and write no console line. Their progress therefore appears
            ' in the list only when they fail.
            Me.Text = "CREATE  INDEX on  Body , please wait..."

            createAndroidDBIndx("approved", "Body", "IX_ApprBody", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX ""IX_originid"" ON ""approved"" (""originid"" ASC) , please wait..."
            lstRes.Items.Add(Me.Text)
            Application.DoEvents() : Application.DoEvents()

            createAndroidDBIndx("approved", "originid", "IX_originid", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
            Console.Out.WriteLine("androidExc error:" + ex.Message)
        End Try

        Try
            ' Each approvedsec column gets its own single-column index in its own Try, so a
            ' missing column skips only that index.
            Me.Text = "CREATE  INDEX on approvedsec f_approvedid , please wait..."

            createAndroidDBIndx("approvedsec", "f_approvedid", "IX_Secapprovedid", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try


        Try
            Me.Text = "CREATE  INDEX on approvedsec sectext , please wait..."

            createAndroidDBIndx("approvedsec", "sectext", "IX_Secsectext", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX on approvedsec textordno , please wait..."

            createAndroidDBIndx("approvedsec", "textordno", "IX_Sectextordno", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX on approvedsec planids , please wait..."

            createAndroidDBIndx("approvedsec", "planids", "IX_Secplanids", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try


        Try
            Me.Text = "CREATE  INDEX on approvedsec plancaps , please wait..."

            createAndroidDBIndx("approvedsec", "plancaps", "IX_Secplancaps", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX on approvedsec effectiveids , please wait..."

            createAndroidDBIndx("approvedsec", "effectiveids", "IX_Seceffectiveids", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX on approvedsec effectivecaps , please wait..."

            createAndroidDBIndx("approvedsec", "effectivecaps", "IX_Seceffectivecaps", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            Me.Text = "CREATE  INDEX on approvedsec originid , please wait..."

            createAndroidDBIndx("approvedsec", "originid", "IX_Secoriginid", "")
        Catch ex As Exception
            lstRes.Items.Add("androidExc error:" + ex.Message)
        End Try

        Try
            androidExec("VACUUM ;")
        Catch ex As Exception
            Try
                androidExec(" PRAGMA VACUUM ;")
            Catch ex1 As Exception
            End Try
        End Try


        ' Reached however many steps failed, so failures show only in the earlier list entries.
        Me.Text = " End of android indexing creation succsess !"
        lstRes.Items.Add(Me.Text)
        Application.DoEvents() : Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Rebuilds approved from approved1, inserting every source row one statement at a time in
    ''' approvaldate order. id is the 1-based position in that order. rowno is the date's three
    ''' parts joined as one number, times 1000, plus a per-date counter.
    ''' </summary>
    Private Sub LawOpinionMerge(ByVal a_isOracleSource As Boolean)
        lstRes.Items.Add("start Law and Opinion Merging At " + Now.ToLongTimeString)
        Application.DoEvents()
        lstRes.Items.Add("Truncate Table approved At ")
        ' The truncate runs before the read, so if the select or an insert fails later, approved
        ' is left empty or only partly filled.
        SQLExec("Truncate Table approved")
        Application.DoEvents()
        Me.Text = "Fetching data .... at " + Now.ToLongTimeString
        lstRes.Items.Add(Me.Text)
        Application.DoEvents()

        ' m_SameDateCounter numbers consecutive rows that share a cleaned date. m_lastApprovalDate
        ' holds the previous row's cleaned date for that comparison.
        Dim m_SameDateCounter As Integer = 0
        Dim rowcounter As Integer = 0
        Dim m_lastApprovalDate As String = ""
        Dim l_date As String = ""
        Dim l_isdayInvalid As Boolean = False
        ' Sorting by approvaldate keeps the rows of one date adjacent, which the same-date counter
        ' relies on. originType is the constant 1 for every row.
        Dim m_dt As DataTable = GetSQLDT("select id,title,rulegroup,rulegrouptitle,approvaldate,Body,appyear,executercap,executerid,topicid,topiccap,effectivecap,effectiveid,statuscap,statusdate,ISLAW,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,originid ,1 originType  from approved1  order by approvaldate")

        Dim m_Count As Integer = m_dt.Rows.Count
        For Each r_R As DataRow In m_dt.Rows
            rowcounter = rowcounter + 1

            l_isdayInvalid = False
            l_date = r_R("approvaldate").ToString().Trim()
            ' The all-zero date is replaced by 1200/01/01 and flagged, so it takes the max-rowno
            ' lookup below.
            If l_date.Trim.Equals("0000/00/00") Then
                l_date = "1200/01/01"
                l_isdayInvalid = True
            End If
            ' Any other date that is not exactly 10 characters long goes through getValidDate and
            ' is also flagged. A 10-character date is kept exactly as read.
            If l_date.Trim.Length <> 10 Then
                l_date = getValidDate(l_date)
                l_isdayInvalid = True

            End If

            ' The comparison uses cleaned dates while the sort used raw ones. Different bad source
            ' dates that clean to the same value extend one run only when they arrive
            ' consecutively.
            If m_lastApprovalDate.Trim.Equals(l_date.Trim) Then
                m_SameDateCounter = m_SameDateCounter + 1
            Else
                m_SameDateCounter = 1
            End If
            ' l_date must split on '/' into at least three parts; otherwise indexing dateParts
            ' throws and ends the merge.
            Dim dateParts As String() = Split(l_date, "/")
            ' Val reads the leading number of the joined parts. For 1385/04/12 it gives 13850412,
            ' so the base is 13850412000, and rows on that date get 13850412001, 13850412002 and
            ' so on. Keys stay distinct per date only while a date has fewer than 1000 rows.
            Dim m_FirstShomareBandi As Double = Val(dateParts(0) + dateParts(1) + dateParts(2)) * 1000
            If l_isdayInvalid Then
                ' Looks up the highest rowno already stored for the cleaned date l_date, which is
                ' the value written to approvaldate.
                Dim m_MaxSameDateRow As Double = GetSQLDT("select isnull(max(rowno),0) from approved where ltrim(rtrim(approvaldate)) = '" + quoteEscape(l_date.Trim) + "'").Rows(0)(0)
                ' For a flagged date that already has rows in approved, numbering continues from
                ' the stored maximum: with a max of 12000101003 and a counter of 1, the new rowno
                ' is 12000101004. Beep sounds when the previous row had the same cleaned date.
                If m_MaxSameDateRow > 0 Then
                    m_FirstShomareBandi = m_MaxSameDateRow
                    If m_lastApprovalDate.Trim.Equals(l_date.Trim) Then Beep()
                End If
            End If
            
            ' This fallback base is used when Val finds no leading digits, for example when the
            ' first part is empty. It equals the base that the all-zero date produces.
            If m_FirstShomareBandi = 0 Then m_FirstShomareBandi = 12000101000
            m_FirstShomareBandi = m_FirstShomareBandi + m_SameDateCounter
            ' Stored after rowno is computed, so the next row compares against this row's cleaned
            ' date.
            m_lastApprovalDate = l_date


            ' Text columns pass through quoteEscape and are quoted. rulegroup, appyear, originid
            ' and originType are spliced in unquoted, so each must render as a valid SQL number.
            ' The five flag columns become 1 or 0 through IIf. id and rowno come from the counters
            ' above, not from the source id.
            SQLExec("insert into approved (id,title,rowno,rulegroup,rulegrouptitle,approvaldate,appyear,executercap,executerid,topicid,topiccap,effectiveid,statuscap,statusdate,ISLAW,ISREGULATION,ISCORRECTIONLETTER,ISOPINION,ISCONGRESS,originid,effectivecap,body,originType) values(" & rowcounter.ToString().Trim() & ",'" & quoteEscape(r_R("title")) & "'," & m_FirstShomareBandi.ToString().Trim() & "," & r_R("rulegroup") & ",'" & quoteEscape(r_R("rulegrouptitle")) & "','" & quoteEscape(l_date.Trim) & "'," & r_R("appyear") & ",'" & quoteEscape(r_R("executercap")) & "','" & quoteEscape(r_R("executerid")) & "','" & quoteEscape(r_R("topicid")) & "','" & quoteEscape(r_R("topiccap")) & "','" & quoteEscape(r_R("effectiveid")) & "','" & quoteEscape(r_R("statuscap")) & "','" & quoteEscape(r_R("statusdate")) & "'," & IIf(r_R("islaw"), "1", "0") & "," & IIf(r_R("ISREGULATION"), "1", "0") & "," & IIf(r_R("ISCORRECTIONLETTER"), "1", "0") & "," & IIf(r_R("ISOPINION"), "1", "0") & "," & IIf(r_R("ISCONGRESS"), "1", "0") & "," & r_R("originid") & ",'" & quoteEscape(r_R("effectivecap")) & "','" & quoteEscape(r_R("body")) & "'," & r_R("originType") & ")")

            ' Inside the loop, progress goes only to the title; lstRes gets a single entry after
            ' the loop ends.
            Text = "Law and Opinion Merging count : " + rowcounter.ToString().Trim + " from total count :" + m_Count.ToString.Trim
            Application.DoEvents()
        Next
        ' Adds the last progress title. With no source rows, Text still holds the fetching
        ' message, which is then added a second time.
        lstRes.Items.Add(Text)
        lstRes.Items.Add("End Law and Opinion Merging At " + Now.ToLongTimeString)
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal: it's becomes
    ''' it''s. Nothing returns an empty string, and DBNull.Value also turns into an empty string
    ''' through ToString.
    ''' </summary>
    Private Function quoteEscape(ByVal a_value As Object) As String
        If a_value Is Nothing Then Return ""
        Return a_value.ToString().Replace("'", "''")
    End Function

End Class
