' Stand-in for C1.Win.C1Input.C1TextBox (ComponentOne Input): a TextBox with an edit mask.
' EditMask places: 0 9 # (a digit), L ? (a letter), A a (a letter or digit), & C (any character);
' \ makes the next character a literal; every other character is a literal. With a mask, Text
' shows the entered characters in the mask up to the first place not yet filled ("(212) 555-" for
' "212555"), and Value is the entered characters alone (or Text when MaskInfo.SaveLiterals).
' Without a mask, Value is Text. Example: mask "(000) 000-0000", Value "2125551234" gives Text
' "(212) 555-1234".
Imports System.ComponentModel

Namespace C1.Win.C1Input

    Public Class MaskInfo
        Public Property SaveLiterals As Boolean = True
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private _mask As String = ""
        Private _input As String = ""
        Private ReadOnly _maskInfo As New MaskInfo

        Public ReadOnly Property MaskInfo As MaskInfo
            Get
                Return _maskInfo
            End Get
        End Property

        ' Changing the mask shows the characters already entered in the new mask.
        Public Property EditMask As String
            Get
                Return _mask
            End Get
            Set(ByVal value As String)
                _mask = If(value, "")
                If _mask <> "" Then MyBase.Text = Format(_input)
            End Set
        End Property

        Public Property Value As Object
            Get
                If String.IsNullOrEmpty(_mask) OrElse _maskInfo.SaveLiterals Then Return Text
                Return _input
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        ' With a mask, the characters that fit the mask's places are kept in order and shown in it.
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(_mask) Then
                    MyBase.Text = value
                    Exit Property
                End If
                Dim places As List(Of Char) = MaskPlaces()
                Dim kept As New System.Text.StringBuilder
                For Each ch As Char In If(value, "")
                    If kept.Length < places.Count AndAlso Fits(places(kept.Length), ch) Then kept.Append(ch)
                Next
                _input = kept.ToString()
                MyBase.Text = Format(_input)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Typed characters go into the mask's next place; Backspace removes the last one.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If String.IsNullOrEmpty(_mask) OrElse e.Handled OrElse Me.ReadOnly Then Exit Sub
            e.Handled = True
            If e.KeyChar = ControlChars.Back Then
                If _input.Length > 0 Then Text = _input.Substring(0, _input.Length - 1)
            ElseIf Not Char.IsControl(e.KeyChar) Then
                Text = _input & e.KeyChar
            End If
            SelectionStart = TextLength
        End Sub

        ' The mask's place characters, in order.
        Private Function MaskPlaces() As List(Of Char)
            Dim result As New List(Of Char)
            Dim i As Integer = 0
            Do While i < _mask.Length
                If _mask(i) = "\"c Then
                    i += 1
                ElseIf "09#L?Aa&C".IndexOf(_mask(i)) >= 0 Then
                    result.Add(_mask(i))
                End If
                i += 1
            Loop
            Return result
        End Function

        Private Shared Function Fits(ByVal place As Char, ByVal ch As Char) As Boolean
            Select Case place
                Case "0"c, "9"c, "#"c : Return Char.IsDigit(ch)
                Case "L"c, "?"c : Return Char.IsLetter(ch)
                Case "A"c, "a"c : Return Char.IsLetterOrDigit(ch)
                Case Else : Return Not Char.IsControl(ch)
            End Select
        End Function

        Private Function Format(ByVal input As String) As String
            If input = "" Then Return ""
            Dim sb As New System.Text.StringBuilder
            Dim n As Integer = 0
            Dim i As Integer = 0
            Do While i < _mask.Length
                If _mask(i) = "\"c AndAlso i + 1 < _mask.Length Then
                    i += 1
                    sb.Append(_mask(i))
                ElseIf "09#L?Aa&C".IndexOf(_mask(i)) >= 0 Then
                    If n >= input.Length Then Exit Do
                    sb.Append(input(n))
                    n += 1
                Else
                    sb.Append(_mask(i))
                End If
                i += 1
            Loop
            Return sb.ToString()
        End Function
    End Class

End Namespace
