''' <summary>
''' A user control that shows a read-only grid whose cells it draws itself from ListControlCell
''' objects, with a title bar, a picture and a centered progress panel. Callers add columns first
''' and then rows through AddRow, which stores each ListControlCell in its grid cell's Tag and the
''' caller's object in the row's Tag. CellPainting reads those cell Tags back to draw either text
''' with an optional icon or a colored bar. Selection changes and double-clicks pass the first
''' selected row's Tag out through the Selected and EnterClick events. Callers show and hide the
''' progress panel, and its stop button can also hide it.
''' </summary>
Public Class ListControl

#Region "Public Declarations"
    Public Event Selected(ByVal Tag As Object)
    Public Event EnterClick(ByVal Tag As Object)
#End Region

    Public Property TitleVisible() As Boolean
        Get
            Return Me.TitleControl1.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.TitleControl1.Visible = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return Me.TitleControl1.Title
        End Get
        Set(ByVal value As String)
            Me.TitleControl1.Title = value
        End Set
    End Property

    ''' <summary>
    ''' The setter gives the image to both the title control and PictureBox1, but the getter reads
    ''' it back only from the title control.
    ''' </summary>
    Public Property Picture() As Image
        Get
            Return Me.TitleControl1.Picture
        End Get
        Set(ByVal value As Image)
            Me.TitleControl1.Picture = value
            Me.PictureBox1.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Only the painting reads this flag: when it is False, cells are drawn as unselected, but the
    ''' grid still tracks selection and still raises Selected and EnterClick.
    ''' </summary>
    Private _IsSelectable As Boolean = True

    Public Property IsSelectable() As Boolean
        Get
            Return Me._IsSelectable
        End Get
        Set(ByVal value As Boolean)
            Me._IsSelectable = value
        End Set
    End Property

    Public Property ColumnHeadersVisible() As Boolean
        Get
            Return Me.dataGridView1.ColumnHeadersVisible
        End Get
        Set(ByVal value As Boolean)
            Me.dataGridView1.ColumnHeadersVisible = value
        End Set
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.dataGridView1.RowCount
        End Get
    End Property

    ''' <summary>
    ''' Fill columns share the grid's leftover width in proportion, so several of these split the
    ''' space between them.
    ''' </summary>
    Public Sub AddColumn(ByVal HeaderText As String)
        Dim tb As New DataGridViewTextBoxColumn()
        tb.HeaderText = HeaderText
        tb.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        tb.ReadOnly = True
        Me.dataGridView1.Columns.Add(tb)
    End Sub

    ''' <summary>
    ''' This overload leaves the column's auto-size mode unchanged, so the given width holds only
    ''' while that mode keeps widths fixed.
    ''' </summary>
    Public Sub AddColumn(ByVal HeaderText As String, ByVal Width As Integer)
        Dim tb As New DataGridViewTextBoxColumn()
        tb.HeaderText = HeaderText
        tb.Width = Width
        tb.ReadOnly = True
        Me.dataGridView1.Columns.Add(tb)
    End Sub

    Public Sub AddColumn(ByVal HeaderText As String, ByVal AutoSizeMode As DataGridViewAutoSizeColumnMode)
        Dim tb As New DataGridViewTextBoxColumn
        tb.HeaderText = HeaderText
        tb.AutoSizeMode = AutoSizeMode
        tb.ReadOnly = True
        Me.dataGridView1.Columns.Add(tb)
    End Sub

    ''' <summary>
    ''' The cells list must not be longer than the column count, because row.Cells(ix) indexes the
    ''' cells CreateCells built from the current columns. The Tag is the object that the Selected
    ''' and EnterClick events hand back.
    ''' </summary>
    Public Sub AddRow(ByVal cells As List(Of ListControlCell), ByVal Height As Integer, ByVal Tag As Object)

        Dim row As New DataGridViewRow()
        row.CreateCells(Me.dataGridView1)
        row.Height = Height
        row.Tag = Tag
        ' DoEvents handles pending window messages, so the form keeps repainting while many rows
        ' are added, and other event handlers may run before this row is added.
        Application.DoEvents()

        For ix As Integer = 0 To cells.Count - 1
            row.Cells(ix).Value = cells(ix).Text
            row.Cells(ix).Tag = cells(ix)
        Next

        Me.dataGridView1.Rows.Add(row)

    End Sub


    Private Sub dataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dataGridView1.CellPainting

        ' Row index -1 is the column header row, which keeps the grid's default painting.
        If e.RowIndex = -1 Then Return

        Dim g As Graphics = e.Graphics
        Dim IsSelected As Boolean = False
        ' The Selected state is one bit among the element states, so it is masked out and
        ' compared.
        If Me._IsSelectable Then
            IsSelected = (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected
        End If
        Dim ForeColor As Color = IIf(IsSelected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
        Dim ForeColorLabel As Color = IIf(IsSelected, e.CellStyle.SelectionForeColor, Color.Gray)
        Dim BackColor As Color = IIf(IsSelected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)

        ' When the grid lacks focus, a selected cell keeps its normal text color on an
        ' InactiveBorder background, so the selection stays visible but muted.
        If Me.dataGridView1.Focused = False Then
            BackColor = IIf(IsSelected, SystemColors.InactiveBorder, e.CellStyle.BackColor)
            ForeColor = e.CellStyle.ForeColor
            ForeColorLabel = IIf(IsSelected, e.CellStyle.ForeColor, Color.Gray)
        End If

        ' Each cell's Tag holds the ListControlCell that AddRow stored there, so rows should only
        ' be added through AddRow. Cells beyond a row's shorter list have none and are drawn empty.
        Dim LC As ListControlCell = DirectCast(Me.dataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag, ListControlCell)
        If LC Is Nothing Then LC = New ListControlCell

        ' A new font is made for every paint call and disposed once the cell is drawn.
        Dim f As Font
        If LC.Bold Then
            f = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Else
            f = New Font("Tahoma", 8.25!, FontStyle.Regular)
        End If

        Dim textSize As Size = TextRenderer.MeasureText(e.Graphics, LC.Text, f)
        ' The text starts 20 pixels in, which leaves room for a 16 pixel icon drawn at TextLeft - 18.
        ' Without an image the text moves left into that space.
        Dim TextLeft As Integer = e.CellBounds.Left + e.CellStyle.Padding.Left + 20
        Dim TextTop As Integer = e.CellBounds.Top + e.CellStyle.Padding.Top + 3
        Dim width As Integer = e.CellBounds.Width - (e.CellStyle.Padding.Left + e.CellStyle.Padding.Right)
        ' The text rectangle is as tall as the measured text plus the vertical padding.
        Dim height As Integer = textSize.Height + (e.CellStyle.Padding.Top + e.CellStyle.Padding.Bottom)

        Using BackBrush As New SolidBrush(BackColor)
            g.FillRectangle(BackBrush, e.CellBounds)
        End Using

        ' Every constructor except the Value and Maximum one sets Value to -1, so those cells draw
        ' as text. Any other value draws a bar.
        If LC.Value = -1 Then


            If IsNothing(LC.Image) = False Then
                TextRenderer.DrawText(e.Graphics, LC.Text, f, New Rectangle(TextLeft, TextTop, width, height), ForeColor, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
                ' The icon is drawn at its own pixel size after the text.
                g.DrawImage(LC.Image, TextLeft - 18, TextTop - 1, LC.Image.Width, LC.Image.Height)
            Else
                TextRenderer.DrawText(e.Graphics, LC.Text, f, New Rectangle(TextLeft - 18, TextTop, width, height), ForeColor, TextFormatFlags.EndEllipsis Or TextFormatFlags.PreserveGraphicsClipping)
            End If

        Else

            ' The bar box is inset 2 pixels from the left and 1 from the top, and is 3 pixels
            ' narrower and shorter than the cell.
            Dim x, y, w, h As Integer
            x = e.CellBounds.X + 2
            y = e.CellBounds.Y + 1
            w = e.CellBounds.Width - 3
            h = e.CellBounds.Height - 3

            ' With w = 97, Value = 30 and Maximum = 40, the result is 2910 / 40 = 72.75, which
            ' rounds to a 73 pixel bar when stored as an Integer. A Maximum of 0 gives an empty
            ' bar.
            Dim BarWidth As Integer = IIf(LC.Maximum = 0, 0, w * LC.Value / LC.Maximum)
            Dim BarBrush As Brush = Brushes.Green
            Dim ValorPorcentual As Double = LC.Value / LC.Maximum
            ' Ratios below 0.75 stay green, 0.75 up to but not including 0.9 turn yellow, and 0.9
            ' or more turn red. The ratio 30 / 40 = 0.75 is yellow.
            If ValorPorcentual >= 0.75 And ValorPorcentual < 0.9 Then BarBrush = Brushes.Yellow
            If ValorPorcentual >= 0.9 Then BarBrush = Brushes.Red

            e.Graphics.FillRectangle(BarBrush, x, y, BarWidth, h)
            ' The outline always spans the full width, so the filled part shows how much of
            ' Maximum the value has reached.
            e.Graphics.DrawRectangle(Pens.Gray, x, y, w, h)

        End If
        f.Dispose()

        ' Setting Handled stops the grid's default painting, which is why this handler also fills
        ' the background.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' The rows are emptied and the progress bar is reset, but the columns stay, so rows can be
    ''' added again at once.
    ''' </summary>
    Public Sub Clear()
        Me.dataGridView1.Rows.Clear()
        Me.ProgressBar1.Value = 0
    End Sub

    Public Sub ClearColumns()
        Me.dataGridView1.Columns.Clear()
        Me.ProgressBar1.Value = 0
    End Sub

    Private Sub dataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dataGridView1.MouseDoubleClick
        ' When no row is selected, SelectedRows(0) throws and the empty Catch swallows it, so no
        ' event is raised.
        Try
            RaiseEvent EnterClick(Me.dataGridView1.SelectedRows(0).Tag)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataGridView1.SelectionChanged
        ' Selection also changes when rows are cleared or removed. If that leaves nothing
        ' selected, the exception is swallowed and Selected is not raised.
        Try
            RaiseEvent Selected(Me.dataGridView1.SelectedRows(0).Tag)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The division gives a Double that is rounded on assignment. With a width of 500 and a
        ' panel width of 201, the result is 149.5, which rounds to 150.
        pnlProgress.Left = (Me.Width - pnlProgress.Width) / 2
        pnlProgress.Top = (Me.Height - pnlProgress.Height) / 2
    End Sub

    ''' <summary>
    ''' Stop only hides the panel; it does not signal whatever work the caller is running.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        pnlProgress.Visible = False
    End Sub

    ''' <summary>
    ''' DoEvents lets the panel paint before the caller goes on with its own work.
    ''' </summary>
    Public Sub ProgressShow(ByVal Text As String)
        Me.ProgressBar1.Value = 0
        Me.lblProgress.Text = Text
        pnlProgress.Visible = True
        Application.DoEvents()
    End Sub

    Public Sub ProgressHide()
        pnlProgress.Visible = False
    End Sub

    Public Sub RemoveRow(ByVal i As Integer)
        Dim row As System.Windows.Forms.DataGridViewRow

        ' An index outside the current rows throws here, before anything is removed.
        row = Me.dataGridView1.Rows(i)
        Me.dataGridView1.Rows.Remove(row)
    End Sub

    Public Sub LastDisplayed()
        ' The guard avoids setting the index to -1 on an empty grid.
        If Me.dataGridView1.RowCount > 0 Then Me.dataGridView1.FirstDisplayedScrollingRowIndex = Me.dataGridView1.RowCount - 1
    End Sub

    ''' <summary>
    ''' This returns the number of selected rows, not the rows or their Tags.
    ''' </summary>
    Public Function SelectedItems() As Integer
        SelectedItems = Me.dataGridView1.SelectedRows.Count
    End Function

End Class

''' <summary>
''' Holds what one grid cell shows: either text with an optional image and bold style, or a bar made
''' from Value and Maximum, where a Value of -1 means text.
''' </summary>
Public Class ListControlCell
    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal value As Image)
            m_Image = value
        End Set
    End Property
    Private m_Image As Image

    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property
    Private m_Text As String

    Public Property Value() As Int64
        Get
            Return m_Value
        End Get
        Set(ByVal value As Int64)
            m_Value = value
        End Set
    End Property
    Private m_Value As Int64

    Public Property Maximum() As Int64
        Get
            Return m_Maximum
        End Get
        Set(ByVal value As Int64)
            m_Maximum = value
        End Set
    End Property
    Private m_Maximum As Int64

    Public Property Bold() As Boolean
        Get
            Return m_Bold
        End Get
        Set(ByVal value As Boolean)
            m_Bold = value
        End Set
    End Property
    Private m_Bold As Boolean

    ''' <summary>
    ''' CellPainting also uses this constructor for cells that have no Tag, so those cells draw as
    ''' empty text.
    ''' </summary>
    Public Sub New()
        Me.m_Image = Nothing
        Me.m_Text = String.Empty
        Me.m_Value = -1
        Me.m_Maximum = 0
        Me.m_Bold = False
    End Sub

    Public Sub New(ByVal Image As Image, ByVal Text As String)
        Me.m_Image = Image
        Me.m_Text = Text
        Me.m_Value = -1
        Me.m_Maximum = 0
        Me.m_Bold = False
    End Sub

    Public Sub New(ByVal Text As String)
        Me.m_Image = Nothing
        Me.m_Text = Text
        Me.m_Value = -1
        Me.m_Maximum = 0
        Me.m_Bold = False
    End Sub

    Public Sub New(ByVal Text As String, ByVal Bold As Boolean)
        Me.m_Image = Nothing
        Me.m_Text = Text
        Me.m_Value = -1
        Me.m_Maximum = 0
        Me.m_Bold = Bold
    End Sub

    ''' <summary>
    ''' This is the only constructor that takes a caller's Value, so it is the only one that makes a
    ''' bar, unless Value is -1.
    ''' </summary>
    Public Sub New(ByVal Value As Int64, ByVal Maximum As Int64)
        Me.m_Image = Nothing
        Me.m_Text = String.Empty
        Me.m_Value = Value
        Me.m_Maximum = Maximum
        Me.m_Bold = False
    End Sub
End Class
