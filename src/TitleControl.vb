''' <summary>
''' A header strip that shows Picture and Title.
''' </summary>
Public Class TitleControl
    Inherits System.Windows.Forms.UserControl

    Private _Title As String = String.Empty
    Private _Picture As Image

    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
            ' Invalidate queues a repaint, so OnPaint draws the new title at once; the Picture
            ' setter does the same.
            Me.Invalidate()
        End Set
    End Property

    Public Property Picture() As Image
        Get
            Return Me._Picture
        End Get
        Set(ByVal value As Image)
            Me._Picture = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.Clear(SystemColors.ActiveCaption)

        ' Without a picture the title moves left into its place.
        Dim pos As Integer = 4
        If IsNothing(Me._Picture) = False Then
            ' The 16 by 16 picture is centred vertically: on a strip 24 pixels high it is drawn at
            ' y = (24 - 16) \ 2 = 4, and the text then starts at x = 24, leaving a 4-pixel gap
            ' after the picture.
            e.Graphics.DrawImage(Me._Picture, 4, (Me.Height - 16) \ 2, 16, 16)
            pos = 24
        End If

        Using f As New Font(Me.Font, FontStyle.Bold)
            ' A title wider than Width - pos is cut short with an ellipsis instead of spilling
            ' past the edge.
            TextRenderer.DrawText(e.Graphics, Me._Title, f, New Rectangle(pos, 0, Me.Width - pos, Me.Height), SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Using
    End Sub

End Class
