' Replaces the MSFlexGrid control of the VB6 support library (VBLibrary.VB6MSFlexGrid) and the
' MSFlexGridLib enums: a grid of text cells drawn on a plain Windows Forms control, with VB6's
' fixed rows and columns, current cell (Row, Col) and selection, cell formats, and sizes in twips.
' The designers of the forms write zeroes into the look-only properties (Redraw, HighLight,
' FocusRect, Appearance, BorderStyle, GridLineWidth, empty colours); those are kept as set, and
' an empty colour means the usual one.
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary.MSFlexGridLib
    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
        flexAlignLeftBottom = 2
        flexAlignCenterCenter = 4
        flexAlignRightCenter = 7
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeColumns = 1
        Columns = 1
    End Enum

    Public Enum AppearanceSettings
        flexFlat = 0
        Flat = 0
    End Enum

    Public Enum BorderStyleSettings
        flexBorderNone = 0
        [None] = 0
    End Enum

    Public Enum FocusRectSettings
        flexFocusNone = 0
        flexFocusHeavy = 2
        Heavy = 2
    End Enum

    Public Enum GridLineSettings
        flexGridNone = 0
        [None] = 0
    End Enum

    Public Enum HighLightSettings
        flexHighlightNever = 0
        WithFocus = 2
    End Enum

    Public Enum ScrollBarsSettings
        flexScrollBarVertical = 2
    End Enum

    Public Enum SelectionModeSettings
        flexSelectionByRow = 1
        ByRow = 1
    End Enum
End Namespace

Namespace VBLibrary
    Public Class VB6MSFlexGrid
        Inherits Control
        Implements VB6Control, System.ComponentModel.ISupportInitialize

        Private Class Cell
            Public Text As String = ""
            Public Alignment As Integer = -1
            Public BackColor As Color
            Public Picture As Image
        End Class

        Private Const DefaultColWidth As Integer = 64   ' pixels
        ''' <summary>
        ''' General alignment is -1 here. Every cell, column alignment and fixed alignment starts at
        ''' that value, and DrawCell settles it by testing whether the text is numeric. MSFlexGrid
        ''' numbers flexAlignGeneral 9, while DrawCell turns only 0 to 8 into text flags.
        ''' </summary>
        Private Const AlignGeneral As Integer = -1      ' text to the left, numbers to the right
        Private Const ScrollHorizontal As Integer = 1, ScrollVertical As Integer = 2

        Private ReadOnly cells As New List(Of List(Of Cell))
        Private ReadOnly widths As New List(Of Integer)
        Private ReadOnly colAligns As New List(Of Integer)
        Private ReadOnly fixedAligns As New List(Of Integer)
        Private mCols, mFixedRows, mFixedCols, mRow, mCol, mRowSel, mColSel, mTopRow, mLeftCol As Integer
        Private mScrollBars As MSFlexGridLib.ScrollBarsSettings = CType(3, MSFlexGridLib.ScrollBarsSettings)
        Private mGridLines As MSFlexGridLib.GridLineSettings = CType(1, MSFlexGridLib.GridLineSettings)
        Private mGridLinesFixed As MSFlexGridLib.GridLineSettings = CType(1, MSFlexGridLib.GridLineSettings)
        Private ReadOnly vBar As New VScrollBar With {.Visible = False, .Dock = DockStyle.Right}
        Private ReadOnly hBar As New HScrollBar With {.Visible = False, .Dock = DockStyle.Bottom}
        Private resizing As Integer = -1   ' the column whose edge is being dragged

        Public Event DblClick()

        ' The designers bracket the grid's settings with BeginInit/EndInit; nothing waits for them.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.StandardClick Or ControlStyles.StandardDoubleClick, True)
            BackColor = SystemColors.Window
            AddHandler vBar.ValueChanged, Sub()
                                              mTopRow = vBar.Value
                                              Invalidate()
                                          End Sub
            AddHandler hBar.ValueChanged, Sub()
                                              mLeftCol = hBar.Value
                                              Invalidate()
                                          End Sub
            Controls.Add(vBar)
            Controls.Add(hBar)
            Cols = 2
            Rows = 2
            FixedRows = 1
            FixedCols = 1
            ColAlignment = New VB6IndexedProperty(Of Integer)(Function(c) colAligns(c), Sub(c, v) SetFormat(colAligns, c, v))
            FixedAlignment = New VB6IndexedProperty(Of Integer)(Function(c) fixedAligns(c), Sub(c, v) SetFormat(fixedAligns, c, v))
            ColWidth = New VB6IndexedProperty(Of Integer)(Function(c) BTwips.Twips(widths(c)), Sub(c, v) SetFormat(widths, c, BTwips.Pixels(v)))
        End Sub

        ' ---- size and content ----

        Public Property Rows As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                While cells.Count < value
                    Dim row As New List(Of Cell)
                    For c = 1 To mCols
                        row.Add(New Cell)
                    Next
                    cells.Add(row)
                End While
                If cells.Count > value Then cells.RemoveRange(value, cells.Count - value)
                mFixedRows = Math.Min(mFixedRows, value)
                mRow = Math.Min(mRow, Math.Max(value - 1, 0))
                mRowSel = Math.Min(mRowSel, Math.Max(value - 1, 0))
                Changed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(ByVal value As Integer)
                For Each line As List(Of Cell) In cells
                    While line.Count < value
                        line.Add(New Cell)
                    End While
                    If line.Count > value Then line.RemoveRange(value, line.Count - value)
                Next
                While widths.Count < value
                    widths.Add(DefaultColWidth)
                    colAligns.Add(AlignGeneral)
                    fixedAligns.Add(AlignGeneral)
                End While
                If widths.Count > value Then
                    widths.RemoveRange(value, widths.Count - value)
                    colAligns.RemoveRange(value, colAligns.Count - value)
                    fixedAligns.RemoveRange(value, fixedAligns.Count - value)
                End If
                mCols = value
                mFixedCols = Math.Min(mFixedCols, value)
                mCol = Math.Min(mCol, Math.Max(value - 1, 0))
                mColSel = Math.Min(mColSel, Math.Max(value - 1, 0))
                Changed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                mFixedRows = value
                ' The current cell never stands in a fixed row while there is another row.
                If mRow < value AndAlso value < Rows Then mRow = value : mRowSel = value
                Changed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                mFixedCols = value
                If mCol < value AndAlso value < mCols Then mCol = value : mColSel = value
                Changed()
            End Set
        End Property

        ''' <summary>Current row; setting it (or Col) makes the selection the current cell again.</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Err.Raise(30009, , "Invalid Row value")
                mRow = value
                mRowSel = value
                mColSel = mCol
                Invalidate()
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mCols Then Err.Raise(30010, , "Invalid Col value")
                mCol = value
                mColSel = value
                mRowSel = mRow
                Invalidate()
            End Set
        End Property

        ''' <summary>Last column of the selection that starts at Col.</summary>
        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mCols Then Err.Raise(30010, , "Invalid Col value")
                mColSel = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Text of the current cell (Row, Col).</summary>
        Public Shadows Property Text As String
            Get
                Return Current.Text
            End Get
            Set(ByVal value As String)
                Current.Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property CellAlignment As Integer
            Get
                Return Current.Alignment
            End Get
            Set(ByVal value As Integer)
                Current.Alignment = value
                Invalidate()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Return Current.BackColor
            End Get
            Set(ByVal value As Color)
                Current.BackColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The picture drawn in the current cell: the same object that was set.</summary>
        Public Property CellPicture As Image
            Get
                Return Current.Picture
            End Get
            Set(ByVal value As Image)
                Current.Picture = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Left of the current cell inside the grid, in twips.</summary>
        Public ReadOnly Property CellLeft As Integer
            Get
                Return BTwips.Twips(CellBounds(mRow, mCol).Left)
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                Return BTwips.Twips(CellBounds(mRow, mCol).Top)
            End Get
        End Property

        ''' <summary>Empties every cell (text, picture, formats); Rows and Cols stay.</summary>
        Public Sub Clear()
            For Each line As List(Of Cell) In cells
                For c = 0 To line.Count - 1
                    line(c) = New Cell
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Column widths in twips: ColWidth(c) = w.</summary>
        Public ReadOnly Property ColWidth As VB6IndexedProperty(Of Integer)
        ''' <summary>Alignment (AlignmentSettings) of a column's cells.</summary>
        Public ReadOnly Property ColAlignment As VB6IndexedProperty(Of Integer)
        ''' <summary>Alignment of a column's fixed cells.</summary>
        Public ReadOnly Property FixedAlignment As VB6IndexedProperty(Of Integer)

        Public Sub set_ColWidth(ByVal Index As Integer, ByVal value As Integer)
            ColWidth(Index) = value
        End Sub

        Public Sub set_ColAlignment(ByVal Index As Integer, ByVal value As Integer)
            ColAlignment(Index) = value
        End Sub

        Public Sub set_FixedAlignment(ByVal Index As Integer, ByVal value As Integer)
            FixedAlignment(Index) = value
        End Sub

        ''' <summary>First scrolling row shown under the fixed rows.</summary>
        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                ScrollTo(value, mLeftCol)
            End Set
        End Property

        ' ---- sizes in twips, as the code measures the grid ----

        Public Shadows Property Height As Integer Implements VB6Control.Height
            Get
                Return BTwips.Twips(MyBase.Height)
            End Get
            Set(ByVal value As Integer)
                MyBase.Height = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return BTwips.Twips(MyBase.Width)
            End Get
            Set(ByVal value As Integer)
                MyBase.Width = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return BTwips.Twips(MyBase.Top, Me, True)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = BTwips.Pixels(value, Me, True)
            End Set
        End Property

        ' ---- look ----

        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
        Public Property WordWrap As Boolean
        Public Property BackColorFixed As Color
        Public Property ForeColorFixed As Color
        Public Property BackColorSel As Color
        Public Property ForeColorSel As Color
        Public Property BackColorBkg As Color
        Public Property GridColor As Color
        Public Property GridColorFixed As Color
        ''' <summary>
        ''' AllowBigSelection is never read. Here a click in a fixed row selects nothing, and a
        ''' click in a fixed column makes that row's first scrolling cell current. MSFlexGrid with
        ''' AllowBigSelection selects a whole column or a whole row from a click on its fixed cell.
        ''' </summary>
        Public Property AllowBigSelection As Boolean
        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
        ''' <summary>
        ''' Appearance and BorderStyle are never read, so no border is drawn whatever they hold.
        ''' MSFlexGrid draws a single or 3D border around the grid for their non-zero values.
        ''' </summary>
        Public Property Appearance As MSFlexGridLib.AppearanceSettings
        Public Property BorderStyle As MSFlexGridLib.BorderStyleSettings
        ''' <summary>
        ''' FocusRect and HighLight are never read. The current cell gets no focus rectangle, and a
        ''' selection is always drawn in the selection colours. MSFlexGrid draws a light or heavy
        ''' focus rectangle, and with flexHighlightNever it shows no highlight.
        ''' </summary>
        Public Property FocusRect As MSFlexGridLib.FocusRectSettings
        Public Property HighLight As MSFlexGridLib.HighLightSettings
        ''' <summary>
        ''' GridLineWidth is never read: every grid line is drawn one pixel wide.
        ''' </summary>
        Public Property GridLineWidth As Short
        ''' <summary>
        ''' FormatString is only stored. MSFlexGrid parses it into fixed-row captions, column widths
        ''' and alignments; here those must be set through Text, ColWidth and ColAlignment.
        ''' </summary>
        Public Property FormatString As String
        ''' <summary>
        ''' Redraw is never read, so every change repaints at once. In MSFlexGrid, setting it to
        ''' False holds off repainting until it is set to True again.
        ''' </summary>
        Public Property Redraw As Boolean

        Public Property GridLines As MSFlexGridLib.GridLineSettings
            Get
                Return mGridLines
            End Get
            Set(ByVal value As MSFlexGridLib.GridLineSettings)
                mGridLines = value
                Invalidate()
            End Set
        End Property

        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings
            Get
                Return mGridLinesFixed
            End Get
            Set(ByVal value As MSFlexGridLib.GridLineSettings)
                mGridLinesFixed = value
                Invalidate()
            End Set
        End Property

        Public Property ScrollBars As MSFlexGridLib.ScrollBarsSettings
            Get
                Return mScrollBars
            End Get
            Set(ByVal value As MSFlexGridLib.ScrollBarsSettings)
                mScrollBars = value
                Changed()
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        ' ---- layout ----

        Private ReadOnly Property Current As Cell
            Get
                Return cells(mRow)(mCol)
            End Get
        End Property

        Private Sub SetFormat(ByVal list As List(Of Integer), ByVal c As Integer, ByVal value As Integer)
            list(c) = value
            Changed()
        End Sub

        ''' <summary>
        ''' Every row has this one height, the font's height plus 3 pixels. MSFlexGrid lets each
        ''' row's height be set through its RowHeight property, which this stub does not expose.
        ''' </summary>
        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 3
            End Get
        End Property

        ''' <summary>Rows in drawing order: the fixed ones, then the scrolled ones from TopRow.</summary>
        Private Iterator Function ShownRows() As IEnumerable(Of Integer)
            For r = 0 To mFixedRows - 1
                Yield r
            Next
            For r = Math.Max(mTopRow, mFixedRows) To Rows - 1
                Yield r
            Next
        End Function

        Private Iterator Function ShownCols() As IEnumerable(Of Integer)
            For c = 0 To mFixedCols - 1
                Yield c
            Next
            For c = Math.Max(mLeftCol, mFixedCols) To mCols - 1
                Yield c
            Next
        End Function

        ''' <summary>Where a cell is drawn; empty when it is scrolled out of sight.</summary>
        Private Function CellBounds(ByVal row As Integer, ByVal col As Integer) As Rectangle
            Dim y = 0, x = 0
            For Each r In ShownRows()
                If r = row Then
                    For Each c In ShownCols()
                        If c = col Then Return New Rectangle(x, y, widths(c), RowHeight)
                        x += widths(c)
                    Next
                    Exit For
                End If
                y += RowHeight
            Next
            Return Rectangle.Empty
        End Function

        Private Function HitTest(ByVal p As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
            row = -1
            col = -1
            Dim y = 0, x = 0
            For Each r In ShownRows()
                If p.Y < y + RowHeight Then row = r : Exit For
                y += RowHeight
            Next
            For Each c In ShownCols()
                If p.X < x + widths(c) Then col = c : Exit For
                x += widths(c)
            Next
            Return row >= 0 AndAlso col >= 0
        End Function

        Private Sub Changed()
            If widths Is Nothing Then Return
            LayoutScrollBars()
            Invalidate()
        End Sub

        ''' <summary>Shows the scroll bars the content needs and the ScrollBars setting allows, and
        ''' keeps TopRow and the first scrolled column within what can be scrolled.</summary>
        Private Sub LayoutScrollBars()
            Dim fixedH = mFixedRows * RowHeight
            Dim fixedW = widths.Take(mFixedCols).Sum()
            Dim allW = widths.Sum()
            Dim needV = False, needH = False
            For pass = 1 To 2
                needV = (mScrollBars And ScrollVertical) <> 0 AndAlso Rows * RowHeight > ClientSize.Height - If(needH, hBar.Height, 0)
                needH = (mScrollBars And ScrollHorizontal) <> 0 AndAlso allW > ClientSize.Width - If(needV, vBar.Width, 0)
            Next
            Dim visibleRows = Math.Max(1, (ClientSize.Height - If(needH, hBar.Height, 0) - fixedH) \ RowHeight)
            ' The first column of the longest run of last columns that fits beside the fixed ones.
            Dim room = ClientSize.Width - If(needV, vBar.Width, 0) - fixedW
            Dim lastLeft = mCols
            While lastLeft > mFixedCols AndAlso room >= widths(lastLeft - 1)
                lastLeft -= 1
                room -= widths(lastLeft)
            End While
            lastLeft = Math.Max(mFixedCols, Math.Min(lastLeft, mCols - 1))
            mTopRow = If(needV, Math.Max(mFixedRows, Math.Min(mTopRow, Rows - visibleRows)), mFixedRows)
            mLeftCol = If(needH, Math.Max(mFixedCols, Math.Min(mLeftCol, lastLeft)), mFixedCols)
            vBar.Visible = needV
            hBar.Visible = needH
            SetBar(vBar, mFixedRows, Rows - 1, visibleRows, mTopRow)
            SetBar(hBar, mFixedCols, mCols - 1, mCols - lastLeft, mLeftCol)
        End Sub

        Private Shared Sub SetBar(ByVal bar As ScrollBar, ByVal first As Integer, ByVal last As Integer, ByVal page As Integer, ByVal value As Integer)
            bar.Minimum = 0
            bar.Maximum = Math.Max(last, first)
            bar.Minimum = first
            bar.LargeChange = Math.Max(1, page)
            bar.Value = Math.Max(first, Math.Min(value, bar.Maximum))
        End Sub

        Private Sub ScrollTo(ByVal topRow As Integer, ByVal leftCol As Integer)
            mTopRow = topRow
            mLeftCol = leftCol
            LayoutScrollBars()
            Invalidate()
        End Sub

        ''' <summary>Scrolls so that the current cell can be seen.</summary>
        Private Sub ShowCurrent()
            Dim visibleRows = Math.Max(1, (ClientSize.Height - If(hBar.Visible, hBar.Height, 0)) \ RowHeight - mFixedRows)
            If mRow >= mFixedRows Then
                If mRow < mTopRow Then mTopRow = mRow
                If mRow >= mTopRow + visibleRows Then mTopRow = mRow - visibleRows + 1
            End If
            If mCol >= mFixedCols Then
                If mCol < mLeftCol Then mLeftCol = mCol
                Dim areaW = ClientSize.Width - If(vBar.Visible, vBar.Width, 0)
                While mLeftCol < mCol AndAlso CellBounds(mRow, mCol).Right > areaW
                    mLeftCol += 1
                End While
            End If
            ScrollTo(mTopRow, mLeftCol)
        End Sub

        ' ---- drawing ----

        Private Shared Function Pick(ByVal chosen As Color, ByVal usual As Color) As Color
            Return If(chosen.IsEmpty, usual, chosen)
        End Function

        Private Function IsSelected(ByVal r As Integer, ByVal c As Integer) As Boolean
            If r < Math.Min(mRow, mRowSel) OrElse r > Math.Max(mRow, mRowSel) Then Return False
            If SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow Then Return True
            ' A selection of one cell is only the current cell, which is not highlighted.
            Return c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel) AndAlso (mRow <> mRowSel OrElse mCol <> mColSel)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(Pick(BackColorBkg, SystemColors.AppWorkspace))
            Dim areaW = ClientSize.Width - If(vBar.Visible, vBar.Width, 0)
            Dim areaH = ClientSize.Height - If(hBar.Visible, hBar.Height, 0)
            Dim y = 0
            For Each r In ShownRows()
                If y >= areaH Then Exit For
                Dim x = 0
                For Each c In ShownCols()
                    If x >= areaW Then Exit For
                    ' A column of width 0 is hidden: nothing of it is drawn.
                    If widths(c) > 0 Then DrawCell(g, r, c, New Rectangle(x, y, widths(c), RowHeight))
                    x += widths(c)
                Next
                y += RowHeight
            Next
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal box As Rectangle)
            Dim cell = cells(r)(c)
            Dim fixedCell = r < mFixedRows OrElse c < mFixedCols
            Dim back As Color, fore As Color
            If fixedCell Then
                back = Pick(BackColorFixed, SystemColors.Control)
                fore = Pick(ForeColorFixed, SystemColors.ControlText)
            ElseIf IsSelected(r, c) Then
                back = Pick(BackColorSel, SystemColors.Highlight)
                fore = Pick(ForeColorSel, SystemColors.HighlightText)
            Else
                back = Pick(cell.BackColor, BackColor)
                fore = ForeColor
            End If
            Using brush As New SolidBrush(back)
                g.FillRectangle(brush, box)
            End Using
            Dim inner = Rectangle.Inflate(box, -2, 0)
            If cell.Picture IsNot Nothing Then
                g.SetClip(box)
                g.DrawImage(cell.Picture, inner.X, box.Y + (box.Height - cell.Picture.Height) \ 2, cell.Picture.Width, cell.Picture.Height)
                g.ResetClip()
            End If
            Dim align = cell.Alignment
            If align < 0 AndAlso fixedCell Then align = fixedAligns(c)
            If align < 0 Then align = colAligns(c)
            If align < 0 Then align = If(IsNumeric(cell.Text), MSFlexGridLib.AlignmentSettings.flexAlignRightCenter, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            Dim flags = TextFormatFlags.NoPrefix Or If(WordWrap, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine) Or
                        {TextFormatFlags.Left, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right}(align \ 3) Or
                        {TextFormatFlags.Top, TextFormatFlags.VerticalCenter, TextFormatFlags.Bottom}(align Mod 3)
            TextRenderer.DrawText(g, cell.Text, Font, inner, fore, flags)
            ' Any setting other than flexGridNone draws the same one-pixel right and bottom lines.
            ' MSFlexGrid draws inset or raised lines for its other GridLineSettings values.
            If (If(fixedCell, mGridLinesFixed, mGridLines)) <> MSFlexGridLib.GridLineSettings.flexGridNone Then
                Using pen As New Pen(If(fixedCell, Pick(GridColorFixed, SystemColors.ControlDark), Pick(GridColor, Color.Silver)))
                    g.DrawLine(pen, box.Right - 1, box.Top, box.Right - 1, box.Bottom - 1)
                    g.DrawLine(pen, box.Left, box.Bottom - 1, box.Right - 1, box.Bottom - 1)
                End Using
            End If
        End Sub

        ' ---- mouse and keyboard ----

        ''' <summary>A click on a cell makes it current (its whole row when selecting by row); Click follows.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            resizing = BorderAt(e.Location)
            Dim r, c As Integer
            If resizing < 0 AndAlso HitTest(e.Location, r, c) AndAlso r >= mFixedRows Then
                If c < mFixedCols Then c = Math.Min(mFixedCols, mCols - 1)
                SelectCell(r, c)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>With AllowUserResizing, dragging the right edge of a column in the fixed rows sizes it.</summary>
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If resizing >= 0 Then
                widths(resizing) = Math.Max(0, e.X - CellBounds(0, resizing).Left)
                Changed()
            End If
            Cursor = If(resizing >= 0 OrElse BorderAt(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            resizing = -1
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>The column whose right edge, in a fixed row, is under the pointer; -1 if none.</summary>
        Private Function BorderAt(ByVal p As Point) As Integer
            If (AllowUserResizing And MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns) = 0 OrElse p.Y >= mFixedRows * RowHeight Then Return -1
            Dim x = 0
            For Each c In ShownCols()
                x += widths(c)
                If Math.Abs(p.X - x) <= 2 Then Return c
            Next
            Return -1
        End Function

        Private Sub SelectCell(ByVal r As Integer, ByVal c As Integer)
            mRow = r
            mRowSel = r
            If SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow Then
                mCol = Math.Min(mFixedCols, mCols - 1)
                mColSel = mCols - 1
            Else
                mCol = c
                mColSel = c
            End If
            ShowCurrent()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            ScrollTo(mTopRow - Math.Sign(e.Delta) * 3, mLeftCol)
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>The arrow and page keys move the current cell, as a click does but without Click.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Rows <= mFixedRows OrElse mCols <= mFixedCols Then Return
            Dim page = Math.Max(1, ClientSize.Height \ RowHeight - mFixedRows)
            Dim r = mRow, c = mCol
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : r = mFixedRows
                Case Keys.End : r = Rows - 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Else : Return
            End Select
            SelectCell(Math.Max(mFixedRows, Math.Min(r, Rows - 1)), Math.Max(mFixedCols, Math.Min(c, mCols - 1)))
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim keyAscii As Short = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(keyAscii)
            If keyAscii = 0 Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Changed()
        End Sub
    End Class
End Namespace
