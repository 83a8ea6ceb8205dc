' Stands in for SQL Server's SqlDataReader: reads the rows of the batch's first SELECT from SQLite.
' Whole numbers come back as Integer (SQL Server's int; SQLite gives Int64 for expressions), and dates
' from expressions as dates.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlDataReader
        Implements IDisposable

        Private ReadOnly _r As SqliteDataReader
        Private _closed As Boolean

        ' r is Nothing when the batch had no SELECT.
        Friend Sub New(ByVal r As SqliteDataReader)
            _r = r
        End Sub

        Public Function Read() As Boolean
            Return _r IsNot Nothing AndAlso _r.Read()
        End Function

        Public Sub Close()
            If _r IsNot Nothing Then _r.Close()
            _closed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return If(_r Is Nothing, 0, _r.FieldCount)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(_r.GetOrdinal(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Dim v As Object = _r.GetValue(ordinal)
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            ' An expression such as max(create_dt) or getdate() has no declared type: its date text is a date.
            If TypeOf v Is String AndAlso _r.GetDataTypeName(ordinal) = "" AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d( \d\d:\d\d:\d\d)?$") Then Return DateTime.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture)
            Return v
        End Function

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _r.IsDBNull(ordinal)
        End Function

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return _r.GetInt32(ordinal)
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return _r.GetString(ordinal)
        End Function

        Public Function GetName(ByVal ordinal As Integer) As String
            Return _r.GetName(ordinal)
        End Function

        Friend Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t As Type = _r.GetFieldType(ordinal)
            Return If(t Is GetType(Long), GetType(Integer), t)
        End Function

    End Class

End Namespace
