''' <summary>
''' Follows the Web Proxy log that ISA Server writes to LogFolder, W3C text files named
''' ISALOG_yyyymmdd_WEB_000.w3c, one a day, and lists the entries whose user contains
''' UsersContains and whose host contains HostsContains.
''' </summary>
Public Class MonitorControl

    ' True while no monitoring runs.
    Public bStop As Boolean = True

    Private _UsersContains As String = String.Empty
    Private _HostsContains As String = String.Empty
    Private _MaxLines As Integer = 10
    Private _LogFolder As String = "C:\Program Files\Microsoft ISA Server\ISALogs"

    ' The log file that is followed, how many of its bytes are read, and the field names of its
    ' last #Fields line, in the order of the entries' tab-separated values.
    Private LogFile As String
    Private LogPosition As Long
    Private Fields As New List(Of String)

    Public Property UsersContains() As String
        Get
            Return Me._UsersContains
        End Get
        Set(ByVal value As String)
            Me._UsersContains = value
        End Set
    End Property

    Public Property HostsContains() As String
        Get
            Return Me._HostsContains
        End Get
        Set(ByVal value As String)
            Me._HostsContains = value
        End Set
    End Property

    Public Property MaxLines() As Integer
        Get
            Return Me._MaxLines
        End Get
        Set(ByVal value As Integer)
            Me._MaxLines = value
        End Set
    End Property

    Public Property LogFolder() As String
        Get
            Return Me._LogFolder
        End Get
        Set(ByVal value As String)
            Me._LogFolder = value
        End Set
    End Property

    Private Sub MonitorControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ListControl1.AddColumn("Time", 70)
        Me.ListControl1.AddColumn("Client IP", 100)
        Me.ListControl1.AddColumn("User", 120)
        Me.ListControl1.AddColumn("Host", 150)
        Me.ListControl1.AddColumn("URL")
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If Directory.Exists(Me._LogFolder) = False Then
            MessageBox.Show("The log folder " & Me._LogFolder & " does not exist!", "ISA Monitor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.ListControl1.Clear()
        Me.LogFile = Nothing
        Me.bStop = False
        Me.Timer1.Start()
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Me.Timer1.Stop()
        Me.bStop = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' AddRow lets other events run, so the timer waits until this read is done.
        Me.Timer1.Stop()

        Dim Rows As New List(Of List(Of ListControlCell))
        For Each Line As String In Me.ReadNewLines()
            If Line.StartsWith("#Fields:") Then
                Me.Fields = New List(Of String)(Line.Substring(8).Split(New Char() {ControlChars.Tab, " "c}, StringSplitOptions.RemoveEmptyEntries))
            ElseIf Line.StartsWith("#") = False Then
                Dim Entry As String() = Line.Split(ControlChars.Tab)
                Dim User As String = Field(Entry, "cs-username")
                Dim Host As String = Field(Entry, "r-host")
                If Matches(User, Me._UsersContains) AndAlso Matches(Host, Me._HostsContains) Then
                    Rows.Add(New List(Of ListControlCell)(New ListControlCell() { _
                        New ListControlCell(Field(Entry, "time")), New ListControlCell(Field(Entry, "c-ip")), _
                        New ListControlCell(User), New ListControlCell(Host), New ListControlCell(Field(Entry, "cs-uri"))}))
                End If
            End If
        Next

        ' Rows beyond the newest MaxLines would be removed at once, so they are not added.
        For ix As Integer = Math.Max(0, Rows.Count - Me._MaxLines) To Rows.Count - 1
            Me.ListControl1.AddRow(Rows(ix), 20, Nothing)
        Next
        While Me.ListControl1.Count > Me._MaxLines
            Me.ListControl1.RemoveRow(0)
        End While
        If Rows.Count > 0 Then Me.ListControl1.LastDisplayed()

        If Me.bStop = False Then Me.Timer1.Start()
    End Sub

    ''' <summary>
    ''' Returns the whole lines added to the newest log file since the last read. A newer file is
    ''' read from its start.
    ''' </summary>
    Private Function ReadNewLines() As String()
        Dim Files As String() = Directory.GetFiles(Me._LogFolder, "ISALOG_*_WEB_*.w3c")
        If Files.Length = 0 Then Return New String() {}
        Array.Sort(Files)
        If Files(Files.Length - 1) <> Me.LogFile Then
            Me.LogFile = Files(Files.Length - 1)
            Me.LogPosition = 0
        End If

        ' ISA Server keeps the log open while it writes, so it is opened shared.
        Dim Data As Byte()
        Using fs As New FileStream(Me.LogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            fs.Position = Me.LogPosition
            Data = New BinaryReader(fs).ReadBytes(CInt(fs.Length - Me.LogPosition))
        End Using

        ' A line still being written is left for the next read.
        Dim Length As Integer = Array.LastIndexOf(Data, CByte(10)) + 1
        Me.LogPosition += Length
        Dim Text As String = New StreamReader(New MemoryStream(Data, 0, Length), System.Text.Encoding.UTF8, True).ReadToEnd()
        Return Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Function Field(ByVal Entry As String(), ByVal Name As String) As String
        Dim ix As Integer = Me.Fields.IndexOf(Name)
        If ix < 0 OrElse ix >= Entry.Length Then Return String.Empty
        Return Entry(ix)
    End Function

    ' Case is ignored, and an empty filter matches all.
    Private Shared Function Matches(ByVal Value As String, ByVal Filter As String) As Boolean
        Return Value.IndexOf(Filter, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

End Class
