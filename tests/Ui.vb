' Forms share one display, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would: waits on the event loop, answers dialogs, and
''' keeps each test's settings and log files in folders of their own.
''' </summary>
Module Ui

    ' Runs the event loop until done holds or ten seconds pass.
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        While done() = False AndAlso Watch.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    ' Runs show, which opens a modal window of the type named, and hands that window to answer,
    ' which must close it.
    Sub OnDialog(ByVal typeName As String, ByVal show As Action, ByVal answer As Action(Of Form))
        Dim Answered As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name = typeName AndAlso f.Visible Then
                                       t.Stop()
                                       Answered = True
                                       answer(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        show()
        t.Dispose()
        Assert.True(Answered, typeName & " was not shown")
    End Sub

    ' Runs show, which opens a message box, closes the box and returns its text.
    Function MessageOf(ByVal show As Action) As String
        Dim Text As String = Nothing
        OnDialog("MessageBoxForm", show, Sub(f)
                                             Text = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                             f.Close()
                                         End Sub)
        Return Text
    End Function

    Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ' Points the settings store at an empty folder, so the next main window starts as on a new
    ' machine.
    Sub NewSettingsStore()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewFolder())
    End Sub

    ' The rows of a ListControl's grid, each as its cells' text joined by "|".
    Function Rows(ByVal list As ISAMonitor.ListControl) As List(Of String)
        Dim Grid As DataGridView = list.Controls.OfType(Of DataGridView)().Single()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToList()
    End Function

End Module
