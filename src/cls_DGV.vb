''' <summary>
''' Sets up the frm_Main event grid, fills rows with defaults or samples, and checks the date text
''' before use. All work goes through the frm_Main default instance's dgv_Event, not through this
''' class's own inherited form. Column 1 holds the date kind and column 2 the date text. Column 3
''' holds the unit, and column 4 holds a computed, read-only result. prc_Prepare_dgv_Event expects
''' at least seven columns, because it sets properties on indexes 0 through 6. fnc_Check_dgvEvent
''' walks every row and stops at the first bad date, returning 2 instead of 0.
''' </summary>
Public Class cls_DGV
    Inherits frm_Main

    ''' <summary>
    ''' Back colour for alternating rows; MyBackColor below fills the empty grid area behind the
    ''' rows.
    ''' </summary>
    Public MyAltColor As Color = Color.LightCyan
    Public MyBackColor As Color = Color.White

    Public Sub prc_Prepare_dgv_Event()
        With frm_Main.dgv_Event
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = 36
            .RowTemplate.Height = 32
            .AllowUserToAddRows = False
            .AllowUserToOrderColumns = True
            .MultiSelect = False
            .AlternatingRowsDefaultCellStyle.BackColor = MyAltColor
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .BackgroundColor = MyBackColor
            .RowHeadersVisible = False
            ' Header BackColor settings only take effect when visual styles for headers are turned
            ' off.
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
            .RowHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke

            For i = 0 To .Columns.Count - 1
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            ' The fill weights sum to 100, so each reads roughly as a share of the grid width; for
            ' example, column 0 gets about a quarter.
            .Columns(0).FillWeight = 24
            .Columns(1).FillWeight = 14
            .Columns(2).FillWeight = 18
            .Columns(3).FillWeight = 13
            .Columns(4).FillWeight = 22
            .Columns(5).FillWeight = 8
            .Columns(6).FillWeight = 1

            ' Column 4 shows output written by prc_Update_DaysLeft, so users must not edit it.
            .Columns(4).ReadOnly = True

            ' Columns 0 through 4 stay in place during horizontal scrolling; WinForms keeps frozen
            ' columns as a contiguous block from the left.
            .Columns(0).Frozen = True
            .Columns(1).Frozen = True
            .Columns(2).Frozen = True
            .Columns(3).Frozen = True
            .Columns(4).Frozen = True

            .Columns(6).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Resets one existing row to defaults: kind "年月日" and unit "日数", with all other cells blank.
    ''' currentRow must already exist in the grid.
    ''' </summary>
    Public Sub prc_Initialize_Row(currentRow As Integer)
        With frm_Main
            .dgv_Event(0, currentRow).Value = ""
            .dgv_Event(1, currentRow).Value = "年月日"
            .dgv_Event(2, currentRow).Value = ""
            .dgv_Event(3, currentRow).Value = "日数"
            .dgv_Event(4, currentRow).Value = ""
            .dgv_Event(5, currentRow).Value = ""
            .dgv_Event(6, currentRow).Value = ""
        End With
    End Sub

    ''' <summary>
    ''' Each Insert(0) pushes existing rows down, so the second sample ends on top: the "2020年7月24日"
    ''' row is row 0 and the "1月1日" row is row 1.
    ''' </summary>
    Public Sub prc_Insert_SampleRows()
        With frm_Main
            Call .dgv_Event.Rows.Insert(0)

            .dgv_Event(0, 0).Value = "お正月"
            .dgv_Event(1, 0).Value = "月日"
            .dgv_Event(2, 0).Value = "1月1日"
            .dgv_Event(3, 0).Value = "時間数"
            .dgv_Event(4, 0).Value = ""
            .dgv_Event(5, 0).Value = "イベントのサンプルです"

            Call .dgv_Event.Rows.Insert(0)

            .dgv_Event(0, 0).Value = "東京オリンピック 開催日"
            .dgv_Event(1, 0).Value = "年月日"
            .dgv_Event(2, 0).Value = "2020年7月24日"
            .dgv_Event(3, 0).Value = "日数"
            .dgv_Event(4, 0).Value = ""
            .dgv_Event(5, 0).Value = "イベントのサンプルです"

            .dgv_Event.ClearSelection()
        End With

        ' Sets the form one pixel larger than its minimum in each direction and stores that size
        ' in settings.
        frm_Main.Size = New Size(frm_Main.MinimumSize.Width + 1, frm_Main.MinimumSize.Height + 1)
        My.Settings.frm_Main_Size = frm_Main.Size

    End Sub

    ''' <summary>
    ''' Writes the reason for a failure to lbl_Msg_Bottom and selects the offending date cell before
    ''' returning 2. Rows whose kind is neither "年月日" nor "月日" pass unchecked.
    ''' </summary>
    Public Function fnc_Check_dgvEvent() As Integer
        Dim myDate As String

        With frm_Main
            For i = 0 To (.dgv_Event.Rows.Count - 1)
                ' Removes both ASCII and full-width spaces from the date text, except in "祝日など"
                ' rows, which keep their text as typed.
                If .dgv_Event(1, i).Value <> "祝日など" Then
                    '  Set event date
                    .dgv_Event(2, i).Value = .dgv_Event(2, i).Value.ToString.Replace(" ", "").Replace("　", "")
                End If

                myDate = .dgv_Event(2, i).Value

                Select Case .dgv_Event(1, i).Value
                    Case "年月日"
                        If (.dgv_Event(2, i).Value.ToString.Contains("年") = False _
                                OrElse .dgv_Event(2, i).Value.ToString.Contains("月") = False _
                                OrElse .dgv_Event(2, i).Value.ToString.Contains("日") = False) Then
                            .lbl_Msg_Bottom.Text = "指定日にエラーがあります。" & vbNewLine & "年,月,日 の文字がありません。"
                            .dgv_Event(2, i).Selected = True
                            Return 2
                        Else
                            ' For example, "2020年7月24日" becomes "2020/7/24", which TryParse then
                            ' reads using the current culture.
                            myDate = myDate.Replace("年", "/")
                            myDate = myDate.Replace("月", "/")
                            myDate = myDate.Replace("日", "")
                            Dim myTempDate As Date
                            If DateTime.TryParse(myDate, myTempDate) = False Then
                                .lbl_Msg_Bottom.Text = "指定日にエラーがあります。" & vbNewLine & "正しい年月日ではありません。"
                                .dgv_Event(2, i).Selected = True
                                Return 2
                            End If
                        End If

                    Case "月日"
                        ' A month-day entry must contain 月 and 日 but no 年; the empty Then branch
                        ' means the entry passes.
                        If (.dgv_Event(2, i).Value.ToString.Contains("年") = False _
                                AndAlso .dgv_Event(2, i).Value.ToString.Contains("月") = True _
                                AndAlso .dgv_Event(2, i).Value.ToString.Contains("日") = True) Then
                        Else
                            .lbl_Msg_Bottom.Text = "指定日にエラーがあります。" & vbNewLine & "月, 日の文字がありません。"
                            .dgv_Event(2, i).Selected = True
                            Return 2
                        End If

                        Dim myvalue As String = fnc_GetMMdd(.dgv_Event(2, i).Value)
                        ' When fnc_GetMMdd yields "2/29", the row is accepted without the parse
                        ' test below.
                        If myvalue = "2/29" Then
                            'pass the 29 Feb
                            Continue For
                        End If

                        ' Adds a fixed year so a month-day value such as "1/1" parses as a full
                        ' date ("2020/1/1").
                        myDate = "2020/" & myvalue

                        Dim myTempDate As Date
                        If DateTime.TryParse(myDate, myTempDate) = False Then
                            .lbl_Msg_Bottom.Text = "指定日にエラーがあります。" & vbNewLine & "正しい月日ではありません。"
                            .dgv_Event(2, i).Selected = True
                            Return 2
                        End If
                End Select
            Next

        End With
        Return 0
    End Function

End Class
