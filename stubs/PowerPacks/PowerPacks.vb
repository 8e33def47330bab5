' Stand-in for Microsoft.VisualBasic.PowerPacks, which no registry serves. It holds only what
' ListControl.Designer.vb calls: a ShapeContainer that paints its rectangle shapes.

Public Enum FillGradientStyle
    None
    Horizontal
    Vertical
End Enum

Public MustInherit Class Shape

    Public Property Name() As String

    Friend MustOverride Sub Paint(ByVal g As Graphics)

End Class

''' <summary>
''' A rectangle at Location and Size, filled from FillColor to FillGradientColor in the direction
''' of FillGradientStyle, with a border.
''' </summary>
Public Class RectangleShape
    Inherits Shape

    Public Property Location() As Point
    Public Property Size() As Size
    Public Property FillColor() As Color
    Public Property FillGradientColor() As Color
    Public Property FillGradientStyle() As FillGradientStyle

    Friend Overrides Sub Paint(ByVal g As Graphics)
        Dim Bounds As New Rectangle(Me.Location, Me.Size)
        Dim Fill As Brush
        If Me.FillGradientStyle = FillGradientStyle.None Then
            Fill = New SolidBrush(Me.FillColor)
        Else
            Fill = New Drawing2D.LinearGradientBrush(Bounds, Me.FillColor, Me.FillGradientColor, _
                If(Me.FillGradientStyle = FillGradientStyle.Vertical, Drawing2D.LinearGradientMode.Vertical, Drawing2D.LinearGradientMode.Horizontal))
        End If
        g.FillRectangle(Fill, Bounds)
        Fill.Dispose()
        g.DrawRectangle(Pens.Black, Bounds)
    End Sub

End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes() As New List(Of Shape)

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In Me.Shapes
            s.Paint(e.Graphics)
        Next
    End Sub

End Class
