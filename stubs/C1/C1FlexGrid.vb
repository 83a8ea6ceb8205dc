' Stand-in for C1.Win.C1FlexGrid (ComponentOne FlexGrid): an owner-drawn grid of rows and columns.
' Row and column indexes include the fixed (header) rows and columns: with Rows.Fixed = 1, row 0
' shows the column captions and data rows start at 1. Clicks on fixed rows do not move Row.
'
' ColumnInfo: "<cols>,<fixedCols>,0,0,0,<defaultWidth>,Columns:" followed by one entry per column,
'   each "<index>{Key:Value;Key:Value;}" and ended by a tab or line break. Keys read: Name,
'   Caption (value may be in double quotes), Width (pixels), Visible (True/False), AllowEditing
'   (True/False), Format (a .NET format string). Other keys are ignored.
'   Example: 2,0,0,0,0,115,Columns:0{Name:"id";Visible:False;}<tab>1{Name:"room";Caption:"Room";Width:58;}<tab>
' StyleInfo and New CellStyleCollection(...): one entry per style, "<StyleName>{Key:Value;}" ended
'   by a tab or line break. Keys read: BackColor, ForeColor (a color name such as White, Control or
'   PaleGreen, "r, g, b" or #RRGGBB) and Font ("Family, 12pt" or "Family, 12pt, style=Bold").
'   Styles drawn: Normal (data cells), Fixed (header cells), Highlight (selection), EmptyArea.
Imports System.ComponentModel
Imports System.Text

Namespace C1.Win.C1FlexGrid

    Public Enum AllowDraggingEnum
        None
        Columns
    End Enum

    Public Enum AllowResizingEnum
        None
        Columns
    End Enum

    Public Enum AllowSortingEnum
        None
        SingleColumn
    End Enum

    Public Enum FocusRectEnum
        None
        Light
    End Enum

    Public Enum HighLightEnum
        Always
        WithFocus
        Never
    End Enum

    Public Enum SelectionModeEnum
        [Default]
        Cell
        Row
        Column
    End Enum

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None
            FixedSingle
        End Enum
    End Namespace

    ''' <summary>
    ''' These arguments carry only the row, so AfterEdit handlers here cannot read the column.
    ''' C1FlexGrid's RowColEventArgs also gives Col.
    ''' </summary>
    Public Class RowColEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer

        Public Sub New(ByVal row As Integer)
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub RowColEventHandler(ByVal sender As Object, ByVal e As RowColEventArgs)

    Friend NotInheritable Class InfoParser

        ' Splits "Name{Key:Value;Key:"quoted";}" entries; returns (name, keys) pairs.
        Shared Function Entries(ByVal s As String) As List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
            Dim result As New List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
            Dim name As New StringBuilder, part As New StringBuilder
            Dim props As Dictionary(Of String, String) = Nothing
            Dim quoted As Boolean
            For Each ch As Char In If(s, "")
                If props Is Nothing Then
                    If ch = "{"c Then
                        props = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    ElseIf Not Char.IsWhiteSpace(ch) Then
                        name.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    quoted = Not quoted
                ElseIf Not quoted AndAlso (ch = ";"c OrElse ch = "}"c) Then
                    Dim t As String = part.ToString()
                    part.Clear()
                    Dim p As Integer = t.IndexOf(":"c)
                    If p > 0 Then props(t.Substring(0, p).Trim()) = t.Substring(p + 1).Trim()
                    If ch = "}"c Then
                        result.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(name.ToString(), props))
                        name.Clear()
                        props = Nothing
                    End If
                Else
                    part.Append(ch)
                End If
            Next
            Return result
        End Function
    End Class

    Public Class CellStyle
        Friend Owner As CellStyleCollection
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Private _font As Font

        Public Property Name As String

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Owner?.Changed()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                Owner?.Changed()
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(ByVal value As Font)
                _font = value
                Owner?.Changed()
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Friend Grid As C1FlexGrid
        Private ReadOnly _styles As New List(Of CellStyle)

        ''' <summary>
        ''' Only these four built-in styles exist here. C1FlexGrid also predefines others such as
        ''' Alternate and Focus, which Item returns as Nothing in this stub until they are added.
        ''' </summary>
        Public Sub New()
            Add("Normal")
            With Add("Fixed")
                .BackColor = SystemColors.Control
                .ForeColor = SystemColors.ControlText
            End With
            With Add("Highlight")
                .BackColor = SystemColors.Highlight
                .ForeColor = SystemColors.HighlightText
            End With
            Add("EmptyArea").BackColor = SystemColors.AppWorkspace
        End Sub

        Public Sub New(ByVal styleDefinitions As String)
            Me.New()
            Parse(styleDefinitions)
        End Sub

        ' Nothing when no style has that name.
        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Return _styles.Find(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property EmptyArea As CellStyle
            Get
                Return Item("EmptyArea")
            End Get
        End Property

        ' Adding a name that exists returns the existing style.
        Public Function Add(ByVal name As String) As CellStyle
            Dim s As CellStyle = Item(name)
            If s Is Nothing Then
                s = New CellStyle With {.Name = name, .Owner = Me}
                _styles.Add(s)
            End If
            Return s
        End Function

        Friend Sub Parse(ByVal definitions As String)
            For Each entry As KeyValuePair(Of String, Dictionary(Of String, String)) In InfoParser.Entries(definitions)
                Dim s As CellStyle = Add(entry.Key)
                For Each kv As KeyValuePair(Of String, String) In entry.Value
                    Select Case kv.Key.ToLowerInvariant()
                        Case "backcolor" : s.BackColor = ToColor(kv.Value)
                        Case "forecolor" : s.ForeColor = ToColor(kv.Value)
                        Case "font" : s.Font = CType(New FontConverter().ConvertFromInvariantString(kv.Value), Font)
                    End Select
                Next
            Next
        End Sub

        Private Shared Function ToColor(ByVal v As String) As Color
            If v.StartsWith("#") Then Return ColorTranslator.FromHtml(v)
            Return CType(New ColorConverter().ConvertFromInvariantString(v), Color)
        End Function

        Friend Sub Changed()
            Grid?.Invalidate()
        End Sub
    End Class

    Public Class Column
        Friend Grid As C1FlexGrid
        Private _caption As String = ""
        Private _width As Integer = -1
        Private _visible As Boolean = True

        Public Property Name As String = ""
        Public Property AllowEditing As Boolean = True
        Public Property Format As String = ""

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                Grid.Invalidate()
            End Set
        End Property

        ' -1 means the columns' DefaultSize.
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Grid.Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Grid.Invalidate()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Grid.Cols.IndexOf(Me)
            End Get
        End Property

        Friend ReadOnly Property ShownWidth As Integer
            Get
                If Not _visible Then Return 0
                Return If(_width >= 0, _width, Grid.Cols.DefaultSize)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _cols As New List(Of Column)
        Private _fixed As Integer
        Private _defaultSize As Integer = 100

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public Property Count As Integer
            Get
                Return _cols.Count
            End Get
            Set(ByVal value As Integer)
                Do While _cols.Count < value
                    _cols.Add(New Column With {.Grid = _grid})
                Loop
                If _cols.Count > value Then _cols.RemoveRange(value, _cols.Count - value)
                _grid.Invalidate()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value
                If Count < value Then Count = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(ByVal value As Integer)
                _defaultSize = value
                _grid.Invalidate()
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return _cols(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Dim i As Integer = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("No column named '" & name & "' in grid " & _grid.Name & ".")
                Return _cols(i)
            End Get
        End Property

        Public Function IndexOf(ByVal name As String) As Integer
            Return _cols.FindIndex(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Function IndexOf(ByVal col As Column) As Integer
            Return _cols.IndexOf(col)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _cols.GetEnumerator()
        End Function
    End Class

    Public Class Row
        Private ReadOnly _grid As C1FlexGrid
        Private _data(-1) As Object
        Friend Images(-1) As Image
        Private _style As CellStyle
        Private _visible As Boolean = True
        Private _height As Integer = -1

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property Grid As C1FlexGrid
            Get
                Return _grid
            End Get
        End Property

        ' The header row (row 0 when Rows.Fixed > 0) reads as the column captions.
        Default Public Property Item(ByVal col As Integer) As Object
            Get
                Dim v As Object = Value(col)
                If v Is Nothing AndAlso _grid.Rows.Fixed > 0 AndAlso Index = 0 Then Return _grid.Cols(col).Caption
                Return v
            End Get
            Set(ByVal value As Object)
                If col < 0 OrElse col >= _grid.Cols.Count Then Throw New ArgumentOutOfRangeException("col")
                If col >= _data.Length Then ReDim Preserve _data(_grid.Cols.Count - 1)
                _data(col) = value
                _grid.Invalidate()
            End Set
        End Property

        Default Public Property Item(ByVal colName As String) As Object
            Get
                Return Item(_grid.Cols(colName).Index)
            End Get
            Set(ByVal value As Object)
                Item(_grid.Cols(colName).Index) = value
            End Set
        End Property

        ' Nothing until a style is given.
        Public Property Style As CellStyle
            Get
                Return _style
            End Get
            Set(ByVal value As CellStyle)
                _style = value
                _grid.Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _grid.RowsChanged()
            End Set
        End Property

        ' -1 means the rows' DefaultSize.
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(ByVal value As Integer)
                _height = value
                _grid.RowsChanged()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return _grid.Rows.IndexOf(Me)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return _grid.IsRowSelected(Index)
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    _grid.Row = Index
                ElseIf Selected Then
                    _grid.Row = -1
                End If
            End Set
        End Property

        Friend ReadOnly Property ShownHeight As Integer
            Get
                If Not _visible Then Return 0
                Return If(_height >= 0, _height, _grid.Rows.DefaultSize)
            End Get
        End Property

        Friend Function Value(ByVal col As Integer) As Object
            Return If(col < _data.Length, _data(col), Nothing)
        End Function

        Friend Sub SetImage(ByVal col As Integer, ByVal image As Image)
            If col >= Images.Length Then ReDim Preserve Images(col)
            Images(col) = image
        End Sub
    End Class

    Public Class RowCollection
        Implements IEnumerable

        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _rows As New List(Of Row)
        Private _fixed As Integer
        Private _defaultSize As Integer = -1

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        ' Raising Count adds empty rows; lowering it drops rows from the end.
        Public Property Count As Integer
            Get
                Return _rows.Count
            End Get
            Set(ByVal value As Integer)
                Do While _rows.Count < value
                    _rows.Add(New Row(_grid))
                Loop
                If _rows.Count > value Then _rows.RemoveRange(value, _rows.Count - value)
                If _fixed > value Then _fixed = value
                _grid.RowsChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value
                If Count < value Then Count = value
                _grid.RowsChanged()
            End Set
        End Property

        ' Row height in pixels; unset, it follows the grid's font.
        Public Property DefaultSize As Integer
            Get
                Return If(_defaultSize > 0, _defaultSize, _grid.Font.Height + 6)
            End Get
            Set(ByVal value As Integer)
                _defaultSize = value
                _grid.RowsChanged()
            End Set
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return _rows(index)
            End Get
        End Property

        Public Function Add() As Row
            Dim r As New Row(_grid)
            _rows.Add(r)
            _grid.RowsChanged()
            Return r
        End Function

        Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            _rows.RemoveRange(index, count)
            If _fixed > _rows.Count Then _fixed = _rows.Count
            _grid.RowsChanged()
        End Sub

        Friend Function IndexOf(ByVal r As Row) As Integer
            Return _rows.IndexOf(r)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _rows.GetEnumerator()
        End Function
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event AfterEdit As RowColEventHandler

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private _styles As CellStyleCollection
        Private _columnInfo As String = ""
        Private _row As Integer = -1
        Private _rowSel As Integer = -1
        Private _col As Integer = -1
        Private _mouse As New Point(-1, -1)
        Private ReadOnly _scroll As New GridScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private _editor As TextBox
        Private _editRow As Integer = -1
        Private _editCol As Integer

        ' Takes no focus, so scrolling does not make the grid lose it.
        Private Class GridScrollBar
            Inherits VScrollBar

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
                TabStop = False
            End Sub
        End Class

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            Styles = New CellStyleCollection()
            ' A new grid starts with one fixed row and no columns. A new C1FlexGrid has 50 rows
            ' and 10 columns, with one of each fixed.
            _rows.Count = 1
            _rows.Fixed = 1
            BackColor = SystemColors.Window
            AddHandler _scroll.ValueChanged, Sub() Invalidate()
            Controls.Add(_scroll)
        End Sub

        Public Property AllowEditing As Boolean = True
        ''' <summary>
        ''' AllowSorting, AllowResizing and AllowDragging are stored but never read. Header clicks
        ''' do not sort, and columns cannot be resized or moved with the mouse, all of which
        ''' C1FlexGrid does when these are set.
        ''' </summary>
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.None
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.None
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.None
        ''' <summary>
        ''' This is never read, so no focus rectangle is drawn around the current cell, unlike
        ''' C1FlexGrid.
        ''' </summary>
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property HighLight As HighLightEnum = HighLightEnum.Always
        ''' <summary>
        ''' Only Row mode highlights whole rows. Every other mode highlights just the current
        ''' column's cell in the selected rows, so Column mode does not select a column as
        ''' C1FlexGrid does. Mouse drags and Shift never extend RowSel here.
        ''' </summary>
        Public Property SelectionMode As SelectionModeEnum = SelectionModeEnum.Default
        ''' <summary>
        ''' Only the vertical flag is read. There is never a horizontal scroll bar, and columns past
        ''' the right edge are cut off, whereas C1FlexGrid scrolls sideways.
        ''' </summary>
        Public Property ScrollBars As ScrollBars = ScrollBars.Both
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.FixedSingle
        Public Property ExtendLastCol As Boolean
        ''' <summary>
        ''' This is never read, so no cursor glyph is drawn in the fixed column for the current row
        ''' as C1FlexGrid does.
        ''' </summary>
        Public Property ShowCursor As Boolean

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        Public Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
            Set(ByVal value As CellStyleCollection)
                _styles = value
                _styles.Grid = Me
                Invalidate()
            End Set
        End Property

        ' Format: see the top of this file.
        Public Property StyleInfo As String
            Get
                ' This always returns an empty string here. C1FlexGrid returns the definitions of
                ' its current styles.
                Return ""
            End Get
            Set(ByVal value As String)
                _styles.Parse(value)
                Invalidate()
            End Set
        End Property

        ' Format: see the top of this file.
        Public Property ColumnInfo As String
            Get
                ' This returns the string last assigned, so later changes made through Cols do not
                ' show in it. C1FlexGrid builds it from the current columns.
                Return _columnInfo
            End Get
            Set(ByVal value As String)
                _columnInfo = If(value, "")
                Dim head As String = _columnInfo, body As String = ""
                Dim p As Integer = _columnInfo.IndexOf("Columns:")
                If p >= 0 Then
                    head = _columnInfo.Substring(0, p)
                    body = _columnInfo.Substring(p + 8)
                End If
                Dim nums() As String = head.Split(","c)
                If IsNumeric(nums(0)) Then _cols.Count = CInt(nums(0))
                If nums.Length > 1 AndAlso IsNumeric(nums(1)) Then _cols.Fixed = CInt(nums(1))
                If nums.Length > 5 AndAlso IsNumeric(nums(5)) Then _cols.DefaultSize = CInt(nums(5))
                For Each entry As KeyValuePair(Of String, Dictionary(Of String, String)) In InfoParser.Entries(body)
                    Dim i As Integer = CInt(entry.Key)
                    If i >= _cols.Count Then _cols.Count = i + 1
                    Dim col As Column = _cols(i)
                    For Each kv As KeyValuePair(Of String, String) In entry.Value
                        Select Case kv.Key.ToLowerInvariant()
                            Case "name" : col.Name = kv.Value
                            Case "caption" : col.Caption = kv.Value
                            Case "width" : col.Width = CInt(kv.Value)
                            Case "visible" : col.Visible = CBool(kv.Value)
                            Case "allowediting" : col.AllowEditing = CBool(kv.Value)
                            Case "format" : col.Format = kv.Value
                        End Select
                    Next
                Next
                Invalidate()
            End Set
        End Property

        ' A row index that does not exist reads as Nothing.
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                If row < 0 OrElse row >= _rows.Count Then Return Nothing
                Return _rows(row)(col)
            End Get
            Set(ByVal value As Object)
                _rows(row)(col) = value
            End Set
        End Property

        Default Public Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                If row < 0 OrElse row >= _rows.Count Then Return Nothing
                Return _rows(row)(colName)
            End Get
            Set(ByVal value As Object)
                _rows(row)(colName) = value
            End Set
        End Property

        ' The current row; -1 when there is none.
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                _row = value
                _rowSel = value
                ShowRow(value)
                Invalidate()
            End Set
        End Property

        ' The other end of the selected row range; -1 hides the selection.
        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(ByVal value As Integer)
                _rowSel = value
                Invalidate()
            End Set
        End Property

        ' The row under the mouse pointer; -1 when it is over no row.
        Public ReadOnly Property MouseRow As Integer
            Get
                Return HitRow(_mouse.Y)
            End Get
        End Property

        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
            _col = col
            Me.Row = row
        End Sub

        Public Sub RemoveItem(ByVal index As Integer)
            _rows.RemoveRange(index, 1)
        End Sub

        Public Sub SetCellImage(ByVal row As Integer, ByVal col As Integer, ByVal image As Image)
            _rows(row).SetImage(col, image)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RowsChanged()
        End Sub

        Friend Function IsRowSelected(ByVal r As Integer) As Boolean
            If _row < _rows.Fixed OrElse _rowSel < _rows.Fixed Then Return False
            Return r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel)
        End Function

        ' Keeps the current row and the scroll position inside the rows after a change.
        Friend Sub RowsChanged()
            If _row >= _rows.Count Then _row = _rows.Count - 1
            If _row < _rows.Fixed Then _row = -1
            If _rowSel >= _rows.Count Then _rowSel = _rows.Count - 1
            If _rowSel < _rows.Fixed Then _rowSel = -1
            UpdateScroll()
            Invalidate()
        End Sub

        Private Function FixedHeight() As Integer
            Dim h As Integer
            For r As Integer = 0 To _rows.Fixed - 1
                h += _rows(r).ShownHeight
            Next
            Return h
        End Function

        Private Sub UpdateScroll()
            Dim total As Integer = FixedHeight()
            For r As Integer = _rows.Fixed To _rows.Count - 1
                total += _rows(r).ShownHeight
            Next
            Dim fits As Integer = Math.Max(1, (ClientSize.Height - FixedHeight()) \ Math.Max(1, _rows.DefaultSize))
            Dim need As Boolean = total > ClientSize.Height AndAlso (ScrollBars And ScrollBars.Vertical) <> 0
            _scroll.Maximum = Math.Max(0, _rows.Count - _rows.Fixed - 1)
            _scroll.LargeChange = fits
            If Not need Then _scroll.Value = 0
            _scroll.Value = Math.Min(_scroll.Value, Math.Max(0, _scroll.Maximum - fits + 1))
            _scroll.Visible = need
        End Sub

        Private Sub ShowRow(ByVal r As Integer)
            If r < _rows.Fixed OrElse r >= _rows.Count Then Exit Sub
            Dim first As Integer = _rows.Fixed + _scroll.Value
            If r < first Then
                _scroll.Value = r - _rows.Fixed
            ElseIf _scroll.Visible Then
                Dim y As Integer = FixedHeight()
                For i As Integer = first To r
                    y += _rows(i).ShownHeight
                Next
                If y > ClientSize.Height Then _scroll.Value = Math.Min(_scroll.Maximum, r - _rows.Fixed - _scroll.LargeChange + 1)
            End If
        End Sub

        ' Shown rows with their top and height, fixed rows first.
        Private Function RowLayout() As List(Of Tuple(Of Integer, Integer, Integer))
            Dim result As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim y As Integer
            For r As Integer = 0 To _rows.Count - 1
                If r >= _rows.Fixed AndAlso r < _rows.Fixed + _scroll.Value Then Continue For
                Dim h As Integer = _rows(r).ShownHeight
                If h > 0 Then result.Add(Tuple.Create(r, y, h))
                y += h
                If y >= ClientSize.Height Then Exit For
            Next
            Return result
        End Function

        ' Shown columns with their left and width; with ExtendLastCol the last one fills the rest.
        Private Function ColLayout() As List(Of Tuple(Of Integer, Integer, Integer))
            Dim result As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim x As Integer
            For c As Integer = 0 To _cols.Count - 1
                Dim w As Integer = _cols(c).ShownWidth
                If w > 0 Then result.Add(Tuple.Create(c, x, w))
                x += w
            Next
            Dim area As Integer = ClientSize.Width - If(_scroll.Visible, _scroll.Width, 0)
            If ExtendLastCol AndAlso result.Count > 0 Then
                Dim last As Tuple(Of Integer, Integer, Integer) = result(result.Count - 1)
                If last.Item2 + last.Item3 < area Then result(result.Count - 1) = Tuple.Create(last.Item1, last.Item2, area - last.Item2)
            End If
            Return result
        End Function

        Private Function HitRow(ByVal y As Integer) As Integer
            For Each r As Tuple(Of Integer, Integer, Integer) In RowLayout()
                If y >= r.Item2 AndAlso y < r.Item2 + r.Item3 Then Return r.Item1
            Next
            Return -1
        End Function

        Private Function HitCol(ByVal x As Integer) As Integer
            For Each c As Tuple(Of Integer, Integer, Integer) In ColLayout()
                If x >= c.Item2 AndAlso x < c.Item2 + c.Item3 Then Return c.Item1
            Next
            Return -1
        End Function

        Private Function CellText(ByVal r As Integer, ByVal c As Integer) As String
            Dim v As Object = _rows(r).Value(c)
            If v Is Nothing AndAlso r = 0 AndAlso _rows.Fixed > 0 Then Return _cols(c).Caption
            If _cols(c).Format <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(_cols(c).Format, Nothing)
            Return If(v Is Nothing, "", v.ToString())
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(If(_styles.EmptyArea.BackColor.IsEmpty, BackColor, _styles.EmptyArea.BackColor))
            Dim normal As CellStyle = _styles("Normal")
            Dim cols As List(Of Tuple(Of Integer, Integer, Integer)) = ColLayout()
            Dim showHighlight As Boolean = HighLight = HighLightEnum.Always OrElse (HighLight = HighLightEnum.WithFocus AndAlso Focused)
            For Each rl As Tuple(Of Integer, Integer, Integer) In RowLayout()
                Dim r As Integer = rl.Item1
                For Each cl As Tuple(Of Integer, Integer, Integer) In cols
                    Dim c As Integer = cl.Item1
                    Dim rect As New Rectangle(cl.Item2, rl.Item2, cl.Item3, rl.Item3)
                    Dim st As CellStyle = If(r < _rows.Fixed OrElse c < _cols.Fixed, _styles("Fixed"), _rows(r).Style)
                    If showHighlight AndAlso r >= _rows.Fixed AndAlso IsRowSelected(r) AndAlso (SelectionMode = SelectionModeEnum.Row OrElse c = _col) Then st = _styles("Highlight")
                    Dim back As Color = If(st IsNot Nothing AndAlso Not st.BackColor.IsEmpty, st.BackColor, If(normal.BackColor.IsEmpty, BackColor, normal.BackColor))
                    Dim fore As Color = If(st IsNot Nothing AndAlso Not st.ForeColor.IsEmpty, st.ForeColor, If(normal.ForeColor.IsEmpty, ForeColor, normal.ForeColor))
                    Dim fnt As Font = If(st IsNot Nothing AndAlso st.Font IsNot Nothing, st.Font, If(normal.Font, Font))
                    Using b As New SolidBrush(back)
                        g.FillRectangle(b, rect)
                    End Using
                    Dim textRect As Rectangle = rect
                    Dim img As Image = If(c < _rows(r).Images.Length, _rows(r).Images(c), Nothing)
                    If img IsNot Nothing Then
                        Dim s As Integer = Math.Min(Math.Min(img.Height, rect.Height - 2), rect.Width - 2)
                        Dim iw As Integer = If(img.Height > 0, CInt(img.Width * s / img.Height), s)
                        Dim ix As Integer = If(CellText(r, c) = "", rect.X + (rect.Width - iw) \ 2, rect.X + 2)
                        g.DrawImage(img, ix, rect.Y + (rect.Height - s) \ 2, iw, s)
                        textRect = New Rectangle(rect.X + iw + 4, rect.Y, Math.Max(0, rect.Width - iw - 4), rect.Height)
                    End If
                    TextRenderer.DrawText(g, CellText(r, c), fnt, textRect, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
                    Using p As New Pen(SystemColors.ControlLight)
                        g.DrawRectangle(p, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                    End Using
                Next
            Next
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _rows IsNot Nothing Then UpdateScroll()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            If _rows Is Nothing Then Exit Sub
            _styles("Normal").Font = Nothing
            RowsChanged()
        End Sub

        ' The clicked row becomes Row before Click and DoubleClick are raised.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            _mouse = e.Location
            EndEdit()
            If CanFocus Then Focus()
            Dim r As Integer = HitRow(e.Y), c As Integer = HitCol(e.X)
            If r >= _rows.Fixed AndAlso c >= 0 Then
                _col = c
                _row = r
                _rowSel = r
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            _mouse = e.Location
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            _scroll.Value = Math.Max(0, Math.Min(Math.Max(0, _scroll.Maximum - _scroll.LargeChange + 1), _scroll.Value - Math.Sign(e.Delta) * 3))
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            BeginEdit(Nothing)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Return keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>
        ''' Only Up, Down and F2 are handled. Left, Right, Page Up, Page Down, Home and End do not
        ''' move the current cell here as they do in C1FlexGrid.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
                Dim r As Integer = If(_row < 0, _rows.Fixed - 1, _row)
                Do
                    r += If(e.KeyCode = Keys.Down, 1, -1)
                Loop While r >= _rows.Fixed AndAlso r < _rows.Count AndAlso Not _rows(r).Visible
                If r >= _rows.Fixed AndAlso r < _rows.Count Then Row = r
            ElseIf e.KeyCode = Keys.F2 Then
                BeginEdit(Nothing)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString())
        End Sub

        ' Edits the current cell in a text box laid over it; Enter or leaving it saves and raises
        ' AfterEdit, Escape cancels.
        Private Sub BeginEdit(ByVal typed As String)
            If Not AllowEditing OrElse _row < _rows.Fixed OrElse _col < _cols.Fixed OrElse _col >= _cols.Count OrElse Not _cols(_col).AllowEditing Then Exit Sub
            Dim rl As Tuple(Of Integer, Integer, Integer) = RowLayout().Find(Function(t) t.Item1 = _row)
            Dim cl As Tuple(Of Integer, Integer, Integer) = ColLayout().Find(Function(t) t.Item1 = _col)
            If rl Is Nothing OrElse cl Is Nothing Then Exit Sub
            If _editor Is Nothing Then
                _editor = New TextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.None, .Visible = False}
                AddHandler _editor.KeyDown, AddressOf EditorKeyDown
                AddHandler _editor.LostFocus, Sub() EndEdit()
                Controls.Add(_editor)
            End If
            _editRow = _row
            _editCol = _col
            _editor.Font = Font
            _editor.Bounds = New Rectangle(cl.Item2 + 1, rl.Item2 + 1, cl.Item3 - 2, rl.Item3 - 2)
            _editor.Text = If(typed, CellText(_row, _col))
            _editor.Visible = True
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                EndEdit()
                Focus()
            ElseIf e.KeyCode = Keys.Escape Then
                e.SuppressKeyPress = True
                _editRow = -1
                _editor.Visible = False
                Focus()
            End If
        End Sub

        Private Sub EndEdit()
            If _editRow < 0 Then Exit Sub
            Dim r As Integer = _editRow, c As Integer = _editCol
            _editRow = -1
            _editor.Visible = False
            If r >= _rows.Count Then Exit Sub
            Item(r, c) = _editor.Text
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r))
        End Sub
    End Class

End Namespace
