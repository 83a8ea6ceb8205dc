Namespace Global.Melralin.Solutions.inkcontrols

    ''' <summary>
    ''' A picture with ink. A form binds its strokes (Ink.Save bytes) to the column ZColumnName.
    ''' </summary>
    Public Class swInkPicture
        Inherits Engworks.Ink.InkPictureEx

        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZTableName As String

        ' The column value: the saved ink, or null when there are no strokes.
        Friend Property InkBytes As Object
            Get
                If Ink.Strokes.Count = 0 Then Return DBNull.Value
                Return Ink.Save()
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is Byte() AndAlso CType(value, Byte()).Length > 0 Then Ink.Load(CType(value, Byte()))
            End Set
        End Property

    End Class

    ''' <summary>
    ''' An ink text box; a form binds its Text by ZColumnName.
    ''' </summary>
    Public Class swInkEdit
        Inherits Microsoft.Ink.InkEdit

        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZTableName As String

    End Class

End Namespace
