''' <summary>
''' Writes day logs into a fresh folder the way the log server appends to them, then checks what the
''' monitor lists. It expects only matching entries of the newest file, new lines as they arrive, no
''' more than MaxLines rows, a new day's file read from its start, and a half-written line shown
''' only once it ends. Each matching entry becomes a grid row joined by "|" in the order time,
''' client IP, user, host, URL.
''' </summary>
Public Class MonitorTests

    ''' <summary>
    ''' The #Fields line sets the column order that Field looks names up in, so every entry follows
    ''' it: client IP, user, date, time, host, URI, status.
    ''' </summary>
    Private Const Header As String = "#Software: Microsoft Internet Security and Acceleration Server" & vbCrLf & "#Version: 1.0" & vbCrLf &
        "#Fields: c-ip" & vbTab & "cs-username" & vbTab & "date" & vbTab & "time" & vbTab & "r-host" & vbTab & "cs-uri" & vbTab & "sc-status" & vbCrLf

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets a folder of its own.
    ''' </summary>
    Private ReadOnly Folder As String = NewFolder()

    ' Appends text to the log of the day given, as ISA Server does.
    Private Sub Append(ByVal day As String, ByVal text As String)
        File.AppendAllText(Path.Combine(Me.Folder, "ISALOG_" & day & "_WEB_000.w3c"), text)
    End Sub

    Private Shared Function Entry(ByVal user As String, ByVal host As String) As String
        Return String.Join(vbTab, "10.0.0.1", user, "2026-12-15", "10:00:00", host, "http://" & host & "/", "200") & vbCrLf
    End Function

    Private Shared Function Row(ByVal user As String, ByVal host As String) As String
        ' Row lists the values in the grid's column order rather than the log's, leaving out the
        ' date and the status.
        Return String.Join("|", "10:00:00", "10.0.0.1", user, host, "http://" & host & "/")
    End Function

    Private Function StartMonitor(ByVal main As ISAMonitor.frmMain, ByVal users As String, ByVal hosts As String, ByVal maxLines As Integer) As ISAMonitor.MonitorControl
        main.Show()
        With main.MonitorControl1
            .LogFolder = Me.Folder
            .UsersContains = users
            .HostsContains = hosts
            .MaxLines = maxLines
            .btnStart.PerformClick()
        End With
        Return main.MonitorControl1
    End Function

    <Fact>
    Public Sub Monitor_ListsMatchingEntriesOfTheNewestLogAsTheyAreWritten()
        NewSettingsStore()
        Append("20261214", Header & Entry("alice", "old.example"))
        ' The filters are matched as case-ignoring substrings. The first entry here passes, the
        ' second fails the user filter, and the third fails the host filter because it has no
        ' ".example." in it. The older day's file is never read.
        Append("20261215", Header & Entry("DOMAIN\Alice", "www.Example.com") & Entry("bob", "www.example.com") & Entry("alice", "example.org"))
        Using Main As New ISAMonitor.frmMain
            Dim Monitor As ISAMonitor.MonitorControl = StartMonitor(Main, "ALICE", ".example.", 2)
            Assert.False(Monitor.bStop)
            ' WaitFor keeps the event loop turning, so the monitor's timer ticks can run.
            Assert.True(WaitFor(Function() Rows(Monitor.ListControl1).Count = 1))
            Assert.Equal(Row("DOMAIN\Alice", "www.Example.com"), Rows(Monitor.ListControl1)(0))

            ' Entries written while it runs appear; at most MaxLines stay, the oldest removed first.
            Append("20261215", Entry("alice2", "a.example.net") & Entry("alice3", "b.example.net"))
            ' With MaxLines at 2 and three matching rows in all, the row from the first read is
            ' the one that goes.
            Assert.True(WaitFor(Function() Rows(Monitor.ListControl1).Contains(Row("alice3", "b.example.net"))))
            Assert.Equal({Row("alice2", "a.example.net"), Row("alice3", "b.example.net")}, Rows(Monitor.ListControl1))

            ' A newer day's log is followed from its start.
            Append("20261216", Header & Entry("alice4", "c.example.net"))
            Assert.True(WaitFor(Function() Rows(Monitor.ListControl1).Contains(Row("alice4", "c.example.net"))))

            Monitor.btnStop.PerformClick()
            Assert.True(Monitor.bStop)
        End Using
    End Sub

    <Fact>
    Public Sub Monitor_EmptyFiltersMatchAllAndALineBeingWrittenWaitsForItsEnd()
        NewSettingsStore()
        Dim Carol As String = Entry("carol", "carol.example")
        ' The file ends with the first 14 characters of an entry and no line feed, so ReadNewLines
        ' stops at the last LF and leaves those bytes for a later read.
        Append("20261215", Header & Entry("bob", "www.example.com") & Carol.Substring(0, 14))
        Using Main As New ISAMonitor.frmMain
            Dim Monitor As ISAMonitor.MonitorControl = StartMonitor(Main, "", "", 10)
            Assert.True(WaitFor(Function() Rows(Monitor.ListControl1).Count = 1))
            ' Once the rest of the entry, ending in CRLF, is appended, a later tick reads the
            ' whole entry from the held position.
            Append("20261215", Carol.Substring(14))
            Assert.True(WaitFor(Function() Rows(Monitor.ListControl1).Count = 2))
            Assert.Equal({Row("bob", "www.example.com"), Row("carol", "carol.example")}, Rows(Monitor.ListControl1))
            Monitor.btnStop.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Monitor_DoesNotStartWithAMissingLogFolder()
        NewSettingsStore()
        Using Main As New ISAMonitor.frmMain
            Main.Show()
            Main.MonitorControl1.LogFolder = Path.Combine(Me.Folder, "missing")
            Assert.Equal("The log folder " & Main.MonitorControl1.LogFolder & " does not exist!", MessageOf(AddressOf Main.MonitorControl1.btnStart.PerformClick))
            Assert.True(Main.MonitorControl1.bStop)
            ' The folder check returns before the timer starts and before bStop is cleared, so
            ' both stay as they are for a stopped monitor.
            Assert.False(Main.MonitorControl1.Timer1.Enabled)
        End Using
    End Sub

End Class
