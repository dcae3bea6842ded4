' Backs Form1's Quran search screen: it fills the two selector lists, sets a per-chapter verse
' range, loads verse text files into ListBox1, strips diacritics and highlights regex matches in a
' RichTextBox. State passes through module fields and Form1 controls rather than parameters. Aya
' writes a range into TextBox2/TextBox3 and maxaya, srchaya reads those boxes back and sets
' ayachanged, and chkaya builds a label from check and ayano. fillsour must run first, because Aya
' and srchaya both treat ComboBox1.SelectedIndex as the chapter's position. Two utilities join and
' split text files under fixed paths on drive C.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Module Module1
    ''' <summary>
    ''' Selects which soura entry chkaya uses, counted from 1, so 1 maps to soura(0); any value
    ''' outside 1 to 114 makes chkaya add nothing.
    ''' </summary>
    Public check As Integer
    Public same As Integer
    ''' <summary>
    ''' Number appended to the label that chkaya builds; it is set elsewhere and must be assigned
    ''' before chkaya runs.
    ''' </summary>
    Public ayano As Integer
    ''' <summary>
    ''' Written by Aya with the upper bound it also puts in TextBox3; srchaya reads the text box,
    ''' not this field.
    ''' </summary>
    Public maxaya As Integer
    ''' <summary>
    ''' srchaya sets this to 0 on entry and to 2 only after every file in the range has loaded, so 0
    ''' after a call means the load stopped early.
    ''' </summary>
    Public ayachanged As Integer

    ''' <summary>
    ''' Caption passed to the message boxes in this module.
    ''' </summary>
    Public AppName = "الباحث في القرآن الكريم"
    ''' <summary>
    ''' Zero-based labels read by chkaya; index check - 1 must exist for every check from 1 to 114,
    ''' otherwise chkaya's catch shows an index error.
    ''' </summary>
    Public soura() As String = New String() {"سورةالفاتحة", "سورةالبقرة", "سورةآل عمران", "سورةالنساء", "سورةالمائدة", "سورةاﻷنعام", "سورةاﻷعراف", "سورةاﻷنفال", "سورةالتوبة", "سورة يونس", "سورةهود", "سورة يوسف", "سورةالرعد", "سورةإبراهيم", "سورةالحجر", "سورةالنحل", "سورةاﻹسراء", "سورةالكهف", "سورة مريم", "سورة طه", "سورةاﻷنبياء", "سورةالحج", "سورةالمؤمنون", "سورةالنور", "سورةالفرقان", "سورةالشعراء", "سورةالنمل", "سورةالقصص", "سورةالعنكبوت", "سورةالروم", "سورة لقمان", "سورةالسجدة", "سورةاﻷحزاب", "سورة سبإ", "سورة فاطر", "سورة يس", "سورةالصافات", "سورة ص", "سورةالزمر", "سورةغافر", "سورة فصلت", "سورةالشوري", "سورةالزخرف", "سورةالدخان", "سورةالجاثية", "سورةاﻷحقاف", "سورة محمـد", "سورةالفتح", "سورةالحجرات", "سورة ق", "سورةالذاريات", "سورةالطور", "سورةالنجم", "سورةالقمر", "سورةالرحمن", "سورةالواقعة", "سورةالحديد", "سورةالمجادلة", "سورةالحشر", "سورةالممتحنة", "سورةالصف", "سورةالجمعة", "سورةالمنافقون", "سورةالتغابن", "سورةالطلاق", "سورةالتحريم", "سورةالملك", "سورةالقلم'", "سورةالحاقة", "سورةالمعارج", "سورة نوح", "سورةالجن", "سورةالمزمل", "سورةالمدثر", "سورةالقيامة", "سورةاﻹنسان", "سورةالمرسلات", "سورةالنبإ", "سورةالنازعات", "سورةعبس", "سورةالتكوير", "سورةالانفطار", "سورةالمطففين", "سورةالانشقاق", "سورةالبروج", "سورةالطارق", "سورةاﻷعلي", "سورةالغاشية", "سورةالفجر", "سورةالبلد", "سورةالشمس", "سورةالليل", "سورةالضحي", "سورةالشرح", "سورةالتين", "سورةالعلق", "سورةالقدر", "سورةالبينة", "سورةالزلزلة", "سورةالعاديات", "سورةالقارعة", "سورةالتكاثر", "سورةالعصر", "سورةالهمزة", "سورةالفيل", "سورة قريش", "سورةالماعون", "سورةالكوثر", "سورةالكافرون", "سورةالنصر", "سورةالمسد", "سورةاﻹخلاص", "سورةالفلق", "سورةالناس"}
    ''' <summary>
    ''' Item order matters: Aya uses ComboBox1.SelectedIndex directly as its case value, and srchaya
    ''' adds 1 to it to get a folder number. Inserting, removing or reordering an item shifts both
    ''' lookups. Items are only appended, so a second call duplicates both lists.
    ''' </summary>
    Public Sub fillsour()
        Try
            ' Index 0 here pairs with folder 1 in srchaya and with case 0 in Aya.
            Form1.ComboBox1.Items.Add("الفاتحة")
            Form1.ComboBox1.Items.Add("البقرة")
            Form1.ComboBox1.Items.Add("آل عمران")
            Form1.ComboBox1.Items.Add("النساء")
            Form1.ComboBox1.Items.Add("المائدة")
            Form1.ComboBox1.Items.Add("الأنعام")
            Form1.ComboBox1.Items.Add("الأعراف")
            Form1.ComboBox1.Items.Add("الأنفال")
            Form1.ComboBox1.Items.Add("التوبة")
            Form1.ComboBox1.Items.Add("يونس")
            Form1.ComboBox1.Items.Add("هود")
            Form1.ComboBox1.Items.Add("يوسف")
            Form1.ComboBox1.Items.Add("الرعد")
            Form1.ComboBox1.Items.Add("إبراهيم")
            Form1.ComboBox1.Items.Add("الحجر")
            Form1.ComboBox1.Items.Add("النحل")
            Form1.ComboBox1.Items.Add("الإسراء")
            Form1.ComboBox1.Items.Add("الكهف")
            Form1.ComboBox1.Items.Add("مريم")
            Form1.ComboBox1.Items.Add("طه")
            Form1.ComboBox1.Items.Add("الأنبياء")
            Form1.ComboBox1.Items.Add("الحج")
            Form1.ComboBox1.Items.Add("المؤمنون")
            Form1.ComboBox1.Items.Add("النور")
            Form1.ComboBox1.Items.Add("الفرقان")
            Form1.ComboBox1.Items.Add("الشعراء")
            Form1.ComboBox1.Items.Add("النمل")
            Form1.ComboBox1.Items.Add("القصص")
            Form1.ComboBox1.Items.Add("العنكبوت")
            Form1.ComboBox1.Items.Add("الروم")
            Form1.ComboBox1.Items.Add("لقمان")
            Form1.ComboBox1.Items.Add("السجدة")
            Form1.ComboBox1.Items.Add("الأحزاب")
            Form1.ComboBox1.Items.Add("سبإ")
            Form1.ComboBox1.Items.Add("فاطر")
            Form1.ComboBox1.Items.Add("يس")
            Form1.ComboBox1.Items.Add("الصافات")
            Form1.ComboBox1.Items.Add("ص")
            Form1.ComboBox1.Items.Add("الزمر")
            Form1.ComboBox1.Items.Add("غافر")
            Form1.ComboBox1.Items.Add("فصلت")
            Form1.ComboBox1.Items.Add("الشورى")
            Form1.ComboBox1.Items.Add("الزخرف")
            Form1.ComboBox1.Items.Add("الدخان")
            Form1.ComboBox1.Items.Add("الجاثية")
            Form1.ComboBox1.Items.Add("الأحقاف")
            Form1.ComboBox1.Items.Add("محمد")
            Form1.ComboBox1.Items.Add("الفتح")
            Form1.ComboBox1.Items.Add("الحجرات")
            Form1.ComboBox1.Items.Add("ق")
            Form1.ComboBox1.Items.Add("الذاريات")
            Form1.ComboBox1.Items.Add("الطور")
            Form1.ComboBox1.Items.Add("النجم")
            Form1.ComboBox1.Items.Add("القمر")
            Form1.ComboBox1.Items.Add("الرحمن")
            Form1.ComboBox1.Items.Add("الواقعة")
            Form1.ComboBox1.Items.Add("الحديد")
            Form1.ComboBox1.Items.Add("المجادلة")
            Form1.ComboBox1.Items.Add("الحشر")
            Form1.ComboBox1.Items.Add("الممتحنة")
            Form1.ComboBox1.Items.Add("الصف")
            Form1.ComboBox1.Items.Add("الجمعة")
            Form1.ComboBox1.Items.Add("المنافقون")
            Form1.ComboBox1.Items.Add("التغابن")
            Form1.ComboBox1.Items.Add("الطلاق")
            Form1.ComboBox1.Items.Add("التحريم")
            Form1.ComboBox1.Items.Add("الملك")
            Form1.ComboBox1.Items.Add("القلم")
            Form1.ComboBox1.Items.Add("الحاقة")
            Form1.ComboBox1.Items.Add("المعارج")
            Form1.ComboBox1.Items.Add("نوح")
            Form1.ComboBox1.Items.Add("الجن")
            Form1.ComboBox1.Items.Add("المزمل")
            Form1.ComboBox1.Items.Add("المدثر")
            Form1.ComboBox1.Items.Add("القيامة")
            Form1.ComboBox1.Items.Add("الإنسان")
            Form1.ComboBox1.Items.Add("المرسلات")
            Form1.ComboBox1.Items.Add("النبإ")
            Form1.ComboBox1.Items.Add("النازعات")
            Form1.ComboBox1.Items.Add("عبس")
            Form1.ComboBox1.Items.Add("التكوير")
            Form1.ComboBox1.Items.Add("الانفطار")
            Form1.ComboBox1.Items.Add("المطففين")
            Form1.ComboBox1.Items.Add("الانشقاق")
            Form1.ComboBox1.Items.Add("البروج")
            Form1.ComboBox1.Items.Add("الطارق")
            Form1.ComboBox1.Items.Add("الأعلي")
            Form1.ComboBox1.Items.Add("الغاشية")
            Form1.ComboBox1.Items.Add("الفجر")
            Form1.ComboBox1.Items.Add("البلد")
            Form1.ComboBox1.Items.Add("الشمس")
            Form1.ComboBox1.Items.Add("الليل")
            Form1.ComboBox1.Items.Add("الضحي")
            Form1.ComboBox1.Items.Add("الشرح")
            Form1.ComboBox1.Items.Add("التين")
            Form1.ComboBox1.Items.Add("العلق")
            Form1.ComboBox1.Items.Add("القدر")
            Form1.ComboBox1.Items.Add("البينة")
            Form1.ComboBox1.Items.Add("الزلزلة")
            Form1.ComboBox1.Items.Add("العاديات")
            Form1.ComboBox1.Items.Add("القارعة")
            Form1.ComboBox1.Items.Add("التكاثر")
            Form1.ComboBox1.Items.Add("العصر")
            Form1.ComboBox1.Items.Add("الهمزة")
            Form1.ComboBox1.Items.Add("الفيل")
            Form1.ComboBox1.Items.Add("قريش")
            Form1.ComboBox1.Items.Add("الماعون")
            Form1.ComboBox1.Items.Add("الكوثر")
            Form1.ComboBox1.Items.Add("الكافرون")
            Form1.ComboBox1.Items.Add("النصر")
            Form1.ComboBox1.Items.Add("المسد")
            Form1.ComboBox1.Items.Add("الإخلاص")
            Form1.ComboBox1.Items.Add("الفلق")
            Form1.ComboBox1.Items.Add("الناس")
            ' ComboBox2 gets the plain numbers 1 to 114 as Integer items, one for each name added
            ' above.
            For i As Integer = 1 To 114
                Form1.ComboBox2.Items.Add(i)
            Next
            ' Selecting index 0 leaves Aya and srchaya a valid index (0, not -1) before the user
            ' chooses anything.
            Form1.ComboBox1.SelectedIndex = 0
            Form1.ComboBox2.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one line to ListBox1 made of soura(check - 1), a fixed Arabic label and ayano. For
    ''' example, check = 2 and ayano = 255 add soura(1) followed by the label and "255". Every case
    ''' follows the same check - 1 mapping, so values outside 1 to 114 fall through the Select and
    ''' add nothing.
    ''' </summary>
    Public Sub chkaya()
        Try

            ' The branches differ only in the index they read, which is always check - 1.
            Select Case check
                Case 1
                    Form1.ListBox1.Items.Add(soura(0) & " - آية رقم " & CStr(ayano))
                Case 2
                    Form1.ListBox1.Items.Add(soura(1) & " - آية رقم " & CStr(ayano))

                Case 3
                    Form1.ListBox1.Items.Add(soura(2) & " - آية رقم " & CStr(ayano))

                Case 4
                    Form1.ListBox1.Items.Add(soura(3) & " - آية رقم " & CStr(ayano))
                Case 5
                    Form1.ListBox1.Items.Add(soura(4) & " - آية رقم " & CStr(ayano))

                Case 6
                    Form1.ListBox1.Items.Add(soura(5) & " - آية رقم " & CStr(ayano))

                Case 7
                    Form1.ListBox1.Items.Add(soura(6) & " - آية رقم " & CStr(ayano))

                Case 8
                    Form1.ListBox1.Items.Add(soura(7) & " - آية رقم " & CStr(ayano))

                Case 9
                    Form1.ListBox1.Items.Add(soura(8) & " - آية رقم " & CStr(ayano))
                Case 10
                    Form1.ListBox1.Items.Add(soura(9) & " - آية رقم " & CStr(ayano))
                Case 11
                    Form1.ListBox1.Items.Add(soura(10) & " - آية رقم " & CStr(ayano))
                Case 12
                    Form1.ListBox1.Items.Add(soura(11) & " - آية رقم " & CStr(ayano))
                Case 13
                    Form1.ListBox1.Items.Add(soura(12) & " - آية رقم " & CStr(ayano))
                Case 14
                    Form1.ListBox1.Items.Add(soura(13) & " - آية رقم " & CStr(ayano))
                Case 15
                    Form1.ListBox1.Items.Add(soura(14) & " - آية رقم " & CStr(ayano))
                Case 16
                    Form1.ListBox1.Items.Add(soura(15) & " - آية رقم " & CStr(ayano))
                Case 17
                    Form1.ListBox1.Items.Add(soura(16) & " - آية رقم " & CStr(ayano))

                Case 18
                    Form1.ListBox1.Items.Add(soura(17) & " - آية رقم " & CStr(ayano))
                Case 19
                    Form1.ListBox1.Items.Add(soura(18) & " - آية رقم " & CStr(ayano))
                Case 20
                    Form1.ListBox1.Items.Add(soura(19) & " - آية رقم " & CStr(ayano))

                Case 21
                    Form1.ListBox1.Items.Add(soura(20) & " - آية رقم " & CStr(ayano))
                Case 22
                    Form1.ListBox1.Items.Add(soura(21) & " - آية رقم " & CStr(ayano))
                Case 23
                    Form1.ListBox1.Items.Add(soura(22) & " - آية رقم " & CStr(ayano))
                Case 24
                    Form1.ListBox1.Items.Add(soura(23) & " - آية رقم " & CStr(ayano))
                Case 25
                    Form1.ListBox1.Items.Add(soura(24) & " - آية رقم " & CStr(ayano))
                Case 26
                    Form1.ListBox1.Items.Add(soura(25) & " - آية رقم " & CStr(ayano))

                Case 27
                    Form1.ListBox1.Items.Add(soura(26) & " - آية رقم " & CStr(ayano))
                Case 28
                    Form1.ListBox1.Items.Add(soura(27) & " - آية رقم " & CStr(ayano))

                Case 29
                    Form1.ListBox1.Items.Add(soura(28) & " - آية رقم " & CStr(ayano))

                Case 30
                    Form1.ListBox1.Items.Add(soura(29) & " - آية رقم " & CStr(ayano))
                Case 31
                    Form1.ListBox1.Items.Add(soura(30) & " - آية رقم " & CStr(ayano))
                Case 32
                    Form1.ListBox1.Items.Add(soura(31) & " - آية رقم " & CStr(ayano))
                Case 33
                    Form1.ListBox1.Items.Add(soura(32) & " - آية رقم " & CStr(ayano))
                Case 34
                    Form1.ListBox1.Items.Add(soura(33) & " - آية رقم " & CStr(ayano))
                Case 35
                    Form1.ListBox1.Items.Add(soura(34) & " - آية رقم " & CStr(ayano))
                Case 36
                    Form1.ListBox1.Items.Add(soura(35) & " - آية رقم " & CStr(ayano))
                Case 37
                    Form1.ListBox1.Items.Add(soura(36) & " - آية رقم " & CStr(ayano))
                Case 38
                    Form1.ListBox1.Items.Add(soura(37) & " - آية رقم " & CStr(ayano))
                Case 39
                    Form1.ListBox1.Items.Add(soura(38) & " - آية رقم " & CStr(ayano))
                Case 40
                    Form1.ListBox1.Items.Add(soura(39) & " - آية رقم " & CStr(ayano))
                Case 41
                    Form1.ListBox1.Items.Add(soura(40) & " - آية رقم " & CStr(ayano))
                Case 42
                    Form1.ListBox1.Items.Add(soura(41) & " - آية رقم " & CStr(ayano))
                Case 43
                    Form1.ListBox1.Items.Add(soura(42) & " - آية رقم " & CStr(ayano))
                Case 44
                    Form1.ListBox1.Items.Add(soura(43) & " - آية رقم " & CStr(ayano))
                Case 45
                    Form1.ListBox1.Items.Add(soura(44) & " - آية رقم " & CStr(ayano))
                Case 46
                    Form1.ListBox1.Items.Add(soura(45) & " - آية رقم " & CStr(ayano))
                Case 47
                    Form1.ListBox1.Items.Add(soura(46) & " - آية رقم " & CStr(ayano))
                Case 48
                    Form1.ListBox1.Items.Add(soura(47) & " - آية رقم " & CStr(ayano))
                Case 49
                    Form1.ListBox1.Items.Add(soura(48) & " - آية رقم " & CStr(ayano))
                Case 50
                    Form1.ListBox1.Items.Add(soura(49) & " - آية رقم " & CStr(ayano))
                Case 51
                    Form1.ListBox1.Items.Add(soura(50) & " - آية رقم " & CStr(ayano))
                Case 52
                    Form1.ListBox1.Items.Add(soura(51) & " - آية رقم " & CStr(ayano))
                Case 53
                    Form1.ListBox1.Items.Add(soura(52) & " - آية رقم " & CStr(ayano))
                Case 54
                    Form1.ListBox1.Items.Add(soura(53) & " - آية رقم " & CStr(ayano))
                Case 55
                    Form1.ListBox1.Items.Add(soura(54) & " - آية رقم " & CStr(ayano))
                Case 56
                    Form1.ListBox1.Items.Add(soura(55) & " - آية رقم " & CStr(ayano))
                Case 57
                    Form1.ListBox1.Items.Add(soura(56) & " - آية رقم " & CStr(ayano))
                Case 58
                    Form1.ListBox1.Items.Add(soura(57) & " - آية رقم " & CStr(ayano))
                Case 59
                    Form1.ListBox1.Items.Add(soura(58) & " - آية رقم " & CStr(ayano))
                Case 60
                    Form1.ListBox1.Items.Add(soura(59) & " - آية رقم " & CStr(ayano))
                Case 61
                    Form1.ListBox1.Items.Add(soura(60) & " - آية رقم " & CStr(ayano))
                Case 62
                    Form1.ListBox1.Items.Add(soura(61) & " - آية رقم " & CStr(ayano))
                Case 63
                    Form1.ListBox1.Items.Add(soura(62) & " - آية رقم " & CStr(ayano))
                Case 64
                    Form1.ListBox1.Items.Add(soura(63) & " - آية رقم " & CStr(ayano))
                Case 65
                    Form1.ListBox1.Items.Add(soura(64) & " - آية رقم " & CStr(ayano))
                Case 66
                    Form1.ListBox1.Items.Add(soura(65) & " - آية رقم " & CStr(ayano))
                Case 67
                    Form1.ListBox1.Items.Add(soura(66) & " - آية رقم " & CStr(ayano))
                Case 68
                    Form1.ListBox1.Items.Add(soura(67) & " - آية رقم " & CStr(ayano))
                Case 69
                    Form1.ListBox1.Items.Add(soura(68) & " - آية رقم " & CStr(ayano))
                Case 70
                    Form1.ListBox1.Items.Add(soura(69) & " - آية رقم " & CStr(ayano))
                Case 71
                    Form1.ListBox1.Items.Add(soura(70) & " - آية رقم " & CStr(ayano))
                Case 72
                    Form1.ListBox1.Items.Add(soura(71) & " - آية رقم " & CStr(ayano))
                Case 73
                    Form1.ListBox1.Items.Add(soura(72) & " - آية رقم " & CStr(ayano))
                Case 74
                    Form1.ListBox1.Items.Add(soura(73) & " - آية رقم " & CStr(ayano))
                Case 75
                    Form1.ListBox1.Items.Add(soura(74) & " - آية رقم " & CStr(ayano))
                Case 76
                    Form1.ListBox1.Items.Add(soura(75) & " - آية رقم " & CStr(ayano))
                Case 77
                    Form1.ListBox1.Items.Add(soura(76) & " - آية رقم " & CStr(ayano))
                Case 78
                    Form1.ListBox1.Items.Add(soura(77) & " - آية رقم " & CStr(ayano))
                Case 79
                    Form1.ListBox1.Items.Add(soura(78) & " - آية رقم " & CStr(ayano))
                Case 80
                    Form1.ListBox1.Items.Add(soura(79) & " - آية رقم " & CStr(ayano))
                Case 81
                    Form1.ListBox1.Items.Add(soura(80) & " - آية رقم " & CStr(ayano))
                Case 82
                    Form1.ListBox1.Items.Add(soura(81) & " - آية رقم " & CStr(ayano))
                Case 83
                    Form1.ListBox1.Items.Add(soura(82) & " - آية رقم " & CStr(ayano))
                Case 84
                    Form1.ListBox1.Items.Add(soura(83) & " - آية رقم " & CStr(ayano))
                Case 85
                    Form1.ListBox1.Items.Add(soura(84) & " - آية رقم " & CStr(ayano))
                Case 86
                    Form1.ListBox1.Items.Add(soura(85) & " - آية رقم " & CStr(ayano))
                Case 87
                    Form1.ListBox1.Items.Add(soura(86) & " - آية رقم " & CStr(ayano))
                Case 88
                    Form1.ListBox1.Items.Add(soura(87) & " - آية رقم " & CStr(ayano))
                Case 89
                    Form1.ListBox1.Items.Add(soura(88) & " - آية رقم " & CStr(ayano))
                Case 90
                    Form1.ListBox1.Items.Add(soura(89) & " - آية رقم " & CStr(ayano))
                Case 91
                    Form1.ListBox1.Items.Add(soura(90) & " - آية رقم " & CStr(ayano))
                Case 92
                    Form1.ListBox1.Items.Add(soura(91) & " - آية رقم " & CStr(ayano))
                Case 93
                    Form1.ListBox1.Items.Add(soura(92) & " - آية رقم " & CStr(ayano))
                Case 94
                    Form1.ListBox1.Items.Add(soura(93) & " - آية رقم " & CStr(ayano))
                Case 95
                    Form1.ListBox1.Items.Add(soura(94) & " - آية رقم " & CStr(ayano))
                Case 96
                    Form1.ListBox1.Items.Add(soura(95) & " - آية رقم " & CStr(ayano))
                Case 97
                    Form1.ListBox1.Items.Add(soura(96) & " - آية رقم " & CStr(ayano))
                Case 98
                    Form1.ListBox1.Items.Add(soura(97) & " - آية رقم " & CStr(ayano))
                Case 99
                    Form1.ListBox1.Items.Add(soura(98) & " - آية رقم " & CStr(ayano))
                Case 100
                    Form1.ListBox1.Items.Add(soura(99) & " - آية رقم " & CStr(ayano))
                Case 101
                    Form1.ListBox1.Items.Add(soura(100) & " - آية رقم " & CStr(ayano))
                Case 102
                    Form1.ListBox1.Items.Add(soura(101) & " - آية رقم " & CStr(ayano))
                Case 103
                    Form1.ListBox1.Items.Add(soura(102) & " - آية رقم " & CStr(ayano))
                Case 104
                    Form1.ListBox1.Items.Add(soura(103) & " - آية رقم " & CStr(ayano))
                Case 105
                    Form1.ListBox1.Items.Add(soura(104) & " - آية رقم " & CStr(ayano))
                Case 106
                    Form1.ListBox1.Items.Add(soura(105) & " - آية رقم " & CStr(ayano))
                Case 107
                    Form1.ListBox1.Items.Add(soura(106) & " - آية رقم " & CStr(ayano))
                Case 108
                    Form1.ListBox1.Items.Add(soura(107) & " - آية رقم " & CStr(ayano))
                Case 109
                    Form1.ListBox1.Items.Add(soura(108) & " - آية رقم " & CStr(ayano))
                Case 110
                    Form1.ListBox1.Items.Add(soura(109) & " - آية رقم " & CStr(ayano))
                Case 111
                    Form1.ListBox1.Items.Add(soura(110) & " - آية رقم " & CStr(ayano))
                Case 112
                    Form1.ListBox1.Items.Add(soura(111) & " - آية رقم " & CStr(ayano))
                Case 113
                    Form1.ListBox1.Items.Add(soura(112) & " - آية رقم " & CStr(ayano))
                ' Last branch: soura(113) must be the final label for check = 114 to work.
                Case 114
                    Form1.ListBox1.Items.Add(soura(113) & " - آية رقم " & CStr(ayano))

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the input with every non-spacing mark removed, after composing it to Form C. For
    ''' example, "وَيُقِيمُونَ" becomes "ويقيمون", the same pair that comparewords checks. A Nothing
    ''' argument throws inside the Try, so the user sees a message box and the function returns
    ''' Nothing.
    ''' </summary>
    Function DECODE(ByVal x As String) As String
        Dim sb As New StringBuilder
        Try
            ' Form C composition runs first, so a base letter and mark that have a precomposed
            ' form become one character and survive the filter. Only marks left separate are
            ' dropped.
            For Each c As Char In x.Normalize(NormalizationForm.FormC).Where(Function(a) System.Globalization.CharUnicodeInfo.GetUnicodeCategory(a) <> Globalization.UnicodeCategory.NonSpacingMark)
                sb.Append(c)
            Next
            Return sb.ToString
        Catch ex As Exception
            ' After this message the function ends without a Return, so callers receive Nothing.
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same filter as DECODE, written as an index loop. No return type is declared, so the result
    ''' comes back as Object.
    ''' </summary>
    Function RemoveDiacritics(ByVal s As String)
        Dim sb As New StringBuilder
        Dim t As String
        ' Normalization runs before the Try, so a Nothing argument raises to the caller instead of
        ' showing a message box.
        t = s.Normalize(NormalizationForm.FormC)
        Try
            For i As Integer = 0 To t.Length - 1
                Dim c As Char = t(i)
                ' Arabic short-vowel signs fall in the NonSpacingMark category and are removed.
                ' Letters, spaces and punctuation are kept.
                If Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> Globalization.UnicodeCategory.NonSpacingMark Then
                    sb.Append(c)
                End If
            Next
            Return sb.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Treats txt as a regular expression and colors each match red on yellow in rich. The box's
    ''' text is replaced by its diacritic-free form first.
    ''' </summary>
    Public Sub highlight(ByVal txt As String, ByVal rich As RichTextBox)
        ' The pattern is built outside the Try, so an invalid regex in txt raises to the caller
        ' rather than showing a message.
        Dim pattern As Regex = New Regex(txt)
        ' Assigning Text drops the earlier formatting and the marks, so each call starts
        ' unhighlighted, and match offsets below refer to exactly the characters now shown. A
        ' search term without diacritics can then match text that had them.
        rich.Text = DECODE(rich.Text)
        Try
            ' Matches come from a single pass over the stripped text, and each one is selected by
            ' its Index and Length.
            For Each S As Match In pattern.Matches(rich.Text)
                ' Select moves the current selection, so the last match stays selected when the
                ' loop ends.
                rich.Select(S.Index, S.Length)
                rich.SelectionColor = Color.Red
                rich.SelectionBackColor = Color.Yellow
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Highlights like highlight: it strips the box's text, then colors every match of txt.
    ''' </summary>
    Public Sub highlightx(ByVal txt As String, ByVal rich As RichTextBox)
        Dim pattern As Regex = New Regex(txt)
        ' SelectedItem is an Object and is passed to DECODE's String parameter. With no selection,
        ' DECODE catches the failure, shows a message and returns Nothing before the highlighting
        ' runs.
        Dim k As String = DECODE(Form1.ListBox1.SelectedItem)
        ' Must come before matching so indices line up with the displayed text.
        rich.Text = DECODE(rich.Text)
        Try
            For Each S As Match In pattern.Matches(rich.Text)
                rich.Select(S.Index, S.Length)
                rich.SelectionColor = Color.Red
                rich.SelectionBackColor = Color.Yellow
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a Regex from txt, but searches with the trimmed text of Form1.TextBox1 instead. An
    ''' invalid txt still raises before anything is highlighted.
    ''' </summary>
    Public Sub highlighttest(ByVal txt As String, ByVal rich As RichTextBox)
        Dim pattern As Regex = New Regex(txt)
        rich.Text = DECODE(rich.Text)
        ' Trim removes leading and trailing spaces, so a term typed with trailing spaces still
        ' matches mid-word.
        Dim s As String = Trim(Form1.TextBox1.Text)
        Try
            ' The shared Regex.Matches interprets s as a pattern, and a bad pattern is caught
            ' below. An empty search box yields zero-length matches at every position, so nothing
            ' is visibly colored.
            For Each matche_a_trouver As Match In Regex.Matches(rich.Text, s)
                rich.Select(matche_a_trouver.Index, matche_a_trouver.Length)
                rich.SelectionColor = Color.Red
                rich.SelectionBackColor = Color.Yellow
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Picks the verse count for the chapter at ComboBox1.SelectedIndex and writes the range 1 to
    ''' that count into TextBox2 and TextBox3, where srchaya reads it. For example, index 1 gives
    ''' MaxAy = 286, so TextBox2 shows 1 and TextBox3 shows 286.
    ''' </summary>
    Public Sub Aya()
        Dim MaxAy As Integer
        Try
            ' Cases run 0 to 113, the same positions fillsour gives the names. With no selection
            ' (-1), no case matches, MaxAy stays 0 and srchaya's loop then runs zero times.
            Select Case Form1.ComboBox1.SelectedIndex
                Case 0
                    ' Index 0 is the first name fillsour adds, and its range is 1 to 7.
                    MaxAy = 7
                Case 1
                    MaxAy = 286
                Case 2
                    MaxAy = 200
                Case 3
                    MaxAy = 176
                Case 4
                    MaxAy = 120
                Case 5
                    MaxAy = 165
                Case 6
                    MaxAy = 206
                Case 7
                    MaxAy = 75
                Case 8
                    MaxAy = 129
                Case 9
                    MaxAy = 109
                Case 10
                    MaxAy = 123
                Case 11
                    MaxAy = 111
                Case 12
                    MaxAy = 43
                Case 13
                    MaxAy = 52
                Case 14
                    MaxAy = 99
                Case 15
                    MaxAy = 128
                Case 16
                    MaxAy = 111
                Case 17
                    MaxAy = 110
                Case 18
                    MaxAy = 98
                Case 19
                    MaxAy = 135
                Case 20
                    MaxAy = 112
                Case 21
                    MaxAy = 78
                Case 22
                    MaxAy = 118
                Case 23
                    MaxAy = 64
                Case 24
                    MaxAy = 77
                Case 25
                    MaxAy = 227
                Case 26
                    MaxAy = 93
                Case 27
                    MaxAy = 88
                Case 28
                    MaxAy = 69
                Case 29
                    MaxAy = 60
                Case 30
                    MaxAy = 34
                Case 31
                    MaxAy = 30
                Case 32
                    MaxAy = 73
                Case 33
                    MaxAy = 54
                Case 34
                    MaxAy = 45
                Case 35
                    MaxAy = 83
                Case 36
                    MaxAy = 182
                Case 37
                    MaxAy = 88
                Case 38
                    MaxAy = 75
                Case 39
                    MaxAy = 85
                Case 40
                    MaxAy = 54
                Case 41
                    MaxAy = 53
                Case 42
                    MaxAy = 89
                Case 43
                    MaxAy = 59
                Case 44
                    MaxAy = 37
                Case 45
                    MaxAy = 35
                Case 46
                    MaxAy = 38
                Case 47
                    MaxAy = 29
                Case 48
                    MaxAy = 18
                Case 49
                    MaxAy = 45
                Case 50
                    MaxAy = 60
                Case 51
                    MaxAy = 49
                Case 52
                    MaxAy = 62
                Case 53
                    MaxAy = 55
                Case 54
                    MaxAy = 78
                Case 55
                    MaxAy = 96
                Case 56
                    MaxAy = 29
                Case 57
                    MaxAy = 22
                Case 58
                    MaxAy = 24
                Case 59
                    MaxAy = 13
                Case 60
                    MaxAy = 14
                Case 61
                    MaxAy = 11
                Case 62
                    MaxAy = 11
                Case 63
                    MaxAy = 18
                Case 64
                    MaxAy = 12
                Case 65
                    MaxAy = 12
                Case 66
                    MaxAy = 30
                Case 67
                    MaxAy = 52
                Case 68
                    MaxAy = 52
                Case 69
                    MaxAy = 44
                Case 70
                    MaxAy = 28
                Case 71
                    MaxAy = 28
                Case 72
                    MaxAy = 20
                Case 73
                    MaxAy = 56
                Case 74
                    MaxAy = 40
                Case 75
                    MaxAy = 31
                Case 76
                    MaxAy = 50
                Case 77
                    MaxAy = 40
                Case 78
                    MaxAy = 46
                Case 79
                    MaxAy = 42
                Case 80
                    MaxAy = 29
                Case 81
                    MaxAy = 19
                Case 82
                    MaxAy = 36
                Case 83
                    MaxAy = 25
                Case 84
                    MaxAy = 22
                Case 85
                    MaxAy = 17
                Case 86
                    MaxAy = 19
                Case 87
                    MaxAy = 26
                Case 88
                    MaxAy = 30
                Case 89
                    MaxAy = 20
                Case 90
                    MaxAy = 15
                Case 91
                    MaxAy = 21
                Case 92
                    MaxAy = 11
                Case 93
                    MaxAy = 8
                Case 94
                    MaxAy = 8
                Case 95
                    MaxAy = 19
                Case 96
                    MaxAy = 5
                Case 97
                    MaxAy = 8
                Case 98
                    MaxAy = 8
                Case 99
                    MaxAy = 11
                Case 100
                    MaxAy = 11
                Case 101
                    MaxAy = 8
                Case 102
                    MaxAy = 3
                Case 103
                    MaxAy = 9
                Case 104
                    MaxAy = 5
                Case 105
                    MaxAy = 4
                Case 106
                    MaxAy = 7
                Case 107
                    MaxAy = 3
                Case 108
                    MaxAy = 6
                Case 109
                    MaxAy = 3
                Case 110
                    MaxAy = 5
                Case 111
                    MaxAy = 4
                Case 112
                    MaxAy = 5
                Case 113
                    MaxAy = 6
            End Select
            ' Keeps the bound in the shared field as well as in the text box.
            maxaya = MaxAy
            ' Integer values are converted to text on assignment to Text. The range always
            ' restarts at 1 when a chapter is chosen.
            Form1.TextBox2.Text = 1
            Form1.TextBox3.Text = MaxAy
            ' Focus goes to the start box so the user can narrow the range before searching.
            Form1.TextBox2.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads files Resources\aya\&lt;chapter&gt;\&lt;n&gt;.txt under the startup folder for n from
    ''' TextBox2 through TextBox3. Each line is added to ListBox1 followed by a separator item. For
    ''' example, index 1 with "3" and "5" reads 2\3.txt, 2\4.txt and 2\5.txt.
    ''' </summary>
    Public Sub srchaya()
        Try
            Dim part_path As String
            ' Cleared first so a failed or partial load is not mistaken for a finished one.
            ayachanged = 0
            Dim sourano As Integer
            ' Folders are numbered from 1, so the zero-based combo index is shifted by one.
            sourano = Form1.ComboBox1.SelectedIndex + 1
            Dim i As Integer
            ' Val returns 0 for text that does not start with a number, so an empty start box
            ' begins at 0.txt.
            i = Val(Form1.TextBox2.Text)
            Form1.ListBox1.Items.Clear()

            ' The bound is re-read from TextBox3 on every pass. If the start exceeds the end, the
            ' list is left empty and ayachanged still becomes 2.
            While i <= Val(Form1.TextBox3.Text)
                Try
                    ' The path is built from StartupPath, so the Resources folder must sit beside
                    ' the executable.
                    part_path = System.Windows.Forms.Application.StartupPath & "\Resources\aya\" & CStr(sourano) & "\" & CStr(i) & ".txt"
                    ' Each file is read whole as UTF-8, one array item per line.
                    Dim arrTextFile() As String = File.ReadAllLines(part_path, System.Text.Encoding.UTF8)
                    For Each text As String In arrTextFile
                        Form1.ListBox1.Items.Add(text)
                        ' The line-break item acts as a visual separator, so ListBox1 alternates
                        ' text and blank entries.
                        Form1.ListBox1.Items.Add(vbCrLf)
                    Next
                    ' i advances only after a file is read, so the catch below is the only way out
                    ' of the loop besides reaching the end bound.
                    i = i + 1

                Catch
                    ' Any read failure, such as a missing folder or file number, shows this error
                    ' and leaves whatever was already added in the list.
                    MessageBox.Show("أسم السورة غير صحيح", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Form1.ComboBox1.Focus()
                    Exit Sub
                End Try
            End While
            ' Reached only when every file from start to end loaded.
            ayachanged = 2
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Compares a plain word with its diacritized form under the current culture, ignoring
    ''' non-spacing marks, and shows a message only when they are equal. No message appears when
    ''' they differ.
    ''' </summary>
    Sub comparewords()
        Dim s As String = "ويقيمون"
        Dim o As String = "وَيُقِيمُونَ"
        ' IgnoreNonSpace makes the culture comparison skip marks, much as DECODE strips them.
        If String.Compare(s, o, System.Globalization.CultureInfo.CurrentCulture, Globalization.CompareOptions.IgnoreNonSpace) = 0 Then
            MessageBox.Show("الكلمتين متطابفتين", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Reads c:\test\s1.txt, splits it on "+" and writes the pieces to c:\test\1.txt, 2.txt and so
    ''' on, stopping after seven. For example, "a+b+c" gives 1.txt "a", 2.txt "b" and 3.txt "c".
    ''' </summary>
    Sub splittafser()
        Dim i As Integer = 1
        Try
            ' addfiles writes this same file, so running it first produces the input here.
            Dim INFILE As String = My.Computer.FileSystem.ReadAllText("c:\test\s1.txt", System.Text.Encoding.UTF8)
            INFILE = Trim(INFILE)
            ' Only the whole text is trimmed, so each piece keeps any line breaks around its "+".
            ' Two adjacent "+" signs produce an empty file.
            Dim ars() As String = Split(INFILE, "+")
            For Each x As String In ars
                ' Append is False, so each numbered file is overwritten rather than extended.
                My.Computer.FileSystem.WriteAllText("c:\test\" & CStr(i) & ".txt", x, False)
                ' The check comes after the write, so the seventh piece is saved before the loop
                ' exits and any later pieces are ignored.
                If i = 7 Then Exit For
                i += 1
            Next
            MessageBox.Show("تم تقسيم الملف الي ملفات فرعية", AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends the trimmed text of numbered files in c:\muyassar to c:\test\s1.txt, the input that
    ''' splittafser reads.
    ''' </summary>
    Sub addfiles()
        Try
            ' The range 1 To 1 reads only 1.txt. Raising the upper bound would append later files
            ' in order.
            For j As Integer = 1 To 1
                Dim inputsour1 As String = My.Computer.FileSystem.ReadAllText("c:\muyassar\" & CStr(j) & ".txt", System.Text.Encoding.UTF8)
                inputsour1 = Trim(inputsour1)
                ' Append is True, so each call adds to s1.txt instead of replacing it. Trimmed
                ' texts are joined with no separator, so consecutive files run together unless
                ' they already contain the "+" that splittafser splits on.
                My.Computer.FileSystem.WriteAllText("c:\test\s1.txt", inputsour1, True)
            Next
            MessageBox.Show("تم تجميع الملفات الخاصة بالسورة في ملف واحد", AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Module
