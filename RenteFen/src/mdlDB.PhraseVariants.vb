Imports RenteFen.General
Imports RenteFen.clsEnums
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module mdlDB

    '#######################################################################################################################################
    Public Function getMean(ByVal a_txt As String) As String
        ' Any input that reaches no branch below keeps this empty result.
        getMean = ""

        ' The stopword test compares the whole trimmed input with ordinal String.Equals, so a
        ' phrase such as "همان که" matches only when it is the entire input. Each spelling, for
        ' example with Arabic "ي" or Persian "ی", needs its own entry because this test does not
        ' go through getContentPersian. VB And and Or do not short-circuit, so every comparison
        ' runs on each call. A Nothing argument throws at the first Trim. An empty string is not a
        ' stopword here and goes on to the lookup.
        If Not (Not a_txt.Trim.Equals("به") And
                Not a_txt.Trim.Equals("و") And
                Not a_txt.Trim.Equals("يا") And
                Not a_txt.Trim.Equals("یا") And
                Not a_txt.Trim.Equals("پس") And
                Not a_txt.Trim.Equals("اگر") And
                Not a_txt.Trim.Equals("نه") And
                Not a_txt.Trim.Equals("چون") And
                Not a_txt.Trim.Equals("چه") And
                Not a_txt.Trim.Equals("تا") And
                Not a_txt.Trim.Equals("اما") And
                Not a_txt.Trim.Equals("باري") And
                Not a_txt.Trim.Equals("باری") And
                Not a_txt.Trim.Equals("بس") And
                Not a_txt.Trim.Equals("خواه") And
                Not a_txt.Trim.Equals("زيرا") And
                Not a_txt.Trim.Equals("زیرا") And
                Not a_txt.Trim.Equals("که") And
                Not a_txt.Trim.Equals("ليکن") And
                Not a_txt.Trim.Equals("لیکن") And
                Not a_txt.Trim.Equals("نيز") And
                Not a_txt.Trim.Equals("نیز") And
                Not a_txt.Trim.Equals("هم") And
                Not a_txt.Trim.Equals("ولي") And
                Not a_txt.Trim.Equals("ولی") And
                Not a_txt.Trim.Equals("چون‌که") And
                Not a_txt.Trim.Equals("چندان") And
                Not a_txt.Trim.Equals("چندان‌که") And
                Not a_txt.Trim.Equals("زیراکه") And
                Not a_txt.Trim.Equals("همين") And
                Not a_txt.Trim.Equals("همین") And
                Not a_txt.Trim.Equals("همین‌که") And
                Not a_txt.Trim.Equals("همان") And
                Not a_txt.Trim.Equals("همينکه") And
                Not a_txt.Trim.Equals("همینکه") And
                Not a_txt.Trim.Equals("همانکه") And
                Not a_txt.Trim.Equals("همان که") And
                Not a_txt.Trim.Equals("بلکه") And
                Not a_txt.Trim.Equals("چنانچه") And
                Not a_txt.Trim.Equals("چنان‌که") And
                Not a_txt.Trim.Equals("چنانکه") And
                Not a_txt.Trim.Equals("اينکه") And
                Not a_txt.Trim.Equals("اینکه") And
                Not a_txt.Trim.Equals("تااينکه") And
                Not a_txt.Trim.Equals("تااینکه") And
                Not a_txt.Trim.Equals("تاآنکه") And
                Not a_txt.Trim.Equals("آنکه") And
                Not a_txt.Trim.Equals("آن‌که") And
                Not a_txt.Trim.Equals("اکنون") And
                Not a_txt.Trim.Equals("اگرچه") And
                Not a_txt.Trim.Equals("گرچه") And
                Not a_txt.Trim.Equals("اگرچنانچه") And
                Not a_txt.Trim.Equals("الا") And
                Not a_txt.Trim.Equals("از") And
                Not a_txt.Trim.Equals("با") And
                Not a_txt.Trim.Equals("گاه") And
                Not a_txt.Trim.Equals("آنجا") And
                Not a_txt.Trim.Equals("آن‌جا") And
                Not a_txt.Trim.Equals("آن‌گاه") And
                Not a_txt.Trim.Equals("آنگاه") And
                Not a_txt.Trim.Equals("گاه") And
                Not a_txt.Trim.Equals("بيگاه") And
                Not a_txt.Trim.Equals("بیگاه") And
                Not a_txt.Trim.Equals("ازبس") And
                Not a_txt.Trim.Equals("ازین‌رو") And
                Not a_txt.Trim.Equals("ازاین‌رو") And
                Not a_txt.Trim.Equals("این‌رو") And
                Not a_txt.Trim.Equals("اينرو") And
                Not a_txt.Trim.Equals("اینرو") And
                Not a_txt.Trim.Equals("آن‌که") And
                Not a_txt.Trim.Equals("آن‌جا") And
                Not a_txt.Trim.Equals("آنجا") And
                Not a_txt.Trim.Equals("هرچند") And
                Not a_txt.Trim.Equals("چند") And
                Not a_txt.Trim.Equals("درحالی‌که") And
                Not a_txt.Trim.Equals("درحالي‌که") And
                Not a_txt.Trim.Equals("حاليکه") And
                Not a_txt.Trim.Equals("حالیکه") And
                Not a_txt.Trim.Equals("درحاليکه") And
                Not a_txt.Trim.Equals("درحالیکه") And
                Not a_txt.Trim.Equals("اگرچه") And
                Not a_txt.Trim.Equals("هرچند") And
                Not a_txt.Trim.Equals("باز") And
                Not a_txt.Trim.Equals("گر") And
                Not a_txt.Trim.Equals("ور")) Or
                a_txt.Trim.Equals("نا") Then
            ' Conjunctions and particles, plus "نا" tested outside the negated list, return empty
            ' without consulting the variant table, so the caller cannot tell them apart from
            ' words with no known alternative.
            getMean = ""
        Else

            ' The input is normalized here and every key below is passed through the same
            ' getContentPersian call, so any mapping that function applies affects both sides of
            ' each comparison alike. Return values are not normalized and go back exactly as
            ' written.
            Dim aText As String = getContentPersian(a_txt).Trim
            ' ElseIf stops at the first key whose normalized text equals aText, so a new entry has
            ' no effect if an earlier key normalizes to the same text. Each key is a whole input,
            ' never a part of one.
            If aText = getContentPersian("تصمیم قانونی اجرای موقت آیین نامه مصوب کمیسیون اصلاح آیین نامه داخلی") Then
                ' Only this long title maps here, and the returned spelling is not itself a key.
                ' Passing the result back into getMean therefore yields an empty string rather
                ' than the original title.
                getMean = "تصميم قانوني دائر باجراي موقت آئين نامه مصوب كميسيون اصلاح آئين نامه داخلي"
            ElseIf aText = getContentPersian("قانون بودجه سال 1329 كل كشور") Then
                ' This result is also a key further down, so the lookups chain. Feeding "قانون
                ' بودجه سال 1329مجلس شوراي ملي" back in gives the spaced "1329 مجلس" form, and
                ' feeding that back gives "1329مجلس" again, so repeated calls alternate between
                ' the two spellings.
                getMean = "قانون بودجه سال 1329مجلس شوراي ملي"
            ElseIf aText = getContentPersian("قانون اصلاح جداول شماره ( 4 ) و ( 8 ) قانون برنامه چهارم توسعه اقتصادي ، اجتماعي و فرهنگي جمهوري اسلامی ایران") Then
                ' The result keeps the key's wording and appends the clause about the 1385 budget
                ' supplement, so the alternative is longer than the input. No branch maps it back.
                getMean = "قانون اصلاح جداول شماره ( 4 ) و ( 8 ) قانون برنامه چهارم توسعه اقتصادي ، اجتماعي و فرهنگي جمهوري اسلامي ايران و متمم قانون بودجه سال 1385 كل كشور"
            ElseIf aText = getContentPersian("مجاز بودن وزارت راه به بازنشسته كردن افسران و همرديفان اداره امور انتظامي راه آهن دولتي ايران كه داراي سي سال سابقه خدمت و با شصت سال عمر هستند") Then
                ' The result is written exactly like the key. This input therefore gets a nonempty
                ' answer in the key's own spelling instead of the empty result for an unknown
                ' title.
                getMean = "مجاز بودن وزارت راه به بازنشسته كردن افسران و همرديفان اداره امور انتظامي راه آهن دولتي ايران كه داراي سي سال سابقه خدمت و با شصت سال عمر هستند"
            ElseIf aText = getContentPersian("اجازه برقراري حقوق وظيفه براي آقاي فريدون حجتي براي مدتي كه به تحصيل اشتغال داشته اند") Then
                ' This is a one-way mapping to a shorter wording of the same grant. The returned
                ' title has no branch of its own.
                getMean = "اجازه برقراري حقوق وظيفه آقاي فريدون حجتي در دوران اشتغال به تحصيل"
            ElseIf aText = getContentPersian("قانون وصول ماليات ازاتومبيلهاي غيرسواري واصلاح بعضي ازموادقانون مالياتهاي مستقيم واصلاحيه هاي بعدي") Then
                ' The key writes "از" and "و" fused to the following word, and the result
                ' separates them with spaces. Only the whole title triggers this, since fused
                ' words inside a longer input are not rewritten one by one.
                getMean = "قانون وصول ماليات از اتومبيلهاي غيرسواري و اصلاح بعضي از مواد قانون مالياتهاي مستقيم و اصلاحيه هاي بعدي"
            ElseIf aText = getContentPersian("قانون بيمه اجباري دارندگان وسايط نقليه") Then
                ' Maps the short insurance title to the full one that names civil liability toward
                ' third parties. Nothing maps the full title back.
                getMean = "قانون بيمه اجباري مسئوليت مدني دارندگان وسائل نقليه موتوري زميني در مقابل شخص ثالث"
            ElseIf aText = getContentPersian("قانون سه فقره اعتبار برای خرید کارخانه ذوب اهن و لوکوموتیو و ساختمان سرسره در بندر پهلوی") Then
                ' The result differs from the key in several words at once, including the Arabic
                ' "ي" and "ك" letter forms and the dropped "ذوب". It is found only when the entire
                ' title is the input.
                getMean = "قانون سه فقره اعتبار براي خريد كارخانه آهن و لكومتيو و ساختمان سر سره در بندر پهلوي"
            ElseIf aText = getContentPersian("تصمیم متخذه بودجه مجلس شورای ملی دائر به تعیین 35 اتومبیل دولتی جهت اداره دخانیات") Then
                ' Key and result read alike, except that the result uses Arabic "ي" where the key
                ' has Persian "ی". The answer is the same title in the other letter forms.
                getMean = "تصميم متخذه بودجه مجلس شوراي ملي دائر به تعيين 35 اتومبيل دولتي جهت اداره دخانيات"
            ElseIf aText = getContentPersian("قانون بودجه سال 1352 كل كشور") Then
                ' As in the 1329 branch above, "كل كشور" in the key becomes "مجلس شوراي ملي" in
                ' the result. The spaced parliament title is not a key, so this direction is
                ' one-way.
                getMean = "قانون بودجه سال 1352 مجلس شوراي ملي"
            ElseIf aText = getContentPersian("قانون متمم بودجه سال1312مملكتي") Then
                ' Adds the spaces around the year that the key omits. The spaced form is not a
                ' key, so this works in one direction only.
                getMean = "قانون متمم بودجه سال 1312 مملكتي"
            ElseIf aText = getContentPersian("قانون بيمه اجباري دارندگان وسايط نقليه") Then
                getMean = "قانون بيمه اجباري مسئوليت مدني دارندگان وسائل نقليه موتوري زميني در مقابل شخص ثالث"
            ElseIf aText = getContentPersian("قانون اساسي مشروطيت").Trim Then
                ' The Trim on the key acts like the Trim on aText, so stray spaces in the key
                ' literal cannot stop a match. This branch and the next return the same text
                ' spelled with Persian "ی", whichever letter form the input used.
                getMean = "فرمان مشروطیت"
            ElseIf aText = getContentPersian("قانون اساسی مشروطیت").Trim Then
                ' This is the second spelling of the same key, with Persian "ی", and together with
                ' the previous branch it covers both letter forms. Neither leads back to the
                ' constitution title, because "فرمان مشروطیت" has no key.
                getMean = "فرمان مشروطیت"
            ElseIf aText = getContentPersian("نفت") Then
                ' From here most entries come in mirrored pairs: key A returns B and the next key,
                ' B, returns A. For example "نفت" gives "نفط" and "نفط" gives "نفت", so the caller
                ' can look up the other spelling from either side.
                getMean = "نفط"
            ElseIf aText = getContentPersian("نفط") Then
                ' Mirror of the previous branch. Removing one half of a pair leaves the lookup
                ' working in only one direction.
                getMean = "نفت"
            ElseIf aText = getContentPersian("معرفة") Then
                ' Pairs Arabic final "ة" with Persian final "ه" for this word only. There is no
                ' general letter rule in this function, so each word needs its own pair.
                getMean = "معرفه"
            ElseIf aText = getContentPersian("معرفه") Then
                getMean = "معرفة"
            ElseIf aText = getContentPersian("ژاپون") Then
                ' Two spellings of the country name, mirrored by the next branch.
                getMean = "ژاپن"
            ElseIf aText = getContentPersian("ژاپن") Then
                getMean = "ژاپون"
            ElseIf aText = getContentPersian("قانون جنگلها و مراتع کشور") Then
                ' This is a whole-title pair between the law wording and the legal-bill wording.
                ' The key uses Persian "ک" and the result Arabic "ك", and the reverse key below
                ' returns the Persian form.
                getMean = "لايحه قانوني جنگلها و مراتع كشور"
            ElseIf aText = getContentPersian("لايحه قانوني جنگلها و مراتع كشور") Then
                getMean = "قانون جنگلها و مراتع کشور"
            ElseIf aText = getContentPersian("‌قانون شكار و صيد") Then
                ' The key begins with a zero-width non-joiner and the result does not. String.Trim
                ' does not remove that character, so the two stay distinct through both the aText
                ' Trim and the final Trim, unless getContentPersian strips it.
                getMean = "قانون شكار و صيد"
            ElseIf aText = getContentPersian("قانون شكار و صيد") Then
                ' The returned text keeps its leading zero-width non-joiner, because the final
                ' Trim leaves that character in place.
                getMean = "‌قانون شكار و صيد"
            ElseIf aText = getContentPersian("قانون حفظ نباتات") Then
                ' The two sides differ only in a doubled space after "قانون". The final Trim does
                ' not collapse inner spaces, so the double space reaches the caller.
                getMean = "قانون  حفظ نباتات"
            ElseIf aText = getContentPersian("قانون  حفظ نباتات") Then
                getMean = "قانون حفظ نباتات"
            ElseIf aText = getContentPersian("قانون") Then
                ' Only the single-word input "قانون" returns "لايحه قانوني". A longer title
                ' containing "قانون" does not match, since keys are whole inputs.
                getMean = "لايحه قانوني"
            ElseIf aText = getContentPersian("لايحه قانوني") Then
                getMean = "قانون"
            ElseIf aText = getContentPersian("شش") Then
                ' Number words and digits are mirrored: "شش" returns "6" and "6" returns "شش".
                ' Only six and four have such pairs.
                getMean = "6"
            ElseIf aText = getContentPersian("6") Then
                getMean = "شش"
            ElseIf aText = getContentPersian("چهار") Then
                ' "چهار" gives "4", and the next branch gives the reverse.
                getMean = "4"
            ElseIf aText = getContentPersian("4") Then
                getMean = "چهار"
            ElseIf aText = getContentPersian("هولست") Then
                ' Two spellings of a word that appears inside the employment title further down.
                ' This pair handles the word only when it is the whole input.
                getMean = "هولت"
            ElseIf aText = getContentPersian("هولت") Then
                getMean = "هولست"
            ElseIf aText = getContentPersian("بمدت") Then
                ' Fused preposition forms start here: "بمدت" returns the spaced "به مدت" and the
                ' next branch returns the reverse. The same pattern repeats for "براه", "بمخارج",
                ' "بصندوق" and "بمنظور".
                getMean = "به مدت"
            ElseIf aText = getContentPersian("به مدت") Then
                getMean = "بمدت"
            ElseIf aText = getContentPersian("ميرجاوه") Then
                ' Joined and split forms of the place name, mirrored by the next branch.
                getMean = "مير جاوه"
            ElseIf aText = getContentPersian("مير جاوه") Then
                getMean = "ميرجاوه"
            ElseIf aText = getContentPersian("براه") Then
                getMean = "به راه"
            ElseIf aText = getContentPersian("به راه") Then
                getMean = "براه"
            ElseIf aText = getContentPersian("بمخارج") Then
                getMean = "به مخارج"
            ElseIf aText = getContentPersian("به مخارج") Then
                getMean = "بمخارج"
            ElseIf aText = getContentPersian("پانصدهزار") Then
                ' "پانصدهزار" with no space returns "پانصد هزار". The number stays spelled in
                ' words and is not converted to digits.
                getMean = "پانصد هزار"
            ElseIf aText = getContentPersian("پانصد هزار") Then
                getMean = "پانصدهزار"
            ElseIf aText = getContentPersian("كشتيراني") Then
                ' Joined and split forms of the compound word, mirrored by the next branch.
                getMean = "كشتي راني"
            ElseIf aText = getContentPersian("كشتي راني") Then
                getMean = "كشتيراني"
            ElseIf aText = getContentPersian("قانون تعرفه گمركي") Then
                getMean = "قانون تعرفه گمركي"
            ElseIf aText = getContentPersian("قانون تعرفه گمركي") Then
                getMean = "قانون تعرفه گمركي"
            ElseIf aText = getContentPersian("قانون تعرفه گمركي ").Trim Then
                getMean = "قانون تعرفه گمركي"
            ElseIf aText = getContentPersian("قانون تعرفه گمركي") Then
                getMean = "قانون تعرفه گمركي ".Trim
            ElseIf aText = getContentPersian("قانون متمم بودجه 1318").Trim Then
                ' Key and result differ by the word "سال" and the "كل كشور" ending. The Trim on
                ' the key literal changes nothing here, because the literal has no outer spaces.
                getMean = "قانون متمم بودجه سال 1318 كل كشور"
            ElseIf aText = getContentPersian("قانون متمم بودجه سال 1318 كل كشور") Then
                ' Both the Trim on this literal and the final Trim act on the same text, so outer
                ' spaces written here would never reach the caller.
                getMean = "قانون متمم بودجه 1318".Trim
            ElseIf aText = getContentPersian("كل كشور") Then
                ' The input "كشور" alone returns "كل كشور", and "كل كشور" returns "كشور", so a
                ' caller can widen or narrow this phrase in either direction.
                getMean = "كشور"
            ElseIf aText = getContentPersian("كشور") Then
                getMean = "كل كشور"
            ElseIf aText = getContentPersian("1329مجلس") Then
                ' Pairs year digits fused to the next word with the separated form. This mirrors,
                ' as a standalone phrase, the difference inside the 1329 budget titles.
                getMean = "1329 مجلس"
            ElseIf aText = getContentPersian("1329 مجلس") Then
                getMean = "1329مجلس"
            ElseIf aText = getContentPersian("آئين") Then
                ' "آئين" with hamza and "آيين" with yeh are mirrored. The regulations title pair
                ' below repeats the same difference inside a full title.
                getMean = "آيين"
            ElseIf aText = getContentPersian("آيين") Then
                getMean = "آئين"
            ElseIf aText = getContentPersian("قانون تشكيل سازمان تعاوني مصرف كادر نيروهاي مسلح شاهنشاهي").Trim Then
                ' The result is the long title with two bracketed later names of the same body.
                ' The short key matches only as a whole title.
                getMean = "قانون  تشكيل سازمان  تعاوني مصرف كادر نيروهاي انتظامي [ سازمان  تعاوني مصرف كادر نيروهاي مسلح شاهنشاهي‌] [سازمان تعاوني مصرف كادر نيروهاي مسلح جمهوري‌اسلامي ايران]"
            ElseIf aText = getContentPersian("قانون  تشكيل سازمان  تعاوني مصرف كادر نيروهاي انتظامي [ سازمان  تعاوني مصرف كادر نيروهاي مسلح شاهنشاهي‌] [سازمان تعاوني مصرف كادر نيروهاي مسلح جمهوري‌اسلامي ايران]") Then
                ' Reverse of the previous branch, mapping the bracketed long title back to the
                ' short one.
                getMean = "قانون تشكيل سازمان تعاوني مصرف كادر نيروهاي مسلح شاهنشاهي".Trim
            ElseIf aText = getContentPersian("قانون اجازه استخدام مسيو وان درهولست بلژيكي براي مهندسي اداره راه آهن ايران به مدت شش ماه") Then
                ' This title combines several word pairs listed above: "درهولست" and "در هولت",
                ' "به مدت" and "بمدت", "شش" and "6". Matching is whole-input only, so those word
                ' pairs are not applied inside the title, and the full title needs its own pair.
                getMean = "قانون اجازه استخدام مسيو وان در هولت بلژيكي براي مهندسي اداره راه آهن ايران بمدت 6 ماه"

            ElseIf aText = getContentPersian("قانون اجازه استخدام مسيو وان در هولت بلژيكي براي مهندسي اداره راه آهن ايران بمدت 6 ماه") Then
                ' Mirror of the previous branch, restoring all three word forms at once.
                getMean = "قانون اجازه استخدام مسيو وان درهولست بلژيكي براي مهندسي اداره راه آهن ايران به مدت شش ماه"

            ElseIf aText = getContentPersian("قانون راجع به مخارج مربوطه به راه آهن زاهدان ميرجاوه و لوله آب ميرجاوه") Then
                ' Besides the fused "بمخارج" and "براه" forms, the result drops the first
                ' "ميرجاوه" and splits the second into "مير جاوه".
                getMean = "قانون راجع بمخارج مربوطه براه آهن زاهدان و لوله آب مير جاوه"

            ElseIf aText = getContentPersian("قانون راجع بمخارج مربوطه براه آهن زاهدان و لوله آب مير جاوه") Then
                ' Reverse of the previous branch, giving back the spaced prepositions and both
                ' place-name occurrences.
                getMean = "قانون راجع به مخارج مربوطه به راه آهن زاهدان ميرجاوه و لوله آب ميرجاوه"

            ElseIf aText = getContentPersian("قانون متمم بودجه 1318") Then
                getMean = "قانون متمم بودجه سال 1318 كل كشور"
            ElseIf aText = getContentPersian("قانون متمم بودجه سال 1318 كل كشور") Then
                getMean = "قانون متمم بودجه 1318"
            ElseIf aText = getContentPersian("قانون بودجه سال 1329 مجلس شوراي ملي") Then
                ' Part of the alternation traced at the 1329 branch near the top: this spaced
                ' title yields the fused "1329مجلس" form.
                getMean = "قانون بودجه سال 1329مجلس شوراي ملي"
            ElseIf aText = getContentPersian("قانون بودجه سال 1329مجلس شوراي ملي") Then
                ' Completes the alternation, turning the fused year back into the spaced form.
                getMean = "قانون بودجه سال 1329 مجلس شوراي ملي"
            ElseIf aText = getContentPersian("آيين نامه معاملات دولتي") Then
                ' The same hamza and yeh difference as the "آئين" word pair, here inside the
                ' regulations title.
                getMean = "آئين نامه معاملات دولتي"
            ElseIf aText = getContentPersian("آئين نامه معاملات دولتي") Then
                getMean = "آيين نامه معاملات دولتي"
            ElseIf aText = getContentPersian("قانون مربوط به صندوق اختصاصي بازنشستگي و تعاون اداره پليس راه آهن دولتي ايران") Then
                ' Pairs the law title with the legal-bill title. The bill wording also fuses "به
                ' صندوق" into "بصندوق", which the next word-level pair covers on its own.
                getMean = "لايحه قانوني مربوط بصندوق اختصاصي بازنشستگي و تعاون اداره پليس راه آهن دولتي ايران"
            ElseIf aText = getContentPersian("لايحه قانوني مربوط بصندوق اختصاصي بازنشستگي و تعاون اداره پليس راه آهن دولتي ايران") Then
                getMean = "قانون مربوط به صندوق اختصاصي بازنشستگي و تعاون اداره پليس راه آهن دولتي ايران"
            ElseIf aText = getContentPersian("بصندوق") Then
                ' Fused and spaced forms of "به صندوق", mirrored by the next branch.
                getMean = "به صندوق"
            ElseIf aText = getContentPersian("به صندوق") Then
                getMean = "بصندوق"
            ElseIf aText = getContentPersian("لايحه قانوني") Then
                getMean = "قانون"
            ElseIf aText = getContentPersian("قانون") Then
                getMean = "لايحه قانوني"
            ElseIf aText = getContentPersian("لايحه قانوني راجع به واگذاري 378500 مترمربع از اراضي واقع در اهواز به كاركنان بومي و ايستگاه راه آهن اهواز بمنظور ايجاد مجتمع مسكوني كاركنان مزبور") Then
                ' The two titles differ in "مترمربع" versus "متر مربع" and "بمنظور" versus "به
                ' منظور". The number 378500 is the same on both sides.
                getMean = "لايحه قانوني راجع به واگذاري 378500 متر مربع از اراضي واقع در اهواز به كاركنان بومي و ايستگاه راه آهن اهواز به منظور ايجاد مجتمع مسكوني كاركنان مزبور"
            ElseIf aText = getContentPersian("لايحه قانوني راجع به واگذاري 378500 متر مربع از اراضي واقع در اهواز به كاركنان بومي و ايستگاه راه آهن اهواز به منظور ايجاد مجتمع مسكوني كاركنان مزبور") Then
                getMean = "لايحه قانوني راجع به واگذاري 378500 مترمربع از اراضي واقع در اهواز به كاركنان بومي و ايستگاه راه آهن اهواز بمنظور ايجاد مجتمع مسكوني كاركنان مزبور"
            ElseIf aText = getContentPersian("بمنظور") Then
                ' Word-level form of the "بمنظور" difference used in the titles above.
                getMean = "به منظور"
            ElseIf aText = getContentPersian("به منظور") Then
                getMean = "بمنظور"
            ElseIf aText = getContentPersian("قانون خدمت وظيفه عمومي") Then
                getMean = "قانون خدمت وظيفه عمومي"
            ElseIf aText = getContentPersian("قانون خدمت وظيفه عمومي") Then
                getMean = "قانون خدمت وظيفه عمومي"
            ElseIf aText = getContentPersian("قانون بودجه سال 1352") Then
                ' The 1352 budget has two mappings. The full "كل كشور" title goes to the
                ' parliament title above, while this shorter key maps to "بودجه سال 1352 كل كشور"
                ' without "قانون".
                getMean = "بودجه سال 1352 كل كشور"
            ElseIf aText = getContentPersian("بودجه سال 1352 كل كشور") Then
                getMean = "قانون بودجه سال 1352"
            ElseIf aText = getContentPersian("قانون دريافت عوارض خروج از كشور") Then
                ' The titles differ only in the space between "از" and "كشور".
                getMean = "قانون دريافت عوارض خروج ازكشور"
            ElseIf aText = getContentPersian("قانون دريافت عوارض خروج ازكشور") Then
                getMean = "قانون دريافت عوارض خروج از كشور"
            ElseIf aText = getContentPersian("ازكشور") Then
                ' Word-level form of the same "از كشور" split.
                getMean = "از كشور"
            ElseIf aText = getContentPersian("از كشور") Then
                getMean = "ازكشور"
            ElseIf aText = getContentPersian("قانون جامع خدمات رساني به ايثارگران") Then
                ' The titles differ only in a zero-width non-joiner versus a space in "خدمات
                ' رساني". The two keys stay apart only if getContentPersian keeps that character.
                getMean = "قانون جامع خدمات‌رساني به ايثارگران"
            ElseIf aText = getContentPersian("قانون جامع خدمات‌رساني به ايثارگران") Then
                getMean = "قانون جامع خدمات رساني به ايثارگران"
            ElseIf aText = getContentPersian("خدمات‌رساني") Then
                ' Word-level pair for the same joined and spaced compound.
                getMean = "خدمات رساني"
            ElseIf aText = getContentPersian("خدمات رساني") Then
                getMean = "خدمات‌رساني"
            ElseIf aText = getContentPersian("قانون بودجه سال 1385") Then
                ' The short 1385 title maps to the amending-law title, whose written form fuses
                ' "1385" with "كل". The reverse branch maps back to the short form.
                getMean = "قانون اصلاح قانون بودجه سال 1385كل كشور"
            ElseIf aText = getContentPersian("قانون اصلاح قانون بودجه سال 1385كل كشور") Then
                getMean = "قانون بودجه سال 1385"
            ElseIf aText = getContentPersian("قانون بودجه سال 1383 كل كشور") Then
                ' Single versus doubled spaces between words. The doubled form is returned as
                ' written, because the final Trim removes only outer whitespace.
                getMean = "قانون  بودجه  سال  1383 كل  كشور"
            ElseIf aText = getContentPersian("قانون  بودجه  سال  1383 كل  كشور") Then
                getMean = "قانون بودجه سال 1383 كل كشور"
            ElseIf aText = getContentPersian("قانون بودجه سال 1368 كل كشور") Then
                ' The same spacing pattern as the 1383 pair, for the 1368 budget.
                getMean = "قانون  بودجه  سال  1368 كل  كشور"
            ElseIf aText = getContentPersian("قانون  بودجه  سال  1368 كل  كشور") Then
                getMean = "قانون بودجه سال 1368 كل كشور"
            ElseIf aText = getContentPersian("قانون بودجه سال 1342 كل كشور") Then
                ' Here the "كل كشور" ending is dropped, while for 1352 it is added. The direction
                ' is set by each entry, not by a general rule.
                getMean = "قانون بودجه سال 1342"
            ElseIf aText = getContentPersian("قانون بودجه سال 1342") Then
                getMean = "قانون بودجه سال 1342 كل كشور"
            ElseIf aText = getContentPersian("اصلاح جداول اعتبارات عمراني برنامه سوم كشور ( اول مهر 41 تا پايان سال 46)") Then
                ' The key carries a parenthesized date span that the result drops, and the next
                ' branch adds it back.
                getMean = "اصلاح جداول اعتبارات عمراني برنامه سوم كشور"
            ElseIf aText = getContentPersian("اصلاح جداول اعتبارات عمراني برنامه سوم كشور") Then
                getMean = "اصلاح جداول اعتبارات عمراني برنامه سوم كشور ( اول مهر 41 تا پايان سال 46)"
            ElseIf aText = getContentPersian("وضع مراتبي در خصوص ساختمانراه آهن ايران (مرز تركيه(") Then
                ' The key ends with "(" and the result with ")", and the key also has the fused
                ' "ساختمانراه". The next key holds the spaced form and returns the key's exact
                ' spelling.
                getMean = "وضع مراتبي در خصوص ساختمان راه آهن ايران (مرز تركيه)"
            ElseIf aText = getContentPersian("وضع مراتبي در خصوص ساختمان راه آهن ايران (مرز تركيه)") Then
                getMean = "وضع مراتبي در خصوص ساختمانراه آهن ايران (مرز تركيه("
            ElseIf aText = getContentPersian("ساختمانراه") Then
                ' Word-level pair for the fused and spaced "ساختمان راه".
                getMean = "ساختمان راه"
            ElseIf aText = getContentPersian("ساختمان راه") Then
                getMean = "ساختمانراه"
            ElseIf aText = getContentPersian("تصميم متخذه كميسيون برنامه نسبت به موافقت با تامين اعتبار هشتاد ميليون ريال از دويست ميليون ريال مندرج در بند (5) برنامه هاي فوري راه آهن مصوب 1333") Then
                ' The titles differ in "به موافقت" versus "بموافقت", "تامين" versus "تأمين", "(5)"
                ' versus "5", and the added month before 1333. Each title is matched only as a
                ' whole.
                getMean = "تصميم متخذه كميسيون برنامه نسبت بموافقت با تأمين اعتبار هشتاد ميليون ريال از دويست ميليون ريال مندرج در بند 5 برنامه هاي فوري راه آهن مصوب اسفند ماه 1333"
            ElseIf aText = getContentPersian("تصميم متخذه كميسيون برنامه نسبت بموافقت با تأمين اعتبار هشتاد ميليون ريال از دويست ميليون ريال مندرج در بند 5 برنامه هاي فوري راه آهن مصوب اسفند ماه 1333") Then
                getMean = "تصميم متخذه كميسيون برنامه نسبت به موافقت با تامين اعتبار هشتاد ميليون ريال از دويست ميليون ريال مندرج در بند (5) برنامه هاي فوري راه آهن مصوب 1333"
            ElseIf aText = getContentPersian("راه‌آهن") Then
                ' Zero-width non-joiner versus space in "راه آهن". As with the similar pairs, the
                ' keys stay distinct only if getContentPersian keeps that character.
                getMean = "راه آهن"
            ElseIf aText = getContentPersian("راه آهن") Then
                getMean = "راه‌آهن"
            ElseIf aText = getContentPersian("قانون حفاظت و بهره‌برداري از جنگلها و مراتع") Then
                getMean = "تصويب نامه قانوني راجع به حفاظت و بهره برداري از جنگلها و مراتع"
            ElseIf aText = getContentPersian("تصويب نامه قانوني راجع به حفاظت و بهره برداري از جنگلها و مراتع") Then
                getMean = "قانون حفاظت و بهره‌برداري از جنگلها و مراتع"
            ElseIf aText = getContentPersian("بهره‌برداري") Then
                ' Word-level pair for the joined and spaced "بهره برداري".
                getMean = "بهره برداري"
            ElseIf aText = getContentPersian("بهره برداري") Then
                getMean = "بهره‌برداري"
            ElseIf aText = getContentPersian("و‌فرهنگی") Then
                getMean = "فرهنگي"
            ElseIf aText = getContentPersian("فرهنگي") Then
                getMean = "و‌فرهنگی"
            ElseIf aText = getContentPersian("‌بهره‌برداري") Then
                ' The key starts with a zero-width non-joiner, which Trim does not strip. It
                ' matches only input that still has that leading character after
                ' getContentPersian.
                getMean = "بهره برداري"
            ElseIf aText = getContentPersian("بهره برداري") Then
                getMean = "‌بهره‌برداري"

            ElseIf aText = getContentPersian("قانون تأسيس شوراي عالي شهرسازي و معماري ايران") Then
                ' The titles differ only in "شوراي عالي" joined as "شورايعالي". The next pair
                ' covers that phrase as a standalone input.
                getMean = "قانون تأسيس شورايعالي شهرسازي و معماري ايران"
            ElseIf aText = getContentPersian("قانون تأسيس شورايعالي شهرسازي و معماري ايران") Then
                ' Reverse of the council title pair, restoring the spaced "شوراي عالي".
                getMean = "قانون تأسيس شوراي عالي شهرسازي و معماري ايران"

            ElseIf aText = getContentPersian("شوراي عالي") Then
                ' The input "شوراي عالي" returns the joined "شورايعالي".
                getMean = "شورايعالي"
            ElseIf aText = getContentPersian("شورايعالي") Then
                ' Mirror of the previous branch. Input that matches neither this key nor any
                ' earlier one leaves getMean empty.
                getMean = "شوراي عالي"


            End If
        End If


        ' Trim removes whitespace around the returned alternative, such as the trailing space in
        ' "قانون تعرفه گمركي ". An empty result means either a stopword or no known alternative.
        getMean = getMean.Trim

    End Function

    '#######################################################################################################################################


End Module
