Imports System.Data.SQLite
Imports System.Data.SqlClient
Imports PelnoNex.ClsFlDateFa
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the lwplan table and seeds it with the two-level subject plan, but only when the
    ''' table does not exist yet. An existing plan is never overwritten; the user gets an error
    ''' message and nothing is changed.
    ''' </summary>
    Private Sub mnuActions_PlanCreatePrimInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuActions_PlanCreatePrimInfo.Click
        Dim resp As MsgBoxResult
        ' The confirmation is asked before anything is read from the database. So the user is
        ' asked even when the table turns out to exist and the handler then refuses in the Else
        ' branch.
        resp = MsgBox("با اينکار، عملا اطلاعات کدهاي موضوعي و ...پاک و مجددا به حالت خام ايجاد خواهد شد، آيا مطمئن هستيد؟", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "???????")
        ' Any answer other than Yes returns here, before the database is touched.
        If resp <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' mytbl is declared before the Try so it is still in scope at the test after End Try.
        ' Starting it at Nothing gives that test a defined value if the helper throws before
        ' assigning anything.
        Dim mytbl As DataTable = Nothing
        ' Only the probe is inside this Try. The CREATE TABLE and every insert run outside it, so
        ' an exception from any of them leaves the handler at that statement, and the rows
        ' inserted before it stay written.
        Try
            ' This query is only a probe for whether lwplan exists. When the table is missing,
            ' SQLite rejects the statement. Whether the helper throws or returns Nothing, mytbl
            ' stays Nothing and the seeding branch runs.
            Dim str1 As String = "select count(*) from lwplan"
            ' No connection object is created in this method. vcn goes to the helper still
            ' Nothing, so which connection the probe uses is decided inside getSQLiteNahadDT.
            Dim vcn As SQLiteConnection = Nothing
            ' Only two things about the result are tested below: whether it is Nothing and how
            ' many rows it has. The count value itself is never read.
            mytbl = getSQLiteNahadDT(str1, vcn, "")
        Catch ex As Exception

        End Try
        ' If the table exists, count(*) always returns exactly one row, even when the table is
        ' empty. So this branch is taken only when the probe failed, and an existing but empty
        ' lwplan still goes to the Else branch.
        If mytbl Is Nothing OrElse mytbl.Rows.Count = 0 Then
            ' strCr only ever holds the single CREATE statement. The "" start value has no effect,
            ' because the next executed line assigns it.
            Dim strCr As String = ""
            ' No IF NOT EXISTS is needed here, because the probe above has already found the table
            ' missing. SQLite accepts backticks as identifier quotes and does not enforce VARCHAR
            ' lengths, so the sizes only describe intent. Because id is an INTEGER PRIMARY KEY it
            ' is the rowid, so every insert below must use a distinct id.
            strCr = "CREATE TABLE `lwplan` (id INTEGER NOT NULL PRIMARY KEY ,caption VARCHAR(500) NOT NULL,planlevel INTEGER , plantype INTEGER ,f_parentid INTEGER,desc1 VARCHAR(8000),hierarchy VARCHAR(2000),`lawsecId`  VARCHAR(8000) )"
            ' The table must exist before the first insert, so this statement has to stay ahead of
            ' all of them.
            SQLiteNahadExec(strCr, Nothing, "")
            ' This str1 is a separate variable from the one declared inside the Try, whose scope
            ' ended at End Try. It is reused for every insert, and each assignment replaces the
            ' previous statement. So each assignment must stay directly before its own
            ' SQLiteNahadExec call, or one statement would run twice and another would be skipped.
            Dim str1 As String
            ' Each row gives its id explicitly instead of letting SQLite assign one. The child
            ' rows refer to these numbers through f_parentid and hierarchy, so the ids must stay
            ' fixed. Ids 1 to 13 are the level-1 headings: planlevel 1, f_parentid 0 and a
            ' hierarchy holding only their own id, for example ",1,". All rows use plantype 1 and
            ' leave desc1 and lawsecId empty.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (1,'1-کليات',1,1,0,'',',1,','') "
            ' The values must follow the column list order: id, caption, planlevel, plantype,
            ' f_parentid, desc1, hierarchy, lawsecId. Captions sit inside single-quoted SQL
            ' literals, so any caption added with an apostrophe needs that apostrophe doubled.
            SQLiteNahadExec(str1, Nothing, "")
            ' ChrW(&H200F) is the Unicode right-to-left mark, spliced in because it is invisible
            ' inside a literal. It becomes part of the stored caption, so any code that compares
            ' captions has to include the same character.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (2,'2-حمايت" & ChrW(&H200F) & "هاي قانوني و حقوق شهروندي ',1,1,0,'',',2,','') "
            ' This caption literal ends with a space before its closing quote, and that space is
            ' stored as part of the caption. Ids 4 and 11 do the same, so an exact caption
            ' comparison has to allow for trailing spaces.
            SQLiteNahadExec(str1, Nothing, "")
            ' Id 3's caption keeps a double space exactly as written, and SQLite stores the text
            ' unchanged.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (3,'3-ساختار  بخش سلامت',1,1,0,'',',3,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Two marks are spliced into this caption, so the stored text is the literal pieces
            ' joined in exactly the order shown.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (4,'4-سازمان" & ChrW(&H200F) & "هاي حرفه" & ChrW(&H200F) & "اي بخش سلامت ',1,1,0,'',',4,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Heading prefixes are not all digits and are not unique. Ids 5 and 6 begin with the
            ' same non-digit character, so the prefix can neither serve as a key nor be parsed as
            ' a number for ordering.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (5,'ث-بهداشت',1,1,0,'',',5,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (6,'ث-تحقيقات پزشکي',1,1,0,'',',6,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' The number in a heading caption is not its id. This row, id 7, has the prefix "5-",
            ' and id 10 below has "6-". Code that needs a particular heading has to use the id.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (7,'5-درمان و توانبخشي',1,1,0,'',',7,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (8,'ج-صاحبان حرف و ارائه" & ChrW(&H200F) & "دهندگان خدمات',1,1,0,'',',8,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Id 9 also uses a non-digit prefix, and it differs from the prefixes of ids 5, 6 and
            ' 8.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (9,'چ-تجهيزات پزشکي',1,1,0,'',',9,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Only ids 1, 2, 3, 4, 7 and 10 have digit prefixes, and those run 1 to 6 in
            ' increasing id order. The other seven headings use non-digit prefixes.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (10,'6-نيروي انساني بخش سلامت',1,1,0,'',',10,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Id 11's caption holds a double space, a spliced mark and a trailing space, and all
            ' three are stored.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (11,'ح-امور دارويي،  مواد خوردني و آشاميدني و آرايشي ، سرم و فرآورده" & ChrW(&H200F) & "هاي بيولوژيک ',1,1,0,'',',11,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (12,'خ-بودجه و امور مالي',1,1,0,'',',12,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Id 13 is the last level-1 heading, so 13 is the highest f_parentid any level-2 row
            ' here uses. A new heading needs an id that does not collide with the level-2 ids that
            ' follow, which run from 14 up to 102.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (13,'د-امور کيفري بخش سلامت',1,1,0,'',',13,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' From here on every row is a level-2 entry. Its f_parentid must be one of the heading
            ' ids 1 to 13, and its hierarchy is the parent id then its own id, wrapped in commas.
            ' For example, id 14 under heading 6 gets ",6,14,". The enclosing commas keep each id
            ' delimited, so a search for ",6," cannot match ",16,". No foreign key is declared, so
            ' f_parentid and hierarchy have to be kept in agreement by hand whenever a row is
            ' added or moved.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (14,'1 –  اصول کلي ',2,1,6,'',',6,14,','') "
            ' Level-2 rows are inserted in the order of their caption text, not grouped by parent,
            ' so one heading's children have scattered ids. For example, heading 6's children are
            ' 14, 45, 58 and 70.
            SQLiteNahadExec(str1, Nothing, "")
            ' The number at the start of a caption is its position among its siblings and is
            ' separate from the id. Several rows start with "1 –" under different parents, so the
            ' caption prefix cannot be used to find a row.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (15,'1 – آموزش پزشکي و پيراپزشکي',2,1,10,'',',10,15,','') "
            ' Worked example: a hierarchy search with LIKE '%,10,%' matches heading 10 itself
            ' (",10,") and also its children 15, 48, 63 and 72, whose hierarchies all begin with
            ' ",10,". To get only the children, also require planlevel 2 or f_parentid 10.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (16,'1 - بهداشت عمومي و اقدامات پيشگيرانه',2,1,5,'',',5,16,','') "
            ' The separator after the number varies. Id 14 uses an en dash, this row uses a
            ' hyphen, and id 92 has no space before its dash, so splitting captions on one fixed
            ' separator does not work for every row.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (17,'1 - تاسيس بيمارستان، درمانگاه، کلينيک، مطب  و امثال آن',2,1,8,'',',8,17,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (18,'1 – حق برخورداري از حمايت هاي بهداشتي',2,1,2,'',',2,18,','') "
            ' Heading 2's children are 18, 29, 49, 62, 75, 85, 90, 95, 97 and 100. They carry the
            ' numbers 1 to 10 with none missing.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (19,'1 - خدمات رايگان درماني',2,1,7,'',',7,19,','') "
            ' Heading 7 has 16 children: ids 19, 27, 31, 33, 34, 36, 39, 40, 46, 60, 73, 84, 91,
            ' 96, 98 and 101, numbered 1 to 16.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (20,'1 – ساخت و توليد تجهيزات پزشکي',2,1,9,'',',9,20,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (21,'1 – سازمان نظام پزشکي',2,1,4,'',',4,21,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (22,'1 - ماليات سلامت',2,1,12,'',',12,22,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (23,'1 - مقررات عمومي دارو',2,1,11,'',',11,23,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (24,'1 - مقررات کيفري بهداشتي',2,1,13,'',',13,24,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (25,'1 – وزارت بهداشت، درمان و آموزش پزشکي',2,1,3,'',',3,25,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (26,'1- تعاريف ',2,1,1,'',',1,26,','') "
            ' Heading 1 has the fewest children, only ids 26 and 54. Every heading from 1 to 13
            ' gets at least one level-2 row.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (27,'10 – پيوند اعضاء',2,1,7,'',',7,27,','') "
            ' Because rows follow caption text order, "10 –" sorts after every caption starting
            ' with 1 and before those starting with 2. So id 27 comes right after id 26 and before
            ' id 45.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (28,'10- محدوديتهاي بهداشتي واردات صادرات و ترانزيت کالا و ارائه اطلاعات بهداشتي ',2,1,5,'',',5,28,','') "
            ' This shows that id order is not number order. Under heading 5, number 1 is id 16 and
            ' number 10 is id 28, but number 4 is id 74, so sorting children by id lists 10 before
            ' 4.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (29,'10- محدوديت" & ChrW(&H200F) & "هاي بهداشتي واردات و صادرات و ترانزيت کالا و ارائه اطلاعات پزشکي',2,1,2,'',',2,29,','') "
            ' Id 29 has parent 2, while id 28 above has parent 5. f_parentid and the first number
            ' in hierarchy must agree, here 2 and ",2,29,".
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (30,'11- پسماندهاي پزشکي و بهداشتي',2,1,5,'',',5,30,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (31,'11- خون و انتقال خون',2,1,7,'',',7,31,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (32,'12 - محدوديتهاي بهداشتي ورود و خروج از کشور',2,1,5,'',',5,32,','') "
            ' Heading 5 has the most children, 19 of them, numbered 1 to 19. In every heading
            ' shown, the number of children equals the highest number among them.
            SQLiteNahadExec(str1, Nothing, "")
            ' Captions are not unique; this one also appears as id 93 under heading 5. Rows must
            ' be identified by id, not by caption.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (33,'12- همکاري بين" & ChrW(&H200F) & "المللي بهداشتي',2,1,7,'',',7,33,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (34,'13- امور پزشکي و بهداشتي ورزش',2,1,7,'',',7,34,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (35,'13- بهداشت کشتي و خدمه',2,1,5,'',',5,35,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (36,'14 - بيمه و بهداشت رزمندگان و جانبازان',2,1,7,'',',7,36,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (37,'14- همکاريهاي بين" & ChrW(&H200F) & "المللي براي حفظ سلامت عمومي انسان دام و نبات',2,1,5,'',',5,37,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (38,'15 - تهيه ضوابط و مقررات بهداشتي ',2,1,5,'',',5,38,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (39,'15- امور توانبخشي',2,1,7,'',',7,39,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (40,'16 – تعرفه و هزينه" & ChrW(&H200F) & "هاي بهداشتي درماني',2,1,7,'',',7,40,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (41,'16 - واکسيناسيون انسان و حيوان',2,1,5,'',',5,41,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (42,'17 - شرايط و موانع بهداشتي استخدام',2,1,5,'',',5,42,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (43,'18 – ژنتيک',2,1,5,'',',5,43,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (44,'19 – شير مادر و شيردهي',2,1,5,'',',5,44,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (45,'2 – افراد موضوع تحقيقات پزشکي و دواطلبان و حمايتهاي قانوني از آنها',2,1,6,'',',6,45,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (46,'2 - امور پزشکي مشمولين خدمت وظيفه عمومي',2,1,7,'',',7,46,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (47,'2 - تاسيس داروخانه و امثال آن',2,1,8,'',',8,47,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (48,'2 – تعهد خدمت ',2,1,10,'',',10,48,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (49,'2 - حقوق و حمايت هاي قانوني افراد بيمار',2,1,2,'',',2,49,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (50,'2 – دامپزشکي و پيشگيري از امراض مسري و سريع الانتشار در انسان و حيوان و آفات نباتي و بازرسي بهداشتي حيوانات و نباتات',2,1,5,'',',5,50,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (51,'2 – سازمان نظام پرستاري',2,1,4,'',',4,51,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (52,'2 – سازمان" & ChrW(&H200F) & "هاي تابعه و وابسته',2,1,3,'',',3,52,','') "
            ' Heading 3's children are 25, 52, 65, 80 and 89, numbered 1 to 5.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (53,'2 - عوارض سلامت',2,1,12,'',',12,53,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (54,'2 – قلمرو زميني، دريايي و هوايي اعمال قوانين و مقررات بخش سلامت',2,1,1,'',',1,54,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (55,'2 - مقررات کيفري درماني',2,1,13,'',',13,55,','') "
            ' Heading 13's children are 24, 55, 66, 79 and 87, numbered 1 to 5 in id order. Id
            ' order matches number order for every heading except 2, 5 and 7. Those are the only
            ' headings whose numbers reach 10, and text order puts "10" before "2".
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (56,'2 – واردات تجهيزات پزشکي',2,1,9,'',',9,56,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (57,'2 - واردات و صادرات دارو ',2,1,11,'',',11,57,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (58,'3 – احکام خاص در رابطه با برخي تحقيقات',2,1,6,'',',6,58,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (59,'3 - بودجه سلامت',2,1,12,'',',12,59,','') "
            ' Heading 12's five children are 22, 53, 59, 71 and 82. Heading 9's are 20, 56, 61, 78
            ' and 83.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (60,'3 - پزشکي قانوني',2,1,7,'',',7,60,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (61,'3 – توزيع تجهيزات پزشکي',2,1,9,'',',9,61,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (62,'3 - حقوق و حمايت هاي قانوني زنان حامله',2,1,2,'',',2,62,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (63,'3 – سازمان داوطلبان',2,1,10,'',',10,63,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (64,'3 – سازمان نظام روانشناسي و مشاوره',2,1,4,'',',4,64,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (65,'3 – ساير دستگاه" & ChrW(&H200F) & "ها',2,1,3,'',',3,65,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (66,'3 - مقررات کيفري مواد خوردني و آشاميدني',2,1,13,'',',13,66,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (67,'3 - موسسات و شرکتهاي ارائه دهنده خدمات بهداشتي و درماني',2,1,8,'',',8,67,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (68,'3 - واردات ، توليد و فروش سموم',2,1,5,'',',5,68,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (69,'3- بهداشت مواد خوردني و آشاميدني',2,1,11,'',',11,69,','') "
            ' Heading 11's children are 23, 57, 69, 81, 86 and 92, numbered 1 to 6.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (70,'4 - اختراعات و فن" & ChrW(&H200F) & "آوري پزشکي بهداشتي و درماني',2,1,6,'',',6,70,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (71,'4 - امتيازات غير منقول بخش سلامت',2,1,12,'',',12,71,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (72,'4 – امور استخدامي',2,1,10,'',',10,72,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (73,'4 - امور پزشکي و بهداشتي ورزش',2,1,7,'',',7,73,','') "
            ' Ids 34 and 73 have the same parent, 7, and the same words after their number prefix.
            ' Within that heading, only the prefix or the id tells them apart.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (74,'4 - بهداشت آب',2,1,5,'',',5,74,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (75,'4 - حقوق و حمايت هاي قانوني کودکان',2,1,2,'',',2,75,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (76,'4 – حقوق و مسووليت" & ChrW(&H200F) & "هاي قانوني',2,1,8,'',',8,76,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (77,'4 – سازمان نظام دامپزشکي',2,1,4,'',',4,77,','') "
            ' Heading 4's children are 21, 51, 64 and 77, numbered 1 to 4.
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (78,'4 - معافيتهاي گمرکي لوازم بهداشتي و پزشکي',2,1,9,'',',9,78,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (79,'4 - مقررات کيفري دارويي',2,1,13,'',',13,79,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (80,'4 - مناطق آزاد',2,1,3,'',',3,80,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (81,'4- بهداشت مواد آرايشي',2,1,11,'',',11,81,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Each statement is executed on its own. If the run stops partway, lwplan already
            ' exists, so a later run of this command takes the Else branch and will not complete
            ' or redo the seed.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (82,'5 - امور ارزي بخش سلامت',2,1,12,'',',12,82,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (83,'5 - امور گمرکي و واردات لوازم و تجهيزات پزشکي دارويي',2,1,9,'',',9,83,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (84,'5 - بيمه و بهداشت جانبازان و رزمندگان',2,1,7,'',',7,84,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (85,'5 - حقوق و حمايت هاي قانوني مجانين',2,1,2,'',',2,85,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (86,'5 – سرم و توليد آن',2,1,11,'',',11,86,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (87,'5 - مقررات کيفري سموم',2,1,13,'',',13,87,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (88,'5 - نظافت و بهداشت مدارس',2,1,5,'',',5,88,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Id 89 is the last of heading 3's five children.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (89,'5- امور تقنيني بخش سلامت',2,1,3,'',',3,89,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (90,'6 - حقوق و حمايت هاي قانوني سالمندان',2,1,2,'',',2,90,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (91,'6 - مبارزه با دخانيات مواد مخدر و روانگردان',2,1,7,'',',7,91,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (92,'6– توليد و استفاده از فرآورده" & ChrW(&H200F) & "هاي بيولوژيک',2,1,11,'',',11,92,','') "
            SQLiteNahadExec(str1, Nothing, "")
            ' Ids 91 and 93 have the same words after their prefixes ("6 -" and "6-") but
            ' different parents, 7 and 5. A lookup by caption text without the prefix returns
            ' both.
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (93,'6- مبارزه با دخانيات مواد مخدر و روانگردان',2,1,5,'',',5,93,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (94,'7 - بهداشت و طب کار',2,1,5,'',',5,94,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (95,'7 - حمايت هاي بهداشتي افراد ناتوان و کم توان',2,1,2,'',',2,95,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (96,'7 - خدمات گروه پزشکي و بهداشتي بعد از اتمام تحصيل',2,1,7,'',',7,96,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (97,'8 – آمار و اطلاعات بهداشتي',2,1,2,'',',2,97,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (98,'8 - اخلاق پزشکي',2,1,7,'',',7,98,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (99,'8 - بهداشت محيط و اماکن عمومي',2,1,5,'',',5,99,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (100,'9 – باروري و انتقال جنين',2,1,2,'',',2,100,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (101,'9 - فوريتهاي پزشکي',2,1,7,'',',7,101,','') "
            SQLiteNahadExec(str1, Nothing, "")
            str1 = "insert into lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecId) values (102,'9- بهداشت زندان ها',2,1,5,'',',5,102,','') "
            ' After this last insert, lwplan holds 102 rows: 13 headings and 89 level-2 rows. The
            ' handler then reaches End Sub without any message. A new row that gives its own id
            ' must use a value above 102. A row that omits id gets a rowid chosen by SQLite,
            ' normally one more than the current largest.
            SQLiteNahadExec(str1, Nothing, "")
        Else
            ' This is reached whenever the probe returned a row, that is, whenever lwplan already
            ' exists, whether or not it holds data. The method exits here without changing
            ' anything.
            MsgBox("شرايط ساخت شروع اوليه پلان جامع محيا نيست و در صورت انجام اطلاعات قبلي دچار خدشه برگشت ناپذير خواهد شد.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "وجود اطلاعات پلان قبلي")
            ' The message offers only OK, so the user cannot continue from here. The seeding code
            ' runs only while lwplan is missing, and Exit Sub ends the handler right after the
            ' message.
            Exit Sub
        End If
    End Sub

End Class
