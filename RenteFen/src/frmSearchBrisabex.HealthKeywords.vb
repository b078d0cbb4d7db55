Imports System.Data.SQLite

Partial Public Class frmSearchBrisabex
    Inherits Form

    ''' <summary>
    ''' Adds the fixed list of health and medical keywords to MMKeyword, one INSERT per keyword,
    ''' each pairing a Caption with its OrderNO. Nothing here reads the table first or removes
    ''' earlier rows, so a second call adds every pair again unless the table itself refuses
    ''' duplicates. The statements run one after another and this method opens no transaction; if a
    ''' call ends the method partway, the rows inserted before it stay. Rows go in roughly in
    ''' alphabetical order of caption, not by OrderNO, so OrderNO alone carries each keyword's
    ''' display position. The values run from 1 to 393 with gaps; for example, 9, 14 and 22 are
    ''' never used.
    ''' </summary>
    Private Sub insertKeys()
        ' Every caption is written as a SQL string literal inside single quotes, and the second
        ' argument is Nothing on every call, so all values travel in the SQL text itself. A
        ' caption that contains an apostrophe must have it doubled, or the literal ends early and
        ' the statement does not parse.
        Dim strSql1 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آئروسول تراپي',174) "
        ' Each statement names Caption and OrderNO, so it does not depend on the column order of
        ' MMKeyword. Any other column the table has takes whatever default the table defines.
        ' OrderNO is written without quotes, so SQLite parses it as an integer literal. SQLite
        ' matches keywords and table and column names without regard to case, so the lowercase
        ' insert beside the uppercase VALUES changes nothing.
        SQLiteNahadExec(strSql1, Nothing)

        ' strSql01 and strSql1 are separate variables. Each variable holds one statement and is
        ' used once, right below it, so the names have no effect on what is stored or in what
        ' order.
        Dim strSql01 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آبستن',71) "
        ' Each pair of lines stands alone. Deleting or moving one pair changes which rows exist
        ' and the order they are written in, but not how any other row is stored.
        SQLiteNahadExec(strSql01, Nothing)

        ' Captions that begin with آ (U+0622) come first in this method. That letter has a lower
        ' code point than ا (U+0627), so here the Persian letter order of the statements and a
        ' plain code-point order agree. At the پ group further down, the two orders part ways.
        Dim strSql2 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آبله',38) "
        SQLiteNahadExec(strSql2, Nothing)

        Dim strSql3 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آزمايش',159) "
        SQLiteNahadExec(strSql3, Nothing)

        ' آشاميدني gets 45, خوردني further down gets 43 and نوشيدني gets 44. The three inserts are
        ' far apart in this method, yet their values are consecutive, so ordering by OrderNO lists
        ' them together.
        Dim strSql4 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آشاميدني',45) "
        SQLiteNahadExec(strSql4, Nothing)

        Dim strSql5 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آفات',165) "
        SQLiteNahadExec(strSql5, Nothing)

        ' آفت (27) and آفات (165) begin with the same two letters. A pattern such as LIKE 'آف%'
        ' returns both rows even though their OrderNO values are far apart.
        Dim strSql6 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آفت',27) "
        SQLiteNahadExec(strSql6, Nothing)

        ' strSqla7 and the following strSql7 are distinct variables, and both statements run, so
        ' both keywords are stored.
        Dim strSqla7 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آلودگي',247) "
        SQLiteNahadExec(strSqla7, Nothing)

        ' The space before the closing quote is part of the literal and is stored with the
        ' caption. Many captions below end the same way, so an exact comparison against stored
        ' captions must allow for that trailing space.
        Dim strSql7 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آمبولانس ',128) "
        SQLiteNahadExec(strSql7, Nothing)

        ' This caption ends with the Arabic ك (U+0643). A search string typed with the Persian ک
        ' (U+06A9) is a different sequence of characters and matches it neither by equality nor by
        ' LIKE.
        Dim strSql8 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آمونياك',170) "
        SQLiteNahadExec(strSql8, Nothing)

        Dim strSql9 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آميزشي',380) "
        SQLiteNahadExec(strSql9, Nothing)

        ' Inner spaces are kept as typed. A multi-word caption like this is stored as one keyword,
        ' not as separate words.
        Dim strSql10 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آنتي بيوتيك',273) "
        ' The second word here, بيوتيك, is also stored on its own with OrderNO 199. LIKE
        ' '%بيوتيك%' therefore returns two rows, 199 and 273, while equality on بيوتيك returns
        ' only the 199 row.
        SQLiteNahadExec(strSql10, Nothing)

        Dim strSql11 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آنژيو',266) "
        SQLiteNahadExec(strSql11, Nothing)

        ' ChrW(&H200D) puts an invisible zero width joiner, U+200D, inside this caption. The
        ' caption looks like the plain word on screen but is not equal to the same word typed
        ' without that character, so any exact match or lookup by caption has to include it.
        Dim strSql12 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('آنكو" & ChrW(&H200D) & "لوژي',97) "
        ' The joiner is one extra character in the stored value, so the caption is one character
        ' longer than the letters seen on screen. A pattern built from the plainly typed word,
        ' such as LIKE 'آنكولوژي%', does not match. A pattern on the part after the joiner, such
        ' as LIKE '%لوژي', does.
        SQLiteNahadExec(strSql12, Nothing)

        Dim strSql13 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ابتلا',179) "
        ' ابتلا (179) and مبتلا (180) share their last four letters and get consecutive numbers.
        ' Ordering by OrderNO places them side by side, though one is inserted near the start and
        ' the other much later.
        SQLiteNahadExec(strSql13, Nothing)

        Dim strSql14 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اپتومتري',94) "
        ' اپتومتري (94) and اديومتري (95) both end in متري, which is also stored alone with 202.
        ' LIKE '%متري' returns all three rows; equality on متري returns only the 202 row.
        SQLiteNahadExec(strSql14, Nothing)

        Dim strSql15 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اپتيك',163) "
        SQLiteNahadExec(strSql15, Nothing)

        Dim strSql16 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('احشام',135) "
        SQLiteNahadExec(strSql16, Nothing)

        Dim strSql17 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('احياء',343) "
        ' This caption ends in a separate hamza, ء (U+0621), as do اطباء, اعضاء, اهداء and بلاء.
        ' The same word typed without the hamza equals none of them and is caught only by a prefix
        ' pattern such as LIKE 'احيا%'.
        SQLiteNahadExec(strSql17, Nothing)

        Dim strSql18 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ادرار',239) "
        SQLiteNahadExec(strSql18, Nothing)

        Dim strSql19 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اديومتري',95) "
        SQLiteNahadExec(strSql19, Nothing)

        Dim strSql20 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ارتوپد',198) "
        SQLiteNahadExec(strSql20, Nothing)

        ' The three captions that begin with ارگان get the consecutive values 211, 212 and 213, so
        ' they sit next to each other in the list. The first two also carry a trailing space.
        Dim strSql21 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ارگان ',211) "
        SQLiteNahadExec(strSql21, Nothing)

        Dim strSql22 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ارگانيسم ',212) "
        SQLiteNahadExec(strSql22, Nothing)

        Dim strSql23 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ارگانيك',213) "
        SQLiteNahadExec(strSql23, Nothing)

        ' This caption gets 89 and the next one gets 88, so the one inserted second is displayed
        ' first.
        Dim strSql24 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ازكارافتادگي',89) "
        SQLiteNahadExec(strSql24, Nothing)

        Dim strSql25 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ازكارافتاده',88) "
        SQLiteNahadExec(strSql25, Nothing)

        Dim strSql26 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اسپكترومتر',93) "
        ' Values 93 to 100 go to اسپكترومتر, اپتومتري, اديومتري, راديولوژي, the caption with the
        ' joiner, كانسر, اشعه and ايكس. Their inserts are scattered through the method, so these
        ' rows sit together in an OrderNO ordering only because of their numbers.
        SQLiteNahadExec(strSql26, Nothing)

        Dim strSql27 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('استخوان',242) "
        SQLiteNahadExec(strSql27, Nothing)

        Dim strSql28 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('استروبوسكوپ',137) "
        ' This caption pairs the Arabic ك with the Persian پ, as ميكروسكوپ (134) does. A search
        ' string normalised wholly to the Persian ک equals neither caption.
        SQLiteNahadExec(strSql28, Nothing)

        Dim strSql29 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('استنت',263) "
        SQLiteNahadExec(strSql29, Nothing)

        Dim strSql30 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اسكن ',383) "
        ' اسكن (383) sits between سيتي (382) and ام آر آي (384), three consecutive values whose
        ' statements are spread across the method. Because of its trailing space, equality on the
        ' word typed without that space returns no row.
        SQLiteNahadExec(strSql30, Nothing)

        Dim strSql31 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اسيد',139) "
        SQLiteNahadExec(strSql31, Nothing)

        Dim strSql32 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اشتروتيپي',140) "
        ' The caption mixes the Persian پ with the Arabic ي. A search normalised to Persian
        ' letters, with ی in place of ي, does not equal it. اسيد just above takes 139, so these
        ' two statements and their numbers run in the same order.
        SQLiteNahadExec(strSql32, Nothing)

        Dim strSql33 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اشعه',99) "
        SQLiteNahadExec(strSql33, Nothing)

        Dim strSql34 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اطباء',2) "
        ' OrderNO values 1 to 8 go, in that order, to طبيب, اطباء, پزشك, علاج, معالجه, بيمار, دكتر
        ' and بهداشت. These eight inserts are spread across the whole method, yet ordering by
        ' OrderNO puts all of them at the head of the list.
        SQLiteNahadExec(strSql34, Nothing)

        Dim strSql35 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اعتياد',142) "
        SQLiteNahadExec(strSql35, Nothing)

        Dim strSql36 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اعصاب',143) "
        SQLiteNahadExec(strSql36, Nothing)

        Dim strSql37 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اعضاء',144) "
        ' اعتياد (142), اعصاب (143) and اعضاء (144) are three inserts in a row with three
        ' consecutive values, so here the statement order and the OrderNO order agree. The run
        ' continues with امداد at 145 and عضو at 146, whose statements sit elsewhere.
        SQLiteNahadExec(strSql37, Nothing)

        Dim strSql38 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اكسيژن',151) "
        SQLiteNahadExec(strSql38, Nothing)

        Dim strSql39 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اكليل',147) "
        ' اكسيژن (151) is inserted before اكليل (147) but numbered after it. Ordering by OrderNO
        ' therefore reverses the two compared with this method.
        SQLiteNahadExec(strSql39, Nothing)

        Dim strSql40 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('الاينده',257) "
        SQLiteNahadExec(strSql40, Nothing)

        Dim strSql41 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('الكل',191) "
        SQLiteNahadExec(strSql41, Nothing)

        Dim strSql42 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ام آر آي',384) "
        SQLiteNahadExec(strSql42, Nothing)

        Dim strSql43 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ام اس',102) "
        ' ام اس and ام آر آي both begin with ام followed by a space. LIKE 'ام %' returns these two
        ' rows, 102 and 384, but not امداد or امراض, whose third character is a letter.
        SQLiteNahadExec(strSql43, Nothing)

        Dim strSql44 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('امداد',145) "
        SQLiteNahadExec(strSql44, Nothing)

        Dim strSql45 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('امراض',187) "
        SQLiteNahadExec(strSql45, Nothing)

        Dim strSql46 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('انترن',217) "
        ' انترن (217) and اينترن (218) differ by one ي and get neighbouring values. Equality on
        ' either spelling finds only its own row, while LIKE '%نترن' finds both.
        SQLiteNahadExec(strSql46, Nothing)

        Dim strSql47 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('انفيه',312) "
        SQLiteNahadExec(strSql47, Nothing)

        Dim strSql48 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('انگل ',265) "
        SQLiteNahadExec(strSql48, Nothing)

        Dim strSql49 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اهداء',91) "
        SQLiteNahadExec(strSql49, Nothing)

        Dim strSql50 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اوپوتراپي',149) "
        ' اوپوتراپي (149), اوزونوتراپي (150) and تراپي (152) all end in تراپي, and so does the
        ' method's first caption, آئروسول تراپي (174). LIKE '%تراپي' returns all four rows;
        ' equality on تراپي returns one.
        SQLiteNahadExec(strSql50, Nothing)

        Dim strSql51 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اورژانس',168) "
        SQLiteNahadExec(strSql51, Nothing)

        Dim strSql52 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اوزونوتراپي',150) "
        SQLiteNahadExec(strSql52, Nothing)

        Dim strSql53 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ايدز',55) "
        ' ايدز (55) starts a run of consecutive values with سرطان (56), مقاربتي (57), مسري (58)
        ' and واگير (59). Their inserts are scattered through the method.
        SQLiteNahadExec(strSql53, Nothing)

        Dim strSql54 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ايزوتوپ',155) "
        SQLiteNahadExec(strSql54, Nothing)

        Dim strSql55 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ايكس',100) "
        SQLiteNahadExec(strSql55, Nothing)

        Dim strSql56 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('اينترن',218) "
        SQLiteNahadExec(strSql56, Nothing)

        ' The letters here are separated by spaces, and those spaces belong to the stored value;
        ' 'د د ت' below is built the same way.
        Dim strSql57 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ب ث ژ',226) "
        SQLiteNahadExec(strSql57, Nothing)

        Dim strSql58 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بارداري',67) "
        SQLiteNahadExec(strSql58, Nothing)

        Dim strSql59 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('باروري',378) "
        SQLiteNahadExec(strSql59, Nothing)

        Dim strSql60 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بازتواني',86) "
        SQLiteNahadExec(strSql60, Nothing)

        Dim strSql61 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بافت ',210) "
        SQLiteNahadExec(strSql61, Nothing)

        Dim strSql62 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('باكتري',190) "
        ' ويروس (188), قارچ (189) and باكتري (190) carry consecutive values. Here باكتري is
        ' inserted first and ويروس last, so ordering by OrderNO shows them in the reverse of their
        ' insert order.
        SQLiteNahadExec(strSql62, Nothing)

        Dim strSql63 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('باليني',117) "
        SQLiteNahadExec(strSql63, Nothing)

        Dim strSql64 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بانداژ',113) "
        ' Values 111 to 117 go to تزريق, پانسمان, بانداژ, كمكهاي اوليه, مراقبتهاي اوليه, ماما and
        ' باليني. باليني is inserted first of these, yet ordering by OrderNO places it last.
        SQLiteNahadExec(strSql64, Nothing)

        Dim strSql65 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('باي پس',264) "
        ' باي پس is a single caption with a space inside. LIKE 'باي%' and LIKE '%پس' both match
        ' it, and neither half is stored as a caption of its own.
        SQLiteNahadExec(strSql65, Nothing)

        Dim strSql66 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('برد',276) "
        SQLiteNahadExec(strSql66, Nothing)

        Dim strSql67 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بستري',349) "
        SQLiteNahadExec(strSql67, Nothing)

        Dim strSql68 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بلاء',166) "
        SQLiteNahadExec(strSql68, Nothing)

        Dim strSql69 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهبود',196) "
        SQLiteNahadExec(strSql69, Nothing)

        Dim strSql70 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهداري',23) "
        SQLiteNahadExec(strSql70, Nothing)

        Dim strSql71 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهداشت ',8) "
        SQLiteNahadExec(strSql71, Nothing)

        Dim strSql72 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهزيستي',24) "
        ' بهداشت (8), بهداري (23), بهزيستي (24), بهيار (50), بهورز (51) and بهبود (196) all begin
        ' with به, so LIKE 'به%' returns these six rows. Only بهداشت carries a trailing space,
        ' which matters to equality but not to that prefix pattern.
        SQLiteNahadExec(strSql72, Nothing)

        Dim strSql73 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهورز',51) "
        SQLiteNahadExec(strSql73, Nothing)

        Dim strSql74 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بهيار',50) "
        ' پرستار (49), بهيار (50) and بهورز (51) take consecutive values. بهورز is inserted before
        ' بهيار, so ordering by OrderNO swaps the two compared with this method. جراحي (52), عمل
        ' (53) and پزشگ (54) continue the run from elsewhere.
        SQLiteNahadExec(strSql74, Nothing)

        ' بورد is given 275 while برد above is given 276. The two differ by one letter and are
        ' stored as separate keywords.
        Dim strSql75 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بورد',275) "
        SQLiteNahadExec(strSql75, Nothing)

        Dim strSql76 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بيمار',6) "
        SQLiteNahadExec(strSql76, Nothing)

        Dim strSql77 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بيمه',195) "
        SQLiteNahadExec(strSql77, Nothing)

        Dim strSql78 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بيني',220) "
        SQLiteNahadExec(strSql78, Nothing)

        Dim strSql79 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بيهوشي',156) "
        ' بيهوشي (156) and هوشبري (157) both contain the letters هوش, in different places, and get
        ' consecutive values. LIKE '%هوش%' returns both, and ايزوتوپ at 155 sits just before them.
        SQLiteNahadExec(strSql79, Nothing)

        Dim strSql80 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بيوتيك',199) "
        SQLiteNahadExec(strSql80, Nothing)

        ' This caption uses the Persian ی and ک (U+06CC, U+06A9), whereas most captions here use
        ' the Arabic ي and ك (U+064A, U+0643). A comparison that does not fold these letters
        ' treats the two spellings as different words, so a search typed in one form misses the
        ' other.
        Dim strSql81 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('بیکار',391) "
        SQLiteNahadExec(strSql81, Nothing)

        Dim strSql82 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پارا',200) "
        ' In Persian letter order پ follows ب, and the statements follow that order. By code
        ' point, though, پ (U+067E) comes after every letter from ت (U+062A) to ي (U+064A), so
        ' sorting these lines by plain string comparison would move the whole پ group far down.
        ' OrderNO fixes each position, so such a re-sort changes nothing stored.
        SQLiteNahadExec(strSql82, Nothing)

        Dim strSql83 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پاستور',201) "
        SQLiteNahadExec(strSql83, Nothing)

        Dim strSql84 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پاك كننده',301) "
        ' The space inside پاك كننده belongs to the caption. تحريك كننده (305) also ends in كننده
        ' but has a trailing space. LIKE '%كننده%' returns both rows, while LIKE '%كننده' misses
        ' the 305 row because of that space.
        SQLiteNahadExec(strSql84, Nothing)

        Dim strSql85 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پانسمان ',112) "
        SQLiteNahadExec(strSql85, Nothing)

        Dim strSql86 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پايش',47) "
        SQLiteNahadExec(strSql86, Nothing)

        Dim strSql87 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پرتو',363) "
        SQLiteNahadExec(strSql87, Nothing)

        Dim strSql88 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پرستار',49) "
        SQLiteNahadExec(strSql88, Nothing)

        Dim strSql89 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پروتئين ',303) "
        ' ئ (U+0626) is a character of its own, so the word typed with a plain ي in its place is a
        ' different string. زيبائي, سرپائي and كلوئيدال carry the same letter. ويتامين at 302 is
        ' the neighbour of this caption by number, and both end in a space.
        SQLiteNahadExec(strSql89, Nothing)

        Dim strSql90 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پروتز',205) "
        SQLiteNahadExec(strSql90, Nothing)

        ' پزشك (3) and the next caption پزشگ (54) differ only in their last letter. They are
        ' stored as two keywords with unrelated OrderNO values.
        Dim strSql91 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پزشك',3) "
        SQLiteNahadExec(strSql91, Nothing)

        Dim strSql92 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پزشگ',54) "
        SQLiteNahadExec(strSql92, Nothing)

        Dim strSql93 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پسيكو',209) "
        SQLiteNahadExec(strSql93, Nothing)

        Dim strSql94 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پلاسما',108) "
        ' خون (107), پلاسما (108) and گلبول (109) take consecutive values, followed by سيستم دفاعي
        ' at 110. Ordering by OrderNO puts خون first, although its statement comes later in this
        ' method.
        SQLiteNahadExec(strSql94, Nothing)

        Dim strSql95 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پوست',241) "
        SQLiteNahadExec(strSql95, Nothing)

        Dim strSql96 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پيشگيري',28) "
        SQLiteNahadExec(strSql96, Nothing)

        Dim strSql97 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پيوند',169) "
        SQLiteNahadExec(strSql97, Nothing)

        ' Like بیکار above, this caption is spelled with the Persian ی rather than the Arabic ي,
        ' so it is a different string from a spelling with ي.
        Dim strSql98 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('پیرا',393) "
        SQLiteNahadExec(strSql98, Nothing)

        Dim strSql99 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تالاسمي',214) "
        SQLiteNahadExec(strSql99, Nothing)

        Dim strSql100 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تب',362) "
        SQLiteNahadExec(strSql100, Nothing)

        Dim strSql101 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تجويز',141) "
        SQLiteNahadExec(strSql101, Nothing)

        Dim strSql102 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تحريك كننده ',305) "
        ' تحريك كننده (305) follows محرك (304) by number, while its statement comes much earlier,
        ' so the later insert is listed first.
        SQLiteNahadExec(strSql102, Nothing)

        Dim strSql103 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تراپي',152) "
        SQLiteNahadExec(strSql103, Nothing)

        Dim strSql104 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ترفنين ',223) "
        SQLiteNahadExec(strSql104, Nothing)

        ' ترياق (231) and the next caption ترياك (230) differ only in their last letter. The one
        ' inserted second gets the lower number and is displayed first.
        Dim strSql105 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ترياق',231) "
        SQLiteNahadExec(strSql105, Nothing)

        Dim strSql106 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ترياك',230) "
        SQLiteNahadExec(strSql106, Nothing)

        Dim strSql107 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تزريق ',111) "
        SQLiteNahadExec(strSql107, Nothing)

        Dim strSql108 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تشريح',353) "
        ' تشريح (353), جنازه (354) and نعش (355) carry consecutive values, with their inserts
        ' spread across the method.
        SQLiteNahadExec(strSql108, Nothing)

        Dim strSql109 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تصوير برداري',158) "
        SQLiteNahadExec(strSql109, Nothing)

        ' تغذيه is inserted here with 41 and again right below with 361, so the table holds two
        ' rows with the same caption. Removing either statement changes which positions the word
        ' occupies in the list.
        Dim strSql110 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تغذيه',41) "
        SQLiteNahadExec(strSql110, Nothing)

        Dim strSql111 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تغذيه',361) "
        SQLiteNahadExec(strSql111, Nothing)

        Dim strSql112 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تقويت',280) "
        ' تقويت (280), دوپينگ (281), زورافزايي (282) and نيروزا (283) form a consecutive run.
        ' Their statements appear in that same order, far apart from one another.
        SQLiteNahadExec(strSql112, Nothing)

        Dim strSql113 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تلقيح',177) "
        ' Values 175 to 178 go to لانه گزيني, لقلح, تلقيح and رحم. تلقيح is inserted first of the
        ' four, yet ordering by OrderNO puts it third.
        SQLiteNahadExec(strSql113, Nothing)

        Dim strSql114 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تنباكو',243) "
        ' تنباكو (243) and توتون (244) take consecutive values. تنباكو ends in the Arabic ك, so a
        ' search typed with ک misses it.
        SQLiteNahadExec(strSql114, Nothing)

        Dim strSql115 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('توالت',291) "
        SQLiteNahadExec(strSql115, Nothing)

        Dim strSql116 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('توانبخشي',25) "
        ' توانبخشي (25) and توانمند سازي (246) both begin with توان, so LIKE 'توان%' returns both
        ' rows despite their distant numbers.
        SQLiteNahadExec(strSql116, Nothing)

        Dim strSql117 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('توانمند سازي',246) "
        SQLiteNahadExec(strSql117, Nothing)

        Dim strSql118 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('توتون',244) "
        SQLiteNahadExec(strSql118, Nothing)

        Dim strSql119 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('تيمار',182) "
        SQLiteNahadExec(strSql119, Nothing)

        Dim strSql120 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جانباز',66) "
        SQLiteNahadExec(strSql120, Nothing)

        Dim strSql121 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جذام',279) "
        SQLiteNahadExec(strSql121, Nothing)

        Dim strSql122 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جراحي',52) "
        SQLiteNahadExec(strSql122, Nothing)

        Dim strSql123 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جرح',123) "
        ' Values 118 to 134 form an unbroken run: سانحه, سوانح, سوختگي, نباتي, حيواني, جرح, مجروح,
        ' شيميايي, مصدوم, صدمه, آمبولانس, ويلچر, عصا, معلول, عليل, مضر and ميكروسكوپ. Only their
        ' numbers keep these together. نباتي and شيميايي also appear again with a second, higher
        ' value.
        SQLiteNahadExec(strSql123, Nothing)

        Dim strSql124 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جنازه',354) "
        SQLiteNahadExec(strSql124, Nothing)

        Dim strSql125 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جنسي',248) "
        SQLiteNahadExec(strSql125, Nothing)

        Dim strSql126 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جنسيتي',249) "
        ' جنسي (248) is a prefix of جنسيتي (249). LIKE 'جنسي%' returns both rows, while equality
        ' on جنسي returns one.
        SQLiteNahadExec(strSql126, Nothing)

        Dim strSql127 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جنين',80) "
        ' سقط (79), جنين (80), ژنتيك (81) and سلول (82) carry consecutive values, with their
        ' statements spread through the method.
        SQLiteNahadExec(strSql127, Nothing)

        Dim strSql128 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('جهازهاضمه',366) "
        SQLiteNahadExec(strSql128, Nothing)

        Dim strSql129 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('چارپايان',136) "
        SQLiteNahadExec(strSql129, Nothing)

        Dim strSql130 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('چربي',377) "
        SQLiteNahadExec(strSql130, Nothing)

        Dim strSql131 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('چشم ',219) "
        ' چشم (219), بيني (220), گوش (221) and حلق (222) carry consecutive values, though their
        ' inserts lie far apart. Of the four, only چشم has a trailing space.
        SQLiteNahadExec(strSql131, Nothing)

        Dim strSql132 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حامله',60) "
        SQLiteNahadExec(strSql132, Nothing)

        ' حب is inserted twice, with 368 and then 388, giving two rows with identical captions.
        Dim strSql133 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حب',368) "
        SQLiteNahadExec(strSql133, Nothing)

        Dim strSql134 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حب',388) "
        SQLiteNahadExec(strSql134, Nothing)

        Dim strSql135 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حجامت',207) "
        SQLiteNahadExec(strSql135, Nothing)

        ' حشرات gets 253 and the next caption, حشره, gets 252, so the later insert is displayed
        ' first.
        Dim strSql136 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حشرات',253) "
        SQLiteNahadExec(strSql136, Nothing)

        Dim strSql137 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حشره',252) "
        SQLiteNahadExec(strSql137, Nothing)

        Dim strSql138 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حق فني',64) "
        ' حق فني (64) and مسئل فني (277) share the word فني after a space, so LIKE '% فني' returns
        ' both rows. فرانشيز at 63 comes just before حق فني by number.
        SQLiteNahadExec(strSql138, Nothing)

        Dim strSql139 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حكيم',322) "
        SQLiteNahadExec(strSql139, Nothing)

        Dim strSql140 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حلزون',254) "
        SQLiteNahadExec(strSql140, Nothing)

        Dim strSql141 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حلق',222) "
        SQLiteNahadExec(strSql141, Nothing)

        Dim strSql142 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حمام ',324) "
        ' حمام (324) sits between گرمابه (323) and گرم خانه (325), with نوانخانه at 326. All four
        ' carry a trailing space, so an equality test on any of them needs that space.
        SQLiteNahadExec(strSql142, Nothing)

        Dim strSql143 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حنجره',376) "
        SQLiteNahadExec(strSql143, Nothing)

        Dim strSql144 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حيات',171) "
        ' حيات (171), ممات (172) and مرگ (173) form a run, followed by آئروسول تراپي at 174.
        SQLiteNahadExec(strSql144, Nothing)

        Dim strSql145 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('حيواني',122) "
        SQLiteNahadExec(strSql145, Nothing)

        Dim strSql146 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خالكوبي',208) "
        SQLiteNahadExec(strSql146, Nothing)

        Dim strSql147 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خشخاش',306) "
        SQLiteNahadExec(strSql147, Nothing)

        Dim strSql148 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خمار',310) "
        ' خمار (310), ناس (311) and انفيه (312) are consecutive, and ناس carries a trailing space.
        ' خشخاش (306), معتاد (307) and مسموم (309) sit just below them by number.
        SQLiteNahadExec(strSql148, Nothing)

        Dim strSql149 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خوردني',43) "
        SQLiteNahadExec(strSql149, Nothing)

        Dim strSql150 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خون ',107) "
        SQLiteNahadExec(strSql150, Nothing)

        Dim strSql151 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('خيريه',31) "
        ' هلال احمر (30), خيريه (31), صليب سرخ (32) and شير و خورشيد سرخ (33) are consecutive. The
        ' last two contain سرخ, so LIKE '%سرخ%' returns them together with سرخك and سرخجه.
        SQLiteNahadExec(strSql151, Nothing)

        Dim strSql152 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('د د ت',288) "
        ' د د ت takes 288, between نفتالين (287) and گزيدگي (289). Its letters are separated by
        ' spaces, so a pattern on the letters written together, such as LIKE '%ددت%', does not
        ' match it.
        SQLiteNahadExec(strSql152, Nothing)

        Dim strSql153 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دارو',18) "
        SQLiteNahadExec(strSql153, Nothing)

        Dim strSql154 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دام ',15) "
        SQLiteNahadExec(strSql154, Nothing)

        Dim strSql155 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دامپزشك ',10) "
        ' دام (15) and دامپزشك (10) both begin with دام and both end in a space. LIKE 'دام%'
        ' returns both, while equality on دام without the space returns neither. دامپزشك also
        ' contains پزشك (3), so LIKE '%پزشك%' returns two rows.
        SQLiteNahadExec(strSql155, Nothing)

        Dim strSql156 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دخانيات',85) "
        SQLiteNahadExec(strSql156, Nothing)

        Dim strSql157 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('درد',104) "
        ' رماتيسم (103), درد (104), قند (105) and ديابت (106) are consecutive. رماتيسم and ديابت
        ' carry trailing spaces, and the other two do not.
        SQLiteNahadExec(strSql157, Nothing)

        Dim strSql158 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('درمان',11) "
        SQLiteNahadExec(strSql158, Nothing)

        Dim strSql159 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('درمانگاه',77) "
        ' درمان (11) is a prefix of درمانگاه (77), so LIKE 'درمان%' returns both rows. مطب (75),
        ' محكمه (76), درمانگاه (77) and كلينيك (78) form a run by number.
        SQLiteNahadExec(strSql159, Nothing)

        Dim strSql160 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دستشويي',292) "
        SQLiteNahadExec(strSql160, Nothing)

        Dim strSql161 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دستيار',181) "
        SQLiteNahadExec(strSql161, Nothing)

        Dim strSql162 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دفع',315) "
        SQLiteNahadExec(strSql162, Nothing)

        Dim strSql163 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دكتر',7) "
        SQLiteNahadExec(strSql163, Nothing)

        Dim strSql164 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دنتو',206) "
        SQLiteNahadExec(strSql164, Nothing)

        ' دندان is inserted twice, with 35 and then 319. Both rows stay, and the word appears at
        ' both positions.
        Dim strSql165 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دندان',35) "
        SQLiteNahadExec(strSql165, Nothing)

        Dim strSql166 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دندان',319) "
        SQLiteNahadExec(strSql166, Nothing)

        Dim strSql167 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('دوپينگ',281) "
        SQLiteNahadExec(strSql167, Nothing)

        Dim strSql168 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ديابت ',106) "
        SQLiteNahadExec(strSql168, Nothing)

        Dim strSql169 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('راديولوژي',96) "
        SQLiteNahadExec(strSql169, Nothing)

        Dim strSql170 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('رحم',178) "
        SQLiteNahadExec(strSql170, Nothing)

        Dim strSql171 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('رگ',237) "
        SQLiteNahadExec(strSql171, Nothing)

        Dim strSql172 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('رماتيسم ',103) "
        SQLiteNahadExec(strSql172, Nothing)

        Dim strSql173 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('روان',42) "
        SQLiteNahadExec(strSql173, Nothing)

        Dim strSql174 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('روانگردان',84) "
        ' روان (42) is a prefix of روانگردان (84). LIKE 'روان%' returns both rows, while equality
        ' on روان returns one. روانگردان sits between مواد مخدر (83) and دخانيات (85).
        SQLiteNahadExec(strSql174, Nothing)

        Dim strSql175 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('رويان ',167) "
        SQLiteNahadExec(strSql175, Nothing)

        Dim strSql176 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زايشگاه ',271) "
        ' زايشگاه (271) and زايمان (70) both start with زاي, so LIKE 'زاي%' returns both. The
        ' trailing space on زايشگاه does not affect that prefix match. قابله at 272 follows it by
        ' number.
        SQLiteNahadExec(strSql176, Nothing)

        Dim strSql177 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زايمان',70) "
        SQLiteNahadExec(strSql177, Nothing)

        Dim strSql178 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زباله',386) "
        SQLiteNahadExec(strSql178, Nothing)

        Dim strSql179 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زخم',255) "
        SQLiteNahadExec(strSql179, Nothing)

        Dim strSql180 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زنده ',374) "
        ' مرده (373) and زنده (374) take consecutive values. زنده carries a trailing space, and
        ' مرده does not.
        SQLiteNahadExec(strSql180, Nothing)

        Dim strSql181 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زهر',232) "
        SQLiteNahadExec(strSql181, Nothing)

        Dim strSql182 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زورافزايي',282) "
        SQLiteNahadExec(strSql182, Nothing)

        Dim strSql183 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('زيبائي',162) "
        SQLiteNahadExec(strSql183, Nothing)

        Dim strSql184 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ژن',392) "
        ' ژن (392) is a prefix of ژنتيك (81), so LIKE 'ژن%' returns both. ژن sits among the
        ' highest values, next to بیکار (391) and پیرا (393).
        SQLiteNahadExec(strSql184, Nothing)

        Dim strSql185 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ژنتيك',81) "
        SQLiteNahadExec(strSql185, Nothing)

        Dim strSql186 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ساس',286) "
        ' ساس (286) and شپش (285) get neighbouring values. ساس is inserted first but numbered
        ' second.
        SQLiteNahadExec(strSql186, Nothing)

        Dim strSql187 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سالك',194) "
        SQLiteNahadExec(strSql187, Nothing)

        Dim strSql188 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سالمند',61) "
        SQLiteNahadExec(strSql188, Nothing)

        Dim strSql189 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سانحه',118) "
        SQLiteNahadExec(strSql189, Nothing)

        Dim strSql190 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سترون',73) "
        SQLiteNahadExec(strSql190, Nothing)

        Dim strSql191 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ستون فقرات ',236) "
        SQLiteNahadExec(strSql191, Nothing)

        Dim strSql192 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرپائي',358) "
        SQLiteNahadExec(strSql192, Nothing)

        Dim strSql193 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرخجه',225) "
        SQLiteNahadExec(strSql193, Nothing)

        Dim strSql194 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرخك',224) "
        SQLiteNahadExec(strSql194, Nothing)

        Dim strSql195 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرطان',56) "
        SQLiteNahadExec(strSql195, Nothing)

        Dim strSql196 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرفه',229) "
        ' سرفه (229) is the last word of سياه سرفه (228). LIKE '%سرفه' returns both rows, while
        ' equality on سرفه returns one. واكسن at 227 comes just before them by number.
        SQLiteNahadExec(strSql196, Nothing)

        Dim strSql197 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرم ',36) "
        SQLiteNahadExec(strSql197, Nothing)

        Dim strSql198 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سرنگ',92) "
        SQLiteNahadExec(strSql198, Nothing)

        Dim strSql199 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سزارين',74) "
        SQLiteNahadExec(strSql199, Nothing)

        Dim strSql200 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سطح بندي',278) "
        SQLiteNahadExec(strSql200, Nothing)

        Dim strSql201 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سقط',79) "
        SQLiteNahadExec(strSql201, Nothing)

        ' سكپي (261) and سكوپي (262) differ by one letter and are kept as two keywords with
        ' neighbouring numbers.
        Dim strSql202 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سكپي',261) "
        SQLiteNahadExec(strSql202, Nothing)

        Dim strSql203 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سكوپي',262) "
        SQLiteNahadExec(strSql203, Nothing)

        Dim strSql204 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سلامت',19) "
        SQLiteNahadExec(strSql204, Nothing)

        Dim strSql205 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سلول',82) "
        SQLiteNahadExec(strSql205, Nothing)

        Dim strSql206 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سم',46) "
        ' سم (46) occurs inside مسموم (309), so LIKE '%سم%' returns both rows, while equality on
        ' سم returns only the 46 row.
        SQLiteNahadExec(strSql206, Nothing)

        Dim strSql207 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سمعك ',346) "
        SQLiteNahadExec(strSql207, Nothing)

        Dim strSql208 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سنجي',203) "
        SQLiteNahadExec(strSql208, Nothing)

        Dim strSql209 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سوء مصرف',329) "
        ' The hamza ء and the space after it are both part of سوء مصرف. A search that leaves out
        ' the hamza, or joins the two words, does not equal it.
        SQLiteNahadExec(strSql209, Nothing)

        Dim strSql210 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سوانح',119) "
        SQLiteNahadExec(strSql210, Nothing)

        Dim strSql211 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سوختگي',120) "
        SQLiteNahadExec(strSql211, Nothing)

        Dim strSql212 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سوزن',233) "
        SQLiteNahadExec(strSql212, Nothing)

        Dim strSql213 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سياتيك',235) "
        ' عرق النساء (234) and سياتيك (235) are consecutive. The letters ال after the space in عرق
        ' النساء, and its final ء, are part of the stored text.
        SQLiteNahadExec(strSql213, Nothing)

        Dim strSql214 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سياه سرفه',228) "
        SQLiteNahadExec(strSql214, Nothing)

        Dim strSql215 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سيتي',382) "
        SQLiteNahadExec(strSql215, Nothing)

        Dim strSql216 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('سيستم دفاعي',110) "
        SQLiteNahadExec(strSql216, Nothing)

        Dim strSql217 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شبكيه',316) "
        SQLiteNahadExec(strSql217, Nothing)

        Dim strSql218 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شپش',285) "
        SQLiteNahadExec(strSql218, Nothing)

        Dim strSql219 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شريان',216) "
        ' عروق (215) and شريان (216) are consecutive, just after تالاسمي at 214 and before انترن
        ' at 217.
        SQLiteNahadExec(strSql219, Nothing)

        Dim strSql220 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شناسي',357) "
        SQLiteNahadExec(strSql220, Nothing)

        Dim strSql221 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شوينده ',300) "
        SQLiteNahadExec(strSql221, Nothing)

        ' This caption holds inner spaces and a trailing space, all stored exactly as written.
        Dim strSql222 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شير و خورشيد سرخ ',33) "
        SQLiteNahadExec(strSql222, Nothing)

        Dim strSql223 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شيردوش',294) "
        SQLiteNahadExec(strSql223, Nothing)

        Dim strSql224 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شيرمادر',69) "
        ' شيردوش (294), شيرمادر (69) and شير و خورشيد سرخ (33) all begin with شير, so LIKE 'شير%'
        ' returns all three rows.
        SQLiteNahadExec(strSql224, Nothing)

        ' شيميايي is inserted twice, with 125 and then 295, so the same caption occupies two
        ' positions.
        Dim strSql225 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شيميايي',125) "
        SQLiteNahadExec(strSql225, Nothing)

        Dim strSql226 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شيميايي',295) "
        SQLiteNahadExec(strSql226, Nothing)

        Dim strSql227 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('شيوع',342) "
        SQLiteNahadExec(strSql227, Nothing)

        Dim strSql228 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صابون',296) "
        SQLiteNahadExec(strSql228, Nothing)

        Dim strSql229 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صحت',20) "
        SQLiteNahadExec(strSql229, Nothing)

        Dim strSql230 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صحي',365) "
        SQLiteNahadExec(strSql230, Nothing)

        Dim strSql231 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صحيه',21) "
        ' صحي (365) is a prefix of صحيه (21), so LIKE 'صحي%' returns both. صحت (20) and صحيه (21)
        ' are consecutive, while صحي sits far away.
        SQLiteNahadExec(strSql231, Nothing)

        Dim strSql232 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صدمه',127) "
        SQLiteNahadExec(strSql232, Nothing)

        Dim strSql233 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صعب العلاج',101) "
        ' صعب العلاج contains علاج, which is stored alone with OrderNO 4. LIKE '%علاج%' returns
        ' rows 4 and 101, and equality on علاج returns only row 4. معالجه (5) matches neither,
        ' since its letters differ.
        SQLiteNahadExec(strSql233, Nothing)

        Dim strSql234 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('صليب سرخ',32) "
        SQLiteNahadExec(strSql234, Nothing)

        Dim strSql235 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('طب سنتي',138) "
        ' طب سنتي (138), طبابت (13) and طبيب (1) all begin with طب, so LIKE 'طب%' returns these
        ' three rows.
        SQLiteNahadExec(strSql235, Nothing)

        Dim strSql236 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('طبابت',13) "
        SQLiteNahadExec(strSql236, Nothing)

        ' طبيب has OrderNO 1, the smallest value in the list, yet it is inserted far down.
        ' Position in this method says nothing about position in the list.
        Dim strSql237 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('طبيب',1) "
        SQLiteNahadExec(strSql237, Nothing)

        Dim strSql238 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('طيور',297) "
        SQLiteNahadExec(strSql238, Nothing)

        Dim strSql239 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عرق النساء',234) "
        SQLiteNahadExec(strSql239, Nothing)

        Dim strSql240 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عروق',215) "
        SQLiteNahadExec(strSql240, Nothing)

        Dim strSql241 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عصا',130) "
        SQLiteNahadExec(strSql241, Nothing)

        Dim strSql242 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عصب',87) "
        ' عصب (87) and عصا (130) share their first two letters, so LIKE 'عص%' returns both. The
        ' letters of عصا also occur inside اعصاب (143), so LIKE '%عصا%' returns that row too,
        ' while LIKE '%عصب%' does not.
        SQLiteNahadExec(strSql242, Nothing)

        Dim strSql243 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عضو',146) "
        SQLiteNahadExec(strSql243, Nothing)

        Dim strSql244 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عطار',48) "
        SQLiteNahadExec(strSql244, Nothing)

        ' عفونت (160) and عفوني (161) share all but the last letter and get consecutive numbers.
        Dim strSql245 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عفونت',160) "
        SQLiteNahadExec(strSql245, Nothing)

        Dim strSql246 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عفوني',161) "
        SQLiteNahadExec(strSql246, Nothing)

        Dim strSql247 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('علاج',4) "
        SQLiteNahadExec(strSql247, Nothing)

        Dim strSql248 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عليل',132) "
        SQLiteNahadExec(strSql248, Nothing)

        Dim strSql249 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عمل',53) "
        SQLiteNahadExec(strSql249, Nothing)

        Dim strSql250 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('عينك',298) "
        SQLiteNahadExec(strSql250, Nothing)

        ' غدد is inserted twice, with 333 and then 390. غده, with 332, is a separate caption.
        Dim strSql251 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غدد',333) "
        SQLiteNahadExec(strSql251, Nothing)

        Dim strSql252 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غدد',390) "
        SQLiteNahadExec(strSql252, Nothing)

        Dim strSql253 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غده',332) "
        SQLiteNahadExec(strSql253, Nothing)

        Dim strSql254 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غذا',359) "
        SQLiteNahadExec(strSql254, Nothing)

        Dim strSql255 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غربالگيري',299) "
        SQLiteNahadExec(strSql255, Nothing)

        Dim strSql256 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('غسالخانه',293) "
        SQLiteNahadExec(strSql256, Nothing)

        Dim strSql257 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('فارما',352) "
        SQLiteNahadExec(strSql257, Nothing)

        Dim strSql258 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('فاضلاب',314) "
        SQLiteNahadExec(strSql258, Nothing)

        Dim strSql259 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('فرانشيز',63) "
        SQLiteNahadExec(strSql259, Nothing)

        Dim strSql260 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('فلوشيپ',274) "
        ' فلوشيپ (274), بورد (275) and برد (276) run consecutively, after آنتي بيوتيك at 273.
        SQLiteNahadExec(strSql260, Nothing)

        Dim strSql261 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('قابله',272) "
        SQLiteNahadExec(strSql261, Nothing)

        Dim strSql262 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('قارچ',189) "
        SQLiteNahadExec(strSql262, Nothing)

        Dim strSql263 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('قرص',339) "
        SQLiteNahadExec(strSql263, Nothing)

        Dim strSql264 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('قرنطينه',148) "
        SQLiteNahadExec(strSql264, Nothing)

        Dim strSql265 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('قند',105) "
        SQLiteNahadExec(strSql265, Nothing)

        Dim strSql266 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كانسر',98) "
        SQLiteNahadExec(strSql266, Nothing)

        Dim strSql267 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كپسول',340) "
        ' قرص (339) and كپسول (340) take consecutive values. كپسول starts with the Arabic ك and
        ' also carries پ, another mixed spelling.
        SQLiteNahadExec(strSql267, Nothing)

        Dim strSql268 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كچل',269) "
        SQLiteNahadExec(strSql268, Nothing)

        Dim strSql269 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كلسيم ',318) "
        SQLiteNahadExec(strSql269, Nothing)

        Dim strSql270 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كلوئيدال ',321) "
        ' كلسيم (318) and كلوئيدال (321) both begin with كل and end in a space. LIKE 'كل%' returns
        ' both together with كلينيك (78). The same prefix typed with the Persian ک matches none of
        ' them.
        SQLiteNahadExec(strSql270, Nothing)

        Dim strSql271 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كلينيك',78) "
        SQLiteNahadExec(strSql271, Nothing)

        Dim strSql272 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كمكهاي اوليه ',114) "
        ' كمكهاي اوليه (114) and مراقبتهاي اوليه (115) end in the same word followed by a space.
        ' LIKE '%اوليه ' matches both, while LIKE '%اوليه' without that space matches neither.
        SQLiteNahadExec(strSql272, Nothing)

        Dim strSql273 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('كودك',62) "
        SQLiteNahadExec(strSql273, Nothing)

        Dim strSql274 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گر',268) "
        ' گر (268) begins both گرمابه and گرم خانه, so LIKE 'گر%' returns all three rows.
        SQLiteNahadExec(strSql274, Nothing)

        Dim strSql275 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گرم خانه ',325) "
        SQLiteNahadExec(strSql275, Nothing)

        Dim strSql276 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گرمابه ',323) "
        SQLiteNahadExec(strSql276, Nothing)

        Dim strSql277 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گزيدگي',289) "
        SQLiteNahadExec(strSql277, Nothing)

        Dim strSql278 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گلبول',109) "
        SQLiteNahadExec(strSql278, Nothing)

        Dim strSql279 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گند',256) "
        SQLiteNahadExec(strSql279, Nothing)

        Dim strSql280 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گوارش',335) "
        SQLiteNahadExec(strSql280, Nothing)

        Dim strSql281 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('گوش',221) "
        SQLiteNahadExec(strSql281, Nothing)

        Dim strSql282 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لابراتوار',270) "
        SQLiteNahadExec(strSql282, Nothing)

        Dim strSql283 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لارو',260) "
        SQLiteNahadExec(strSql283, Nothing)

        Dim strSql284 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لال',259) "
        ' لال (259) and لارو (260) are consecutive, but لارو is inserted first. کر at 258 comes
        ' just before them by number.
        SQLiteNahadExec(strSql284, Nothing)

        Dim strSql285 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لانه گزيني',175) "
        SQLiteNahadExec(strSql285, Nothing)

        Dim strSql286 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لقلح',176) "
        SQLiteNahadExec(strSql286, Nothing)

        ' لوجي gets 154 and the next caption, لوژي, gets 153. The two spellings are stored
        ' separately, and the second is displayed before the first.
        Dim strSql287 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لوجي',154) "
        SQLiteNahadExec(strSql287, Nothing)

        Dim strSql288 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('لوژي',153) "
        SQLiteNahadExec(strSql288, Nothing)

        Dim strSql289 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ماساژ',330) "
        SQLiteNahadExec(strSql289, Nothing)

        Dim strSql290 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مالاريا',40) "
        SQLiteNahadExec(strSql290, Nothing)

        Dim strSql291 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ماما',116) "
        SQLiteNahadExec(strSql291, Nothing)

        Dim strSql292 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مايه سازي',331) "
        SQLiteNahadExec(strSql292, Nothing)

        Dim strSql293 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مايه كوبي',37) "
        ' مايه كوبي (37) and مايه سازي (331) both begin with مايه and a space. LIKE 'مايه %'
        ' returns both rows despite their distant numbers.
        SQLiteNahadExec(strSql293, Nothing)

        Dim strSql294 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مبتلا',180) "
        SQLiteNahadExec(strSql294, Nothing)

        Dim strSql295 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('متابوليسم ',334) "
        SQLiteNahadExec(strSql295, Nothing)

        Dim strSql296 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('متري',202) "
        SQLiteNahadExec(strSql296, Nothing)

        Dim strSql297 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مجاري',338) "
        SQLiteNahadExec(strSql297, Nothing)

        Dim strSql298 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مجذوم',385) "
        SQLiteNahadExec(strSql298, Nothing)

        Dim strSql299 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مجروح',124) "
        SQLiteNahadExec(strSql299, Nothing)

        Dim strSql300 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مجري',337) "
        ' مجري (337) and مجاري (338) differ by one ا, and the later statement has the lower
        ' number. LIKE 'مج%' returns both, together with مجذوم and مجروح.
        SQLiteNahadExec(strSql300, Nothing)

        Dim strSql301 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('محرك',304) "
        SQLiteNahadExec(strSql301, Nothing)

        Dim strSql302 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('محكمه',76) "
        SQLiteNahadExec(strSql302, Nothing)

        Dim strSql303 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مخمر',344) "
        SQLiteNahadExec(strSql303, Nothing)

        Dim strSql304 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مداوا',12) "
        SQLiteNahadExec(strSql304, Nothing)

        Dim strSql305 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مدد ',345) "
        SQLiteNahadExec(strSql305, Nothing)

        Dim strSql306 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مدفوع',240) "
        SQLiteNahadExec(strSql306, Nothing)

        Dim strSql307 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مراقبت ',348) "
        SQLiteNahadExec(strSql307, Nothing)

        Dim strSql308 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مراقبتهاي اوليه ',115) "
        ' مراقبت (348) is a prefix of مراقبتهاي اوليه (115), so LIKE 'مراقبت%' returns both. Both
        ' carry a trailing space, so equality on either without that space finds nothing.
        SQLiteNahadExec(strSql308, Nothing)

        Dim strSql309 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مرده',373) "
        SQLiteNahadExec(strSql309, Nothing)

        Dim strSql310 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مرض',186) "
        SQLiteNahadExec(strSql310, Nothing)

        Dim strSql311 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مرگ',173) "
        SQLiteNahadExec(strSql311, Nothing)

        Dim strSql312 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مريض',185) "
        ' ميكروب (184), مريض (185), مرض (186) and امراض (187) form a run by number, which ويروس at
        ' 188 continues.
        SQLiteNahadExec(strSql312, Nothing)

        Dim strSql313 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مزمن',351) "
        SQLiteNahadExec(strSql313, Nothing)

        Dim strSql314 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مسئل فني',277) "
        SQLiteNahadExec(strSql314, Nothing)

        Dim strSql315 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مسري',58) "
        SQLiteNahadExec(strSql315, Nothing)

        Dim strSql316 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مسلول',192) "
        SQLiteNahadExec(strSql316, Nothing)

        Dim strSql317 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مسموم',309) "
        SQLiteNahadExec(strSql317, Nothing)

        ' مصدوم is stored here with 126 and again below as 'مصدوم ' with a trailing space and 381.
        ' The two captions look the same on screen but are distinct values to an exact comparison.
        Dim strSql318 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مصدوم',126) "
        SQLiteNahadExec(strSql318, Nothing)

        Dim strSql319 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مصدوم ',381) "
        SQLiteNahadExec(strSql319, Nothing)

        Dim strSql320 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مضر',133) "
        SQLiteNahadExec(strSql320, Nothing)

        Dim strSql321 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مطب',75) "
        SQLiteNahadExec(strSql321, Nothing)

        Dim strSql322 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('معالجه',5) "
        SQLiteNahadExec(strSql322, Nothing)

        Dim strSql323 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('معاينه',17) "
        SQLiteNahadExec(strSql323, Nothing)

        Dim strSql324 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('معتاد',307) "
        SQLiteNahadExec(strSql324, Nothing)

        Dim strSql325 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('معده ',336) "
        SQLiteNahadExec(strSql325, Nothing)

        Dim strSql326 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('معلول',131) "
        SQLiteNahadExec(strSql326, Nothing)

        Dim strSql327 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مغز',367) "
        SQLiteNahadExec(strSql327, Nothing)

        ' مقاربتي is inserted twice, with 57 and then 372, giving two rows with the same caption.
        Dim strSql328 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مقاربتي',57) "
        SQLiteNahadExec(strSql328, Nothing)

        Dim strSql329 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مقاربتي',372) "
        SQLiteNahadExec(strSql329, Nothing)

        Dim strSql330 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ملخ',369) "
        SQLiteNahadExec(strSql330, Nothing)

        Dim strSql331 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ممات',172) "
        SQLiteNahadExec(strSql331, Nothing)

        Dim strSql332 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مهجور',183) "
        SQLiteNahadExec(strSql332, Nothing)

        Dim strSql333 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('مواد مخدر',83) "
        SQLiteNahadExec(strSql333, Nothing)

        Dim strSql334 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ميكروب',184) "
        ' ميكروب contains ك followed by ر, the same shapes as کر inserted last. Because کر uses
        ' the Persian ک, LIKE '%کر%' does not match ميكروب.
        SQLiteNahadExec(strSql334, Nothing)

        Dim strSql335 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ميكروسكوپ',134) "
        SQLiteNahadExec(strSql335, Nothing)

        Dim strSql336 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ناتوان ',328) "
        SQLiteNahadExec(strSql336, Nothing)

        Dim strSql337 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نازايي',72) "
        ' نازايي (72) and سترون (73) are consecutive, with آبستن at 71 before them and سزارين at
        ' 74 after them.
        SQLiteNahadExec(strSql337, Nothing)

        Dim strSql338 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ناس ',311) "
        SQLiteNahadExec(strSql338, Nothing)

        ' نباتي is inserted twice, with 121 and then 360.
        Dim strSql339 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نباتي',121) "
        SQLiteNahadExec(strSql339, Nothing)

        Dim strSql340 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نباتي',360) "
        SQLiteNahadExec(strSql340, Nothing)

        ' نخاع is inserted twice, with 238 and then 370. Both rows are kept.
        Dim strSql341 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نخاع',238) "
        SQLiteNahadExec(strSql341, Nothing)

        Dim strSql342 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نخاع',370) "
        SQLiteNahadExec(strSql342, Nothing)

        Dim strSql343 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نسخه',204) "
        SQLiteNahadExec(strSql343, Nothing)

        Dim strSql344 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نعش',355) "
        SQLiteNahadExec(strSql344, Nothing)

        Dim strSql345 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نفتالين',287) "
        SQLiteNahadExec(strSql345, Nothing)

        Dim strSql346 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نقاهت',350) "
        ' نقاهت (350) sits between بستري (349) and مزمن (351) by number.
        SQLiteNahadExec(strSql346, Nothing)

        Dim strSql347 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نقرس',267) "
        SQLiteNahadExec(strSql347, Nothing)

        Dim strSql348 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نوانخانه ',326) "
        SQLiteNahadExec(strSql348, Nothing)

        Dim strSql349 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نوزاد',371) "
        ' نوزاد (371) sits between the second values of نخاع (370) and مقاربتي (372).
        SQLiteNahadExec(strSql349, Nothing)

        Dim strSql350 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نوشيدني',44) "
        SQLiteNahadExec(strSql350, Nothing)

        Dim strSql351 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نيازمند',65) "
        SQLiteNahadExec(strSql351, Nothing)

        Dim strSql352 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('نيروزا',283) "
        SQLiteNahadExec(strSql352, Nothing)

        Dim strSql353 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هاري',290) "
        SQLiteNahadExec(strSql353, Nothing)

        Dim strSql354 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هتلينگ',313) "
        SQLiteNahadExec(strSql354, Nothing)

        Dim strSql355 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هسته اي',364) "
        ' The space inside هسته اي belongs to the caption. پرتو (363) and صحي (365) are its
        ' neighbours by number.
        SQLiteNahadExec(strSql355, Nothing)

        Dim strSql356 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هلال احمر',30) "
        SQLiteNahadExec(strSql356, Nothing)

        Dim strSql357 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هموفيلي',375) "
        SQLiteNahadExec(strSql357, Nothing)

        Dim strSql358 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('هوشبري',157) "
        SQLiteNahadExec(strSql358, Nothing)

        Dim strSql359 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('واكر',347) "
        SQLiteNahadExec(strSql359, Nothing)

        Dim strSql360 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('واكسن',227) "
        SQLiteNahadExec(strSql360, Nothing)

        Dim strSql361 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('واكسيناسيون',39) "
        ' واكر (347), واكسن (227) and واكسيناسيون (39) all begin with واك, spelled with the Arabic
        ' ك. LIKE 'واك%' returns all three and LIKE 'واكس%' only the last two. The same prefix
        ' typed with ک matches none.
        SQLiteNahadExec(strSql361, Nothing)

        Dim strSql362 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('واگير',59) "
        SQLiteNahadExec(strSql362, Nothing)

        Dim strSql363 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ورزشكار',68) "
        SQLiteNahadExec(strSql363, Nothing)

        Dim strSql364 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ويتامين ',302) "
        SQLiteNahadExec(strSql364, Nothing)

        Dim strSql365 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ويروس',188) "
        SQLiteNahadExec(strSql365, Nothing)

        Dim strSql366 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ويزيت',16) "
        ' ويزيت (16) sits between دام (15) and معاينه (17) by number, so these three are listed
        ' together though their statements lie far apart.
        SQLiteNahadExec(strSql366, Nothing)

        Dim strSql367 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('ويلچر',129) "
        SQLiteNahadExec(strSql367, Nothing)

        ' This caption uses the Persian ک rather than the Arabic ك used by most captions here, so
        ' it differs from a spelling with ك. It is inserted last, outside the alphabetical run.
        ' That placement does not change its OrderNO of 258, which sets its position.
        Dim strSql368 As String = "insert into MMKeyword (Caption,OrderNO)  VALUES ('کر',258) "
        ' کر (258) and گر (268) are both two letters ending in ر. They differ in their first
        ' letter and are stored as two distinct captions.
        SQLiteNahadExec(strSql368, Nothing)

    End Sub


End Class
