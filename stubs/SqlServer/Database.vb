' Part of the SQL Server stand-in: turns the program's T-SQL into SQLite and runs it.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Class Database
    Private ReadOnly connection As SqliteConnection
    Private ReadOnly gate As New Object()

    ''' <summary>Opens the database file; a new one is made from the T-SQL schema script.</summary>
    Sub New(file As String, schema As String)
        Dim isNew = Not IO.File.Exists(file)
        connection = New SqliteConnection("Data Source=" & file & ";Version=3")
        connection.Open()
        If isNew AndAlso schema IsNot Nothing Then
            Execute(IO.File.ReadAllText(schema), New Dictionary(Of String, Object))
        End If
    End Sub

    Function Execute(text As String, parameters As Dictionary(Of String, Object)) As List(Of Result)
        Dim results As New List(Of Result)
        ' One lock covers every statement from every connection, so two sessions never run SQL at
        ' the same time, as SQL Server connections can.
        SyncLock gate
            For Each statement In Split(text)
                results.Add(Run(statement, parameters))
            Next
        End SyncLock
        Return results
    End Function

    ''' <summary>Splits a batch at the semicolons that stand outside quotes and brackets.</summary>
    Shared Function Split(text As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim start = 0
        Dim quote As Char = Nothing
        For i = 0 To text.Length - 1
            Dim c = text(i)
            If quote <> Nothing Then
                If c = quote Then quote = Nothing
            ElseIf c = "'"c OrElse c = """"c Then
                quote = c
            ElseIf c = "["c Then
                quote = "]"c
            ElseIf c = ";"c Then
                statements.Add(text.Substring(start, i - start))
                start = i + 1
            End If
        Next
        statements.Add(text.Substring(start))
        ' A statement that is only GO is dropped; SQL Server itself does not know GO, which only
        ' client tools use to cut a script into batches.
        Return statements.Where(Function(s) s.Trim() <> "" AndAlso Not Regex.IsMatch(s, "^\s*GO\s*$", RegexOptions.IgnoreCase)).ToList()
    End Function

    ''' <summary>Applies fix to the parts of the statement outside string literals.</summary>
    Private Shared Function OutsideLiterals(statement As String, fix As Func(Of String, String)) As String
        Dim parts = Regex.Split(statement, "('(?:[^']|'')*')")
        For i = 0 To parts.Length - 1 Step 2
            parts(i) = fix(parts(i))
        Next
        Return String.Concat(parts)
    End Function

    ''' <summary>The T-SQL that the program sends, in SQLite's words.</summary>
    Shared Function Translate(statement As String, parameters As Dictionary(Of String, Object)) As String
        Dim bulk = Regex.Match(statement, "OPENROWSET\s*\(\s*BULK\s*N?'((?:[^']|'')*)'\s*,\s*SINGLE_BLOB\s*\)", RegexOptions.IgnoreCase)
        If bulk.Success Then
            Dim path = bulk.Groups(1).Value.Replace("''", "'").Replace("\", "/")
            If Not IO.File.Exists(path) Then
                Throw New IOException("Cannot bulk load. The file """ & bulk.Groups(1).Value & """ does not exist or you don't have file access rights.")
            End If
            parameters("@BULKCOLUMN") = IO.File.ReadAllBytes(path)
            statement = statement.Remove(bulk.Index, bulk.Length).Insert(bulk.Index, "(SELECT @BULKCOLUMN AS BULKCOLUMN)")
        End If
        Dim limit As String = Nothing
        statement = OutsideLiterals(statement,
            Function(part)
                part = Regex.Replace(part, "(?<![\w\]])N$", "")
                part = Regex.Replace(part, "\(\s*max\s*\)", "", RegexOptions.IgnoreCase)
                Return Regex.Replace(part, "\bTOP\s*(\(\s*(\d+)\s*\)|(\d+))\s*", Function(m)
                                                                                  limit = m.Groups(2).Value & m.Groups(3).Value
                                                                                  Return ""
                                                                              End Function, RegexOptions.IgnoreCase)
            End Function)
        ' Only the last TOP matched survives, and it becomes a LIMIT at the end of the whole
        ' statement, so a TOP inside a subquery limits the outer result here, unlike SQL Server.
        Return If(limit Is Nothing, statement, statement.TrimEnd() & " LIMIT " & limit)
    End Function

    Private Function Run(statement As String, parameters As Dictionary(Of String, Object)) As Result
        Dim result As New Result()
        Select Case Regex.Match(statement, "^\s*(\w+)").Groups(1).Value.ToUpperInvariant()
            Case "SELECT" : result.Command = &HC1
            Case "INSERT" : result.Command = &HC3
            Case "DELETE" : result.Command = &HC4
            Case "UPDATE" : result.Command = &HC5
        End Select
        Using command = connection.CreateCommand()
            command.CommandText = Translate(statement, parameters)
            For Each name As Match In Regex.Matches(command.CommandText, "@\w+")
                If command.Parameters.Contains(name.Value) Then Continue For
                Dim value As Object = Nothing
                If Not parameters.TryGetValue(name.Value, value) Then
                    Throw New ArgumentException("Must declare the scalar variable """ & name.Value & """.")
                End If
                ' Booleans are stored as 1 or 0 and dates as text to the millisecond; they come
                ' back as bit or datetime only where the column's declared type says so.
                If TypeOf value Is Boolean Then value = If(CBool(value), 1L, 0L)
                If TypeOf value Is DateTime Then value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff")
                command.Parameters.Add(New SqliteParameter(name.Value, value))
            Next
            Using reader = command.ExecuteReader()
                result.HasColumns = reader.FieldCount > 0
                Dim declared As New List(Of String)
                For i = 0 To reader.FieldCount - 1
                    result.Names.Add(reader.GetName(i))
                    declared.Add(reader.GetDataTypeName(i).ToLowerInvariant())
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    For i = 0 To row.Length - 1
                        row(i) = reader.GetValue(i)
                    Next
                    result.Rows.Add(row)
                End While
                For i = 0 To declared.Count - 1
                    Dim column = i
                    result.Kinds.Add(KindOf(declared(i), result.Rows.Select(Function(r) r(column))))
                    For Each row In result.Rows
                        row(i) = Convert(result.Kinds(i), row(i))
                    Next
                Next
                result.RowCount = If(result.Command = 0 OrElse result.Command = &HC1, -1, reader.RecordsAffected)
            End Using
        End Using
        Return result
    End Function

    ''' <summary>The SQL Server type of a column: its declared type, else the type of its values.</summary>
    Private Shared Function KindOf(declared As String, values As IEnumerable(Of Object)) As ColumnKind
        If declared.StartsWith("bigint") Then Return ColumnKind.BigInt
        If Regex.IsMatch(declared, "^(int|smallint|tinyint|integer)") Then Return ColumnKind.Int
        If declared.StartsWith("bit") Then Return ColumnKind.Bit
        If Regex.IsMatch(declared, "^(float|real|decimal|numeric|money|double)") Then Return ColumnKind.Float
        If declared.StartsWith("datetime") OrElse declared = "date" Then Return ColumnKind.DateTime
        If Regex.IsMatch(declared, "^(varbinary|binary|image|blob)") Then Return ColumnKind.Binary
        If declared <> "" Then Return ColumnKind.Text
        ' A column with no declared type, such as an expression, takes its type from the values
        ' returned: SELECT 1 gives Int, SELECT 3000000000 gives BigInt, and no rows gives Text,
        ' whereas SQL Server types an expression the same whatever its rows.
        Dim present = values.Where(Function(v) v IsNot Nothing AndAlso Not TypeOf v Is DBNull).ToList()
        If present.Count = 0 Then Return ColumnKind.Text
        If present.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer) Then
            Return If(present.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), ColumnKind.Int, ColumnKind.BigInt)
        End If
        If present.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double) Then Return ColumnKind.Float
        If present.All(Function(v) TypeOf v Is Byte()) Then Return ColumnKind.Binary
        Return ColumnKind.Text
    End Function

    ''' <summary>A stored value in the column's type, converted as SQL Server converts on writing.</summary>
    Private Shared Function Convert(kind As ColumnKind, value As Object) As Object
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
        Select Case kind
            Case ColumnKind.Text
                If TypeOf value Is Byte() Then Return Encoding.Unicode.GetString(CType(value, Byte()))
                If TypeOf value Is Double Then Return CDbl(value).ToString(Globalization.CultureInfo.InvariantCulture)
                If TypeOf value Is DateTime Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
                Return value.ToString()
            Case ColumnKind.Binary
                Return If(TypeOf value Is Byte(), value, Encoding.Unicode.GetBytes(value.ToString()))
            Case ColumnKind.Bit
                If TypeOf value Is String Then
                    Dim text = CStr(value).Trim()
                    If text = "" Then Return False
                    If Boolean.TryParse(text, Nothing) Then Return Boolean.Parse(text)
                    Return Double.Parse(text, Globalization.CultureInfo.InvariantCulture) <> 0
                End If
                Return System.Convert.ToBoolean(value)
            Case ColumnKind.DateTime
                Return If(TypeOf value Is DateTime, value, DateTime.Parse(value.ToString(), Globalization.CultureInfo.InvariantCulture))
            Case Else
                Dim number As Double
                If TypeOf value Is String Then
                    Dim text = CStr(value).Trim()
                    If text <> "" Then number = Double.Parse(text, Globalization.CultureInfo.InvariantCulture)
                Else
                    number = System.Convert.ToDouble(value)
                End If
                Select Case kind
                    Case ColumnKind.Float : Return number
                    Case ColumnKind.Int : Return CInt(Math.Truncate(number))
                    Case Else : Return CLng(Math.Truncate(number))
                End Select
        End Select
    End Function
End Class
