''' <summary>
''' Main window that lists events and counts the days left to each one, driven by a one-second
''' timer. Load reads settings and rows through cls_MySettings and cls_FileIO, adds sample rows when
''' the grid is still empty, then starts Timer4Event and Timer4Lamp. Each Timer4Event tick turns
''' every filled row's date cell into a target date at midnight and hands it to
''' cls_DaysLeft.prc_Update_DaysLeft. Clicking a grid cell stops that timer and may open the
''' calendar or holiday list; whatever is picked there is written back into the row saved in HitRow.
''' Closing the window hides it to the tray, and only the tray menu's close item (after fnc_IsDgvOK
''' passes) or a Windows shutdown writes settings and rows out. Is_Ignore_Event silences the Resize
''' layout and CellValueChanged handling while the code itself changes the window or the cells.
''' </summary>
Public Class frm_Main

    Public DisplayInterval As Integer
    ''' <summary>
    ''' True while Timer4Event runs. Timer4Lamp_Tick blinks the lamp only while it holds;
    ''' prc_Initialize_Control and the start button set it, and prc_Stop_Timer clears it.
    ''' </summary>
    Public IsTimer4EventOn As Boolean
    ''' <summary>
    ''' Set around code-driven changes to the window or the grid, so Resize skips its layout and
    ''' CellValueChanged returns at once.
    ''' </summary>
    Private Is_Ignore_Event As Boolean
    ''' <summary>
    ''' Set by the tray menu's close item just before Application.Exit, so FormClosing lets that
    ''' close go through instead of hiding the window.
    ''' </summary>
    Private Is_ContextMenu_Close As Boolean
    ''' <summary>
    ''' Row and column of the current cell at the last grid click. Calendar and holiday-list picks
    ''' write into HitRow, not into whatever cell is current when they fire.
    ''' </summary>
    Private HitRow As Integer
    Private HitCol As Integer
    ''' <summary>
    ''' Column 1 value copied at click time. It decides which text format MonthCalendar_DateSelected
    ''' writes into column 2.
    ''' </summary>
    Private SelectedDateFormat As String
    ''' <summary>
    ''' Set by MouseDown when the press lands outside any cell, so the MouseClick for the same press
    ''' does nothing.
    ''' </summary>
    Private IsIgnoreMouseClick As Boolean
    ''' <summary>
    ''' Horizontal DPI of the paint surface. dpiPercent maps 96, 120, 144 and 192 to 100, 125, 150
    ''' and 200; any other DPI leaves dpiPercent at its previous value.
    ''' </summary>
    Private graphicsDpi As Integer
    Private dpiPercent As Integer

    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Read my.setting [frm_Main]
        '       and [dgv_Event]
        Call cls_DGV.prc_Prepare_dgv_Event()
        ' The grid is prepared before the settings and the file rows are read into it.
        Call cls_MySettings.prc_Read_Settings_frmMain()
        Call cls_MySettings.prc_Read_Settings_dgvEvent()
        Call cls_MySettings.prc_Read_Settings_TextFile()

        Call cls_FileIO.prc_File_2_DGV()

        ' No row appears selected when the window first shows.
        dgv_Event.ClearSelection()

        ' [Test Data]
        If dgv_Event.Rows.Count = 0 Then
            Call cls_DGV.prc_Insert_SampleRows()
        End If

        ' Timers start only after the rows are loaded, so the first tick already sees them.
        Call prc_Initialize_Control()

    End Sub

    Private Sub prc_Initialize_Control()

        ' The calendar starts hidden and allows one day, so SelectionStart is the picked date.
        With MonthCalendar
            .TitleBackColor = Color.DeepSkyBlue
            .TrailingForeColor = Color.Red
            .TitleForeColor = Color.Yellow
            .BackColor = Color.LemonChiffon
            .MaxSelectionCount = 1
            .Visible = False
        End With

        lst_Holidays.Visible = False

        'Timer4Event is called every 1000 milli-seconds.
        Timer4Event.Interval = 1000
        Timer4Event.Start()
        IsTimer4EventOn = True
        ' The start button stays disabled while the timer runs; a grid click stops the timer and
        ' enables it again.
        btn_Timer4EventStart.Enabled = False

        'Blink every 1000 milli-seconds.
        Timer4Lamp.Interval = 1000
        Timer4Lamp.Start()

        lbl_Lamp.Visible = True

        btn_Timer4EventStart.Select()

        'Version --> Text
        Dim myFileVersionInfo As FileVersionInfo
        ' The title shows ProductVersion from the running assembly's file version info.
        myFileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Dim myVersion As String = myFileVersionInfo.ProductVersion
        Me.Text = ChrW(12288) + "あと何日？　（ver. " + myVersion + "）"

        lbl_Msg_Bottom.Text = ""

        ' If this changes the box's state, chk_AutoRun_CheckedChanged fires; it writes the setting
        ' back and calls cls_AutoRun on or off.
        If My.Settings.Is_AutoRun Then
            chk_AutoRun.Checked = True
        Else
            chk_AutoRun.Checked = False
        End If

    End Sub

    Private Sub frm_Main_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        ' Runs on every repaint. A DpiX of 120 shows "DPI: 120 (125 %)" beside the primary
        ' screen's resolution.
        graphicsDpi = CInt(e.Graphics.DpiX)

        Select Case graphicsDpi
            Case 96
                dpiPercent = 100
            Case 120
                dpiPercent = 125
            Case 144
                dpiPercent = 150
            Case 192
                dpiPercent = 200
        End Select

        lbl_DPI.Text = "解像度: " _
                     & Screen.PrimaryScreen.Bounds.Width _
                     & " x " _
                     & Screen.PrimaryScreen.Bounds.Height _
                     & vbCrLf _
                     & "DPI:    " _
                     & graphicsDpi _
                     & "  (" _
                     & dpiPercent _
                     & " %)"

    End Sub

    Private Sub frm_Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Only the tray menu's close item sets this flag. A Windows shutdown or logoff saves as that
        ' item does and goes ahead. Every other close is cancelled and the window is hidden to the
        ' tray instead.
        If Is_ContextMenu_Close Then
        ElseIf e.CloseReason = CloseReason.WindowsShutDown Then
            Call cls_MySettings.prc_Write_Settings_dgvEvent()
            Call cls_MySettings.prc_Write_Settings_frmMain()
            Call cls_FileIO.prc_DGV_2_File()
        Else
            ' Keeps Resize from redoing the layout while the window is hidden.
            Is_Ignore_Event = True

            e.Cancel = True
            MonthCalendar.Visible = False

            lst_Holidays.Visible = False

            Me.Visible = False

            If lst_Holidays.Visible Then
                lst_Holidays.Visible = False
            End If


            With NotifyIcon
                .Visible = True
                .BalloonTipText = "「あと何日？」はタスクトレイ（通知領域）に移動しました。"
                ' The argument is the balloon's timeout in milliseconds.
                .ShowBalloonTip(300)
            End With

            Is_Ignore_Event = False
        End If

    End Sub

    Private Sub frm_Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Not Is_Ignore_Event Then

            ' Both buttons are pinned to pnl_Top's right edge. With pnl_Top 800 wide and each
            ' button 80 wide, CoffeeWare sits at x 700 and Manual at x 600, ending at 680 and
            ' leaving a 20-pixel gap.
            btn_Manual.Location = New Point((pnl_Top.Width) _
                                          - (btn_Manual.Width) _
                                          - (btn_CoffeeWare.Width) _
                                          - 40, _
                                            pnl_Top.Top + 4)

            btn_CoffeeWare.Location = New Point((pnl_Top.Width) _
                                              - (btn_CoffeeWare.Width) _
                                              - 20, _
                                                pnl_Top.Top + 4)

            With pnl_Bottom
                ' pnl_Bottom lies over the StatusStrip and is 20 pixels narrower, and lbl_DPI sits
                ' 140 pixels in from the panel's right edge.
                .Location = New Point(StatusStrip.Left, StatusStrip.Top)
                .Size = New Size(StatusStrip.Width - 20, StatusStrip.Height)
            End With

            lbl_DPI.Location = New Point(pnl_Bottom.Width - 140, 12)

        End If

        ' This check runs even while Is_Ignore_Event is set, so minimizing always hides the
        ' holiday list.
        If Me.WindowState = FormWindowState.Minimized _
        And lst_Holidays.Visible Then
            lst_Holidays.Visible = False
        End If

    End Sub

    Private Sub Timer4Lamp_Tick(sender As Object, e As EventArgs) Handles Timer4Lamp.Tick

        ' The lamp toggles once a second only while the event timer is on. The clock label is
        ' updated on every tick regardless, to the minute, with the culture's day name and AM/PM
        ' mark.
        If IsTimer4EventOn Then
            If lbl_Lamp.Visible Then
                lbl_Lamp.Visible = False
            Else
                lbl_Lamp.Visible = True
            End If
        End If

        lbl_Now.Text = Format(DateTime.Now, "yyyy-MM-dd (ddd) tt h:mm")

    End Sub

    Private Sub frm_Main_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'If (1600 x 900) screen, 
        '   Form_Size --> 799 x 458
        '   Form_Size --> 800 x 459

        If (Me.MinimumSize.Width = 800) Then
            ' Other minimum widths leave the designed size alone.
            Me.Size = New Size(Me.MinimumSize.Width + 1, Me.MinimumSize.Height + 1)
        End If

    End Sub

    Private Sub btn_Timer4EventStart_Click(sender As Object, e As EventArgs) Handles btn_Timer4EventStart.Click

        ' Setting the flag also lets Timer4Lamp resume blinking.
        IsTimer4EventOn = True
        Timer4Event.Start()
        MonthCalendar.Visible = False

        dgv_Event.ClearSelection()

        lbl_Msg_Bottom.Text = ""

        'Disable btn_Timer4EventStart button
        btn_Timer4EventStart.Enabled = False

    End Sub

    Private Sub Timer4Event_Tick(sender As Object, e As EventArgs) Handles Timer4Event.Tick

        Dim wkRowIndex As Integer
        Dim wkDate As Date

        ' A row with any of columns 0 to 3 empty is skipped. A positive result from
        ' cls_DGV.fnc_Check_dgvEvent ends the whole tick, leaving the rest of the rows unchanged
        ' until a later tick.
        For wkRowIndex = 0 To dgv_Event.Rows.Count - 1

            If (dgv_Event(0, wkRowIndex).Value = "") _
            OrElse (dgv_Event(1, wkRowIndex).Value = "") _
            OrElse (dgv_Event(2, wkRowIndex).Value = "") _
            OrElse (dgv_Event(3, wkRowIndex).Value = "") Then
                Continue For
            End If

            If cls_DGV.fnc_Check_dgvEvent() > 0 Then
                Exit Sub
            End If

            Select Case dgv_Event(1, wkRowIndex).Value
                Case "年月日"
                    ' The column 2 text is parsed, reformatted to a midnight string and converted
                    ' back to a Date on assignment.
                    wkDate = Format(Date.Parse(dgv_Event(2, wkRowIndex).Value), "yyyy/MM/dd") + " 00:00:00"
                Case "月日"
                    Dim wkMMdd As String = fnc_GetMMdd(dgv_Event(2, wkRowIndex).Value)
                    Dim wkYear As String
                    ' Zero-padded "MM/dd" strings compare in calendar order. If today is 05/10,
                    ' "12/25" is later and stays in this year, while "03/01" goes to next year.
                    ' Today's own month and day is not greater, so it also moves to next year.
                    If wkMMdd > Format(Date.Now, "MM/dd") Then
                        wkYear = Format(Date.Now, "yyyy")
                    Else
                        wkYear = CInt(Format(Date.Now, "yyyy")) + 1
                    End If
                    ' 29 February comes only in a leap year, so the count runs to the next one.
                    Do While wkMMdd = "02/29" AndAlso Not Date.IsLeapYear(wkYear)
                        wkYear = CInt(wkYear) + 1
                    Loop
                    wkDate = wkYear _
                           + "/" _
                           + wkMMdd _
                           + " 00:00:00"
                Case "祝日など"
                    ' Holiday rows take the date text from column 6, with any "*" removed before
                    ' it is converted to a Date.
                    wkDate = dgv_Event(6, wkRowIndex).Value.ToString.Replace("*", "") _
                           + " 00:00:00"
            End Select

            Call cls_DaysLeft.prc_Update_DaysLeft(wkRowIndex, wkDate)

        Next

    End Sub

    'Given inputMMdd (MM月dd日) --> return MM/dd
    Public Function fnc_GetMMdd(inputMMdd As String) As String

        ' Splits the text at 月 and 日 and pads each part to two digits: "3月1日" gives "03/01". Text
        ' without 月 gives IndexOf −1, and Substring then throws.
        Dim wkMM As String
        Dim wkdd As String

        'Month
        Dim posSt As Integer
        Dim posED As Integer
        Dim strLng As Integer

        posSt = inputMMdd.IndexOf("月")
        wkMM = inputMMdd.Substring(0, posSt)
        If wkMM.Length = 1 Then
            wkMM = "0" + wkMM
        End If

        'Date
        posED = inputMMdd.IndexOf("日")
        ' Number of characters between 月 and 日. For "12月25日", posSt is 2 and posED is 5, so the
        ' day part is 2 long.
        strLng = posED - posSt - 1
        wkdd = inputMMdd.Substring(posSt + 1, strLng)
        If wkdd.Length = 1 Then
            wkdd = "0" + wkdd
        End If

        'Return
        fnc_GetMMdd = wkMM _
                    + "/" _
                    + wkdd

    End Function

    Private Sub dgv_Event_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_Event.MouseDown

        ' Header and blank-area hits return index −1. MouseDown runs before the MouseClick of the
        ' same press.
        Dim dgv_hti As DataGridView.HitTestInfo = dgv_Event.HitTest(e.X, e.Y)

        If (dgv_hti.RowIndex < 0 Or dgv_hti.ColumnIndex < 0) Then
            IsIgnoreMouseClick = True
        Else
            IsIgnoreMouseClick = False
        End If

    End Sub

    Private Sub dgv_Event_MouseClick(sender As Object, e As MouseEventArgs) Handles dgv_Event.MouseClick

        If (IsIgnoreMouseClick = True) Then
            Exit Sub
        End If

        '日付（表示）の timer is off.
        Call prc_Stop_Timer()

        HitRow = dgv_Event.CurrentCell.RowIndex
        HitCol = dgv_Event.CurrentCell.ColumnIndex

        If HitRow < 0 Then
            Exit Sub
        Else
            ' The start button is enabled so the user can resume counting.
            btn_Timer4EventStart.Enabled = True
        End If

        MonthCalendar.Visible = False
        lst_Holidays.Visible = False

        ' Columns 0 and 5 put the caret at the text start, column 2 opens a picker, and column 4
        ' restarts the timer. Columns 1 and 3 do nothing here, because CellEnter handles them.
        Select Case HitCol
            Case 0
                If dgv_Event.CurrentCell.Value = "" Then
                Else
                    ' BeginEdit enters edit mode, and End puts the caret after the text (Mono selects the
                    ' whole text there). One Left key per character then moves the caret to the start,
                    ' so "ABCDE" sends five Left keys.
                    dgv_Event.BeginEdit(False)
                    System.Windows.Forms.SendKeys.Send("{End}")
                    For i As Integer = (dgv_Event(HitCol, HitRow).Value.ToString.Length - 1) To 0 Step -1
                        System.Windows.Forms.SendKeys.Send("{Left}")
                    Next
                End If
            Case 1
            Case 2
                ' Holiday rows choose from the list. Other rows keep their column 1 format for the
                ' calendar's write-back.
                If dgv_Event(1, HitRow).Value = "祝日など" Then
                    Call prc_Show_Holidays()
                Else
                    SelectedDateFormat = dgv_Event(1, HitRow).Value
                    Call prc_Show_Calendar()
                End If
            Case 3
            Case 4
                ' Clicking column 4 restarts the timer at once, undoing the stop above.
                btn_Timer4EventStart.PerformClick()
            Case 5
                If dgv_Event.CurrentCell.Value = "" Then
                Else
                    dgv_Event.BeginEdit(False)
                    System.Windows.Forms.SendKeys.Send("{End}")
                    For i As Integer = (dgv_Event(HitCol, HitRow).Value.ToString.Length - 1) To 0 Step -1
                        System.Windows.Forms.SendKeys.Send("{Left}")
                    Next
                End If
        End Select

    End Sub

    Private Sub dgv_Event_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Event.CellEnter

        ' Sends an F4 keystroke on entering column 1 or 3; in a DataGridView, F4 opens a drop-down
        ' cell's list.
        If dgv_Event.CurrentCell.ColumnIndex = 1 _
        Or dgv_Event.CurrentCell.ColumnIndex = 3 Then
            System.Windows.Forms.SendKeys.Send("{F4}")
        End If

    End Sub

    Private Sub dgv_Event_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_Event.CellValueChanged

        If Is_Ignore_Event Then
            Exit Sub
        End If

        ' The changed cell's own indices, not the last click's: code such as Insert Row writes other
        ' cells.
        Dim HitRow As Integer = e.RowIndex
        Dim HitCol As Integer = e.ColumnIndex
        Select Case HitCol
            Case 1
                If (dgv_Event(1, HitRow).Value = "祝日など") Then
                    dgv_Event(1, HitRow).Style.ForeColor = Color.Red
                Else
                    dgv_Event(1, HitRow).Style.ForeColor = Color.Black
                End If
                ' The flag stops the three clearing writes from coming back through Case 2.
                ' Changing the row type empties its date and holiday columns.
                Is_Ignore_Event = True
                dgv_Event(2, HitRow).Value = ""
                dgv_Event(5, HitRow).Value = ""
                dgv_Event(6, HitRow).Value = ""
                Is_Ignore_Event = False
            Case 2
                ' Holiday rows turn red and make column 2 read-only, so their date comes only from
                ' the holiday list; other rows go back to black and editable.
                If (dgv_Event(1, HitRow).Value = "祝日など") Then
                    dgv_Event(1, HitRow).Style.ForeColor = Color.Red
                    dgv_Event(2, HitRow).Style.ForeColor = Color.Red
                    dgv_Event(2, HitRow).ReadOnly = True
                Else
                    dgv_Event(1, HitRow).Style.ForeColor = Color.Black
                    dgv_Event(2, HitRow).Style.ForeColor = Color.Black
                    dgv_Event(2, HitRow).ReadOnly = False
                End If
            Case 3
                '1. If key in (B4Column) is "祝日など"
                '   AND,  D4Column is not Empty.
                'Else,    Do nothing
                If (dgv_Event(1, HitRow).Value <> "祝日など") _
                OrElse (dgv_Event(2, HitRow).Value = "") Then
                ElseIf (dgv_Event(1, HitRow).Value = "祝日など") Then
                    '2. Chars included in (D4Column)
                    '      at position 0 (first) is '*'?
                    '3. Then,
                    '      B4Column = Yes, make it Blue color.
                    '      Else 祝日など（国民の祝日）, Red color.
                    If (dgv_Event(2, HitRow).Value.ToString.Substring(0, 1) = "*") Then
                        dgv_Event(1, HitRow).Style.ForeColor = Color.Blue
                        dgv_Event(2, HitRow).Style.ForeColor = Color.Blue
                    Else
                        dgv_Event(1, HitRow).Style.ForeColor = Color.Red
                        dgv_Event(2, HitRow).Style.ForeColor = Color.Red
                    End If
                End If
        End Select

    End Sub

    Private Sub prc_Stop_Timer()

        ' Called on a grid click, Insert and Remove. Clearing column 4 leaves no stale count
        ' showing while the timer is stopped.
        Timer4Event.Stop()
        IsTimer4EventOn = False
        lbl_Lamp.Visible = False

        lbl_Msg_Bottom.Text = "タイマーをストップしました。"

        For i As Integer = 0 To dgv_Event.Rows.Count - 1
            dgv_Event(4, i).Value = ""
        Next

    End Sub

    Private Sub prc_Show_Holidays()

        With lst_Holidays
            ' The list opens just right of column 2, at the point from fnc_DisplayPoint.
            .Location = fnc_DisplayPoint()
            .BringToFront()
            .Visible = True
        End With

        lbl_Msg_Bottom.Text = "[Esc] キーで祝日を閉じることができます。"

    End Sub

    Private Sub lst_Holidays_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst_Holidays.SelectedIndexChanged

        ' The holiday name goes into columns 0 and 2. Its date text from
        ' cls_Holidays.fnc_Get_Holiday goes into column 6, which the timer reads, and is copied to
        ' column 5. The column 2 write triggers CellValueChanged Case 2, which colours the row
        ' red.
        dgv_Event(0, HitRow).Value = lst_Holidays.Text
        dgv_Event(2, HitRow).Value = lst_Holidays.Text
        dgv_Event(6, HitRow).Value = cls_Holidays.fnc_Get_Holiday(lst_Holidays.Text)
        dgv_Event(5, HitRow).Value = dgv_Event(6, HitRow).Value

        lst_Holidays.Visible = False

    End Sub

    Private Sub prc_Show_Calendar()

        With MonthCalendar
            ' The calendar opens at the same point as the holiday list.
            .MaxSelectionCount = 1
            .Location = fnc_DisplayPoint()
            .BringToFront()
            .Visible = True
        End With

        lbl_Msg_Bottom.Text = "[Esc] キーでカレンダーを閉じることができます。"

    End Sub

    Private Function fnc_DisplayPoint() As Point

        Dim wkLeft As Integer
        Dim wkTop As Integer

        ' Left is the sum of the first three column widths, and top is the grid's top plus its
        ' header height. Widths 150, 80 and 120 with top 40 and header 30 give (350, 70).
        wkLeft = dgv_Event.Columns(0).Width _
               + dgv_Event.Columns(1).Width _
               + dgv_Event.Columns(2).Width

        wkTop = dgv_Event.Top _
              + dgv_Event.ColumnHeadersHeight

        fnc_DisplayPoint = New Point(wkLeft, wkTop)

    End Function

    Private Sub MonthCalendar_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar.DateSelected

        '　年月日　or　月日　を MonthCalendar に表示する。

        Select Case SelectedDateFormat
            Case "年月日"
                ' Writes unpadded text such as "3月1日". The write to column 2 goes through
                ' CellValueChanged Case 2, which sets the colours. Any other SelectedDateFormat
                ' writes nothing.
                dgv_Event(2, HitRow).Value = Format(MonthCalendar.SelectionStart, "yyyy年M月d日")
            Case "月日"
                dgv_Event(2, HitRow).Value = Format(MonthCalendar.SelectionStart, "M月d日")
        End Select

        MonthCalendar.Visible = False
        lbl_Msg_Bottom.Text = ""

    End Sub

    Private Sub PreviewKeyDown_Escape(sender As Object, e As PreviewKeyDownEventArgs) _
        Handles MonthCalendar.PreviewKeyDown, dgv_Event.PreviewKeyDown

        ' One handler serves the calendar and the grid, so Esc closes both pickers from either
        ' control.
        If e.KeyCode = Keys.Escape Then
            MonthCalendar.Visible = False
            lst_Holidays.Visible = False
            lbl_Msg_Bottom.Text = ""
        End If

    End Sub

    Private Sub chk_AutoRun_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AutoRun.CheckedChanged

        ' Stores the choice in My.Settings and passes it to cls_AutoRun.
        If chk_AutoRun.Checked Then
            My.Settings.Is_AutoRun = True
            Call cls_AutoRun.prc_AutoRun_On()
        Else
            My.Settings.Is_AutoRun = False
            Call cls_AutoRun.prc_AutoRun_Off()
        End If

    End Sub

    Private Sub btn_Insert_Row_Click(sender As Object, e As EventArgs) Handles btn_Insert_Row.Click

        ' Stopping the timer first keeps a tick from reading the half-filled new row.
        Call prc_Stop_Timer()

        MonthCalendar.Visible = False
        lst_Holidays.Visible = False

        ' The new row goes on top and becomes current. BeginEdit(True) selects the cell's whole
        ' text for typing.
        dgv_Event.Rows.Insert(0)
        Call cls_DGV.prc_Initialize_Row(0)
        dgv_Event(0, 0).Selected = True
        dgv_Event.CurrentCell = dgv_Event(0, 0)

        dgv_Event.BeginEdit(True)

    End Sub

    Private Sub btn_Remove_Row_Click(sender As Object, e As EventArgs) Handles btn_Remove_Row.Click

        Call prc_Stop_Timer()

        MonthCalendar.Visible = False
        lst_Holidays.Visible = False

        '1. If selected row is NOT EMPTY
        '   1.1. show with BackColor Red
        '   1.2. Show Message Dialog "Are you sure to delete the row?"
        '   1.2.1. Yes
        '           1.2.1.1 Remove the row from dgv.
        '   1.2.2. No
        '           1.2.2.1. BackColor --> original color.
        'Else
        '   2. remove the row

        Dim wkRow As Integer

        ' With no current cell, as when every row is gone, there is no row to remove.
        If dgv_Event.CurrentCell Is Nothing Then
            Exit Sub
        End If
        wkRow = dgv_Event.CurrentCell.RowIndex

        ' A row with empty column 0 is removed without asking. Any other row turns red, and a
        ' Yes/No dialog, defaulting to No, must confirm the removal.
        If dgv_Event(0, wkRow).Value = "" Then
            'An Empty ROW is SELECTED.
            dgv_Event.Rows.RemoveAt(wkRow)
        Else
            '1. Selected row is NOT EMPTY
            '1.1. show with BackColor Red
            dgv_Event.Rows(wkRow).DefaultCellStyle.BackColor = Color.Red

            'Show Message Dialog "Are you sure to delete the row?"
            Select Case MessageBox.Show(dgv_Event(0, wkRow).Value _
                                      & vbCr _
                                      & "この行を削除しますか？",
                                        Me.Text,
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Question,
                                        MessageBoxDefaultButton.Button2)
                Case Windows.Forms.DialogResult.Yes
                    dgv_Event.Rows.RemoveAt(wkRow)
                Case Windows.Forms.DialogResult.No
                    '1.2.2.1. BackColor --> original color.
                    If (wkRow Mod 2 = 0) Then
                        dgv_Event.Rows(wkRow).DefaultCellStyle.BackColor = cls_DGV.MyBackColor
                    Else
                        dgv_Event.Rows(wkRow).DefaultCellStyle.BackColor = cls_DGV.MyAltColor
                    End If
            End Select
        End If

        dgv_Event.ClearSelection()

    End Sub

    Private Sub btn_Manual_Click(sender As Object, e As EventArgs) Handles btn_Manual.Click
        ' A window that is already open is raised above others before Show.
        If frm_WebBrowser.Visible Then
            frm_WebBrowser.TopMost = True
        End If
        frm_WebBrowser.Show()
    End Sub

    Private Sub btn_CoffeeWare_Click(sender As Object, e As EventArgs) Handles btn_CoffeeWare.Click

        'フォームを出力する
        frm_CoffeeWare.ShowDialog()
    End Sub

    Private Sub NotifyIcon_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon.MouseClick

        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                ' A left click restores the window; the flag keeps Resize from relaying it out
                ' during the restore.
                Is_Ignore_Event = True
                Me.Visible = True
                Me.WindowState = FormWindowState.Normal
                Me.ShowInTaskbar = True
                NotifyIcon.Visible = False
                Is_Ignore_Event = False
            Case System.Windows.Forms.MouseButtons.Right
                Dim wkPoint As Point
                wkPoint = Cursor.Position
                ' A right click opens the menu 20 pixels up and left of the pointer, so the
                ' pointer lands inside it. MouseLeave then closes it once the pointer leaves.
                NotifyIcon_ContextMenu.Show(wkPoint.X - 20, wkPoint.Y - 20)
                NotifyIcon_ContextMenu.Focus()
        End Select

    End Sub

    Private Sub NotifyIcon_ContextMenu_MouseLeave(sender As Object, e As EventArgs) Handles NotifyIcon_ContextMenu.MouseLeave

        'ContextMenu_Show_Main is closed.
        NotifyIcon_ContextMenu.Close()

    End Sub

    Private Sub ContextMenu_Show_Main_Click(sender As Object, e As EventArgs) Handles ContextMenu_Show_Main.Click

        'Like Mouse_Click [NotifyIcon] ... is processed

        Is_Ignore_Event = True
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        NotifyIcon.Visible = False
        Is_Ignore_Event = False

    End Sub

    Private Sub ContextMenu_Close_Main_Click(sender As Object, e As EventArgs) Handles ContextMenu_Close_Main.Click

        'Closing Form_Main

        If fnc_IsDgvOK() Then
            'Store Settings
            '1. Form_Main (is there needed to store to My.Settings?)
            '2. dgv_Event row_count
            '3. dgv_Event row values

            Is_ContextMenu_Close = True
            Call cls_MySettings.prc_Write_Settings_dgvEvent()
            Call cls_MySettings.prc_Write_Settings_frmMain()
            Call cls_FileIO.prc_DGV_2_File()

            '.NET Framework 終了
            NotifyIcon.Dispose()
            System.Windows.Forms.Application.Exit()

        Else
            ' The window comes back with the current cell on the first row missing its date, as
            ' fnc_IsDgvOK left it.
            With NotifyIcon
                .Visible = False
            End With
            Me.WindowState = FormWindowState.Normal
            Me.Visible = True
            MessageBox.Show("指定日が未入力です。",
                            Me.Text)
        End If

    End Sub

    Private Function fnc_IsDgvOK() As Boolean

        ' Returns False at the first row with an empty column 2, after making that cell current.
        ' An empty grid returns True.
        For i As Integer = 0 To dgv_Event.Rows.Count - 1
            If dgv_Event(2, i).Value = "" Then
                dgv_Event.CurrentCell = dgv_Event(2, i)
                Return False
            End If
        Next

        Return True

    End Function

    Private Sub btn_CoffeeWare_MouseEnter(sender As Object, e As EventArgs) Handles btn_CoffeeWare.MouseEnter
        ' Hover turns the button yellow, and MouseLeave puts back the brown.
        btn_CoffeeWare.BackColor = Color.Yellow
    End Sub

    Private Sub btn_CoffeeWare_MouseLeave(sender As Object, e As EventArgs) Handles btn_CoffeeWare.MouseLeave
        btn_CoffeeWare.BackColor = Color.SaddleBrown
    End Sub
End Class
