''' <summary>
''' Turns a Gregorian date into Chinese lunar month-and-day text and maps lunar or solar month-day
''' strings to festival names. get_nl rebuilds its lookup tables on every call and converts the date
''' into a day count from a fixed base. It then walks a packed per-year table month by month,
''' subtracting month lengths until the remaining count falls inside one month, which yields the
''' lunar year, month ordinal and day. The two holiday functions do not call get_nl; their keys must
''' match text exactly, the lunar one in the form get_nl returns, such as 正月十五, and the solar one as
''' zero-padded MM-dd.
''' </summary>
Module Module_DataTime
    Public Function get_nl(ByVal curTime As Date) As String

        Dim nYear As Object '  // 年
        Dim nMonth As Object ' // 月
        Dim day As Object '   // 日

        Dim N1 As Object '    // 第二 个用来记数的值
        Dim I As Object '     // 计数器
        Dim WeekIndex As Object ' // 星期序号
        Dim D As Object '     // 临时变量
        Dim Dtmp As Object '  // 临时变量
        Dim J As Object '     // 临时变量
        Dim chryy_TianGan As Object '// 农历年的天干地支及生肖
        Dim chrMonth As Object '// 农历月日
        Dim Temp As Object ' // 临时变量

        Dim curNy As Object  '// new object with format

        Dim _lDate As Object
        Dim Weekday1 As Object

        ' Index 0 is a placeholder, because Weekday with FirstDayOfWeek.Sunday returns 1 for
        ' Sunday through 7 for Saturday.
        Dim aChsWeekDay(7) As Object
        Dim lMonths(11) As Object
        Dim g_lunarDays(179) As Object
        Dim TianGan(9) As Object '  // 天干
        Dim DiZhi(11) As Object '  // 地支
        Dim ShuXiang(11) As Object ' // 十二生肖

        ' Both name tables keep a placeholder at index 0 so that 1-based day and month numbers
        ' index them directly.
        Dim DayNumChs(30) As Object ' // 农历日期的汉字表示（初一到三十）
        Dim MonthNumChs(12) As Object ' // 农历月份的汉字表示(正月到腊月)

        aChsWeekDay(0) = "   *   "
        aChsWeekDay(1) = "星期日"
        aChsWeekDay(2) = "星期一"
        aChsWeekDay(3) = "星期二"
        aChsWeekDay(4) = "星期三"
        aChsWeekDay(5) = "星期四"
        aChsWeekDay(6) = "星期五"
        aChsWeekDay(7) = "星期六"

        TianGan(0) = "甲"
        TianGan(1) = "乙"
        TianGan(2) = "丙"
        TianGan(3) = "丁"
        TianGan(4) = "戊"
        TianGan(5) = "己"
        TianGan(6) = "庚"
        TianGan(7) = "辛"
        TianGan(8) = "壬"
        TianGan(9) = "癸"

        DiZhi(0) = "子"
        DiZhi(1) = "丑"
        DiZhi(2) = "寅"
        DiZhi(3) = "卯"
        DiZhi(4) = "辰"
        DiZhi(5) = "巳"
        DiZhi(6) = "午"
        DiZhi(7) = "未"
        DiZhi(8) = "申"
        DiZhi(9) = "酉"
        DiZhi(10) = "戌"
        DiZhi(11) = "亥"

        ShuXiang(0) = "鼠"
        ShuXiang(1) = "牛"
        ShuXiang(2) = "虎"
        ShuXiang(3) = "兔"
        ShuXiang(4) = "龙"
        ShuXiang(5) = "蛇"
        ShuXiang(6) = "马"
        ShuXiang(7) = "羊"
        ShuXiang(8) = "猴"
        ShuXiang(9) = "鸡"
        ShuXiang(10) = "狗"
        ShuXiang(11) = "猪"

        DayNumChs(0) = "*"
        DayNumChs(1) = "初一"
        DayNumChs(2) = "初二"
        DayNumChs(3) = "初三"
        DayNumChs(4) = "初四"
        DayNumChs(5) = "初五"
        DayNumChs(6) = "初六"
        DayNumChs(7) = "初七"
        DayNumChs(8) = "初八"
        DayNumChs(9) = "初九"
        DayNumChs(10) = "初十"
        DayNumChs(11) = "十一"
        DayNumChs(12) = "十二"
        DayNumChs(13) = "十三"
        DayNumChs(14) = "十四"
        DayNumChs(15) = "十五"
        DayNumChs(16) = "十六"
        DayNumChs(17) = "十七"
        DayNumChs(18) = "十八"
        DayNumChs(19) = "十九"
        DayNumChs(20) = "二十"
        DayNumChs(21) = "廿一"
        DayNumChs(22) = "廿二"
        DayNumChs(23) = "廿三"
        DayNumChs(24) = "廿四"
        DayNumChs(25) = "廿五"
        DayNumChs(26) = "廿六"
        DayNumChs(27) = "廿七"
        DayNumChs(28) = "廿八"
        DayNumChs(29) = "廿九"
        DayNumChs(30) = "三十"

        MonthNumChs(0) = "*"
        MonthNumChs(1) = "正"
        MonthNumChs(2) = "二"
        MonthNumChs(3) = "三"
        MonthNumChs(4) = "四"
        MonthNumChs(5) = "五"
        MonthNumChs(6) = "六"
        MonthNumChs(7) = "七"
        MonthNumChs(8) = "八"
        MonthNumChs(9) = "九"
        MonthNumChs(10) = "十"
        MonthNumChs(11) = "十一"
        MonthNumChs(12) = "腊"

        ' Holds the days in a common year before each month, so lMonths(2) = 59 for March; the
        ' leap day is added separately below.
        lMonths(0) = 0
        lMonths(1) = 31
        lMonths(2) = 59
        lMonths(3) = 90
        lMonths(4) = 120
        lMonths(5) = 151
        lMonths(6) = 181
        lMonths(7) = 212
        lMonths(8) = 243
        lMonths(9) = 273
        lMonths(10) = 304
        lMonths(11) = 334

        g_lunarDays(0) = 2635
        g_lunarDays(1) = 333387
        g_lunarDays(2) = 1701
        g_lunarDays(3) = 1748
        g_lunarDays(4) = 267701
        g_lunarDays(5) = 694
        g_lunarDays(6) = 2391
        g_lunarDays(7) = 133423
        g_lunarDays(8) = 1175
        g_lunarDays(9) = 396438
        g_lunarDays(10) = 3402
        g_lunarDays(11) = 3749
        g_lunarDays(12) = 331177
        g_lunarDays(13) = 1453
        g_lunarDays(14) = 694
        g_lunarDays(15) = 201326
        g_lunarDays(16) = 2350
        g_lunarDays(17) = 465197
        g_lunarDays(18) = 3221
        g_lunarDays(19) = 3402
        g_lunarDays(20) = 400202
        g_lunarDays(21) = 2901
        g_lunarDays(22) = 1386
        g_lunarDays(23) = 267611
        g_lunarDays(24) = 605
        g_lunarDays(25) = 2349
        g_lunarDays(26) = 137515
        g_lunarDays(27) = 2709
        g_lunarDays(28) = 464533
        g_lunarDays(29) = 1738
        g_lunarDays(30) = 2901
        g_lunarDays(31) = 330421
        g_lunarDays(32) = 1242
        g_lunarDays(33) = 2651
        g_lunarDays(34) = 199255
        g_lunarDays(35) = 1323
        g_lunarDays(36) = 529706
        g_lunarDays(37) = 3733
        g_lunarDays(38) = 1706
        g_lunarDays(39) = 398762
        g_lunarDays(40) = 2741
        g_lunarDays(41) = 1206
        g_lunarDays(42) = 267438
        g_lunarDays(43) = 2647
        g_lunarDays(44) = 1318
        g_lunarDays(45) = 204070
        g_lunarDays(46) = 3477
        g_lunarDays(47) = 461653
        g_lunarDays(48) = 1386
        g_lunarDays(49) = 2413
        g_lunarDays(50) = 330077
        g_lunarDays(51) = 1197
        g_lunarDays(52) = 2637
        g_lunarDays(53) = 268877
        g_lunarDays(54) = 3365
        g_lunarDays(55) = 531109
        g_lunarDays(56) = 2900
        g_lunarDays(57) = 2922
        g_lunarDays(58) = 398042
        g_lunarDays(59) = 2395
        g_lunarDays(60) = 1179
        g_lunarDays(61) = 267415
        g_lunarDays(62) = 2635
        g_lunarDays(63) = 661067
        g_lunarDays(64) = 1701
        g_lunarDays(65) = 1748
        g_lunarDays(66) = 398772
        g_lunarDays(67) = 2742
        g_lunarDays(68) = 2391
        g_lunarDays(69) = 330031
        g_lunarDays(70) = 1175
        g_lunarDays(71) = 1611
        g_lunarDays(72) = 200010
        g_lunarDays(73) = 3749
        g_lunarDays(74) = 527717
        g_lunarDays(75) = 1452
        g_lunarDays(76) = 2742
        g_lunarDays(77) = 332397
        g_lunarDays(78) = 2350
        g_lunarDays(79) = 3222
        g_lunarDays(80) = 268949
        g_lunarDays(81) = 3402
        g_lunarDays(82) = 3493
        g_lunarDays(83) = 133973
        g_lunarDays(84) = 1386
        g_lunarDays(85) = 464219
        g_lunarDays(86) = 605
        g_lunarDays(87) = 2349
        g_lunarDays(88) = 334123
        g_lunarDays(89) = 2709
        g_lunarDays(90) = 2890
        g_lunarDays(91) = 267946
        g_lunarDays(92) = 2773
        g_lunarDays(93) = 592565
        g_lunarDays(94) = 1210
        g_lunarDays(95) = 2651
        g_lunarDays(96) = 395863
        g_lunarDays(97) = 1323
        g_lunarDays(98) = 2707
        g_lunarDays(99) = 265877
        g_lunarDays(100) = 1706
        g_lunarDays(101) = 2773
        g_lunarDays(102) = 133557
        g_lunarDays(103) = 1206
        g_lunarDays(104) = 398510
        g_lunarDays(105) = 2638
        g_lunarDays(106) = 3366
        g_lunarDays(107) = 335142
        g_lunarDays(108) = 3411
        g_lunarDays(109) = 1450
        g_lunarDays(110) = 200042
        g_lunarDays(111) = 2413
        g_lunarDays(112) = 723293
        g_lunarDays(113) = 1197
        g_lunarDays(114) = 2637
        g_lunarDays(115) = 399947
        g_lunarDays(116) = 3365
        g_lunarDays(117) = 3410
        g_lunarDays(118) = 334676
        g_lunarDays(119) = 2906
        g_lunarDays(120) = 1389
        g_lunarDays(121) = 133467
        g_lunarDays(122) = 1179
        g_lunarDays(123) = 464023
        g_lunarDays(124) = 2635
        g_lunarDays(125) = 2725
        g_lunarDays(126) = 333477
        g_lunarDays(127) = 1746
        g_lunarDays(128) = 2778
        g_lunarDays(129) = 199350
        g_lunarDays(130) = 2359
        g_lunarDays(131) = 526639
        g_lunarDays(132) = 1175
        g_lunarDays(133) = 1611
        g_lunarDays(134) = 396618
        g_lunarDays(135) = 3749
        g_lunarDays(136) = 1714
        g_lunarDays(137) = 267628
        g_lunarDays(138) = 2734
        g_lunarDays(139) = 2350
        g_lunarDays(140) = 203054
        g_lunarDays(141) = 3222
        g_lunarDays(142) = 465557
        g_lunarDays(143) = 3402
        g_lunarDays(144) = 3493
        g_lunarDays(145) = 330581
        g_lunarDays(146) = 1386
        g_lunarDays(147) = 2669
        g_lunarDays(148) = 264797
        g_lunarDays(149) = 1325
        g_lunarDays(150) = 529707
        g_lunarDays(151) = 2709
        g_lunarDays(152) = 2890
        g_lunarDays(153) = 399018
        g_lunarDays(154) = 2773
        g_lunarDays(155) = 1370
        g_lunarDays(156) = 267450
        g_lunarDays(157) = 2651
        g_lunarDays(158) = 1323
        g_lunarDays(159) = 202023
        g_lunarDays(160) = 1683
        g_lunarDays(161) = 462419
        g_lunarDays(162) = 1706
        g_lunarDays(163) = 2773
        g_lunarDays(164) = 330165
        g_lunarDays(165) = 1206
        g_lunarDays(166) = 2647
        g_lunarDays(167) = 264782
        g_lunarDays(168) = 3350
        g_lunarDays(169) = 531750
        g_lunarDays(170) = 3410
        g_lunarDays(171) = 3498
        g_lunarDays(172) = 396650
        g_lunarDays(173) = 1389
        g_lunarDays(174) = 1198
        g_lunarDays(175) = 267421
        g_lunarDays(176) = 2605
        g_lunarDays(177) = 3349
        g_lunarDays(178) = 138021
        g_lunarDays(179) = 3410

        '//取得日期的值
        nYear = Year(curTime)
        nMonth = Month(curTime)
        day = curTime.Day
        curNy = nYear & "年"
        If nMonth < 10 Then
            curNy = curNy & "0" & nMonth & "月"
        Else
            curNy = curNy & nMonth & "月"
        End If


        If day < 10 Then
            curNy = curNy & "0" & day & "日"
        Else
            curNy = curNy & day & "日"
        End If

        '计算星期
        WeekIndex = Weekday(curTime, FirstDayOfWeek.Sunday)
        Weekday1 = aChsWeekDay(WeekIndex)
        '//计算农历日期
        _lDate = ((nYear - 1921) * 365 + Int((nYear - 1921) / 4) + day + lMonths(nMonth - 1)) - 38


        ' The count above adds 365 for each year since 1921, one day for each of those years
        ' divisible by four, the days before the month and the day of month, then subtracts a
        ' fixed 38. This step adds the current year's leap day once February is past. For 1 March
        ' 2024: 103*365 + 25 + 59 + 1 - 38 = 37642, then +1 gives 37643.
        If ((nYear Mod 4) = 0) And (nMonth > 2) Then _lDate = _lDate + 1

        '//计算农历天干、地支、月、日
        N1 = 0
        I = 0


        Do
            ' D = 11 gives 12 months and D = 12 gives 13, because Dtmp counts down from D to 0
            ' inclusive.
            If g_lunarDays(I) < 4095 Then
                D = 11
            Else
                D = 12
            End If

            Dtmp = D

            Do Until Dtmp < 0
                ' A month's length is 29 plus bit Dtmp of the entry, isolated by halving Dtmp
                ' times and taking Mod 2, so months are read from the highest bit down to bit 0.
                Temp = g_lunarDays(I)

                For J = 1 To Dtmp
                    Temp = Int(Temp / 2)
                Next
                Temp = Temp Mod 2
                ' If the remaining count fits, it is the day within this month. Otherwise the
                ' month's days are removed and the next month is tried, and after the last month
                ' the outer loop moves to the next year's entry.
                If _lDate <= (29 + Temp) Then
                    N1 = 1
                    Exit Do
                End If
                _lDate = (_lDate - 29 - Temp)
                Dtmp = Dtmp - 1
            Loop

            If N1 = 1 Then Exit Do

            I = I + 1
        Loop

        nYear = 1921 + I
        ' Because Dtmp counts down from D, the month ordinal is D - Dtmp + 1: with D = 12 and a
        ' stop at Dtmp = 12, the ordinal is 1.
        nMonth = D - Dtmp + 1
        day = _lDate

        ' In 13-month years, the entry divided by 65536 names the month that repeats. If it is 4,
        ' ordinals 1 to 4 keep their number, ordinal 5 becomes -4 to mark the repeated fourth
        ' month, and ordinals 6 to 13 drop by one to 5 through 12.
        If D = 12 Then
            If nMonth = Int(g_lunarDays(I) / 65536) + 1 Then
                nMonth = 1 - nMonth
            ElseIf nMonth > Int(g_lunarDays(I) / 65536) + 1 Then
                nMonth = nMonth - 1
            End If
        End If

        ' Stem and branch come from (year - 4) Mod 60. For lunar year 2024 that is 40, giving
        ' TianGan(0) 甲, DiZhi(4) 辰 and ShuXiang(4) 龙, so the text reads 农历甲辰年(龙).
        chryy_TianGan = "农历" & TianGan(((nYear - 4) Mod 60) Mod 10) & DiZhi(((nYear - 4) Mod 60) Mod 12) & "年"
        chryy_TianGan = chryy_TianGan & "(" & ShuXiang(((nYear - 4) Mod 60) Mod 12) & ")"

        ' A month number below 1 marks the repeated month, and negating it picks the name, so -4
        ' gives 闰四.
        If nMonth < 1 Then
            chrMonth = "闰" & MonthNumChs(-1 * nMonth)
        Else
            chrMonth = MonthNumChs(nMonth)
        End If

        chrMonth = chrMonth & "月"
        chrMonth = chrMonth & DayNumChs(day)
        get_nl = chryy_TianGan & chrMonth

        ' The returned text is the month and day alone, such as 正月十五 or 闰四月初五, without the year
        ' text built above.
        get_nl = chrMonth

    End Function

    '(只有农历节日算在25中心日历里）
    Function Pub_DT_GetNLHoliday(ByVal p As String) As String
        Dim s As String = ""
        ' A repeated month carries the 闰 prefix, so 闰五月初五 matches no case and returns the empty
        ' string. Several keys can share one festival, as 正月十四 through 正月十六 all give 元宵节.
        Select Case p
            Case "腊月廿八" : s = "春节"
            Case "正月初一" : s = "春节"
            Case "正月十四" : s = "元宵节"
            Case "正月十五" : s = "元宵节"
            Case "正月十六" : s = "元宵节"
            Case "五月初四" : s = "端午节"
            Case "五月初五" : s = "端午节"
            Case "七月初六" : s = "七夕节"
            Case "七月初七" : s = "七夕节"
            Case "八月十四" : s = "中秋节"
            Case "八月十五" : s = "中秋节"
            Case "九月初八" : s = "重阳节"
            Case "九月初九" : s = "重阳节"
        End Select
        Return s
    End Function

    '（只有阳历节日算在25中心日历里）
    Function Pub_DT_GetYLHoliday(ByVal p As String) As String
        Dim s As String = ""
        ' Keys are a two-digit month, a hyphen and a two-digit day, so an unpadded 5-1 returns the
        ' empty string. Two keys can share a name, as 12-31 and 01-01 both give 元旦.
        Select Case p
            Case "01-01" : s = "元旦"
            Case "12-31" : s = "元旦"

            Case "02-13" : s = "情人节"
            Case "02-14" : s = "情人节"
            Case "04-30" : s = "五一劳动节"
            Case "05-01" : s = "五一劳动节"
            Case "09-30" : s = "十一国庆节"
            Case "10-01" : s = "十一国庆节"

        End Select
        Return s
    End Function

End Module
