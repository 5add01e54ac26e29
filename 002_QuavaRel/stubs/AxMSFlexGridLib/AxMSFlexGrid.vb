' Stand-in for the ActiveX flex grid wrapper AxMSFlexGridLib.AxMSFlexGrid (and the
' MSFlexGridLib pointer settings), which can't be hosted here: a Windows Forms control that hands
' the work to a DataGridView. Fixed rows are its column header, fixed columns its row header;
' widths and heights are in twips, 15 to a pixel.
Imports System.Drawing
Imports System.Windows.Forms

Namespace MSFlexGridLib
    ''' <summary>
    ''' flexCustom turns the grid's cursor into a hand; any other value gives the default cursor.
    ''' </summary>
    Public Enum MousePointerSettings
        flexDefault = 0
        flexCustom = 99
    End Enum
End Namespace

Namespace AxMSFlexGridLib
    Public Class DMSFlexGridEvents_MouseMoveEvent
        ''' <summary>
        ''' Pixel coordinates taken from the inner DataGridView's MouseMove.
        ''' </summary>
        Public x As Integer
        Public y As Integer

        Public Sub New(ByVal x As Integer, ByVal y As Integer)
            Me.x = x
            Me.y = y
        End Sub
    End Class

    Public Class AxMSFlexGrid
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' ColWidth and RowHeight values are in twips; ApplyColumn divides by this, so 960 twips is
        ''' 64 pixels.
        ''' </summary>
        Private Const Twips As Integer = 15
        Private ReadOnly Grid As New DataGridView
        ''' <summary>
        ''' Holds the text of every flex cell, fixed ones included; Layout_ rebuilds the
        ''' DataGridView from it. It starts as 2 by 2.
        ''' </summary>
        Private Cells As String(,) = New String(1, 1) {}
        ''' <summary>
        ''' Only widths that have been set are stored, keyed by flex column; any other column reads
        ''' 960 twips.
        ''' </summary>
        Private Widths As New Dictionary(Of Integer, Integer)
        ''' <summary>
        ''' Only alignments that have been set are stored, and ApplyColumn changes alignment only
        ''' for these columns.
        ''' </summary>
        Private Aligns As New Dictionary(Of Integer, Integer)
        Private FixedRows_ As Integer = 1
        Private FixedCols_ As Integer = 1
        ''' <summary>
        ''' Row_, Col_ and RowSel_ are flex coordinates, fixed rows and columns counted; Layout_
        ''' puts them back on the first cell that is not fixed.
        ''' </summary>
        Private Row_ As Integer = 1
        Private Col_ As Integer = 1
        Private RowSel_ As Integer = 1
        Private MousePointer_ As MSFlexGridLib.MousePointerSettings

        Public Event DblClick(ByVal sender As Object, ByVal e As EventArgs)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.ReadOnly = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.MultiSelect = False
            Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
            Controls.Add(Grid)
            AddHandler Grid.CellMouseDown, Sub(s, e)
                                               ' Grid indices become flex indices by adding the
                                               ' fixed counts: with FixedRows 1, grid row 0 is flex
                                               ' row 1. Header clicks report -1 and leave the
                                               ' position as it was.
                                               If e.RowIndex >= 0 Then RowSel_ = e.RowIndex + FixedRows_ : Row_ = RowSel_
                                               If e.ColumnIndex >= 0 Then Col_ = e.ColumnIndex + FixedCols_
                                           End Sub
            ' The sender is this control, not the inner grid.
            AddHandler Grid.DoubleClick, Sub(s, e) RaiseEvent DblClick(Me, EventArgs.Empty)
            AddHandler Grid.MouseMove, Sub(s, e) RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(e.X, e.Y))
            ' With the 2 by 2 start and one fixed row and column, the grid shows one column and
            ' one row.
            Layout_()
        End Sub

        Public Property OcxState As AxHost.State

        ''' <summary>
        ''' These do nothing, so each property set during designer setup takes effect at once.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property Rows As Integer
            Get
                Return Cells.GetLength(0)
            End Get
            Set(ByVal value As Integer)
                ' Resizing keeps the contents that still fit and rebuilds the grid, which also
                ' resets Row and Col.
                Resize_(value, Cols)
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return Cells.GetLength(1)
            End Get
            Set(ByVal value As Integer)
                Resize_(Rows, value)
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return FixedRows_
            End Get
            Set(ByVal value As Integer)
                ' Rebuilding moves the split between header and body; the cell texts do not
                ' change.
                FixedRows_ = value
                Layout_()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return FixedCols_
            End Get
            Set(ByVal value As Integer)
                FixedCols_ = value
                Layout_()
            End Set
        End Property

        Public Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
            Get
                ' A cell never set reads as "". An index outside Rows or Cols throws.
                Return If(Cells(row, col), "")
            End Get
            Set(ByVal value As String)
                Cells(row, col) = value
                ' CellAt gives Nothing when the cell has no DataGridView counterpart, and then
                ' only Cells is updated.
                Dim cell As DataGridViewCell = CellAt(row, col)
                If cell IsNot Nothing Then cell.Value = value
            End Set
        End Property

        ' Empties every cell and keeps the shape of the grid.
        Public Sub Clear()
            ' The widths and alignments stay, since their dictionaries are not touched; Layout_
            ' resets Row and Col.
            Cells = New String(Rows - 1, Cols - 1) {}
            Layout_()
        End Sub

        Public Property ColWidth(ByVal col As Integer) As Integer
            Get
                Dim width As Integer
                If Widths.TryGetValue(col, width) Then Return width
                Return 64 * Twips
            End Get
            Set(ByVal value As Integer)
                Widths(col) = value
                ApplyColumn(col)
            End Set
        End Property

        Public Property ColAlignment(ByVal col As Integer) As Integer
            Get
                Dim align As Integer
                ' TryGetValue leaves 0 when the column is missing, so an unset column reads 0.
                Aligns.TryGetValue(col, align)
                Return align
            End Get
            Set(ByVal value As Integer)
                Aligns(col) = value
                ApplyColumn(col)
            End Set
        End Property

        Public ReadOnly Property ColPos(ByVal col As Integer) As Integer
            Get
                Dim pos As Integer = 0
                ' The sum of the widths before col: with default widths, ColPos(2) is 1920. Hidden
                ' columns of width 0 add nothing.
                For c As Integer = 0 To col - 1
                    pos += ColWidth(c)
                Next
                Return pos
            End Get
        End Property

        Public ReadOnly Property RowHeight(ByVal row As Integer) As Integer
            Get
                ' Every fixed row reports the one column-header height. A row past the grid throws
                ' from Rows.
                If row < FixedRows_ Then Return Grid.ColumnHeadersHeight * Twips
                Return Grid.Rows(row - FixedRows_).Height * Twips
            End Get
        End Property

        Public ReadOnly Property RowPos(ByVal row As Integer) As Integer
            Get
                Dim pos As Integer = 0
                ' The sum of RowHeight for the rows above, in twips.
                For r As Integer = 0 To row - 1
                    pos += RowHeight(r)
                Next
                Return pos
            End Get
        End Property

        Public Property Row As Integer
            Get
                Return Row_
            End Get
            Set(ByVal value As Integer)
                ' Row_ and Col_ live only here: setting them does not move the DataGridView's
                ' current cell, but they choose the cell that CellForeColor and CellFontUnderline
                ' style.
                Row_ = value
                RowSel_ = value
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return Col_
            End Get
            Set(ByVal value As Integer)
                Col_ = value
            End Set
        End Property

        Public ReadOnly Property RowSel As Integer
            Get
                Return RowSel_
            End Get
        End Property

        Public Property CellForeColor As Color
            Get
                ' When Row and Col fall outside the grid, CellAt gives Nothing and this throws.
                Return CellAt(Row_, Col_).Style.ForeColor
            End Get
            Set(ByVal value As Color)
                CellAt(Row_, Col_).Style.ForeColor = value
            End Set
        End Property

        Public Property CellFontUnderline As Boolean
            Get
                Dim font As Font = CellAt(Row_, Col_).Style.Font
                Return font IsNot Nothing AndAlso font.Underline
            End Get
            Set(ByVal value As Boolean)
                ' The font is built from the grid's font on every set; False gives it back its
                ' regular style.
                CellAt(Row_, Col_).Style.Font = New Font(Grid.Font, If(value, FontStyle.Underline, FontStyle.Regular))
            End Set
        End Property

        Public WriteOnly Property AllowUserResizing As Integer
            Set(ByVal value As Integer)
                ' Bit 1 allows column resizing and bit 2 row resizing, so 3 allows both.
                Grid.AllowUserToResizeColumns = (value And 1) <> 0
                Grid.AllowUserToResizeRows = (value And 2) <> 0
            End Set
        End Property

        ' 1 selects whole rows, as the flex grid's row selection does.
        Public WriteOnly Property SelectionMode As Integer
            Set(ByVal value As Integer)
                ' Every other value gives cell selection.
                Grid.SelectionMode = If(value = 1, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        Public Property MousePointer As MSFlexGridLib.MousePointerSettings
            Get
                Return MousePointer_
            End Get
            Set(ByVal value As MSFlexGridLib.MousePointerSettings)
                MousePointer_ = value
                Grid.Cursor = If(value = MSFlexGridLib.MousePointerSettings.flexCustom, Cursors.Hand, Cursors.Default)
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return Grid.BackgroundColor
            End Get
            Set(ByVal value As Color)
                ' Both the empty area and the cells take the color.
                Grid.BackgroundColor = value
                Grid.DefaultCellStyle.BackColor = value
            End Set
        End Property

        Private Sub Resize_(ByVal rows As Integer, ByVal cols As Integer)
            Dim old As String(,) = Cells
            Cells = New String(rows - 1, cols - 1) {}
            ' Only the overlap of the old and new shapes is copied: going from 5 by 4 to 3 by 6
            ' keeps rows 0 to 2 and columns 0 to 3.
            For r As Integer = 0 To Math.Min(rows, old.GetLength(0)) - 1
                For c As Integer = 0 To Math.Min(cols, old.GetLength(1)) - 1
                    Cells(r, c) = old(r, c)
                Next
            Next
            Layout_()
        End Sub

        ' The DataGridView cell (or header cell) that shows the flex grid's cell at row, col.
        Private Function CellAt(ByVal row As Integer, ByVal col As Integer) As DataGridViewCell
            ' The order of the checks matters: the corner is tested first, then header rows, and
            ' the row range is checked before a row header is returned.
            If row < FixedRows_ AndAlso col < FixedCols_ Then Return Grid.TopLeftHeaderCell
            ' Every fixed row maps to the same column header. With FixedRows 2, Layout_ writes row
            ' 0 and then row 1, so row 1's text is what shows.
            If row < FixedRows_ Then Return If(col - FixedCols_ < Grid.ColumnCount, Grid.Columns(col - FixedCols_).HeaderCell, Nothing)
            If row - FixedRows_ >= Grid.RowCount Then Return Nothing
            If col < FixedCols_ Then Return Grid.Rows(row - FixedRows_).HeaderCell
            If col - FixedCols_ >= Grid.ColumnCount Then Return Nothing
            Return Grid(col - FixedCols_, row - FixedRows_)
        End Function

        Private Sub Layout_()
            ' Body rows are recreated here, so any ForeColor or underline set earlier on body
            ' cells is lost.
            Grid.Rows.Clear()
            ' Cols 5 with FixedCols 1 gives 4 grid columns.
            Grid.ColumnCount = Math.Max(Cols - FixedCols_, 0)
            Grid.ColumnHeadersVisible = FixedRows_ > 0
            Grid.RowHeadersVisible = FixedCols_ > 0
            For Each column As DataGridViewColumn In Grid.Columns
                ' With sorting off, a header click cannot reorder the rows, and the index mapping
                ' in CellMouseDown and CellAt depends on that order.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Rows 1 with FixedRows 1 adds no body row.
            If Rows > FixedRows_ Then Grid.Rows.Add(Rows - FixedRows_)
            For r As Integer = 0 To Rows - 1
                For c As Integer = 0 To Cols - 1
                    Dim cell As DataGridViewCell = CellAt(r, c)
                    If cell IsNot Nothing Then cell.Value = Cells(r, c)
                Next
            Next
            For c As Integer = 0 To Cols - 1
                ApplyColumn(c)
            Next
            ' Every rebuild puts the position back on the first cell that is not fixed.
            Row_ = FixedRows_
            Col_ = FixedCols_
            RowSel_ = FixedRows_
        End Sub

        ''' <summary>
        ''' Indexed by ColAlignment value in groups of three, left, center and right, each top,
        ''' middle and bottom: 4 is MiddleCenter and 7 is MiddleRight.
        ''' </summary>
        Private Shared ReadOnly Alignments() As DataGridViewContentAlignment = {
            DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.BottomLeft,
            DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter,
            DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight}

        Private Sub ApplyColumn(ByVal col As Integer)
            ' Integer division: 100 twips gives 6 pixels, and anything under 15 gives 0.
            Dim width As Integer = ColWidth(col) \ Twips
            If col < FixedCols_ Then
                ' A fixed column's width goes to the row header; values under 4 are skipped, as
                ' DataGridView rejects a row header width below 4.
                If width > 3 Then Grid.RowHeadersWidth = width
                Return
            End If
            If col - FixedCols_ >= Grid.ColumnCount Then Return
            Dim column As DataGridViewColumn = Grid.Columns(col - FixedCols_)
            ' Width 0 hides the column, so ColWidth(c) = 0 makes it disappear.
            column.Visible = width > 0
            If width > 0 Then column.Width = width
            Dim align As Integer = ColAlignment(col)
            ' Only alignments that were set, and fall between 0 and 8, are applied.
            If align >= 0 AndAlso align < Alignments.Length AndAlso Aligns.ContainsKey(col) Then column.DefaultCellStyle.Alignment = Alignments(align)
        End Sub
    End Class
End Namespace
