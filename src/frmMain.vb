''' <summary>
''' Main window that keeps its position, size, maximized state and the monitor control's log folder,
''' user and host filters and line limit between runs through a Settings object. On load, ReadProps
''' applies the stored Props, or saves the current values when the First flag is set. Closing is
''' refused while monitoring runs (bStop is False); otherwise SaveProps writes the state. Menu items
''' exit, open a web page, or show the About and Options dialogs modally.
''' </summary>
Public Class frmMain

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Application.[Exit]()
    End Sub

    Private Sub mnuHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHomePage.Click
        Process.Start("IExplore.exe", "http://www.vendor.example/")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        Dim f As New frmAbout
        f.ShowDialog()

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Settings are saved only on a close that gets past this check, so a refused close writes
        ' nothing.
        If MonitorControl1.bStop = False Then
            MessageBox.Show("Stop process of monitoring before an exit from the program!", "ISA Monitor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        Else
            SaveProps()
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadProps()

        ' The buy and register items and their separator are hidden on every load, whatever the
        ' stored settings hold.
        mnuBuyNow.Visible = False
        mnuRegister.Visible = False
        ToolStripSeparatorRegister.Visible = False

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        Dim f As New frmOptions
        f.ShowDialog()

    End Sub

    Private Sub ReadProps()

        Dim Conf As New Settings
        Dim tmp As Settings.Props

        tmp = Conf.Read

        ' Stored values are applied only when First is False; otherwise the form's current values
        ' are written out instead.
        If tmp.First = False Then

            Me.Left = tmp.Left
            Me.Top = tmp.Top
            Me.Width = tmp.Width
            Me.Height = tmp.Height

            If tmp.Maximized Then
                WindowState = FormWindowState.Maximized
            Else
                WindowState = FormWindowState.Normal
            End If


            MonitorControl1.LogFolder = tmp.Monitor_LogFolder
            MonitorControl1.UsersContains = tmp.Monitor_UsersContains
            MonitorControl1.HostsContains = tmp.Monitor_HostsContains
            MonitorControl1.MaxLines = tmp.Monitor_MaxLines


        Else
            SaveProps()
        End If


    End Sub

    Private Sub SaveProps()


        Dim Conf As New Settings
        Dim tmp As Settings.Props


        ' When maximized only the flag is set, so Left, Top, Width and Height keep their default
        ' values rather than the normal-size bounds.
        If WindowState = FormWindowState.Maximized Then
            tmp.Maximized = True
        Else
            tmp.Left = Me.Left
            tmp.Top = Me.Top
            tmp.Width = Me.Width
            tmp.Height = Me.Height

            tmp.Maximized = False
        End If

        tmp.Monitor_LogFolder = MonitorControl1.LogFolder
        tmp.Monitor_UsersContains = MonitorControl1.UsersContains
        tmp.Monitor_HostsContains = MonitorControl1.HostsContains
        tmp.Monitor_MaxLines = MonitorControl1.MaxLines

        Conf.Save(tmp)


    End Sub

End Class
