Imports ISAMonitor

Public Class ListControlTests

    Private Shared Function Cells(ByVal ParamArray items As ListControlCell()) As List(Of ListControlCell)
        Return New List(Of ListControlCell)(items)
    End Function

    <Fact>
    Public Sub List_DrawsTextIconAndBarCellsAndRaisesItsEvents()
        ' The form is shown so that the grid gets a real size and a window handle, which
        ' DrawToBitmap and Focus need.
        Using Host As New Form With {.ClientSize = New Size(300, 300)}
            Dim List As New ListControl With {.Dock = DockStyle.Fill, .Title = "Usage"}
            Host.Controls.Add(List)
            Host.Show()
            Dim Selected As Object = Nothing
            ' Selected hands back the tag that was passed as AddRow's third argument, and this
            ' handler keeps the last tag it receives.
            AddHandler List.Selected, Sub(tag) Selected = tag

            Dim Icon As New Bitmap(16, 16)
            Graphics.FromImage(Icon).Clear(Color.Magenta)
            List.AddColumn("Name", 100)
            List.AddColumn("Use", 100)
            ' Bar values of 74, 75, 89 and 90 out of 100 give ratios of 0.74, 0.75, 0.89 and 0.90,
            ' which places one value on each side of both colour thresholds.
            List.AddRow(Cells(New ListControlCell(Icon, "icon"), New ListControlCell(74, 100)), 20, "a")
            List.AddRow(Cells(New ListControlCell("bold", True), New ListControlCell(75, 100)), 20, "b")
            List.AddRow(Cells(New ListControlCell("c"), New ListControlCell(89, 100)), 20, "c")
            List.AddRow(Cells(New ListControlCell("d"), New ListControlCell(90, 100)), 20, "d")

            ' Bars: green below 0.75, yellow from 0.75 to below 0.9, red from 0.9.
            Dim Grid As DataGridView = List.Controls.OfType(Of DataGridView)().Single()
            ' ClearSelection drops the grid's default selection of its first row, so every cell is
            ' drawn on its normal back colour before pixels are sampled.
            Grid.ClearSelection()
            Dim Shot As New Bitmap(Grid.Width, Grid.Height)
            Grid.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
            Dim Bars As New List(Of Color)
            For ix As Integer = 0 To 3
                Dim r As Rectangle = Grid.GetCellDisplayRectangle(1, ix, False)
                ' The pixel 5 pixels in from each bar cell's top-left corner is taken as that
                ' bar's colour.
                Bars.Add(Shot.GetPixel(r.X + 5, r.Y + 5))
            Next
            Assert.Equal({Color.Green.ToArgb(), Color.Yellow.ToArgb(), Color.Yellow.ToArgb(), Color.Red.ToArgb()}, Bars.Select(Function(c) c.ToArgb()))
            Dim IconCell As Rectangle = Grid.GetCellDisplayRectangle(0, 0, False)
            ' The pixel at offset 8, 8 in the first cell is expected to fall inside the 16 by 16
            ' magenta icon.
            Assert.Equal(Color.Magenta.ToArgb(), Shot.GetPixel(IconCell.X + 8, IconCell.Y + 8).ToArgb())

            ' A selected row is drawn on the selection colour while the list has the focus, else
            ' on InactiveBorder.
            Grid.Rows(1).Selected = True
            Assert.Equal("b", Selected)
            Assert.Equal(1, List.SelectedItems())
            Dim Other As New Button
            Host.Controls.Add(Other)
            Dim Backs As New List(Of Integer)
            For Each Focused As Control In {Grid, Other}
                ' Focus moves first to the grid and then to the extra button. Each shot samples
                ' the selected row's text cell near its right edge, where no text is drawn, so the
                ' pixel is pure background.
                Focused.Focus()
                Grid.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
                Dim Text As Rectangle = Grid.GetCellDisplayRectangle(0, 1, False)
                Backs.Add(Shot.GetPixel(Text.Right - 3, Text.Y + 2).ToArgb())
            Next
            Assert.Equal({Grid.DefaultCellStyle.SelectionBackColor.ToArgb(), SystemColors.InactiveBorder.ToArgb()}, Backs)

            List.RemoveRow(0)
            ' Only the first cell of each row is compared, because the text of the bar cells is
            ' not checked here.
            Assert.Equal({"bold", "c", "d"}, Rows(List).Select(Function(r) r.Split("|"c)(0)))
            List.LastDisplayed()
            ' ProgressShow shows the progress panel with the given label, and clicking the panel's
            ' stop button is expected to hide it again.
            List.ProgressShow("Working...")
            Assert.True(List.pnlProgress.Visible)
            Assert.Equal("Working...", List.lblProgress.Text)
            List.btnStop.PerformClick()
            Assert.False(List.pnlProgress.Visible)

            List.Clear()
            Assert.Equal(0, List.Count)
            ' A row with fewer cells than columns and a bar with no maximum draw without an error.
            List.AddRow(Cells(New ListControlCell(5, 0)), 20, "e")
            ' DrawToBitmap forces the grid to paint the short row, so any painting error would
            ' surface here as an exception.
            Grid.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
            ' ClearColumns is expected to empty the grid's columns even while a row is still
            ' present.
            List.ClearColumns()
            Assert.Equal(0, Grid.Columns.Count)
        End Using
    End Sub

End Class
