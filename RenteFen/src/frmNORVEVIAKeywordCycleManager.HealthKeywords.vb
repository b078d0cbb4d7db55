Imports System.Data.Sqlite
Imports RenteFen.MDLTools

Partial Public Class frmNORVEVIAKeywordCycleManager
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds the fixed list of health and medical keywords to MMKeyword, one INSERT per caption.
    ''' Nothing here deletes or checks rows already in the table, so each call sends the whole list
    ''' again. Each row goes through its own call and no transaction is opened here, so the list is
    ''' not written as one unit. The statements run in caption order, but that order has no effect
    ''' on OrderNO, which every row sets explicitly.
    ''' </summary>
    Private Sub insertKeys()
        ' Exec holds one complete statement at a time. Each block assigns a fresh string before
        ' its call, so no text from an earlier insert carries into the next one, and when the
        ' method returns the variable holds the last statement that was sent.
        Dim Exec As String

        ' Each caption sits inside a single-quoted SQL literal built by concatenation. No caption
        ' in this list contains an apostrophe. A new caption that does must have it doubled, or
        ' the literal ends early and the statement breaks. The space after the column list keeps
        ' it apart from VALUES when the two fragments are joined.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
            " VALUES ('آئروسول تراپي',174) "
        ' Every call in this method passes the same two trailing arguments, so only the SQL text
        ' changes from one insert to the next. No Try block surrounds any call. If a call throws,
        ' the exception leaves this method at once, and the statements after it are never sent.
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Only Caption and OrderNO appear in the column list. Any other column MMKeyword has gets
        ' its declared default, or NULL, on every row added here. A column added later as NOT NULL
        ' with no default would make each of these statements fail.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آبستن',71) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The statements follow the captions in rough alphabetical order, and the OrderNO values
        ' jump about. This row takes 38, the row before it takes 71 and the row after it takes
        ' 159.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آبله',38) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آزمايش',159) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 43, 44 and 45 go to three captions that sit far apart in this list: 'خوردني',
        ' 'نوشيدني' and this one. Only a sort on OrderNO puts them side by side.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آشاميدني',45) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آفات',165) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and 'آفات' just above share their first letters, but their OrderNO values
        ' are far apart, 27 and 165. Nothing here ties the numbers of similar spellings together.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آفت',27) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آلودگي',247) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption ends in a space, and the literal keeps it. A comparison with = against the
        ' word without that space does not match this row. The same applies to every other caption
        ' below that ends in a space.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آمبولانس ',128) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 169 to 174 go to captions spread through the list. They include 'پيوند', this
        ' row, 'حيات', 'ممات', 'مرگ' and 'آئروسول تراپي', which is the very first statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آمونياك',170) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آميزشي',380) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption has an inner space. Its second word is also stored alone as 'بيوتيك' with
        ' OrderNO 199. The table therefore holds the two-word form and the single word as separate
        ' rows.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آنتي بيوتيك',273) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آنژيو',266) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption has an invisible joining character between two of its letters, and it is
        ' stored with the rest of the text. An exact comparison against the word typed without
        ' that character does not match it.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('آنكو‍لوژي',97) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and 'مبتلا', much further down, take the neighbouring OrderNO values 179
        ' and 180. Sorting by OrderNO brings them together even though the statement order puts
        ' them far apart.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('ابتلا',179) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اپتومتري',94) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اپتيك',163) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('احشام',135) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption ends in a hamza character, and it is stored as part of the text. The same
        ' word typed without that final character does not compare equal. The same holds for
        ' 'اطباء', 'اعضاء', 'اهداء' and 'بلاء' below.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('احياء',343) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('ادرار',239) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اديومتري',95) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('ارتوپد',198) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 211, 212 and 213 go to three captions that share one stem. The first two end in
        ' a space and the third does not, so their stored endings differ.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('ارگان ',211) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('ارگانيسم ',212) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ارگانيك',213) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next one are written as single runs of letters with no inner
        ' spaces. They take OrderNO 89 and 88, so the higher number is inserted first.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ازكارافتادگي',89) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ازكارافتاده',88) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اسپكترومتر',93) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('استخوان',242) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('استروبوسكوپ',137) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('استنت',263) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 382, 383 and 384 go to 'سيتي', this row and 'ام آر آي'. Only this one of the
        ' three ends in a space.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اسكن ',383) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اسيد',139) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اشتروتيپي',140) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 99 and 'ايكس' takes 100. The two are far apart in statement order but
        ' adjacent once the rows are sorted by OrderNO.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اشعه',99) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO does not follow the order of these statements. This row gets 2, while 1 goes to
        ' a caption inserted much later. Sort by OrderNO to get the intended sequence. The numbers
        ' also have gaps, for example no row here gets 9 or 14, so the highest OrderNO is not the
        ' row count.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
           " VALUES ('اطباء',2) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' For these three statements the statement order and OrderNO run together, 142, 143 and
        ' 144. In most of the list the two orders do not match like this.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اعتياد',142) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اعصاب',143) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اعضاء',144) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 151 while the row after it takes 147. Two neighbouring statements need
        ' not have OrderNO values in the same direction.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اكسيژن',151) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اكليل',147) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('الاينده',257) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('الكل',191) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The letters are separated by spaces and stored as written. The same letters run together
        ' or spaced differently do not match this caption.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ام آر آي',384) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' A two-part caption separated by a single space. A key typed with no space, or with more
        ' than one space, is a different string and does not equal this one.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ام اس',102) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('امداد',145) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('امراض',187) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption differs from 'اينترن', further down, by one extra letter. The two rows take
        ' the adjacent OrderNO values 217 and 218 and are stored as separate captions.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('انترن',217) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 312. 'ناس ' further down takes 311 and ends in a space, while this
        ' caption does not.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('انفيه',312) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('انگل ',265) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اهداء',91) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption ends with the same letters that are stored alone as 'تراپي' (152). Those
        ' letters also end 'اوزونوتراپي' (150) and the two-word 'آئروسول تراپي' (174).
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اوپوتراپي',149) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اورژانس',168) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اوزونوتراپي',150) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 55. 'سرطان' takes 56 and 'مقاربتي' takes 57 at its first insert, so these
        ' three end up adjacent after an OrderNO sort.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ايدز',55) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ايزوتوپ',155) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ايكس',100) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('اينترن',218) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Stored with a space between each letter, like the other spaced-out captions in this
        ' list. An exact match needs the same spacing.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ب ث ژ',226) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بارداري',67) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('باروري',378) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بازتواني',86) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بافت ',210) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 188, 189 and 190 go to 'ويروس', 'قارچ' and this row, in the reverse of their
        ' statement order.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('باكتري',190) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('باليني',117) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 113 and 'پانسمان ', a few statements later, takes 112. The other caption
        ' ends in a space and this one does not.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بانداژ',113) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Two words with an inner space. A comparison against the joined form with no space does
        ' not match.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('باي پس',264) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' 'برد' here and 'بورد' a few statements later differ by one letter. They take 276 and
        ' 275, so the two spellings are separate rows.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('برد',276) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بستري',349) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بلاء',166) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بهبود',196) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بهداري',23) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Low OrderNO, with a trailing space in the caption. The same word compared after trimming
        ' does not equal this stored text.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بهداشت ',8) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بهزيستي',24) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 51 and the next takes 50, the reverse of statement order. 'پرستار' (49)
        ' and 'عطار' (48) continue the run downward.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بهورز',51) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
         " VALUES ('بهيار',50) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بورد',275) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Rows with OrderNO 1 through 8 are spread across the list. 'بيمار' is 6, 'دكتر' is 7 and
        ' 'بهداشت ' is 8. A sort on OrderNO is the only way to read them as a block.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بيمار',6) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بيمه',195) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 219 to 222 go to 'چشم ', this row, 'گوش' and 'حلق'. Only 'چشم ' ends in a space.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بيني',220) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 156 and 'هوشبري' takes 157. The two are neighbours by number but stand
        ' far apart in the statements.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بيهوشي',156) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بيوتيك',199) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Unlike most captions here, this one uses the Persian forms of yeh and kaf instead of the
        ' Arabic forms used elsewhere. A plain string comparison treats the two forms as different
        ' characters. Text typed with one form does not match a caption stored with the other.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('بیکار',391) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")


        ' OrderNO 198 to 213 go to rows spread across the list. They range from 'ارتوپد' near the
        ' start to 'متري' and 'سنجي' much later, ending with the three 'ارگان' forms.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پارا',200) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پاستور',201) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The second word of this caption also ends 'تحريك كننده ', which has a trailing space.
        ' This one has none, so the two captions end with different characters.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پاك كننده',301) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پانسمان ',112) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پايش',47) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پرتو',363) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پرستار',49) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption contains a yeh with hamza and ends in a space. Both are part of the stored
        ' text, as in 'كلوئيدال ' further down.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پروتئين ',303) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پروتز',205) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پزشك',3) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row and the one above differ only in the last letter. The table keeps both
        ' spellings as separate captions with their own OrderNO, 3 and 54.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پزشگ',54) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پسيكو',209) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 107, 108 and 109 go to 'خون ', this row and 'گلبول', which are far apart in
        ' statement order.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پلاسما',108) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پوست',241) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پيشگيري',28) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پيوند',169) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Also uses the Persian yeh. Its OrderNO of 393 is the highest in this list.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('پیرا',393) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 214, followed by 'عروق' at 215 and 'شريان' at 216 elsewhere in the list.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تالاسمي',214) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption has only two letters. Other captions begin with the same two letters, such
        ' as 'تجويز', but each is its own row, and an equality test on this text matches only this
        ' row.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تب',362) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تجويز',141) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' A two-word caption with a trailing space. 'محرك' takes 304 and this row takes 305, so
        ' they sit next to each other once sorted.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تحريك كننده ',305) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تراپي',152) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ترفنين ',223) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next differ only in their final letter. They take 231 and 230, so
        ' the later statement gets the lower number.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ترياق',231) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ترياك',230) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تزريق ',111) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تشريح',353) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Two words with an inner space. The first word is not stored alone anywhere in this list.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تصوير برداري',158) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption is inserted twice, with OrderNO 41 here and 361 in the next statement. The
        ' table ends up with two rows for the same text, so a lookup by caption can return both.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تغذيه',41) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تغذيه',361) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تقويت',280) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 177. 'لقلح' much further down takes 176 and 'رحم' takes 178.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تلقيح',177) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تنباكو',243) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 291, 292 and 293 go to this row, 'دستشويي' and 'غسالخانه', which are inserted
        ' far apart.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('توالت',291) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('توانبخشي',25) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Two words with an inner space. The row takes 246, next to 'آلودگي' at 247.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('توانمند سازي',246) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('توتون',244) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('تيمار',182) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جانباز',66) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 279 and 'مجذوم' takes 385. Nothing here links the numbers of related
        ' spellings.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جذام',279) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جراحي',52) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جرح',123) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جنازه',354) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' These four letters are exactly the first four letters of the next caption, 'جنسيتي'.
        ' Neither caption has a trailing space, and they take 248 and 249.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جنسي',248) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جنسيتي',249) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جنين',80) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('جهازهاضمه',366) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 136 and 'احشام' near the start takes 135.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('چارپايان',136) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('چربي',377) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('چشم ',219) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حامله',60) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Same caption as the next statement, with OrderNO 368 and 388. Both rows are stored.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حب',368) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حب',388) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حجامت',207) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حشرات',253) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حشره',252) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The second word here is also the second word of 'مسئل فني' (277). The two captions share
        ' that ending but are separate rows.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حق فني',64) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حكيم',322) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حلزون',254) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حلق',222) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حمام ',324) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حنجره',376) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حيات',171) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 122. 'نباتي' takes 121 at its first insert and 360 at its second.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('حيواني',122) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خالكوبي',208) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خشخاش',306) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")


        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خمار',310) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خوردني',43) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خون ',107) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 30 to 33 go to 'هلال احمر', this row, 'صليب سرخ' and 'شير و خورشيد سرخ '. Three
        ' of them are multi-word captions.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('خيريه',31) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Letters separated by spaces, stored exactly as written.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('د د ت',288) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دارو',18) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Because of its trailing space, this caption is not the start of 'دامپزشك ' in the next
        ' statement, since the fourth character differs. They take 15 and 10.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دام ',15) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دامپزشك ',10) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")


        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دخانيات',85) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('درد',104) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' With no trailing space, this caption is exactly the first five letters of 'درمانگاه' in
        ' the next block but one. They take 11 and 77.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('درمان',11) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('درمانگاه',77) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دستشويي',292) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دستيار',181) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دفع',315) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دكتر',7) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دنتو',206) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 35 here and 319 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دندان',35) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دندان',319) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('دوپينگ',281) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 106 and ends in a space. 'قند', much later and with no trailing space,
        ' takes 105.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ديابت ',106) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('راديولوژي',96) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('رحم',178) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('رگ',237) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('رماتيسم ',103) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption is the first four letters of 'روانگردان' in the next statement. They take
        ' 42 and 84.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('روان',42) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('روانگردان',84) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('رويان ',167) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 271 and 'قابله' takes 272, a pair that is adjacent only after sorting.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زايشگاه ',271) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زايمان',70) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زباله',386) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زخم',255) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 374 and ends in a space. 'مرده' takes 373 and has no trailing space.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زنده ',374) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زهر',232) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زورافزايي',282) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption uses a yeh with hamza before its final letter. A spelling with a plain yeh
        ' there is a different string, and the same holds for 'سرپائي' below.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('زيبائي',162) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This two-letter caption is the start of 'ژنتيك' in the next statement. They take 392 and
        ' 81.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ژن',392) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ژنتيك',81) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ساس',286) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سالك',194) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سالمند',61) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 118 and 'سوانح' takes 119. Between them in the statement order lie many
        ' other captions.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سانحه',118) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سترون',73) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ستون فقرات ',236) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرپائي',358) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next share their first three letters. They take 225 and 224, again
        ' in the reverse of statement order.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرخجه',225) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرخك',224) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرطان',56) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption is also the second word of 'سياه سرفه', which takes 228 while this one
        ' takes 229.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرفه',229) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرم ',36) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سرنگ',92) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سزارين',74) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سطح بندي',278) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سقط',79) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next differ by one letter. They take 261 and 262 and are kept as
        ' two rows.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سكپي',261) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سكوپي',262) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سلامت',19) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سلول',82) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' These two letters are also the start of 'سمعك ' in the next statement, which ends in a
        ' space.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سم',46) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سمعك ',346) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سنجي',203) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption holds a hamza character and an inner space. A key that drops either one does
        ' not equal this stored text.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سوء مصرف',329) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سوانح',119) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سوختگي',120) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سوزن',233) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 235 and 'عرق النساء' takes 234, which makes them adjacent after sorting.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سياتيك',235) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سياه سرفه',228) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سيتي',382) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('سيستم دفاعي',110) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شبكيه',316) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شپش',285) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شريان',216) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شناسي',357) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شوينده ',300) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' A multi-word caption with a trailing space. The inner spaces and the final one are all
        ' part of the stored text.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شير و خورشيد سرخ ',33) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and 'شيرمادر' in the next statement both begin with 'شير' written joined to
        ' the following word, unlike the spaced 'شير و خورشيد سرخ '.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شيردوش',294) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شيرمادر',69) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 125 here and 295 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شيميايي',125) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شيميايي',295) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('شيوع',342) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صابون',296) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' 'صحي' two statements below is the start of 'صحيه' right after it. The three rows take
        ' 20, 365 and 21.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صحت',20) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صحي',365) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صحيه',21) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صدمه',127) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The second word here, 'العلاج', ends in the letters stored alone as 'علاج' with OrderNO
        ' 4. The two captions remain separate rows.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صعب العلاج',101) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('صليب سرخ',32) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('طب سنتي',138) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('طبابت',13) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row gets OrderNO 1, the first position, even though it is inserted well past the
        ' middle of the list.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('طبيب',1) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('طيور',297) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عرق النساء',234) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عروق',215) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 130. 'ويلچر' takes 129 and 'معلول' takes 131.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عصا',130) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عصب',87) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عضو',146) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عطار',48) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next share their first four letters and take 160 and 161, here in
        ' statement order.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عفونت',160) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عفوني',161) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('علاج',4) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عليل',132) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عمل',53) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('عينك',298) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 333 here and 390 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غدد',333) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غدد',390) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")


        ' This caption takes 332. The two 'غدد' rows just above take 333 and 390, so one of them
        ' is adjacent and the other is not.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غده',332) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غذا',359) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غربالگيري',299) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('غسالخانه',293) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('فارما',352) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('فاضلاب',314) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('فرانشيز',63) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 274, 275 and 276 go to this row, 'بورد' and 'برد'.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('فلوشيپ',274) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('قابله',272) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('قارچ',189) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 339 and 'كپسول' a few statements later takes 340.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('قرص',339) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('قرنطينه',148) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('قند',105) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كانسر',98) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كپسول',340) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كچل',269) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كلسيم ',318) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كلوئيدال ',321) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كلينيك',78) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption is joined with no inner space before 'هاي', and it ends in a space.
        ' 'مراقبتهاي اوليه ' takes 115 and shares the same ending.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كمكهاي اوليه ',114) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('كودك',62) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گر',268) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption has an inner space, while 'گرمابه ' in the next statement is written
        ' joined. Both end in a space, and with 'حمام ' they take 323, 324 and 325.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گرم خانه ',325) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گرمابه ',323) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گزيدگي',289) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گلبول',109) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گند',256) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گوارش',335) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('گوش',221) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لابراتوار',270) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 260 and 'لال' takes 259. The last statement in the method, 'کر', takes
        ' 258.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لارو',260) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لال',259) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لانه گزيني',175) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لقلح',176) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The two rows here spell the same ending with different letters and take neighbouring
        ' OrderNO values, 154 and 153. Each spelling matches only itself.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لوجي',154) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('لوژي',153) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ماساژ',330) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مالاريا',40) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ماما',116) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next share their first word, 'مايه'. They take 331 and 37, far
        ' apart.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مايه سازي',331) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مايه كوبي',37) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مبتلا',180) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('متابوليسم ',334) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('متري',202) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' 'مجري', a few statements below, differs from this caption by one letter. They take 337
        ' and 338.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مجاري',338) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مجذوم',385) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مجروح',124) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مجري',337) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('محرك',304) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('محكمه',76) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مخمر',344) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مداوا',12) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مدد ',345) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مدفوع',240) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Its trailing space means this caption is not the start of 'مراقبتهاي اوليه ' two
        ' statements later. After the shared letters, one has a space and the other has 'ه'.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مراقبت ',348) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مراقبتهاي اوليه ',115) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مرده',373) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' OrderNO 185, 186 and 187 go to 'مريض', this row and 'امراض'.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مرض',186) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مرگ',173) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مريض',185) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مزمن',351) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' The caption contains a yeh with hamza and an inner space. Its second word matches the
        ' second word of 'حق فني'.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مسئل فني',277) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")


        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مسري',58) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مسلول',192) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مسموم',309) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption and the next differ only by a trailing space on the second. They are two
        ' distinct strings, with OrderNO 126 and 381.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مصدوم',126) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مصدوم ',381) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مضر',133) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مطب',75) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 5. 'علاج' takes 4 and 'بيمار' takes 6.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('معالجه',5) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('معاينه',17) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('معتاد',307) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('معده ',336) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('معلول',131) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مغز',367) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 57 here and 372 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مقاربتي',57) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مقاربتي',372) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ملخ',369) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ممات',172) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مهجور',183) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Two words with an inner space. The row takes 83, next to 'روانگردان' at 84.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('مواد مخدر',83) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ميكروب',184) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ميكروسكوپ',134) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ناتوان ',328) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نازايي',72) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ناس ',311) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 121 here and 360 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نباتي',121) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نباتي',360) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Inserted twice, with OrderNO 238 here and 370 in the next statement.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نخاع',238) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نخاع',370) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نسخه',204) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 355 and 'جنازه' takes 354.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نعش',355) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نفتالين',287) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نقاهت',350) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نقرس',267) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نوانخانه ',326) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نوزاد',371) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نوشيدني',44) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نيازمند',65) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('نيروزا',283) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هاري',290) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هتلينگ',313) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Two words with an inner space. The row takes 364, next to 'پرتو' at 363.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هسته اي',364) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هلال احمر',30) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هموفيلي',375) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('هوشبري',157) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('واكر',347) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This caption shares its first four letters with 'واكسيناسيون' in the next statement but
        ' one. They take 227 and 39.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('واكسن',227) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('واكسيناسيون',39) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 59 and 'مسري' takes 58.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('واگير',59) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ورزشكار',68) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ويتامين ',302) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ويروس',188) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' This row takes 16. 'دام ' takes 15 and 'معاينه' takes 17.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ويزيت',16) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('ويلچر',129) "
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

        ' Stored with the Persian kaf. The captions starting with kaf earlier in the list use the
        ' Arabic form, so an exact match on one spelling never returns the other.
        Exec = "insert into MMKeyword (Caption,OrderNO) " & _
          " VALUES ('کر',258) "
        ' This is the last statement sent. No code runs after it in this method, and the method
        ' returns whatever state the table is in after this row.
        mdlDB.SQLiteNahadExec(Exec, Nothing, "")

    End Sub

End Class
