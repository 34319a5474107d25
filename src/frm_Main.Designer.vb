<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.dgv_Event = New System.Windows.Forms.DataGridView()
        Me.EventNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpecifiedFormatColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SpecifiedDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisplayFormatColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DaysLeftColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HolidayDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.pnl_Top = New System.Windows.Forms.Panel()
        Me.lbl_Now = New System.Windows.Forms.Label()
        Me.btn_Manual = New System.Windows.Forms.Button()
        Me.rbt_Detail = New System.Windows.Forms.RadioButton()
        Me.rbt_Simple = New System.Windows.Forms.RadioButton()
        Me.btn_Timer4EventStart = New System.Windows.Forms.Button()
        Me.lbl_Lamp = New System.Windows.Forms.Label()
        Me.btn_CoffeeWare = New System.Windows.Forms.Button()
        Me.btn_Remove_Row = New System.Windows.Forms.Button()
        Me.btn_Insert_Row = New System.Windows.Forms.Button()
        Me.lbl_Msg_Bottom = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk_AutoRun = New System.Windows.Forms.CheckBox()
        Me.Timer4Event = New System.Windows.Forms.Timer(Me.components)
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.Timer4Lamp = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_DPI = New System.Windows.Forms.Label()
        Me.pnl_Bottom = New System.Windows.Forms.Panel()
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIcon_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenu_Show_Main = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenu_Close_Main = New System.Windows.Forms.ToolStripMenuItem()
        Me.lst_Holidays = New System.Windows.Forms.ListBox()
        CType(Me.dgv_Event, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Top.SuspendLayout()
        Me.pnl_Bottom.SuspendLayout()
        Me.NotifyIcon_ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_Event
        '
        Me.dgv_Event.AllowUserToAddRows = False
        Me.dgv_Event.AllowUserToDeleteRows = False
        Me.dgv_Event.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Event.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_Event.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Event.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EventNameColumn, Me.SpecifiedFormatColumn, Me.SpecifiedDateColumn, Me.DisplayFormatColumn, Me.DaysLeftColumn, Me.CommentColumn, Me.HolidayDateColumn})
        Me.dgv_Event.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Event.Location = New System.Drawing.Point(0, 68)
        Me.dgv_Event.Margin = New System.Windows.Forms.Padding(2)
        Me.dgv_Event.MultiSelect = False
        Me.dgv_Event.Name = "dgv_Event"
        Me.dgv_Event.RowTemplate.Height = 24
        Me.dgv_Event.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_Event.Size = New System.Drawing.Size(784, 287)
        Me.dgv_Event.TabIndex = 0
        '
        'EventNameColumn
        '
        Me.EventNameColumn.HeaderText = "イベント"
        Me.EventNameColumn.Name = "EventNameColumn"
        Me.EventNameColumn.Width = 150
        '
        'SpecifiedFormatColumn
        '
        Me.SpecifiedFormatColumn.AutoComplete = False
        Me.SpecifiedFormatColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.SpecifiedFormatColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpecifiedFormatColumn.HeaderText = "指定 形式"
        Me.SpecifiedFormatColumn.Items.AddRange(New Object() {"年月日", "月日", "祝日など"})
        Me.SpecifiedFormatColumn.Name = "SpecifiedFormatColumn"
        Me.SpecifiedFormatColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpecifiedFormatColumn.Width = 120
        '
        'SpecifiedDateColumn
        '
        Me.SpecifiedDateColumn.HeaderText = "指定日"
        Me.SpecifiedDateColumn.Name = "SpecifiedDateColumn"
        '
        'DisplayFormatColumn
        '
        Me.DisplayFormatColumn.AutoComplete = False
        Me.DisplayFormatColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.DisplayFormatColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DisplayFormatColumn.HeaderText = "表示 形式"
        Me.DisplayFormatColumn.Items.AddRange(New Object() {"日数", "時間数"})
        Me.DisplayFormatColumn.Name = "DisplayFormatColumn"
        Me.DisplayFormatColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DisplayFormatColumn.Width = 120
        '
        'DaysLeftColumn
        '
        Me.DaysLeftColumn.HeaderText = "あと何日（何時間）"
        Me.DaysLeftColumn.Name = "DaysLeftColumn"
        Me.DaysLeftColumn.Width = 150
        '
        'CommentColumn
        '
        Me.CommentColumn.HeaderText = "コメント"
        Me.CommentColumn.Name = "CommentColumn"
        '
        'HolidayDateColumn
        '
        Me.HolidayDateColumn.HeaderText = "祝日の年月日"
        Me.HolidayDateColumn.Name = "HolidayDateColumn"
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip.Location = New System.Drawing.Point(0, 355)
        Me.StatusStrip.MinimumSize = New System.Drawing.Size(0, 66)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(784, 66)
        Me.StatusStrip.TabIndex = 2
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'pnl_Top
        '
        Me.pnl_Top.Controls.Add(Me.lbl_Now)
        Me.pnl_Top.Controls.Add(Me.btn_Manual)
        Me.pnl_Top.Controls.Add(Me.rbt_Detail)
        Me.pnl_Top.Controls.Add(Me.rbt_Simple)
        Me.pnl_Top.Controls.Add(Me.btn_Timer4EventStart)
        Me.pnl_Top.Controls.Add(Me.lbl_Lamp)
        Me.pnl_Top.Controls.Add(Me.btn_CoffeeWare)
        Me.pnl_Top.Controls.Add(Me.btn_Remove_Row)
        Me.pnl_Top.Controls.Add(Me.btn_Insert_Row)
        Me.pnl_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Top.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Top.Margin = New System.Windows.Forms.Padding(2)
        Me.pnl_Top.Name = "pnl_Top"
        Me.pnl_Top.Size = New System.Drawing.Size(784, 68)
        Me.pnl_Top.TabIndex = 1
        '
        'lbl_Now
        '
        Me.lbl_Now.AutoSize = True
        Me.lbl_Now.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Now.Location = New System.Drawing.Point(15, 42)
        Me.lbl_Now.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Now.Name = "lbl_Now"
        Me.lbl_Now.Size = New System.Drawing.Size(67, 19)
        Me.lbl_Now.TabIndex = 25
        Me.lbl_Now.Text = "lbl_Now"
        '
        'btn_Manual
        '
        Me.btn_Manual.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_Manual.Image = CType(resources.GetObject("btn_Manual.Image"), System.Drawing.Image)
        Me.btn_Manual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Manual.Location = New System.Drawing.Point(550, 9)
        Me.btn_Manual.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Manual.Name = "btn_Manual"
        Me.btn_Manual.Size = New System.Drawing.Size(100, 28)
        Me.btn_Manual.TabIndex = 24
        Me.btn_Manual.Text = "　　マニュアル"
        Me.btn_Manual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Manual.UseVisualStyleBackColor = False
        '
        'rbt_Detail
        '
        Me.rbt_Detail.AutoSize = True
        Me.rbt_Detail.Location = New System.Drawing.Point(240, 38)
        Me.rbt_Detail.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_Detail.Name = "rbt_Detail"
        Me.rbt_Detail.Size = New System.Drawing.Size(95, 23)
        Me.rbt_Detail.TabIndex = 23
        Me.rbt_Detail.TabStop = True
        Me.rbt_Detail.Text = "詳細 表示"
        Me.rbt_Detail.UseVisualStyleBackColor = True
        '
        'rbt_Simple
        '
        Me.rbt_Simple.AutoSize = True
        Me.rbt_Simple.Checked = True
        Me.rbt_Simple.Location = New System.Drawing.Point(240, 8)
        Me.rbt_Simple.Margin = New System.Windows.Forms.Padding(2)
        Me.rbt_Simple.Name = "rbt_Simple"
        Me.rbt_Simple.Size = New System.Drawing.Size(95, 23)
        Me.rbt_Simple.TabIndex = 22
        Me.rbt_Simple.TabStop = True
        Me.rbt_Simple.Text = "簡易 表示"
        Me.rbt_Simple.UseVisualStyleBackColor = True
        '
        'btn_Timer4EventStart
        '
        Me.btn_Timer4EventStart.BackColor = System.Drawing.Color.Aquamarine
        Me.btn_Timer4EventStart.Image = CType(resources.GetObject("btn_Timer4EventStart.Image"), System.Drawing.Image)
        Me.btn_Timer4EventStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Timer4EventStart.Location = New System.Drawing.Point(35, 6)
        Me.btn_Timer4EventStart.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Timer4EventStart.Name = "btn_Timer4EventStart"
        Me.btn_Timer4EventStart.Size = New System.Drawing.Size(140, 30)
        Me.btn_Timer4EventStart.TabIndex = 4
        Me.btn_Timer4EventStart.Text = "　 　あと何日を表示"
        Me.btn_Timer4EventStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.btn_Timer4EventStart, "表示を開始します。")
        Me.btn_Timer4EventStart.UseVisualStyleBackColor = False
        '
        'lbl_Lamp
        '
        Me.lbl_Lamp.AutoSize = True
        Me.lbl_Lamp.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.lbl_Lamp.Location = New System.Drawing.Point(178, 12)
        Me.lbl_Lamp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_Lamp.Name = "lbl_Lamp"
        Me.lbl_Lamp.Size = New System.Drawing.Size(24, 19)
        Me.lbl_Lamp.TabIndex = 21
        Me.lbl_Lamp.Text = "●"
        '
        'btn_CoffeeWare
        '
        Me.btn_CoffeeWare.BackColor = System.Drawing.Color.SaddleBrown
        Me.btn_CoffeeWare.BackgroundImage = CType(resources.GetObject("btn_CoffeeWare.BackgroundImage"), System.Drawing.Image)
        Me.btn_CoffeeWare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_CoffeeWare.Location = New System.Drawing.Point(660, 6)
        Me.btn_CoffeeWare.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_CoffeeWare.Name = "btn_CoffeeWare"
        Me.btn_CoffeeWare.Size = New System.Drawing.Size(38, 38)
        Me.btn_CoffeeWare.TabIndex = 5
        Me.btn_CoffeeWare.UseVisualStyleBackColor = False
        '
        'btn_Remove_Row
        '
        Me.btn_Remove_Row.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_Remove_Row.Image = CType(resources.GetObject("btn_Remove_Row.Image"), System.Drawing.Image)
        Me.btn_Remove_Row.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Remove_Row.Location = New System.Drawing.Point(400, 38)
        Me.btn_Remove_Row.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Remove_Row.Name = "btn_Remove_Row"
        Me.btn_Remove_Row.Size = New System.Drawing.Size(100, 28)
        Me.btn_Remove_Row.TabIndex = 1
        Me.btn_Remove_Row.Text = "　　　行 削除"
        Me.btn_Remove_Row.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.btn_Remove_Row, "選択されているイベントの行を削除します。")
        Me.btn_Remove_Row.UseVisualStyleBackColor = False
        '
        'btn_Insert_Row
        '
        Me.btn_Insert_Row.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_Insert_Row.Image = CType(resources.GetObject("btn_Insert_Row.Image"), System.Drawing.Image)
        Me.btn_Insert_Row.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Insert_Row.Location = New System.Drawing.Point(400, 6)
        Me.btn_Insert_Row.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_Insert_Row.Name = "btn_Insert_Row"
        Me.btn_Insert_Row.Size = New System.Drawing.Size(100, 28)
        Me.btn_Insert_Row.TabIndex = 0
        Me.btn_Insert_Row.Text = "　　　行 挿入"
        Me.btn_Insert_Row.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.btn_Insert_Row, "イベントに新規行を挿入します。")
        Me.btn_Insert_Row.UseVisualStyleBackColor = False
        '
        'lbl_Msg_Bottom
        '
        Me.lbl_Msg_Bottom.AutoSize = True
        Me.lbl_Msg_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg_Bottom.ForeColor = System.Drawing.Color.Red
        Me.lbl_Msg_Bottom.Location = New System.Drawing.Point(20, 25)
        Me.lbl_Msg_Bottom.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_Msg_Bottom.Name = "lbl_Msg_Bottom"
        Me.lbl_Msg_Bottom.Size = New System.Drawing.Size(126, 19)
        Me.lbl_Msg_Bottom.TabIndex = 4
        Me.lbl_Msg_Bottom.Text = "lbl_Msg_Bottom"
        '
        'chk_AutoRun
        '
        Me.chk_AutoRun.AutoSize = True
        Me.chk_AutoRun.Location = New System.Drawing.Point(30, 2)
        Me.chk_AutoRun.Margin = New System.Windows.Forms.Padding(2)
        Me.chk_AutoRun.Name = "chk_AutoRun"
        Me.chk_AutoRun.Size = New System.Drawing.Size(242, 23)
        Me.chk_AutoRun.TabIndex = 26
        Me.chk_AutoRun.Text = "Windows 起動時に自動起動する"
        Me.ToolTip.SetToolTip(Me.chk_AutoRun, "Windows の起動時に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "このソフトを自動起動する／しないを指定しま" &
        "す。")
        Me.chk_AutoRun.UseVisualStyleBackColor = True
        '
        'Timer4Event
        '
        '
        'MonthCalendar
        '
        Me.MonthCalendar.BackColor = System.Drawing.Color.LemonChiffon
        Me.MonthCalendar.Font = New System.Drawing.Font("メイリオ", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonthCalendar.Location = New System.Drawing.Point(150, 118)
        Me.MonthCalendar.MaxSelectionCount = 1
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 5
        Me.MonthCalendar.TitleBackColor = System.Drawing.Color.PaleTurquoise
        '
        'Timer4Lamp
        '
        '
        'lbl_DPI
        '
        Me.lbl_DPI.AutoSize = True
        Me.lbl_DPI.BackColor = System.Drawing.Color.Transparent
        Me.lbl_DPI.Font = New System.Drawing.Font("Meiryo UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DPI.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_DPI.Location = New System.Drawing.Point(539, 6)
        Me.lbl_DPI.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_DPI.Name = "lbl_DPI"
        Me.lbl_DPI.Size = New System.Drawing.Size(58, 18)
        Me.lbl_DPI.TabIndex = 24
        Me.lbl_DPI.Text = "lbl_DPI"
        '
        'pnl_Bottom
        '
        Me.pnl_Bottom.Controls.Add(Me.chk_AutoRun)
        Me.pnl_Bottom.Controls.Add(Me.lbl_DPI)
        Me.pnl_Bottom.Controls.Add(Me.lbl_Msg_Bottom)
        Me.pnl_Bottom.Location = New System.Drawing.Point(5, 350)
        Me.pnl_Bottom.Margin = New System.Windows.Forms.Padding(2)
        Me.pnl_Bottom.Name = "pnl_Bottom"
        Me.pnl_Bottom.Size = New System.Drawing.Size(700, 64)
        Me.pnl_Bottom.TabIndex = 26
        '
        'NotifyIcon
        '
        Me.NotifyIcon.BalloonTipText = "「あと何日？」はタスクトレイに移動しました。"
        Me.NotifyIcon.BalloonTipTitle = "あと何日？"
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "右クリックで終了できます。"
        '
        'NotifyIcon_ContextMenu
        '
        Me.NotifyIcon_ContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.NotifyIcon_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenu_Show_Main, Me.ToolStripSeparator1, Me.ContextMenu_Close_Main})
        Me.NotifyIcon_ContextMenu.Name = "NotifyIcon_ContextMenu"
        Me.NotifyIcon_ContextMenu.Size = New System.Drawing.Size(308, 62)
        '
        'ContextMenu_Show_Main
        '
        Me.ContextMenu_Show_Main.Image = CType(resources.GetObject("ContextMenu_Show_Main.Image"), System.Drawing.Image)
        Me.ContextMenu_Show_Main.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ContextMenu_Show_Main.Name = "ContextMenu_Show_Main"
        Me.ContextMenu_Show_Main.Size = New System.Drawing.Size(307, 26)
        Me.ContextMenu_Show_Main.Text = "「あと何日？」をデスクトップに表示する"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(304, 6)
        '
        'ContextMenu_Close_Main
        '
        Me.ContextMenu_Close_Main.Image = CType(resources.GetObject("ContextMenu_Close_Main.Image"), System.Drawing.Image)
        Me.ContextMenu_Close_Main.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ContextMenu_Close_Main.Name = "ContextMenu_Close_Main"
        Me.ContextMenu_Close_Main.Size = New System.Drawing.Size(307, 26)
        Me.ContextMenu_Close_Main.Text = "「あと何日？」を終了する"
        '
        'lst_Holidays
        '
        Me.lst_Holidays.BackColor = System.Drawing.Color.MistyRose
        Me.lst_Holidays.FormattingEnabled = True
        Me.lst_Holidays.ItemHeight = 19
        Me.lst_Holidays.Items.AddRange(New Object() {"元日", "成人の日", "建国記念の日", "春分の日", "昭和の日", "憲法記念日", "みどりの日", "こどもの日", "海の日", "山の日", "敬老の日", "秋分の日", "体育の日", "文化の日", "勤労感謝の日", "天皇誕生日", "*バレンタインデー", "*ホワイトデー", "*母の日", "*父の日", "*クリスマス"})
        Me.lst_Holidays.Location = New System.Drawing.Point(419, 118)
        Me.lst_Holidays.Margin = New System.Windows.Forms.Padding(2)
        Me.lst_Holidays.Name = "lst_Holidays"
        Me.lst_Holidays.Size = New System.Drawing.Size(150, 194)
        Me.lst_Holidays.TabIndex = 27
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 421)
        Me.Controls.Add(Me.lst_Holidays)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.pnl_Bottom)
        Me.Controls.Add(Me.dgv_Event)
        Me.Controls.Add(Me.pnl_Top)
        Me.Controls.Add(Me.StatusStrip)
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(799, 458)
        Me.Name = "frm_Main"
        Me.Text = "　あと何日？ How Many Days Left?"
        CType(Me.dgv_Event, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Top.ResumeLayout(False)
        Me.pnl_Top.PerformLayout()
        Me.pnl_Bottom.ResumeLayout(False)
        Me.pnl_Bottom.PerformLayout()
        Me.NotifyIcon_ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv_Event As DataGridView
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents pnl_Top As Panel
    Friend WithEvents btn_Remove_Row As Button
    Friend WithEvents btn_Insert_Row As Button
    Friend WithEvents lbl_Msg_Bottom As Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Timer4Event As System.Windows.Forms.Timer
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents btn_Timer4EventStart As Button
    Friend WithEvents btn_CoffeeWare As Button
    Friend WithEvents lbl_Lamp As Label
    Friend WithEvents rbt_Detail As RadioButton
    Friend WithEvents rbt_Simple As RadioButton
    Friend WithEvents Timer4Lamp As System.Windows.Forms.Timer
    Friend WithEvents lbl_DPI As Label
    Friend WithEvents btn_Manual As Button
    Friend WithEvents pnl_Bottom As Panel
    Friend WithEvents chk_AutoRun As CheckBox
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIcon_ContextMenu As ContextMenuStrip
    Friend WithEvents ContextMenu_Show_Main As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ContextMenu_Close_Main As ToolStripMenuItem
    Friend WithEvents lbl_Now As Label
    Friend WithEvents EventNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents SpecifiedFormatColumn As DataGridViewComboBoxColumn
    Friend WithEvents SpecifiedDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents DisplayFormatColumn As DataGridViewComboBoxColumn
    Friend WithEvents DaysLeftColumn As DataGridViewTextBoxColumn
    Friend WithEvents CommentColumn As DataGridViewTextBoxColumn
    Friend WithEvents HolidayDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents lst_Holidays As ListBox
End Class
