''' <summary>The rules that the jobs rest on, related cases grouped.</summary>
Partial Public Class AppTests

    ''' <summary>This year's date until it has passed (today itself still counts), else next year's.</summary>
    Private Shared Function NextDate(dateIn As Func(Of Integer, Date)) As String
        Dim d = dateIn(Today.Year)
        If d < Today Then d = dateIn(Today.Year + 1)
        Return Format(d, "yyyy/MM/dd")
    End Function

    Private Shared Function NthWeekday(year As Integer, month As Integer, weekday As DayOfWeek, nth As Integer) As Date
        Dim d = New Date(year, month, 1)
        Do While d.DayOfWeek <> weekday
            d = d.AddDays(1)
        Loop
        Return d.AddDays(7 * (nth - 1))
    End Function

    <Fact>
    Sub Holidays_FixedDaysAreThisYearsUntilTheyPass()
        For Each h In {"元日 1 1", "建国記念の日 2 11", "昭和の日 4 29", "憲法記念日 5 3", "みどりの日 5 4", "こどもの日 5 5", "山の日 8 11",
                       "文化の日 11 3", "勤労感謝の日 11 23", "天皇誕生日 2 23", "*バレンタインデー 2 14", "*ホワイトデー 3 14", "*クリスマス 12 25"}
            Dim p = h.Split(" "c)
            Assert.Equal(NextDate(Function(y) New Date(y, CInt(p(1)), CInt(p(2)))), App.Forms.cls_Holidays.fnc_Get_Holiday(p(0)))
        Next
    End Sub

    <Fact>
    Sub Holidays_NthMondaysAndSundaysRollToNextYearOncePassed()
        ' Name, month, weekday (1 Monday, 0 Sunday), nth. Father's Day is the third Sunday of June.
        For Each h In {"成人の日 1 1 2", "海の日 7 1 3", "敬老の日 9 1 3", "体育の日 10 1 2", "*母の日 5 0 2", "*父の日 6 0 3"}
            Dim p = h.Split(" "c)
            Assert.Equal(NextDate(Function(y) NthWeekday(y, CInt(p(1)), CType(CInt(p(2)), DayOfWeek), CInt(p(3)))),
                         App.Forms.cls_Holidays.fnc_Get_Holiday(p(0)))
        Next
    End Sub

    <Fact>
    Sub Holidays_EquinoxDaysFollowTheAstronomicalFormula()
        ' Day = Int(base + 0.242194 * (year - 1980) - Int((year - 1980) / 4)): base 20.8431 in March, 23.2488 in September.
        Dim equinox = Function(month As Integer, base As Double) NextDate(
            Function(y) New Date(y, month, CInt(Int(base + 0.242194 * (y - 1980) - Int((y - 1980) / 4)))))
        Assert.Equal(equinox(3, 20.8431), App.Forms.cls_Holidays.fnc_Get_Holiday("春分の日"))
        ' Spaces around the name are trimmed.
        Assert.Equal(equinox(9, 23.2488), App.Forms.cls_Holidays.fnc_Get_Holiday(" 秋分の日 "))
    End Sub

    <Fact>
    Sub GetMMdd_PadsMonthAndDayToTwoDigits()
        Assert.Equal("01/02", App.Forms.frm_Main.fnc_GetMMdd("1月2日"))
        Assert.Equal("12/25", App.Forms.frm_Main.fnc_GetMMdd("12月25日"))
    End Sub

    <Fact>
    Sub DateCheck_RejectsWhatIsNoRealDateAndPassesTheRest()
        Dim f = Start()
        For Each c In {"年月日|2027年2月30日|正しい年月日ではありません。", "月日|2027年1月1日|月, 日の文字がありません。",
                       "月日|2月30日|正しい月日ではありません。", "月日|2月29日|", "年月日|2028年2月29日|", "祝日など|*クリスマス|"}
            Dim p = c.Split("|"c)
            f.lbl_Msg_Bottom.Text = ""
            f.dgv_Event(1, 0).Value = p(0)
            f.dgv_Event(2, 0).Value = p(1)
            Assert.Equal(If(p(2) = "", 0, 2), App.Forms.cls_DGV.fnc_Check_dgvEvent())
            Assert.Equal(If(p(2) = "", "", "指定日にエラーがあります。" & vbNewLine & p(2)), f.lbl_Msg_Bottom.Text)
        Next
    End Sub

    <Fact>
    Sub Countdown_ShowsTimeLeftOrPassedInEachUnitAndDisplay()
        Dim f = Start()
        Dim shown = Function(unit As String, target As Date, detail As Boolean) As String
                        f.dgv_Event(3, 0).Value = unit
                        If detail Then f.rbt_Detail.Checked = True Else f.rbt_Simple.Checked = True
                        App.Forms.cls_DaysLeft.prc_Update_DaysLeft(0, target)
                        Return Cell(f, 4, 0)
                    End Function
        ' Days: an upcoming date counts its own day; today and earlier dates have passed.
        Assert.Equal("10 日", shown("日数", Today.AddDays(10), False))
        Assert.Equal(Color.Black, f.dgv_Event(4, 0).Style.ForeColor)
        Assert.Matches("^10 日  \d\d:\d\d:\d\d$", shown("日数", Today.AddDays(10), True))
        Assert.Equal("10 日 経過", shown("日数", Today.AddDays(-10), False))
        Assert.Equal(Color.Red, f.dgv_Event(4, 0).Style.ForeColor)
        Assert.Equal("0 日 経過", shown("日数", Today, False))
        ' Hours: up to the date, or since its midnight.
        Dim ahead = Today.AddDays(2)
        Assert.Equal(Format(Math.Truncate((ahead - Now).TotalHours), "#,0") & " 時間", shown("時間数", ahead, False))
        Assert.Equal(48 + Now.Hour & " 時間 経過", shown("時間数", Today.AddDays(-2), False))
        Assert.Matches("^" & 48 + Now.Hour & " 時間  \d+分 \d+秒 経過$", shown("時間数", Today.AddDays(-2), True))
        ' The detail display of an upcoming date adds up to the time left.
        Dim parts = Text.RegularExpressions.Regex.Match(shown("時間数", ahead, True), "^(\d+) 時間  (\d+)分 (\d+)秒$").Groups
        Assert.InRange(CInt(parts(2).Value), 0, 59)
        Assert.InRange(CInt(parts(3).Value), 0, 59)
        Assert.InRange(CInt(parts(1).Value) * 3600 + CInt(parts(2).Value) * 60 + CInt(parts(3).Value) - (ahead - Now).TotalSeconds, -2, 2)
    End Sub

    <Fact>
    Sub FileIO_WritesTheGridAndReadsItBack()
        Dim f = Start(Row("*母の日", "祝日など", "*母の日", "日数", "", "", "2099/05/10"),
                      Row("x", "年月日", "2099年1月2日", "時間数", "", "メモ", ""))
        Dim rows = Function() Enumerable.Range(0, f.dgv_Event.Rows.Count).Select(
            Function(r) Row(Enumerable.Range(0, 7).Select(Function(c) Cell(f, c, r)).ToArray())).ToArray()
        ' A 祝日など row with no date yet is read back too, with the rows after it.
        f.dgv_Event.Rows.Insert(0, "y", "祝日など", "", "日数", "", "", "")
        Dim before = rows()
        f.dgv_Event(4, 0).Value = "3 日"
        App.Forms.cls_FileIO.prc_DGV_2_File()
        f.dgv_Event.Rows.Clear()
        Assert.Equal(0, Dialogs(Sub() App.Forms.cls_FileIO.prc_File_2_DGV()))
        Assert.Equal(before, rows())
        Assert.Equal(Color.Blue, f.dgv_Event(2, 1).Style.ForeColor)
    End Sub

    <Fact>
    Sub Settings_NoSavedPositionOrSize_OpensCentredAtMinimumSize()
        Fresh(Row("x", "年月日", "2099年1月2日", "日数", "", "", ""))
        ' An X of 0 or less and a height under 100 count as unset; any format but Simple is detail.
        App.Settings.frm_Main_Location = New Point(0, 300)
        App.Settings.frm_Main_Size = New Size(900, 99)
        App.Settings.DisplayFormat = ""
        Dim f = Show()
        Assert.Equal(FormStartPosition.CenterScreen, f.StartPosition)
        Assert.Equal(f.MinimumSize, f.Size)
        Assert.True(f.rbt_Detail.Checked)
    End Sub

End Class
