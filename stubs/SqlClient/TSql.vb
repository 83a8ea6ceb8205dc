' Stands in for SQL Server's T-SQL: rewrites the constructs the program sends into SQLite's dialect.
' Only these: batches without separators, IF [NOT] EXISTS / BEGIN ... END (run by SqlCommand), *= outer
' joins, getdate(), getdate() - N, convert(datetime, convert(varchar, x, 101)), set rowcount, TOP (N),
' db..table and db.dbo.table, sysobjects, + joining a literal, dbo.offsetdate(n), and 'yyyy-M-d' date literals.
Imports System.Text.RegularExpressions

Namespace Global.System.Data.SqlClient

    Friend NotInheritable Class TSql

        Private Const Mark As Char = ChrW(1)
        Private Const I As RegexOptions = RegexOptions.IgnoreCase

        ' Quoted literals become numbered marks, so no rewrite touches the text inside them.
        Public Shared Function Mask(ByVal sql As String, ByVal literals As List(Of String)) As String
            Return Regex.Replace(sql, "'(?:[^']|'')*'", Function(m)
                                                            literals.Add(m.Value)
                                                            Return Mark & (literals.Count - 1).ToString & Mark
                                                        End Function)
        End Function

        ' Puts the literals back; a date such as '1985-3-7' becomes '1985-03-07', the form the reader parses.
        Public Shared Function Unmask(ByVal sql As String, ByVal literals As List(Of String)) As String
            Return Regex.Replace(sql, Mark & "(\d+)" & Mark, Function(m)
                                                                 Dim lit As String = literals(CInt(m.Groups(1).Value))
                                                                 Dim d As Match = Regex.Match(lit, "^'(\d{4})-(\d{1,2})-(\d{1,2})'$")
                                                                 If Not d.Success Then Return lit
                                                                 Return String.Format("'{0}-{1:00}-{2:00}'", d.Groups(1).Value, CInt(d.Groups(2).Value), CInt(d.Groups(3).Value))
                                                             End Function)
        End Function

        ' Dates are stored as text: 'yyyy-MM-dd' for a date alone, else 'yyyy-MM-dd HH:mm:ss'.
        Public Shared Function DateText(ByVal d As DateTime) As String
            Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Globalization.CultureInfo.InvariantCulture)
        End Function

        ' The same text with everything inside parentheses blanked, so searches see only the outer level.
        Private Shared Function TopLevel(ByVal sql As String) As String
            Dim chars() As Char = sql.ToCharArray()
            Dim depth As Integer = 0
            For n As Integer = 0 To chars.Length - 1
                Dim c As Char = chars(n)
                If c = ")"c Then depth -= 1
                If depth > 0 Then chars(n) = " "c
                If c = "("c Then depth += 1
            Next
            Return New String(chars)
        End Function

        ' Splits a masked batch into statements and the words IF, BEGIN and END, at the words that
        ' start a statement (SQL Server needs no separator between them).
        Public Shared Function Split(ByVal sql As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim start As Integer = 0
            For Each m As Match In Regex.Matches(TopLevel(sql), "\b(insert|update|delete|select|if|begin|end|use|sp_attach_db|sp_detach_db|set\s+rowcount)\b", I)
                Dim cur As String = sql.Substring(start, m.Index - start)
                If cur.Trim = "" Then Continue For
                If m.Value.ToLower = "select" Then
                    If Regex.IsMatch(cur, "\bunion(\s+all)?\s*$", I) Then Continue For
                    If Regex.IsMatch(cur, "^\s*insert\b", I) AndAlso Not Regex.IsMatch(TopLevel(cur), "\b(values|select)\b", I) Then Continue For
                End If
                parts.Add(cur.Trim)
                start = m.Index
            Next
            If sql.Substring(start).Trim <> "" Then parts.Add(sql.Substring(start).Trim)
            Return parts
        End Function

        ' One masked statement in SQLite's dialect. rowCount is the connection's SET ROWCOUNT.
        Public Shared Function Translate(ByVal s As String, ByVal rowCount As Integer) As String
            ' dbo.offsetdate(n) is the server's date and time shifted by n hours (gTimeOffset: the kiosk's time zone offset).
            s = Regex.Replace(s, "\bdbo\.offsetdate\s*\(\s*(-?\d+)\s*\)", "datetime('now','localtime','$1 hours')", I)
            s = Regex.Replace(s, "\bgetdate\s*\(\s*\)\s*-\s*(\d+)", "datetime('now','localtime','-$1 days')", I)
            s = Regex.Replace(s, "\bgetdate\s*\(\s*\)", "datetime('now','localtime')", I)
            s = Regex.Replace(s, "\bconvert\s*\(\s*datetime\s*,\s*convert\s*\(\s*varchar\s*,\s*([\w.]+)\s*,\s*101\s*\)\s*\)", "date($1)", I)
            s = Regex.Replace(s, "\b(\w+)\.(dbo)?\.(\w+)", "$1.$3", I)
            s = Regex.Replace(s, "\bdbo\.", "", I)
            ' + beside a quoted literal joins strings.
            s = Regex.Replace(s, "\+(?=\s*" & Mark & ")|(?<=" & Mark & "\s*)\+", "||")
            s = Regex.Replace(s, "\bsysobjects\b", "(select name, case type when 'table' then 'U' else type end as xtype from sqlite_master)", I)
            If s.Contains("*=") Then s = String.Concat(Regex.Split(s, "(\bunion\s+all\b|\bunion\b)", I).Select(AddressOf OuterJoins))
            Dim top As Match = Regex.Match(s, "^\s*select\s+(distinct\s+)?top\s*\(?\s*(\d+)\s*\)?", I)
            If top.Success Then
                s = "select " & top.Groups(1).Value & s.Substring(top.Length) & " limit " & top.Groups(2).Value
            ElseIf rowCount > 0 AndAlso Regex.IsMatch(s, "^\s*select\b", I) Then
                s &= " limit " & rowCount.ToString
            End If
            Return s
        End Function

        ' a.x *= b.y: table b leaves the FROM list for "left join b on a.x = b.y" (one ON for all of
        ' b's predicates), and the predicate in WHERE becomes 1=1.
        Private Shared Function OuterJoins(ByVal part As String) As String
            Const Pred As String = "([\w.]+)\s*\*=\s*([\w.]+)"
            Dim top As String = TopLevel(part)
            Dim f As Match = Regex.Match(top, "\bfrom\b", I)
            Dim w As Match = Regex.Match(top, "\bwhere\b", I)
            If Not part.Contains("*=") OrElse Not f.Success OrElse Not w.Success Then Return part
            Dim joins As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each p As Match In Regex.Matches(part, Pred)
                Dim inner As String = p.Groups(2).Value.Split("."c)(0)
                joins(inner) = If(joins.ContainsKey(inner), joins(inner) & " and ", "") & p.Groups(1).Value & " = " & p.Groups(2).Value
            Next
            Dim tables As List(Of String) = part.Substring(f.Index + 4, w.Index - f.Index - 4).Split(","c).Select(Function(t) t.Trim).ToList
            Dim aliasOf As Func(Of String, String) = Function(t As String) t.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries).Last
            Dim from As String = String.Join(", ", tables.Where(Function(t) Not joins.ContainsKey(aliasOf(t))))
            For Each t As String In tables.Where(Function(x) joins.ContainsKey(aliasOf(x)))
                from &= " left join " & t & " on " & joins(aliasOf(t))
            Next
            Return part.Substring(0, f.Index + 4) & " " & from & " " & Regex.Replace(part.Substring(w.Index), Pred, "1=1")
        End Function

    End Class

End Namespace
