' Stand-in for C1.Win.C1Command.C1DockingTab (ComponentOne Command): a tab control drawn by hand.
' Pages are C1DockingTabPage containers; the strip at the top shows their Text, with a close box
' on every tab (CloseBox = AllPages) or one at the strip's right end for the selected page
' (Default) when CanCloseTabs. Selecting a page raises SelectedIndexChanging (cancellable, while
' SelectedTab is still the page being left) and then SelectedIndexChanged. Adding the first page
' selects it the same way, so a page's Tag should be set before it is added. Closing a page
' removes it, selects a neighbour (raising SelectedIndexChanged only), raises TabPageClosed and,
' unless KeepClosedPages, disposes the page.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum CloseBoxPositionEnum
        [Default]
        AllPages
    End Enum

    Public Enum TabStyleEnum
        [Default]
        Office2003
    End Enum

    Public Enum VisualStyle
        Custom
        Office2010Black
    End Enum

    ''' <summary>
    ''' These arguments are empty here, so SelectedIndexChanging handlers can neither read the
    ''' target index nor cancel. C1's arguments carry the new index and a Cancel flag.
    ''' </summary>
    Public Class SelectedIndexChangingEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SelectedIndexChangingEventHandler(ByVal sender As Object, ByVal e As SelectedIndexChangingEventArgs)

    ''' <summary>
    ''' These arguments are empty here, so a TabPageClosed handler cannot tell which page closed.
    ''' C1's arguments carry the TabPage.
    ''' </summary>
    Public Class TabPageEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub TabPageEventHandler(ByVal sender As Object, ByVal e As TabPageEventArgs)

    Public Class C1DockingTabPage
        Inherits Panel

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Parent?.Invalidate()
        End Sub
    End Class

    Public Class C1DockingTabPageCollection
        Implements IEnumerable

        Private ReadOnly _owner As C1DockingTab
        Friend ReadOnly List As New List(Of C1DockingTabPage)

        Friend Sub New(ByVal owner As C1DockingTab)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As C1DockingTabPage
            Get
                Return List(index)
            End Get
        End Property

        Public Sub Add(ByVal page As C1DockingTabPage)
            _owner.Controls.Add(page)
        End Sub

        Public Sub Remove(ByVal page As C1DockingTabPage)
            _owner.Controls.Remove(page)
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            Remove(List(index))
        End Sub

        Public Function IndexOf(ByVal page As C1DockingTabPage) As Integer
            Return List.IndexOf(page)
        End Function

        Public Function Contains(ByVal page As C1DockingTabPage) As Boolean
            Return List.Contains(page)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class C1DockingTab
        Inherits Control
        Implements ISupportInitialize

        Public Event SelectedIndexChanging As SelectedIndexChangingEventHandler
        Public Event SelectedIndexChanged As EventHandler
        Public Event TabPageClosed As TabPageEventHandler

        Private Const CloseSize As Integer = 16
        Private ReadOnly _pages As C1DockingTabPageCollection
        Private _selected As Integer = -1
        Private _showTabs As Boolean = True
        Private _closeBox As CloseBoxPositionEnum = CloseBoxPositionEnum.Default
        Private _boldFont As Font

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            _pages = New C1DockingTabPageCollection(Me)
        End Sub

        ''' <summary>
        ''' This is only stored and no border is drawn, unlike C1DockingTab.
        ''' </summary>
        Public Property BorderStyle As BorderStyle
        Public Property CanCloseTabs As Boolean
        ''' <summary>
        ''' This is never read, so tabs cannot be dragged to a new position. C1DockingTab allows
        ''' that when this is set.
        ''' </summary>
        Public Property CanMoveTabs As Boolean
        Public Property KeepClosedPages As Boolean = True
        Public Property SelectedTabBold As Boolean
        Public Property TabsSpacing As Integer
        ''' <summary>
        ''' This is never read, so every style draws the same flat tabs. C1DockingTab draws
        ''' differently shaped tabs for each style.
        ''' </summary>
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyleBase As VisualStyle

        Public ReadOnly Property TabPages As C1DockingTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Public Property CloseBox As CloseBoxPositionEnum
            Get
                Return _closeBox
            End Get
            Set(ByVal value As CloseBoxPositionEnum)
                _closeBox = value
                Invalidate()
            End Set
        End Property

        Public Property ShowTabs As Boolean
            Get
                Return _showTabs
            End Get
            Set(ByVal value As Boolean)
                _showTabs = value
                LayoutPages()
            End Set
        End Property

        ' -1 when there are no pages.
        Public Property SelectedIndex As Integer
            Get
                Return _selected
            End Get
            Set(ByVal value As Integer)
                If value = _selected OrElse value < -1 OrElse value >= _pages.Count Then Exit Property
                RaiseEvent SelectedIndexChanging(Me, New SelectedIndexChangingEventArgs)
                _selected = value
                LayoutPages()
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedTab As C1DockingTabPage
            Get
                Return If(_selected >= 0, _pages(_selected), Nothing)
            End Get
            Set(ByVal value As C1DockingTabPage)
                SelectedIndex = _pages.IndexOf(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutPages()
        End Sub

        Private ReadOnly Property StripHeight As Integer
            Get
                Return If(_showTabs, Font.Height + 10, 0)
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page As C1DockingTabPage = TryCast(e.Control, C1DockingTabPage)
            If page Is Nothing OrElse _pages.List.Contains(page) Then Exit Sub
            _pages.List.Add(page)
            page.Visible = False
            If _selected < 0 Then SelectedIndex = 0 Else LayoutPages()
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim i As Integer = _pages.List.IndexOf(TryCast(e.Control, C1DockingTabPage))
            If i < 0 Then Exit Sub
            _pages.List.RemoveAt(i)
            If i < _selected Then
                _selected -= 1
            ElseIf i = _selected Then
                _selected = Math.Min(i, _pages.Count - 1)
                LayoutPages()
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End If
            LayoutPages()
        End Sub

        Private Sub ClosePage(ByVal page As C1DockingTabPage)
            _pages.Remove(page)
            RaiseEvent TabPageClosed(Me, New TabPageEventArgs)
            If Not KeepClosedPages Then page.Dispose()
        End Sub

        Private Sub LayoutPages()
            For i As Integer = 0 To _pages.Count - 1
                _pages(i).SetBounds(0, StripHeight, Width, Math.Max(0, Height - StripHeight))
                _pages(i).Visible = (i = _selected)
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _pages IsNot Nothing Then LayoutPages()
        End Sub

        Private Function TabFont(ByVal i As Integer) As Font
            If Not (i = _selected AndAlso SelectedTabBold) Then Return Font
            If _boldFont Is Nothing OrElse Not _boldFont.FontFamily.Equals(Font.FontFamily) OrElse _boldFont.Size <> Font.Size Then _boldFont = New Font(Font, FontStyle.Bold)
            Return _boldFont
        End Function

        Private Function TabRects() As List(Of Rectangle)
            Dim result As New List(Of Rectangle)
            Dim x As Integer = 2
            For i As Integer = 0 To _pages.Count - 1
                Dim w As Integer = TextRenderer.MeasureText(_pages(i).Text, TabFont(i)).Width + 16
                If CanCloseTabs AndAlso _closeBox = CloseBoxPositionEnum.AllPages Then w += CloseSize
                result.Add(New Rectangle(x, 3, w, StripHeight - 3))
                x += w + Math.Max(0, TabsSpacing) + 2
            Next
            Return result
        End Function

        ' The close box at the right end of a tab (or of the whole strip, for CloseBox Default).
        Private Function CloseRect(ByVal tab As Rectangle) As Rectangle
            Return New Rectangle(tab.Right - CloseSize - 2, tab.Y + (tab.Height - CloseSize) \ 2, CloseSize, CloseSize)
        End Function

        Private Function EndCloseRect() As Rectangle
            Return CloseRect(New Rectangle(0, 3, Width, StripHeight - 3))
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not _showTabs OrElse e.Y >= StripHeight Then Exit Sub
            If CanCloseTabs AndAlso _closeBox = CloseBoxPositionEnum.Default AndAlso SelectedTab IsNot Nothing AndAlso EndCloseRect().Contains(e.Location) Then
                ClosePage(SelectedTab)
                Exit Sub
            End If
            Dim rects As List(Of Rectangle) = TabRects()
            For i As Integer = 0 To rects.Count - 1
                If Not rects(i).Contains(e.Location) Then Continue For
                If CanCloseTabs AndAlso _closeBox = CloseBoxPositionEnum.AllPages AndAlso CloseRect(rects(i)).Contains(e.Location) Then
                    ClosePage(_pages(i))
                Else
                    SelectedIndex = i
                End If
                Exit For
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Control)
            If Not _showTabs Then Exit Sub
            Dim dark As Boolean = VisualStyleBase = VisualStyle.Office2010Black
            Using strip As New SolidBrush(If(dark, Color.FromArgb(64, 64, 64), SystemColors.ControlDark))
                g.FillRectangle(strip, 0, 0, Width, StripHeight)
            End Using
            Dim rects As List(Of Rectangle) = TabRects()
            For i As Integer = 0 To rects.Count - 1
                Dim sel As Boolean = (i = _selected)
                Using b As New SolidBrush(If(sel, SystemColors.Control, If(dark, Color.FromArgb(110, 110, 110), SystemColors.ControlLight)))
                    g.FillRectangle(b, rects(i))
                End Using
                Dim textRect As Rectangle = rects(i)
                If CanCloseTabs AndAlso _closeBox = CloseBoxPositionEnum.AllPages Then
                    textRect.Width -= CloseSize
                    DrawClose(g, CloseRect(rects(i)), If(sel, Color.Black, Color.White))
                End If
                TextRenderer.DrawText(g, _pages(i).Text, TabFont(i), textRect, If(sel OrElse Not dark, Color.Black, Color.White), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
            Next
            If CanCloseTabs AndAlso _closeBox = CloseBoxPositionEnum.Default AndAlso SelectedTab IsNot Nothing Then DrawClose(g, EndCloseRect(), Color.White)
        End Sub

        Private Shared Sub DrawClose(ByVal g As Graphics, ByVal r As Rectangle, ByVal c As Color)
            Using p As New Pen(c, 2)
                g.DrawLine(p, r.Left + 4, r.Top + 4, r.Right - 4, r.Bottom - 4)
                g.DrawLine(p, r.Right - 4, r.Top + 4, r.Left + 4, r.Bottom - 4)
            End Using
        End Sub
    End Class

End Namespace
