''' <summary>
''' Drives the main window through its menus and its close path. The tests start the application and
''' read the menu bar. They check that the window's bounds and the monitor's options go to the
''' settings store and come back in the next window, and that closing is refused while monitoring
''' runs. They also check that Options edits the running monitor and that the Home page and About
''' items act. Each test first points the settings store at an empty folder, so every main window
''' starts as if on a first run.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_OpensTheMainWindowWithItsMenus()
        NewSettingsStore()
        Dim Menus As String = Nothing, Hidden As Boolean, Filled As Boolean
        ' Run blocks until the main window closes, so the window is read and then closed from
        ' inside the handler that OnDialog's timer calls.
        OnDialog("frmMain", Sub() Call New ISAMonitor.My.MyApplication().Run(New String() {}),
                 Sub(f)
                     Dim m As ISAMonitor.frmMain = DirectCast(f, ISAMonitor.frmMain)
                     Menus = f.Text & ": " & String.Join(", ", m.MenuStrip1.Items.Cast(Of ToolStripMenuItem)().Select(
                         Function(i) i.Text & " (" & String.Join(", ", i.DropDownItems.Cast(Of ToolStripItem)().Where(Function(d) d.Available AndAlso TypeOf d IsNot ToolStripSeparator).Select(Function(d) d.Text)) & ")"))
                     Hidden = Not (m.mnuBuyNow.Available Or m.mnuRegister.Available Or m.ToolStripSeparatorRegister.Available)
                     Filled = m.MonitorControl1.Dock = DockStyle.Fill AndAlso m.MonitorControl1.Parent Is m.ToolStripContainer1.ContentPanel
                     f.Close()
                 End Sub)

        Assert.Equal("ISA Monitor: File (Exit), Tools (Options...), Help (Visit home page..., About ISA Monitor...)", Menus)
        Assert.True(Hidden)
        Assert.True(Filled)
    End Sub

    <Fact>
    Public Sub Settings_AreStoredAtTheFirstStartAndAtCloseAndRestoredAtTheNext()
        NewSettingsStore()
        Dim First As New ISAMonitor.frmMain
        First.Show()
        ' Reading straight after the first Show finds settings with First set to False, which
        ' shows that the window stores them on its first start, with the default MaxLines of 10.
        Dim Stored As ISAMonitor.Settings.Props = New ISAMonitor.Settings().Read()
        Assert.False(Stored.First)
        Assert.Equal(First.Width, Stored.Width)
        Assert.Equal(10, Stored.Monitor_MaxLines)

        ' These normal bounds and the user filter are what Close is expected to store and what the
        ' next window's Show is expected to apply.
        First.SetBounds(50, 60, 640, 480)
        First.MonitorControl1.UsersContains = "bob"
        First.Close()

        Dim Second As New ISAMonitor.frmMain
        Second.Show()
        Assert.Equal(New Rectangle(50, 60, 640, 480), Second.Bounds)
        Assert.Equal("bob", Second.MonitorControl1.UsersContains)
        Second.Close()

        ' Stored maximized: the window gets its last normal bounds first, then is maximized.
        Dim Conf As New ISAMonitor.Settings
        Stored = Conf.Read()
        Stored.Maximized = True
        Conf.Save(Stored)
        Dim Third As New ISAMonitor.frmMain
        Dim Loaded As String = Nothing
        ' The state is captured inside Load, before the window is painted, so the expected string
        ' shows it already maximized while still holding the stored normal bounds.
        AddHandler Third.Load, Sub() Loaded = Third.WindowState.ToString() & " " & Third.Bounds.ToString()
        Third.Show()
        Assert.Equal("Maximized {X=50,Y=60,Width=640,Height=480}", Loaded)
        Third.Dispose()

        ' Saved while maximized, the store keeps the last normal bounds.
        Stored.Left = 0
        ' Save reads the stored Props back for a maximized window and copies their Left, Top,
        ' Width and Height over, so the 0 and 1280 set here are dropped and Read still gives Left
        ' 50 and Width 640.
        Stored.Width = 1280
        Conf.Save(Stored)
        Stored = Conf.Read()
        Assert.Equal("True 50 640", Stored.Maximized & " " & Stored.Left & " " & Stored.Width)
    End Sub

    <Fact>
    Public Sub ExitGuard_KeepsTheWindowOpenWhileMonitoringRuns()
        NewSettingsStore()
        Dim Main As New ISAMonitor.frmMain
        Main.Show()
        ' A fresh, empty folder exists, so Start passes its folder check, clears bStop and starts
        ' the timer.
        Main.MonitorControl1.LogFolder = NewFolder()
        Main.MonitorControl1.btnStart.PerformClick()

        Const Refusal As String = "Stop process of monitoring before an exit from the program!"
        Assert.Equal(Refusal, MessageOf(AddressOf Main.Close))
        ' Closing the window and using the Exit menu item must both give the same refusal, and
        ' MessageOf closes each box before the window's visibility is checked.
        Assert.Equal(Refusal, MessageOf(AddressOf Main.mnuExit.PerformClick))
        Assert.True(Main.Visible)

        Main.MonitorControl1.btnStop.PerformClick()
        ' Once Stop has set bStop, the same Close is expected to go through and dispose of the
        ' window.
        Main.Close()
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub Options_OkAppliesToTheRunningMonitorAndCancelLeavesIt()
        NewSettingsStore()
        ' The default instance is used because frmOptions reads and writes frmMain's default
        ' instance, and a window made with New would not be seen by it.
        Dim Main As ISAMonitor.frmMain = ISAMonitor.My.MyProject.Forms.frmMain
        Main.Show()
        Dim Shown As String = Nothing
        OnDialog("frmOptions", AddressOf Main.mnuOptions.PerformClick,
                 Sub(f)
                     Dim o As ISAMonitor.frmOptions = DirectCast(f, ISAMonitor.frmOptions)
                     Shown = o.txtLogFolder.Text & "|" & o.txtUsersContains.Text & "|" & o.txtHostsContains.Text & "|" & o.numMaxLines.Value
                     ' This folder need not exist, because OK copies the text across without
                     ' checking it.
                     o.txtLogFolder.Text = "/var/log/isa"
                     o.txtUsersContains.Text = "alice"
                     o.txtHostsContains.Text = "example"
                     o.numMaxLines.Value = 3
                     o.btnOK.PerformClick()
                 End Sub)
        ' Before any edit, the dialog shows the monitor's defaults: the standard log folder, two
        ' empty filters and 10 lines.
        Assert.Equal("C:\Program Files\Microsoft ISA Server\ISALogs|||10", Shown)

        OnDialog("frmOptions", AddressOf Main.mnuOptions.PerformClick,
                 Sub(f)
                     DirectCast(f, ISAMonitor.frmOptions).txtUsersContains.Text = "bob"
                     ' frmOptions handles no Cancel click, so the user filter typed here never
                     ' reaches the monitor.
                     DirectCast(f, ISAMonitor.frmOptions).btnCancel.PerformClick()
                 End Sub)

        With Main.MonitorControl1
            Assert.Equal("/var/log/isa|alice|example|3", .LogFolder & "|" & .UsersContains & "|" & .HostsContains & "|" & .MaxLines)
        End With
        ' Close is expected to store the monitor's options, which Read shows once the window is
        ' gone.
        Main.Close()
        Dim Stored As ISAMonitor.Settings.Props = New ISAMonitor.Settings().Read()
        Assert.Equal("/var/log/isa|alice|example|3", Stored.Monitor_LogFolder & "|" & Stored.Monitor_UsersContains & "|" & Stored.Monitor_HostsContains & "|" & Stored.Monitor_MaxLines)
    End Sub

    <Fact>
    Public Sub HomePage_OpensTheVendorsAddressInTheBrowser()
        NewSettingsStore()
        Dim Log As String = Path.Combine(NewFolder(), "IExplore.log")
        Environment.SetEnvironmentVariable("IEXPLORE_LOG", Log)
        ' The stubs folder is put ahead of the rest of PATH, joined with ':' as on Unix-like
        ' systems, so a program that the Home page item starts by name is looked up there first.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using Main As New ISAMonitor.frmMain
            Main.Show()
            Main.mnuHomePage.PerformClick()
            ' The file is polled for because the started program runs apart from the test and
            ' writes its log in its own time.
            Assert.True(WaitFor(Function() File.Exists(Log)))
        End Using
        Assert.Equal("http://www.vendor.example/" & vbLf, File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub About_ShowsTheNameAndVersionAndClosesWithOk()
        NewSettingsStore()
        Dim Shown As String = Nothing
        Dim About As ISAMonitor.frmAbout = Nothing
        Using Main As New ISAMonitor.frmMain
            Main.Show()
            OnDialog("frmAbout", AddressOf Main.mnuAbout.PerformClick,
                     Sub(f)
                         About = DirectCast(f, ISAMonitor.frmAbout)
                         Shown = f.Text & ": " & About.lblProductName.Text & ", " & About.lblVersion.Text
                         ' OK is expected to hide the About box, which the Visible check after the
                         ' main window is disposed confirms.
                         About.btnOK.PerformClick()
                     End Sub)
        End Using
        ' The expected version is read from the same assembly, so the check holds for any build
        ' number.
        Assert.Equal("About ISA Monitor: ISA Monitor, Version " & GetType(ISAMonitor.frmAbout).Assembly.GetName().Version.ToString(), Shown)
        Assert.False(About.Visible)
    End Sub

End Class
