<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the default main window on fresh settings and a fresh Event.txt under the tests' HOME,
''' and drives it as a user would.
''' </summary>
Module Ui

    ReadOnly Property Home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
    ReadOnly Property EventFile As String = Home & "\AppData\Local\HowManyDaysLeft\Event.txt"

    ''' <summary>Settings back to their defaults, Event.txt holding the given rows or absent.</summary>
    Sub Fresh(ParamArray rows As String())
        ' Hidden before it goes, so that Mono sends the old window no more events.
        App.Forms.frm_Main.Hide()
        Pump()
        App.Forms.frm_Main = Nothing
        App.Forms.frm_WebBrowser = Nothing
        App.Settings.Reset()
        ' Mono's registry keeps a key as a folder: this one stands in for the Windows Run key.
        Directory.CreateDirectory(Home & "/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run")
        File.Delete(EventFile)
        If rows.Length > 0 Then
            Directory.CreateDirectory(Path.GetDirectoryName(EventFile))
            File.WriteAllLines(EventFile, {"イベント"}.Concat(rows))
        End If
    End Sub

    Function Show() As frm_Main
        App.Forms.frm_Main.Show()
        Pump()
        Return App.Forms.frm_Main
    End Function

    Function Start(ParamArray rows As String()) As frm_Main
        Fresh(rows)
        Return Show()
    End Function

    Function Row(ParamArray fields As String()) As String
        Return String.Join(vbTab, fields)
    End Function

    Function Cell(f As frm_Main, column As Integer, rowIndex As Integer) As String
        Return "" & f.dgv_Event(column, rowIndex).Value
    End Function

    Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Lets the timers run until done is true, five seconds at most.</summary>
    Sub WaitFor(done As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(5)
        Do Until done() OrElse Date.Now > limit
            Pump()
        Loop
    End Sub

    ''' <summary>Raises a control's own event, as a mouse or a calendar pick does.</summary>
    Sub Raise(target As Control, onEvent As String, e As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Sub ClickCell(f As frm_Main, column As Integer, rowIndex As Integer)
        Dim r = f.dgv_Event.GetCellDisplayRectangle(column, rowIndex, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0)
        Raise(f.dgv_Event, "OnMouseDown", e)
        Raise(f.dgv_Event, "OnMouseClick", e)
    End Sub

    ''' <summary>
    ''' Runs act and hands each modal dialog it opens to answer, closing it after a few tries.
    ''' Returns how often a dialog was found open.
    ''' </summary>
    Function Dialogs(act As Action, Optional answer As Action(Of Form) = Nothing) As Integer
        Dim seen = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If d.Modal Then
                                       seen += 1
                                       If answer Is Nothing OrElse seen > 3 Then d.Close() Else answer(d)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Dispose()
        Return seen
    End Function

End Module
