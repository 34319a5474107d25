''' <summary>
''' Works out the time until or since a row's date and writes it into column 4 of
''' frm_Main.dgv_Event. Column 3 selects the unit, "日数" for days or "時間数" for hours. rbt_Simple
''' chooses between a bare count and a count with a clock part. Results that begin with "-" or "0 日"
''' are relabelled with " 経過" and shown in red; all others are shown in black.
''' </summary>
Public Class cls_DaysLeft
    Inherits frm_Main

    Public Sub prc_Update_DaysLeft(myRow As Integer, inputDate As Date)
        Dim today = DateTime.Now()
        Dim span As System.TimeSpan
        Dim days_left As Integer
        Dim hours_left As Integer

        Select Case frm_Main.dgv_Event(3, myRow).Value
            'days
            Case "日数"
                ' For future dates, the span is measured from one day before now. An event on the
                ' 5th at 00:00, checked on the 1st at 10:00, gives 3 days 14 hours rather than 2
                ' days 14 hours.
                If (inputDate > today) Then
                    span = inputDate.Subtract(today.AddDays(-1))
                ElseIf (inputDate < today) Then
                    ' For past dates, the span is negated so the formatted text starts with "-",
                    ' which the check at the end relies on.
                    span = today.Subtract(inputDate)
                    span = -span
                Else
                    span = today.Subtract(inputDate)
                End If

                If frm_Main.rbt_Simple.Checked = True Then
                    ' "#,0" groups thousands and the value is truncated first, so 1234.9 days
                    ' shows as "1,234 日".
                    frm_Main.dgv_Event(4, myRow).Value = Format(Math.Truncate(span.TotalDays), "#,0") & " 日"
                Else
                    frm_Main.dgv_Event(4, myRow).Value = Format(Math.Truncate(span.TotalDays), "#,0") & " 日  " _
                    & Format(span.Hours, "00") & ":" & Format(span.Minutes, "00") & ":" & Format(span.Seconds, "00")
                End If

            Case "時間数"
                'hours
                If Format(inputDate, "yyyy/MM/dd") > Format(today, "yyyy/MM/dd") Then
                    span = inputDate.Subtract(today.AddHours(hours_left))
                Else
                    ' Elapsed hours are whole days times 24 plus the current hour. Input on the
                    ' 1st at 00:00, checked on the 3rd at 15:xx, gives 48 + 15 = 63, so the span
                    ' is −63 hours.
                    days_left = today.Subtract(inputDate).Days
                    hours_left = (24 * days_left) + CInt(Format(today, "HH"))

                    span = today.Subtract(today.AddHours(hours_left))
                End If

                If frm_Main.rbt_Simple.Checked = True Then
                    frm_Main.dgv_Event(4, myRow).Value = Format(Math.Truncate(span.TotalHours), "#,0") & " 時間"
                Else
                    If Format(inputDate, "yyyy/MM/dd") > Format(today, "yyyy/MM/dd") Then
                        frm_Main.dgv_Event(4, myRow).Value = Format(Math.Truncate(span.TotalHours), "#,0") _
                            & " 時間  " & span.Minutes & "分 " & span.Seconds & "秒"
                    Else
                        ' For past dates, the minutes and seconds shown come from the current
                        ' clock time, not from the span.
                        frm_Main.dgv_Event(4, myRow).Value = "-" & Format(Math.Truncate(span.TotalHours), "#,0") _
                            & " 時間  " & (CInt(Format(today, "mm"))) & "分 " & (CInt(Format(today, "ss"))) & "秒"
                    End If
                End If

        End Select

        ' Strips the dash from past results and marks them as elapsed in red. Everything else is
        ' reset to black, because a reused cell style may still be red.
        If frm_Main.dgv_Event(4, myRow).Value.ToString.Substring(0, 1) = "-" OrElse frm_Main.dgv_Event(4, myRow).Value.ToString.Substring(0, 3) = "0 日" Then
            frm_Main.dgv_Event(4, myRow).Value = Replace(frm_Main.dgv_Event(4, myRow).Value.ToString, "-", "")
            frm_Main.dgv_Event(4, myRow).Value += " 経過"

            frm_Main.dgv_Event(4, myRow).Style.ForeColor = Color.Red
        Else
            frm_Main.dgv_Event(4, myRow).Style.ForeColor = Color.Black
        End If
    End Sub

End Class
