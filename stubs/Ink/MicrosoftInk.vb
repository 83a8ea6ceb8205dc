' Stand-in for Microsoft.Ink (Tablet PC SDK): ink made of mouse strokes. A stroke is a list of
' points in the client coordinates of the control that recorded it.
Imports System.Drawing.Drawing2D
Imports System.IO

Namespace Microsoft.Ink

    Public Class Strokes
        Friend ReadOnly Items As New List(Of Point())

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetBoundingBox() As Rectangle
            Dim all As IEnumerable(Of Point) = Items.SelectMany(Function(s) s)
            If Not all.Any() Then Return Rectangle.Empty
            Dim left As Integer = all.Min(Function(p) p.X), top As Integer = all.Min(Function(p) p.Y)
            Return New Rectangle(left, top, all.Max(Function(p) p.X) - left, all.Max(Function(p) p.Y) - top)
        End Function
    End Class

    Public Class Ink
        Public ReadOnly Property Strokes As New Strokes
        ' The control showing this ink; repainted when the strokes change.
        Friend Owner As Control

        ' Adds copies of the strokes, scaled and moved so that their bounding box fills destination.
        Public Sub AddStrokesAtRectangle(ByVal strokes As Strokes, ByVal destination As Rectangle)
            Dim box As Rectangle = strokes.GetBoundingBox()
            Dim sx As Double = If(box.Width = 0, 1, destination.Width / box.Width)
            Dim sy As Double = If(box.Height = 0, 1, destination.Height / box.Height)
            For Each s As Point() In strokes.Items.ToArray()
                Me.Strokes.Items.Add(s.Select(Function(p) New Point(destination.X + CInt((p.X - box.X) * sx), destination.Y + CInt((p.Y - box.Y) * sy))).ToArray())
            Next
            Changed()
        End Sub

        ' The strokes as bytes (for a database column): stroke count, then per stroke its point
        ' count and X,Y pairs, all Int32.
        Public Function Save() As Byte()
            Using ms As New MemoryStream, w As New BinaryWriter(ms)
                w.Write(Strokes.Items.Count)
                For Each s As Point() In Strokes.Items
                    w.Write(s.Length)
                    For Each p As Point In s
                        w.Write(p.X)
                        w.Write(p.Y)
                    Next
                Next
                w.Flush()
                Return ms.ToArray()
            End Using
        End Function

        ' Replaces the strokes with those saved by Save.
        Public Sub Load(ByVal data As Byte())
            Dim loaded As New List(Of Point())
            Using r As New BinaryReader(New MemoryStream(data))
                For i As Integer = 1 To r.ReadInt32()
                    Dim s(r.ReadInt32() - 1) As Point
                    For j As Integer = 0 To s.Length - 1
                        s(j) = New Point(r.ReadInt32(), r.ReadInt32())
                    Next
                    loaded.Add(s)
                Next
            End Using
            Strokes.Items.Clear()
            Strokes.Items.AddRange(loaded)
            Changed()
        End Sub

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    ' A picture box that records mouse strokes (left button) into its Ink and draws them.
    Public Class InkPicture
        Inherits PictureBox

        Private _ink As New Ink
        Private _stroke As List(Of Point)

        Public Sub New()
            _ink.Owner = Me
        End Sub

        Public Property MarginX As Integer
        Public Property MarginY As Integer

        Public Property Ink As Ink
            Get
                Return _ink
            End Get
            Set(ByVal value As Ink)
                _ink = value
                _ink.Owner = Me
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then _stroke = New List(Of Point) From {e.Location}
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _stroke IsNot Nothing Then
                _stroke.Add(e.Location)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If _stroke IsNot Nothing Then
                _ink.Strokes.Items.Add(_stroke.ToArray())
                _stroke = Nothing
                _ink.Changed()
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            DrawStrokes(pe.Graphics)
            If _stroke IsNot Nothing Then DrawStroke(pe.Graphics, _stroke.ToArray())
        End Sub

        Friend Sub DrawStrokes(ByVal g As Graphics)
            For Each s As Point() In _ink.Strokes.Items
                DrawStroke(g, s)
            Next
        End Sub

        Private Shared Sub DrawStroke(ByVal g As Graphics, ByVal s As Point())
            g.SmoothingMode = SmoothingMode.AntiAlias
            If s.Length = 1 Then
                g.FillEllipse(Brushes.Black, s(0).X - 1, s(0).Y - 1, 2, 2)
            Else
                Using p As New Pen(Color.Black, 2) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round, .LineJoin = LineJoin.Round}
                    g.DrawLines(p, s)
                End Using
            End If
        End Sub
    End Class

    ' Ink handwriting edit box; here a plain rich text box (typed text only).
    Public Class InkEdit
        Inherits RichTextBox
    End Class

End Namespace
