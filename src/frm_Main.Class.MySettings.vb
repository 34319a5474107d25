''' <summary>
''' Restores and saves the layout and settings of the main form and the web browser form through
''' My.Settings. Read methods apply stored values, falling back to centering or default sizes when a
''' stored value looks unset. Write methods copy the current state back and then call
''' My.Settings.Save. The forms are reached through their default instances. The location fallbacks
''' set StartPosition, which only takes effect if the read methods run before a form is first shown.
''' Column widths are restored only when the first stored width exceeds 99, which is treated as
''' proof that widths were saved earlier.
''' </summary>
Public Class cls_MySettings
    Inherits frm_Main
    '===============================================================
    'Purpose     : 設定の規定値を設定する
    '
    'Error Return: No
    '===============================================================

    '
    '  frm_Main
    '
    Public Sub prc_Read_Settings_frmMain()

        '---------------------------------------------------------------
        ' 保存前の位置に移動して起動します。位置、サイズは変更可能　
        '---------------------------------------------------------------
        If My.Settings.frm_Main_Location.X <= 0 Then
            ' An X of zero or less counts as "never saved", so the form is centered. A saved
            ' location on a monitor left of the primary one would also be centered.
            frm_Main.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Else
            frm_Main.Location = My.Settings.frm_Main_Location
        End If

        '---------------------------------------------------------------
        ' 保存前の位置に移動して起動します。位置、サイズは変更可能
        '---------------------------------------------------------------
        If My.Settings.frm_Main_Size.Height < 100 Then
            ' A stored height under 100 counts as unset, and the form opens at its minimum size.
            frm_Main.Size = frm_Main.MinimumSize
        Else
            frm_Main.Size = My.Settings.frm_Main_Size
        End If

        ' Any value other than "Simple", including an empty setting, selects the Detail view.
        If My.Settings.DisplayFormat = "Simple" Then
            frm_Main.rbt_Simple.Checked = True
        Else
            frm_Main.rbt_Detail.Checked = True
        End If

    End Sub

    '
    '  frm_WebBrowser
    '
    Public Sub prc_Read_Settings_frmWebBrowser()

        '---------------------------------------------------------------
        ' 前回入力が無い場合、中央に表示　
        '---------------------------------------------------------------
        If My.Settings.frm_WebBrowser_Location.X = 0 Then
            ' Only an X of exactly 0 counts as unsaved here, so negative saved positions are
            ' restored as stored.
            frm_WebBrowser.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Else
            frm_WebBrowser.Location = My.Settings.frm_WebBrowser_Location
        End If

        '---------------------------------------------------------------
        ' 前回入力が無い場合、規定保存に表示　
        '---------------------------------------------------------------
        If My.Settings.frm_WebBrowser_Size.Width = 0 Then
            ' 800 × 400 is the size used on first run.
            frm_WebBrowser.Size = New Size(800, 400)
        Else
            frm_WebBrowser.Size = My.Settings.frm_WebBrowser_Size
        End If
    End Sub

    '
    '  Eventファイル
    '
    Public Sub prc_Read_Settings_TextFile()
        ' テキストは　「C:\Users\user name\AppData\Local\HowManyDaysLeft」
        Dim TextFileFolder As String = System.Environment.GetFolderPath(
                                    Environment.SpecialFolder.UserProfile) &
                                    "\AppData\Local\HowManyDaysLeft"
        ' The path is set in memory on every call. It is persisted only when a later Save runs.
        My.Settings.TextFileName = TextFileFolder & "\Event.txt"

        '---------------------------------------------------------------
        ' フォルダが存在しない場合、作成
        '---------------------------------------------------------------
        If IO.Directory.Exists(TextFileFolder) = False Then
            ' CreateDirectory also creates any missing parent folders.
            IO.Directory.CreateDirectory(TextFileFolder)
        End If

    End Sub

    '
    ' dgvEvent
    '
    Public Sub prc_Read_Settings_dgvEvent()

        ' All six widths are restored together, so the grid must already have at least six columns
        ' when this runs.
        If My.Settings.dgvEvent_col_0 > 99 Then
            With My.Settings
                frm_Main.dgv_Event.Columns(0).Width = .dgvEvent_col_0
                frm_Main.dgv_Event.Columns(1).Width = .dgvEvent_col_1
                frm_Main.dgv_Event.Columns(2).Width = .dgvEvent_col_2
                frm_Main.dgv_Event.Columns(3).Width = .dgvEvent_col_3
                frm_Main.dgv_Event.Columns(4).Width = .dgvEvent_col_4
                frm_Main.dgv_Event.Columns(5).Width = .dgvEvent_col_5
            End With
        End If

    End Sub

    '===============================================================
    'Purpose     : 画面を閉じる際、レイアウトを保存する
    '===============================================================
    Public Sub prc_Write_Settings_frmMain()

        '---------------------------------------------------------------
        ' 画面を閉じる際、レイアウトを保存する
        '---------------------------------------------------------------
        If frm_Main.WindowState = FormWindowState.Minimized Then
            ' Windows reports far off-screen coordinates for a minimized form. A fixed 100,100 is
            ' stored instead, and because that X is positive the next start restores it rather
            ' than centering.
            My.Settings.frm_Main_Location = New Point(100, 100)
            My.Settings.frm_Main_Size = frm_Main.MinimumSize
        Else
            My.Settings.frm_Main_Location = frm_Main.Location
            My.Settings.frm_Main_Size = frm_Main.Size
        End If
        '---------------------------------------------------------------
        ' 表示形式=Simpleか？
        '---------------------------------------------------------------
        If frm_Main.rbt_Simple.Checked = True Then
            My.Settings.DisplayFormat = "Simple"
        Else
            My.Settings.DisplayFormat = "Detail"
        End If

        ' Save persists every changed setting, including TextFileName if
        ' prc_Read_Settings_TextFile ran earlier.
        My.Settings.Save()
    End Sub

    Public Sub prc_Write_Settings_dgvEvent()
        '---------------------------------------------------------------
        ' Save Column Width
        '---------------------------------------------------------------
        With My.Settings
            ' A first column narrower than 100 is saved but ignored on the next start, so the grid
            ' keeps its designer widths.
            .dgvEvent_col_0 = frm_Main.dgv_Event.Columns(0).Width
            .dgvEvent_col_1 = frm_Main.dgv_Event.Columns(1).Width
            .dgvEvent_col_2 = frm_Main.dgv_Event.Columns(2).Width
            .dgvEvent_col_3 = frm_Main.dgv_Event.Columns(3).Width
            .dgvEvent_col_4 = frm_Main.dgv_Event.Columns(4).Width
            .dgvEvent_col_5 = frm_Main.dgv_Event.Columns(5).Width
        End With
        My.Settings.Save()
    End Sub

    Public Sub prc_Write_Settings_frmWebBrowser()

        ' A minimized window is stored as frm_Main's is, at 100,100 and its minimum size.
        If frm_WebBrowser.WindowState = FormWindowState.Minimized Then
            My.Settings.frm_WebBrowser_Location = New Point(100, 100)
            My.Settings.frm_WebBrowser_Size = frm_WebBrowser.MinimumSize
        Else
            My.Settings.frm_WebBrowser_Location = frm_WebBrowser.Location
            My.Settings.frm_WebBrowser_Size = frm_WebBrowser.Size
        End If
        ' Save writes every pending setting, not only this form's.
        My.Settings.Save()

    End Sub


End Class
