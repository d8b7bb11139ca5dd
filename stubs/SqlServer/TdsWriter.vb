' Part of the SQL Server stand-in: writes the tokens of a TDS reply.

''' <summary>The columns and rows of one statement, or only its row count.</summary>
Class Result
    Public Names As New List(Of String)
    Public Kinds As New List(Of ColumnKind)
    Public Rows As New List(Of Object())
    Public HasColumns As Boolean
    Public RowCount As Long
    Public Command As Integer
End Class

Enum ColumnKind
    Text
    Int
    BigInt
    Bit
    Float
    DateTime
    Binary
End Enum

Class TdsWriter
    Public Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Private ReadOnly buffer As New MemoryStream()

    Function ToArray() As Byte()
        Return buffer.ToArray()
    End Function

    Sub [Byte](value As Integer)
        buffer.WriteByte(CByte(value))
    End Sub

    Sub Bytes(value As Byte())
        buffer.Write(value, 0, value.Length)
    End Sub

    Sub Word(value As Integer)
        Bytes(BitConverter.GetBytes(CUShort(value)))
    End Sub

    Sub Int(value As Integer)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Sub BVarChar(value As String)
        [Byte](value.Length)
        Bytes(Encoding.Unicode.GetBytes(value))
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        [Byte](&HE3)
        Word(3 + 2 * (newValue.Length + oldValue.Length))
        [Byte](type)
        BVarChar(newValue)
        BVarChar(oldValue)
    End Sub

    Sub Done(token As Integer, status As Integer, command As Integer, count As Long)
        [Byte](token)
        Word(status)
        Word(command)
        Bytes(BitConverter.GetBytes(count))
    End Sub

    Sub ErrorToken(message As String)
        Dim server = "STANDIN"
        [Byte](&HAA)
        Word(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        Int(50000)
        [Byte](1)
        [Byte](16)
        Word(message.Length)
        Bytes(Encoding.Unicode.GetBytes(message))
        BVarChar(server)
        [Byte](0)
        Int(1)
    End Sub

    ''' <summary>COLMETADATA and ROW tokens where the statement has columns, then its DONE token.</summary>
    Sub Result(result As Result, doneToken As Integer, status As Integer)
        If result.HasColumns Then
            [Byte](&H81)
            Word(result.Names.Count)
            For i = 0 To result.Names.Count - 1
                Int(0)
                Word(&H5)
                Select Case result.Kinds(i)
                    ' Every text and binary column is sent with the 0xFFFF max length marker,
                    ' whatever size it was declared with.
                    Case ColumnKind.Text : [Byte](&HE7) : Word(&HFFFF) : Bytes(Collation)
                    Case ColumnKind.Binary : [Byte](&HA5) : Word(&HFFFF)
                    Case ColumnKind.Int : [Byte](&H26) : [Byte](4)
                    Case ColumnKind.BigInt : [Byte](&H26) : [Byte](8)
                    Case ColumnKind.Bit : [Byte](&H68) : [Byte](1)
                    Case ColumnKind.Float : [Byte](&H6D) : [Byte](8)
                    Case ColumnKind.DateTime : [Byte](&H6F) : [Byte](8)
                End Select
                BVarChar(result.Names(i))
            Next
            For Each row In result.Rows
                [Byte](&HD1)
                For i = 0 To row.Length - 1
                    Value(result.Kinds(i), row(i))
                Next
            Next
        End If
        Dim count = If(result.HasColumns, result.Rows.Count, result.RowCount)
        Done(doneToken, status Or If(count >= 0, &H10, 0), result.Command, Math.Max(count, 0))
    End Sub

    Private Sub Value(kind As ColumnKind, value As Object)
        Dim isNull = value Is Nothing OrElse TypeOf value Is DBNull
        Select Case kind
            Case ColumnKind.Text, ColumnKind.Binary
                If isNull Then Bytes(BitConverter.GetBytes(ULong.MaxValue)) : Return
                Dim raw = If(kind = ColumnKind.Text, Encoding.Unicode.GetBytes(CStr(value)), CType(value, Byte()))
                Bytes(BitConverter.GetBytes(CULng(raw.Length)))
                If raw.Length > 0 Then Int(raw.Length) : Bytes(raw)
                Int(0)
            Case Else
                If isNull Then [Byte](0) : Return
                Select Case kind
                    Case ColumnKind.Int : [Byte](4) : Int(CInt(value))
                    Case ColumnKind.BigInt : [Byte](8) : Bytes(BitConverter.GetBytes(CLng(value)))
                    Case ColumnKind.Bit : [Byte](1) : [Byte](If(CBool(value), 1, 0))
                    Case ColumnKind.Float : [Byte](8) : Bytes(BitConverter.GetBytes(CDbl(value)))
                    Case ColumnKind.DateTime
                        Dim time = CDate(value)
                        [Byte](8)
                        Int(CInt((time.Date - New DateTime(1900, 1, 1)).TotalDays))
                        Bytes(BitConverter.GetBytes(CUInt(Math.Round(time.TimeOfDay.TotalMilliseconds * 0.3))))
                End Select
        End Select
    End Sub
End Class
