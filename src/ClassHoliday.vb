''' <summary>
''' Decides whether a given date is a Japanese national holiday and, through the ByRef name
''' argument, which one. A single Select on the month picks that month's rules. Fixed-date holidays
''' compare the day. Monday holidays compare the week-of-month ordinal y with the weekday. The
''' spring and autumn equinox days are computed from the year with an approximation formula. A
''' substitute holiday is recognised only as the day after a holiday when that day is a Monday, and
''' several months switch rules at a given year. The function returns True exactly when some branch
''' has set a name.
''' </summary>
Public Class ClassHoliday
    Public Function HolidayGet(ByVal datDate As Date, ByRef strHdName As String) As Boolean
        Dim x As Integer '春分・秋分の日を判定する際に利用する
        Dim y As Integer '月曜日(成人の日、海の日、体育の日、敬老の日)を判定する際に利用する
        Dim datYear, datMonth, datDay, datWD As Integer
        datYear = datDate.Year
        datMonth = datDate.Month
        datDay = datDate.Day
        ' Ordinal of the week within the month: days 1 to 7 give 1, days 8 to 14 give 2, and so
        ' on. For the 10th, (10 - 1) \ 7 + 1 = 2, so a Monday on the 10th is the second Monday.
        y = (datDate.Day - 1) \ 7 + 1
        ' DayOfWeek as an integer: Sunday is 0, Monday 1, Tuesday 2; every substitute-holiday
        ' check below compares with 1.
        datWD = datDate.DayOfWeek
        HolidayGet = False      '祝日の可否
        ' Reset because the caller's variable is passed ByRef; it stays empty for a non-holiday.
        strHdName = ""

        '祝日かどうか判定し、祝日なら祝日名を返す
        Select Case datMonth
            Case 1          '1月
                Select Case datDay
                    Case 1
                        strHdName = "元日"
                    Case 2
                        ' A Monday on January 2 means January 1 fell on a Sunday.
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                    ' For any other January day, years before 2000 use the fixed 15th (and the
                    ' 16th when it is a Monday); from 2000 on, the rule is the Monday in week 2,
                    ' so the year 2000 already uses the Monday rule.
                    Case Else
                        '成人の日（2000年まで）
                        '成人の日（2001年以降）
                        '【2000年改正】
                        '1月15日→1月の第2月曜日
                        If datDate.Year < 2000 Then
                            '2000年までは、1月15日
                            If datDay = 15 Then       '成人の日
                                strHdName = "成人の日"
                            ElseIf datDay = 16 Then
                                If datWD = 1 Then
                                    strHdName = "振替休日"
                                End If
                            End If
                        Else
                            '2001年以降は、1月の第2月曜日
                            If y = 2 And datWD = 1 Then
                                strHdName = "成人の日"
                            End If
                        End If
                End Select
            Case 2          '2月
                Select Case datDay
                    Case 11     '建国記念の日
                        strHdName = "建国記念の日"
                    Case 12
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                End Select
            Case 3          '3月
                '春分の日を取得
                x = CInt(Fix(20.8431 + 0.242194 * (datYear - 1980)) - Fix((datYear - 1980) / 4))

                ' Case x is tested before x + 1, so the equinox day itself never becomes a
                ' substitute holiday.
                Select Case datDay
                    Case x      '春分の日
                        strHdName = "春分の日"
                    Case x + 1
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                End Select
            Case 4
                'みどりの日（1989年W2006年。2007年から昭和の日になった）
                '【2007年改正】
                '4月29日
                '→4月29日 昭和の日
                If datDay = 29 Then
                    '1989年〜2006年は、4月29日「みどりの日」祝日
                    '2007年以降は、4月29日「昭和の日」祝日
                    Select Case datYear
                        ' April 29 is a holiday in every year, but its name changes from 2007.
                        Case Is >= 2007
                            strHdName = "昭和の日"
                        Case Else
                            strHdName = "みどりの日"
                    End Select
                ElseIf datDay = 30 Then
                    If datWD = 1 Then
                        strHdName = "振替休日"
                    End If
                End If
            Case 5          '5月「ゴールデンウィーク」
                '憲法記念日：5月3日
                If datDay = 3 Then            '憲法記念日
                    strHdName = "憲法記念日"
                End If
                'みどりの日
                If datDay = 4 Then
                    ' May 4 gets a name on any weekday; only the name depends on whether the year
                    ' is before 2007.
                    Select Case datYear
                        Case Is >= 2007
                            '2007年以降は、5月4日「みどりの日」
                            strHdName = "みどりの日"
                        Case Else
                            '2006年までは、5月4日「国民の休日」
                            strHdName = "国民の休日"
                    End Select
                End If
                'こどもの日
                If datDay = 5 Then                'こどもの日
                    strHdName = "こどもの日"
                ElseIf datDay = 6 Then           '5月6日
                    ' From 2007, May 6 is a substitute holiday when it is a Monday, Tuesday or
                    ' Wednesday (datWD 1 to 3), which is when May 5, 4 or 3 fell on a Sunday.
                    ' Before 2007, it is a substitute only when it is a Monday.
                    Select Case datYear
                        '【2007年改正】の施行は2007年5月
                        Case Is >= 2007
                            '2007年度以降は、こどもの日（5月5日）が日・月曜日の場合は、
                            'その後の平日を振替休日にする。
                            'よって休日（5月3日から6日の4連休）になる
                            If datWD = 1 Or datWD = 2 Or datWD = 3 Then
                                strHdName = "振替休日"
                            End If
                        Case Else
                            '5月5日が日曜日の場合、5月6日は振替休日となる
                            If datWD = 1 Then
                                strHdName = "振替休日"
                            End If
                    End Select
                End If
            Case 6          '6月

            Case 7          '7月
                '【注意】海の日は1996年以降、2003年W2000年
                Select Case datDate.Year
                    ' From 2003 the rule is the Monday in week 3; from 1996 to 2002 it is the
                    ' fixed 20th with a Monday 21st as substitute; years before 1996 match no case
                    ' and get no July holiday.
                    Case Is >= 2003
                        '月曜日
                        If y = 3 And datWD = 1 Then
                            strHdName = "海の日"
                        End If
                    Case Is >= 1996     'Is : 比較演算子
                        '海の日は1996年以降7月20日に固定。2003年より改正施行
                        '【2000年改正】
                        '7月20日→7月の第3月曜日
                        Select Case datDay
                            Case 20
                                strHdName = "海の日"
                            Case 21
                                If datWD = 1 Then
                                    strHdName = "振替休日"
                                End If
                        End Select
                End Select
            Case 8          '8月

            Case 9          '9月
                '秋分の日を取得
                x = CInt(Fix(23.2488 + 0.242194 * (datYear - 1980)) - Fix((datYear - 1980) / 4))

                ' Case x and Case x + 1 are tested first, so when the equinox or its following day
                ' is the 22nd, the Case 22 check is skipped; Case Else covers only days other than
                ' x, x + 1 and 22.
                Select Case datDay
                    Case x      '秋分の日
                        strHdName = "秋分の日"
                    Case x + 1
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                    ' The 22nd always falls in week 4. From 2007, a Tuesday on the 22nd is named a
                    ' citizens' holiday: the Monday before it, the 21st, is the week-3 Monday
                    ' handled in Case Else.
                    Case 22
                        '2007年改正み
                        '2007年以降、敬老の日と秋分の日の間に国民の休日を挟む
                        If datDate.Year >= 2007 And y = 4 And datWD = 2 Then
                            strHdName = "国民の休日"
                        End If
                    Case Else
                        ' Before 2003 the fixed 15th applies, with a Monday 16th as substitute;
                        ' from 2003 the rule is the Monday in week 3.
                        If datDate.Year < 2003 Then
                            '【2000年改正】
                            '9月15日→9月の第3月曜日
                            If datDay = 15 Then
                                strHdName = "敬老の日"
                            ElseIf datDay = 16 Then
                                If datWD = 1 Then
                                    strHdName = "振替休日"
                                End If
                            End If
                        Else
                            If y = 3 And datWD = 1 Then
                                strHdName = "敬老の日"
                            End If
                        End If
                End Select
            Case 10         '10月
                ' Before 2000 the fixed 10th applies, with a Monday 11th as substitute; from 2000
                ' the rule is the Monday in week 2.
                If datDate.Year < 2000 Then
                Select Case datDay
                        '【2000年改正】
                        '10月10日→10月の第2月曜日
                        Case 10
                            strHdName = "体育の日"
                        Case 11
                            If datWD = 1 Then
                                strHdName = "振替休日"
                            End If
                    End Select
                Else
                    'm（月）※2000年以降は第2月曜日に変更
                    If y = 2 And datWD = 1 Then
                        strHdName = "体育の日"
                    End If
                End If
            Case 11 '11月
                ' Both November holidays are fixed dates, and each is followed by a substitute
                ' check on the next day.
                Select Case datDay
                    Case 3      '文化の日
                        strHdName = "文化の日"
                    Case 4
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                    Case 23     '勤労感謝の日
                        strHdName = "勤労感謝の日"
                    Case 24
                        If datWD = 1 Then
                            strHdName = "振替休日"
                        End If
                    Case Else

                End Select
            Case 12 '12月
                Select Case datDay
                    Case 23    '天皇誕生日（2018年まで）
                        ' Through 2018 only; later Decembers return no holiday.
                        If datYear <= 2018 Then strHdName = "天皇誕生日"
                    Case 24
                        '12月23日が日曜日なら、翌日（月曜日）は振替休日
                        If datWD = 1 And datYear <= 2018 Then
                            strHdName = "振替休日"
                        End If
                End Select
        End Select
        '結果を返す
        If strHdName <> "" Then
            Return (True)
        Else
            Return (False)
        End If
    End Function
End Class
