''' <summary>
''' Stores the program's settings for the current user, in an XML file under
''' Application.UserAppDataPath.
''' </summary>
Public Class Settings

    Public Structure Props
        Public First As Boolean
        Public Left As Integer
        Public Top As Integer
        Public Width As Integer
        Public Height As Integer
        Public Maximized As Boolean
        Public Monitor_LogFolder As String
        Public Monitor_UsersContains As String
        Public Monitor_HostsContains As String
        Public Monitor_MaxLines As Integer
    End Structure

    Private ReadOnly FileName As String = Path.Combine(Application.UserAppDataPath, "Settings.xml")
    Private ReadOnly Serializer As New System.Xml.Serialization.XmlSerializer(GetType(Props))

    ''' <summary>
    ''' Returns what is stored. While nothing is stored yet, First is True.
    ''' </summary>
    Public Function Read() As Props
        If File.Exists(Me.FileName) = False Then
            Return New Props With {.First = True}
        End If

        Using s As Stream = File.OpenRead(Me.FileName)
            Return DirectCast(Me.Serializer.Deserialize(s), Props)
        End Using
    End Function

    ''' <summary>
    ''' Stores p. A maximized window sets no bounds, so the stored Left, Top, Width and Height stay
    ''' as they were.
    ''' </summary>
    Public Sub Save(ByVal p As Props)
        If p.Maximized Then
            Dim Stored As Props = Me.Read()
            p.Left = Stored.Left
            p.Top = Stored.Top
            p.Width = Stored.Width
            p.Height = Stored.Height
        End If
        p.First = False

        Using s As Stream = File.Create(Me.FileName)
            Me.Serializer.Serialize(s, p)
        End Using
    End Sub

End Class
