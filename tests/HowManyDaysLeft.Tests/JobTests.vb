''' <summary>One test a job, through the default main window as the program starts it.</summary>
Partial Public Class AppTests

    ''' <summary>
    ''' Key under the current user's registry hive that the autorun test opens to look for the
    ''' Product value.
    ''' </summary>
    Private Shared ReadOnly Run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' Value name under Run; ticking the autorun box must store Application.ExecutablePath there,
    ''' and unticking must remove it.
    ''' </summary>
    Private Shared ReadOnly Product As String = "HowManyDaysLeft"

    <Fact>
    Sub Start_WithoutEventFile_ShowsTheSampleRowsCountingDown()
        ' Start with no rows deletes Event.txt, so the window falls back to its two built-in
        ' sample rows.
        Dim f = Start()
        Assert.Same(f, App.Forms.frm_Main)
        Assert.Equal(2, f.dgv_Event.Rows.Count)
        Assert.Equal("東京オリンピック 開催日", Cell(f, 0, 0))
        Assert.Equal("お正月", Cell(f, 0, 1))
        ' Column 4 is filled by the timer tick, not on load, so WaitFor pumps messages for up to
        ' five seconds until both countdowns appear.
        WaitFor(Function() Cell(f, 4, 0) <> "" AndAlso Cell(f, 4, 1) <> "")
        ' The first sample date has passed and counts days, so it ends in 日 経過; the second counts
        ' hours.
        Assert.EndsWith("日 経過", Cell(f, 4, 0))
        Assert.EndsWith(" 時間", Cell(f, 4, 1))
    End Sub

    <Fact>
    Sub Start_WithSavedEventFile_RestoresRowsColoursAndLayout()
        Fresh(Row("元日", "祝日など", "元日", "日数", "", "", "2099/01/01"),
              Row("*クリスマス", "祝日など", "*クリスマス", "日数", "", "", "2099/12/25"),
              Row("誕生日", "月日", "5月3日", "時間数", "", "メモ", ""))
        ' Mono places the window itself, so only the size is checked.
        App.Settings.frm_Main_Location = New Point(150, 100)
        ' Only this size is asserted later; the location above is set but left unchecked.
        App.Settings.frm_Main_Size = New Size(900, 500)
        App.Settings.DisplayFormat = "Detail"
        App.Settings.dgvEvent_col_0 = 200
        App.Settings.dgvEvent_col_1 = 100
        App.Settings.dgvEvent_col_2 = 120
        App.Settings.dgvEvent_col_3 = 100
        App.Settings.dgvEvent_col_4 = 150
        App.Settings.dgvEvent_col_5 = 100
        ' Show skips Fresh, so the window loads the settings just assigned rather than the
        ' defaults.
        Dim f = Show()
        Assert.Equal({"元日", "*クリスマス", "誕生日"}, {Cell(f, 0, 0), Cell(f, 0, 1), Cell(f, 0, 2)})
        Assert.Equal("メモ", Cell(f, 5, 2))
        ' Date cells are coloured by row: red for a 祝日など name without an asterisk, blue for one
        ' with an asterisk, black for the 月日 row.
        Assert.Equal(Color.Red, f.dgv_Event(2, 0).Style.ForeColor)
        Assert.Equal(Color.Blue, f.dgv_Event(2, 1).Style.ForeColor)
        Assert.Equal(Color.Black, f.dgv_Event(2, 2).Style.ForeColor)
        Assert.Equal(New Size(900, 500), f.Size)
        Assert.True(f.rbt_Detail.Checked)
    End Sub

    <Fact>
    Sub Countdown_TickFillsEveryKindOfRowAndMarksPassedDates()
        ' An upcoming date counts its own day: midnight ten days ahead shows 10 日.
        Dim ahead = Today.AddDays(10)
        ' A date 40 days ahead, used as M月d日 with no year, so the year rollover can be tested.
        Dim monthDay = Today.AddDays(40)
        Dim nextMonthDay = New Date(Today.Year, monthDay.Month, monthDay.Day)
        ' This is the date the countdown should reach: this year's month and day unless it is
        ' today or earlier, then next year's. From 1 December, +40 gives 10 January; 10 January of
        ' this year has passed, so it moves to next year.
        If nextMonthDay <= Today Then nextMonthDay = nextMonthDay.AddYears(1)
        ' Rows a to e cover a future 年月日, a 月日 counted in hours, a holiday whose column 6 date is
        ' three days ahead, a date five days past, and 29 February.
        Dim f = Start(Row("a", "年月日", ahead.ToString("yyyy年M月d日"), "日数", "", "", ""),
                      Row("b", "月日", monthDay.ToString("M月d日"), "時間数", "", "", ""),
                      Row("c", "祝日など", "元日", "日数", "", "", Today.AddDays(3).ToString("yyyy/MM/dd")),
                      Row("d", "年月日", Today.AddDays(-5).ToString("yyyy年M月d日"), "日数", "", "", ""),
                      Row("e", "月日", "2月29日", "日数", "", "", ""))
        ' 29 February counts down to the next leap year's.
        Dim leapDay = Today.AddDays(1)
        ' Steps forward from tomorrow to the next 29 February, so a leap year is found even when
        ' today is that day.
        Do Until leapDay.Month = 2 AndAlso leapDay.Day = 29
            leapDay = leapDay.AddDays(1)
        Loop
        WaitFor(Function() Cell(f, 4, 4) <> "")
        ' The "#,0" format groups thousands, so a leap day 1,200 days away shows 1,200 日.
        Assert.Equal(Format((leapDay - Today).Days, "#,0") & " 日", Cell(f, 4, 4))
        Assert.Equal("10 日", Cell(f, 4, 0))
        ' Hours left are whole hours from now to midnight of the date, truncated: 47.9 hours shows
        ' 47 時間.
        Assert.Equal(Format(Math.Truncate((nextMonthDay - Now).TotalHours), "#,0") & " 時間", Cell(f, 4, 1))
        ' A holiday row counts to the yyyy/MM/dd date in column 6, not to the name in column 2.
        Assert.Equal("3 日", Cell(f, 4, 2))
        ' A date five days gone shows 経過 and turns red, while the upcoming row stays black.
        Assert.Equal("5 日 経過", Cell(f, 4, 3))
        Assert.Equal(Color.Red, f.dgv_Event(4, 3).Style.ForeColor)
        Assert.Equal(Color.Black, f.dgv_Event(4, 0).Style.ForeColor)
    End Sub

    <Fact>
    Sub DateCheck_DateWithoutYearMonthDayStopsTheTickAndSelectsTheCell()
        ' "2099/1/1" has none of the 年, 月, 日 characters, so the check fails before any countdown
        ' is written.
        Dim f = Start(Row("a", "年月日", "2099/1/1", "日数", "", "", ""))
        WaitFor(Function() f.lbl_Msg_Bottom.Text <> "")
        Assert.Equal("指定日にエラーがあります。" & vbNewLine & "年,月,日 の文字がありません。", f.lbl_Msg_Bottom.Text)
        Assert.Equal("", Cell(f, 4, 0))
        ' The bad date cell is selected so the user lands on it.
        Assert.True(f.dgv_Event(2, 0).Selected)
    End Sub

    <Fact>
    Sub GridClick_StopsTheTimerAndBlanksTheCountdown_StartButtonRestartsIt()
        Dim f = Start()
        WaitFor(Function() Cell(f, 4, 0) <> "")
        ' A click in a date cell stops the timer and blanks every countdown, and it also opens the
        ' calendar.
        ClickCell(f, 2, 0)
        Assert.False(f.IsTimer4EventOn)
        Assert.Equal({"", ""}, {Cell(f, 4, 0), Cell(f, 4, 1)})
        Assert.True(f.btn_Timer4EventStart.Enabled)
        f.btn_Timer4EventStart.PerformClick()
        Assert.True(f.IsTimer4EventOn)
        ' Restarting the timer hides the calendar that the click opened.
        Assert.False(f.MonthCalendar.Visible)
        WaitFor(Function() Cell(f, 4, 0) <> "")
        Assert.NotEqual("", Cell(f, 4, 0))
    End Sub

    <Fact>
    Sub InsertRow_AddsAnEmptyTopRow()
        Dim f = Start()
        ' A click in the format column before the insert leaves the shifted rows as they were.
        ClickCell(f, 1, 1)
        f.btn_Insert_Row.PerformClick()
        Assert.Equal(3, f.dgv_Event.Rows.Count)
        ' The old rows each move down one, so the old row 0 is now row 1 with its date and comment
        ' unchanged.
        Assert.Equal({"2020年7月24日", "イベントのサンプルです"}, {Cell(f, 2, 1), Cell(f, 5, 1)})
        ' The new row has the defaults 年月日 and 日数, and every other cell is empty.
        Assert.Equal({"", "年月日", "", "日数", "", "", ""}, Enumerable.Range(0, 7).Select(Function(c) Cell(f, c, 0)))
        Assert.Equal("東京オリンピック 開催日", Cell(f, 0, 1))
        ' The name cell of the new row is current and in edit mode, and the timer stays off while
        ' it is edited.
        Assert.Same(f.dgv_Event(0, 0), f.dgv_Event.CurrentCell)
        Assert.True(f.dgv_Event.IsCurrentCellInEditMode)
        Assert.False(f.IsTimer4EventOn)
    End Sub

    <Fact>
    Sub RemoveRow_RowWithoutEventNameGoesWithoutAQuestion()
        Dim f = Start()
        f.btn_Insert_Row.PerformClick()
        ' Puts the current cell on the inserted row, which has no event name.
        f.dgv_Event.CurrentCell = f.dgv_Event(2, 0)
        ' Zero dialogs means the unnamed row is removed without asking.
        Assert.Equal(0, Dialogs(Sub() f.btn_Remove_Row.PerformClick()))
        Assert.Equal(2, f.dgv_Event.Rows.Count)
        Assert.Equal("東京オリンピック 開催日", Cell(f, 0, 0))
        ' With no rows left there is no current cell, and the button does nothing.
        f.dgv_Event.Rows.Clear()
        Assert.Null(f.dgv_Event.CurrentCell)
        f.btn_Remove_Row.PerformClick()
    End Sub

    <Fact>
    Sub Calendar_WritesThePickedDateInTheRowsFormat()
        Dim f = Start()
        Dim picked = New Date(2031, 3, 5)
        ' Row 0 uses 年月日 and row 1 uses 月日, so one picked date is written in both formats.
        For Each r In {0, 1}
            ClickCell(f, 2, r)
            Assert.True(f.MonthCalendar.Visible)
            f.MonthCalendar.SetDate(picked)
            ' OnDateSelected is invoked by reflection to act as the user's pick, which writes the
            ' date and hides the calendar.
            Raise(f.MonthCalendar, "OnDateSelected", New DateRangeEventArgs(picked, picked))
            Assert.False(f.MonthCalendar.Visible)
        Next
        Assert.Equal("2031年3月5日", Cell(f, 2, 0))
        Assert.Equal("3月5日", Cell(f, 2, 1))
    End Sub

    <Fact>
    Sub HolidayList_WritesTheNameItsNextDateAndTheComment()
        Dim f = Start()
        ' Switching row 0 to 祝日など makes the date-cell click open the holiday list instead of the
        ' calendar.
        ClickCell(f, 1, 0)
        f.dgv_Event(1, 0).Value = "祝日など"
        ClickCell(f, 2, 0)
        Assert.True(f.lst_Holidays.Visible)
        f.lst_Holidays.SelectedIndex = f.lst_Holidays.Items.IndexOf("*クリスマス")
        Dim christmas = New Date(Today.Year, 12, 25)
        ' On 25 December itself, this year's date is still expected.
        If christmas < Today Then christmas = christmas.AddYears(1)
        Dim expected = christmas.ToString("yyyy/MM/dd")
        ' Picking a name writes it to the event and date columns, and writes its next date to both
        ' the holiday-date and comment columns.
        Assert.Equal({"*クリスマス", "*クリスマス", expected, expected}, {Cell(f, 0, 0), Cell(f, 2, 0), Cell(f, 6, 0), Cell(f, 5, 0)})
        Assert.False(f.lst_Holidays.Visible)
    End Sub

    <Fact>
    Sub FormatChange_ClearsTheDateCommentAndHolidayDate()
        Dim f = Start(Row("a", "祝日など", "元日", "日数", "", "メモ", "2099/01/01"))
        ClickCell(f, 1, 0)
        f.dgv_Event(1, 0).Value = "年月日"
        ' A format change keeps the name but clears the date, the comment and the holiday date.
        Assert.Equal({"a", "", "", ""}, {Cell(f, 0, 0), Cell(f, 2, 0), Cell(f, 5, 0), Cell(f, 6, 0)})
        Assert.Equal(Color.Black, f.dgv_Event(1, 0).Style.ForeColor)
    End Sub

    <Fact>
    Sub DisplaySwitch_CountdownFollowsItAndTheTrayCloseSavesIt()
        Dim f = Start()
        WaitFor(Function() Cell(f, 4, 0) <> "")
        ' The simple display shows whole days only; the detail display adds hh:mm:ss for days, or
        ' minutes and seconds for hours.
        Assert.Matches("^[\d,]+ 日 経過$", Cell(f, 4, 0))
        f.rbt_Detail.Checked = True
        WaitFor(Function() Cell(f, 4, 0).Contains(":"))
        Assert.Matches("^[\d,]+ 日  \d\d:\d\d:\d\d 経過$", Cell(f, 4, 0))
        Assert.Matches("^[\d,]+ 時間  \d+分 \d+秒$", Cell(f, 4, 1))
        ' Closing from the tray menu saves the settings, and Reload reads them back from storage
        ' to prove they were stored.
        f.ContextMenu_Close_Main.PerformClick()
        App.Settings.Reload()
        Assert.Equal("Detail", App.Settings.DisplayFormat)
    End Sub

    <Fact>
    Sub Manual_OpensAtTheSavedOrDefaultSizeAndSavesItsLayoutOnClose()
        Dim f = Start()
        f.btn_Manual.PerformClick()
        Dim w = App.Forms.frm_WebBrowser
        Assert.True(w.Visible)
        ' No saved size: 800 x 400 (Mono does not raise it to the minimum size).
        Assert.Equal(New Size(800, 400), w.Size)
        w.Location = New Point(30, 40)
        w.Size = New Size(900, 650)
        w.Close()
        Assert.Equal(New Point(30, 40), App.Settings.frm_WebBrowser_Location)
        Assert.Equal(New Size(900, 650), App.Settings.frm_WebBrowser_Size)
        f.btn_Manual.PerformClick()
        Assert.Equal(New Size(900, 650), App.Forms.frm_WebBrowser.Size)
    End Sub

    <Fact>
    Sub CoffeeWare_ButtonOpensTheDialogAndOkClosesIt()
        Dim f = Start()
        Dim shown As Form = Nothing
        ' The dialog is handed to the answer lambda, which clicks OK; one dialog is counted.
        Assert.Equal(1, Dialogs(Sub() f.btn_CoffeeWare.PerformClick(),
                                Sub(d)
                                    shown = d
                                    App.Forms.frm_CoffeeWare.btn_OK.PerformClick()
                                End Sub))
        Assert.Same(App.Forms.frm_CoffeeWare, shown)
        Assert.False(shown.Visible)
    End Sub

    <Fact>
    Sub Tray_CloseHidesTheWindow_AndTheTrayMenuBringsItBack()
        Dim f = Start()
        ' The handle is kept so the test can show that the window is hidden and shown again, not
        ' created anew.
        Dim handle = f.Handle
        ' A user close hides the window to the tray and does not dispose it.
        f.Close()
        Assert.False(f.IsDisposed)
        Assert.False(f.Visible)
        Assert.True(f.NotifyIcon.Visible)
        f.ContextMenu_Show_Main.PerformClick()
        Assert.True(f.Visible)
        Assert.False(f.NotifyIcon.Visible)
        Assert.Equal(handle, f.Handle)
        ' A Windows shutdown or logoff is not held up, and the grid is saved.
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        ' A shutdown close is not cancelled, and it writes the header plus both sample rows: three
        ' lines.
        Raise(f, "OnFormClosing", shutdown)
        Assert.False(shutdown.Cancel)
        Assert.Equal(3, File.ReadAllLines(EventFile).Length)
    End Sub

    <Fact>
    Sub TrayExit_WritesEventFileAndSettings_OnlyWhenEveryDateIsFilled()
        Dim f = Start()
        ' An empty date blocks exit: one warning dialog, no file written, and the empty cell made
        ' current.
        f.dgv_Event(2, 1).Value = ""
        Assert.Equal(1, Dialogs(Sub() f.ContextMenu_Close_Main.PerformClick()))
        Assert.False(File.Exists(EventFile))
        Assert.Equal(New Point(2, 1), New Point(f.dgv_Event.CurrentCell.ColumnIndex, f.dgv_Event.CurrentCell.RowIndex))

        f.dgv_Event(2, 1).Value = "1月1日"
        Dim size = f.Size
        Dim width = f.dgv_Event.Columns(0).Width
        f.ContextMenu_Close_Main.PerformClick()
        ' The file has a tab-separated header of column titles, then one line per row with the
        ' countdown column left empty.
        Assert.Equal({"イベント" & vbTab & "指定 形式" & vbTab & "指定日" & vbTab & "表示 形式" & vbTab & "あと何日（何時間）" & vbTab & "コメント" & vbTab & "祝日の年月日",
                      Row("東京オリンピック 開催日", "年月日", "2020年7月24日", "日数", "", "イベントのサンプルです", ""),
                      Row("お正月", "月日", "1月1日", "時間数", "", "イベントのサンプルです", "")},
                     File.ReadAllLines(EventFile))
        App.Settings.Reload()
        ' The window size and column widths are saved on exit and read back after Reload.
        Assert.Equal(size, App.Settings.frm_Main_Size)
        Assert.Equal(width, App.Settings.dgvEvent_col_0)
    End Sub

    <Fact>
    Sub AutoRun_CheckboxWritesAndRemovesTheRunValue()
        Dim f = Start()
        f.chk_AutoRun.Checked = True
        Assert.True(App.Settings.Is_AutoRun)
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Run).GetValue(Product))
        f.chk_AutoRun.Checked = False
        Assert.False(App.Settings.Is_AutoRun)
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Run).GetValue(Product))
        ' Unticking when the value is already gone is harmless.
        f.chk_AutoRun.Checked = True
        ' Deletes the value behind the box's back, so the next untick finds nothing to remove and
        ' must still clear the setting.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Run, True).DeleteValue(Product)
        f.chk_AutoRun.Checked = False
        Assert.False(App.Settings.Is_AutoRun)
    End Sub

End Class
