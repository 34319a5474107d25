''' <summary>
''' Returns the next date of a named Japanese holiday or seasonal event as yyyy/MM/dd text, counting
''' today's date as still upcoming. The two fields capture today's month/day text and year once,
''' when the object is created, and every method compares against that snapshot. Fixed-date entries
''' compare MM/dd text and move to next year when the date has passed. Nth-weekday entries list that
''' weekday in the month and pick one item by position. The equinoxes use an arithmetic
''' approximation. A name that matches no case returns today's date converted to text.
''' </summary>
Public Class cls_Holidays
    Inherits frm_Main
    '===============================================================
    'Purpose     : 祝日を求める
    '
    'Error Return: No
    '===============================================================

    '---------------------------------------------------------------
    ' 変数
    '---------------------------------------------------------------
    Private str_TodaysMMdd As String = Format(Today, "MM/dd")
    ''' <summary>
    ''' Format returns text such as "2024", which is converted to Integer on assignment.
    ''' </summary>
    Private int_ThisYYYY As Integer = Format(Today, "yyyy")

    '---------------------------------------------------------------
    ' Name        : fnc_Get_Holiday
    '
    ' Purpose     : 祝日を求める
    '
    ' Return Value: 祝日=yyyy/MM/dd
    '---------------------------------------------------------------
    Public Function fnc_Get_Holiday(holiday As String) As String
        ' The starting value is today's date as text, and it is returned unchanged when the
        ' trimmed name matches no case below.
        Dim str_HolidayDate As String = Today
        ' Trimming lets names with surrounding spaces still match. Case is otherwise exact, so
        ' names marked with "*" must include that asterisk.
        Dim str_holiday As String = holiday.Trim()
        Select Case str_holiday
            Case "元日"
                ' Zero-padded MM/dd text sorts in calendar order, so a plain string comparison
                ' tells whether the date has passed. For example, "03/25" > "01/01" gives next
                ' year's date. On the holiday itself the comparison "01/01" > "01/01" is False, so
                ' the current year is kept and today is returned.
                If str_TodaysMMdd > "01/01" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/01/01"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/01/01"
                End If
            Case "成人の日"
                ' Second Monday of January; fnc_NthMonday does its own rollover to next year.
                str_HolidayDate = fnc_NthMonday(int_ThisYYYY, 1, 2)
            Case "建国記念の日"
                If str_TodaysMMdd > "02/11" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/02/11"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/02/11"
                End If
            Case "春分の日"
                str_HolidayDate = fnc_SpringEquinox_Day()
            Case "昭和の日"
                If str_TodaysMMdd > "04/29" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/04/29"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/04/29"
                End If
            Case "憲法記念日"
                If str_TodaysMMdd > "05/03" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/05/03"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/05/03"
                End If
            Case "みどりの日"
                If str_TodaysMMdd > "05/04" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/05/04"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/05/04"
                End If
            Case "こどもの日"
                If str_TodaysMMdd > "05/05" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/05/05"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/05/05"
                End If
            Case "海の日"
                ' Third Monday of July.
                str_HolidayDate = fnc_NthMonday(int_ThisYYYY, 7, 3)
            Case "山の日"
                If str_TodaysMMdd > "08/11" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/08/11"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/08/11"
                End If
            Case "敬老の日"
                ' Third Monday of September.
                str_HolidayDate = fnc_NthMonday(int_ThisYYYY, 9, 3)
            Case "秋分の日"
                str_HolidayDate = fnc_AutumnalEquinoxDay()
            Case "体育の日"
                ' Second Monday of October.
                str_HolidayDate = fnc_NthMonday(int_ThisYYYY, 10, 2)
            Case "文化の日"
                If str_TodaysMMdd > "11/03" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/11/03"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/11/03"
                End If
            Case "勤労感謝の日"
                If str_TodaysMMdd > "11/23" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/11/23"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/11/23"
                End If
            Case "天皇誕生日"
                If str_TodaysMMdd > "02/23" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/02/23"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/02/23"
                End If
            Case "*バレンタインデー"
                If str_TodaysMMdd > "02/14" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/02/14"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/02/14"
                End If
            Case "*ホワイトデー"
                If str_TodaysMMdd > "03/14" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/03/14"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/03/14"
                End If
            Case "*母の日"
                ' Second Sunday of May, through fnc_NthSunday.
                str_HolidayDate = fnc_NthSunday(int_ThisYYYY, 5, 2)
            Case "*父の日"
                ' Third Sunday of June.
                str_HolidayDate = fnc_NthSunday(int_ThisYYYY, 6, 3)
            Case "*クリスマス"
                If str_TodaysMMdd > "12/25" Then
                    str_HolidayDate = (int_ThisYYYY + 1).ToString & "/12/25"
                Else
                    str_HolidayDate = int_ThisYYYY.ToString & "/12/25"
                End If
        End Select

        Return str_HolidayDate
    End Function

    '---------------------------------------------------------------
    ' Name        : fnc_NthMonday
    '
    ' Purpose     : その月の第Nの月曜日を求める
    '
    ' Parameter   : 年
    '               月
    '               N
    '
    ' Return Value: その月の第Nの月曜日=yyyy/MM/dd
    '---------------------------------------------------------------
    Private Function fnc_NthMonday(year As Integer,
                         month As Integer,
                         nth As Integer) As String

        ' 月初 - 月末までの日にちを取得
        Dim DaysCount As Integer = DateTime.DaysInMonth(year, month)

        ' 月初 - 月末までの月曜日を求める
        Dim MondayList = Enumerable.Range(1, DaysCount).
                        Select(Function(day) New DateTime(year, month, day)).
                        Where(Function(dt) dt.DayOfWeek = DayOfWeek.Monday)

        ' Nthが「当年は過ぎた場合」、「翌年」Nthを求める
        Dim str_Nth As String = Format(MondayList.ElementAt(nth - 1), "MM/dd")
        ' The year parameter is always the current year here, so comparing today's MM/dd with this
        ' year's Nth Monday decides the rollover. If it has passed, the list is rebuilt for year +
        ' 1. For example, when January's second Monday is "01/08", a call on "01/09" returns next
        ' January's second Monday. Every month has at least four Mondays, so nth values up to 4
        ' always exist for ElementAt.
        If str_TodaysMMdd > str_Nth Then
            ' 月初 - 月末までの日にちを取得
            DaysCount = DateTime.DaysInMonth(year + 1, month)

            ' 月初 - 月末までの月曜日を求める
            MondayList = Enumerable.Range(1, DaysCount).
                     Select(Function(day) New DateTime(year + 1, month, day)).
                     Where(Function(dt) dt.DayOfWeek = DayOfWeek.Monday)
        End If

        ' 第N月曜日を求める
        Return Format(MondayList.ElementAt(nth - 1), "yyyy/MM/dd")

    End Function

    '---------------------------------------------------------------
    ' Name        : fnc_NthSunday
    '
    ' Purpose     : その月の第Nの日曜日を求める
    '
    ' Parameter   : 年
    '               月
    '               N
    '
    ' Return Value: その月の第Nの日曜日=yyyy/MM/dd
    '---------------------------------------------------------------
    Private Function fnc_NthSunday(year As Integer,
                         month As Integer,
                         nth As Integer) As String

        ' 月初 - 月末までの日にちを取得
        Dim DaysCount As Integer = DateTime.DaysInMonth(year, month)

        ' 月初 - 月末までの日曜日を求める
        Dim SundayList = Enumerable.Range(1, DaysCount).
                        Select(Function(day) New DateTime(year, month, day)).
                        Where(Function(dt) dt.DayOfWeek = DayOfWeek.Sunday)

        ' Nthが「当年は過ぎた場合」、「翌年」Nthを求める
        Dim str_Nth As String = Format(SundayList.ElementAt(nth - 1), "MM/dd")
        ' Same rollover as fnc_NthMonday, with Sundays. For example, if this year's second Sunday
        ' of May is "05/12" and today is "05/13", May of next year is enumerated instead.
        If str_TodaysMMdd > str_Nth Then
            ' 月初 - 月末までの日にちを取得
            DaysCount = DateTime.DaysInMonth(year + 1, month)

            ' 月初 - 月末までの日曜日を求める
            SundayList = Enumerable.Range(1, DaysCount).
                     Select(Function(day) New DateTime(year + 1, month, day)).
                     Where(Function(dt) dt.DayOfWeek = DayOfWeek.Sunday)
        End If

        ' 第N日曜日を求める
        Return Format(SundayList.ElementAt(nth - 1), "yyyy/MM/dd")

    End Function

    '---------------------------------------------------------------
    ' Name        : fnc_SpringEquinox_Day
    '
    ' Purpose     : 春分の日を求める
    '
    ' Return Value: 春分の日=yyyy/MM/dd
    '---------------------------------------------------------------
    Private Function fnc_SpringEquinox_Day() As String
        ' The day is 20.69115 + 0.242194 × (year − 2000) − (year − 2000) \ 4, truncated by Int.
        Dim ExpectedDay1 As Double = 20.69115
        Dim y1 As Double = (int_ThisYYYY - 2000) * 0.242194
        ' Integer division drops the remainder, so year offsets 24 through 27 all subtract 6.
        Dim y2 As Integer = (int_ThisYYYY - 2000) \ 4
        ' For 2024, 20.69115 + 5.812656 − 6 = 20.503806, which Int truncates to 20, giving
        ' "2024/03/20".
        Dim SpringEquinox_Day As Integer = Int(ExpectedDay1 + y1 - y2)

        ' 春分の日が過ぎた場合、翌年分求める
        Dim springEquinox As String = "03/" & SpringEquinox_Day.ToString
        ' The comparison uses this year's computed day. The branch below recomputes the day
        ' because next year's value can differ.
        If str_TodaysMMdd > springEquinox Then
            ' The formula is the same as above with the year advanced by one.
            y1 = (int_ThisYYYY + 1 - 2000) * 0.242194
            y2 = (int_ThisYYYY + 1 - 2000) \ 4
            SpringEquinox_Day = Int(ExpectedDay1 + y1 - y2)
            Return (int_ThisYYYY + 1).ToString & "/03/" & SpringEquinox_Day.ToString
        Else
            ' The day text is not zero-padded; the result for 2024 is "2024/03/20".
            Return int_ThisYYYY.ToString & "/03/" & SpringEquinox_Day.ToString
        End If
    End Function

    '---------------------------------------------------------------
    ' Name        : fnc_AutumnalEquinoxDay
    '
    ' Purpose     : 秋分の日を求める
    '
    ' Return Value: 秋分の日=yyyy/MM/dd
    '---------------------------------------------------------------
    Private Function fnc_AutumnalEquinoxDay() As String
        ' The autumn formula uses the same year terms as the spring one, with base 23.09.
        Dim ExpectedDay1 As Double = 23.09
        Dim y1 As Double = (int_ThisYYYY - 2000) * 0.242194
        Dim y2 As Integer = (int_ThisYYYY - 2000) \ 4
        ' For 2024, 23.09 + 5.812656 − 6 = 22.902656, which truncates to 22, giving "2024/09/22".
        Dim AutumnalEquinoxDay As Integer = Int(ExpectedDay1 + y1 - y2)
        ' 秋分の日が過ぎた場合、翌年分求める
        Dim autumnEquinox As String = "09/" & AutumnalEquinoxDay.ToString
        ' If this year's "09/dd" has passed, next year's day is computed the same way.
        If str_TodaysMMdd > autumnEquinox Then
            y1 = (int_ThisYYYY + 1 - 2000) * 0.242194
            y2 = (int_ThisYYYY + 1 - 2000) \ 4
            AutumnalEquinoxDay = Int(ExpectedDay1 + y1 - y2)
            Return (int_ThisYYYY + 1).ToString & "/09/" & AutumnalEquinoxDay.ToString
        Else
            Return int_ThisYYYY.ToString & "/09/" & AutumnalEquinoxDay.ToString
        End If
    End Function

End Class
