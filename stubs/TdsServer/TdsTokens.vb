' Token and value encoding of the SQL Server stand-in (see TdsServer.vb): the TDS 7.4 data types
' that SqlClient sends as parameters and that the site reads back.
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>A result column: its name and the TDS type that carries its values.</summary>
Class TdsColumn
    Public ReadOnly Name As String
    Public ReadOnly Type As Byte
    Public ReadOnly Size As Integer

    Sub New(columnName As String, clrType As Type, values As IEnumerable(Of Object))
        Name = columnName
        If clrType Is GetType(Integer) OrElse clrType Is GetType(Short) OrElse clrType Is GetType(Byte) Then
            ' smallint and tinyint values go out as a 4-byte int, so SqlClient reads Int32 where a
            ' SQL Server smallint or tinyint column would give Int16 or Byte.
            Type = &H26 : Size = 4
        ElseIf clrType Is GetType(Long) Then
            Type = &H26 : Size = 8
        ElseIf clrType Is GetType(Boolean) Then
            Type = &H68 : Size = 1
        ElseIf clrType Is GetType(Double) OrElse clrType Is GetType(Single) OrElse clrType Is GetType(Decimal) Then
            ' Decimal and Single values go out as an 8-byte float, so a numeric column reads back
            ' as Double, not the Decimal that a SQL Server decimal column gives.
            Type = &H6D : Size = 8
        ElseIf clrType Is GetType(DateTime) Then
            Type = &H6F : Size = 8
        Else
            ' nvarchar(4000), or nvarchar(max) when a value is longer.
            Type = &HE7
            Size = If(values.Any(Function(v) v IsNot DBNull.Value AndAlso Convert.ToString(v).Length > 4000), &HFFFF, 8000)
        End If
    End Sub
End Class

Class TokenWriter
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly buffer As New MemoryStream()

    ReadOnly Property Length As Integer
        Get
            Return CInt(buffer.Length)
        End Get
    End Property

    Function ToArray() As Byte()
        Return buffer.ToArray()
    End Function

    Sub Byte1(value As Integer)
        buffer.WriteByte(CByte(value))
    End Sub

    Sub UInt16(value As Integer)
        Bytes(BitConverter.GetBytes(CUShort(value)))
    End Sub

    Sub Int32(value As Integer)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Sub Bytes(data As Byte())
        buffer.Write(data, 0, data.Length)
    End Sub

    Sub BVarchar(text As String)
        Byte1(text.Length)
        Bytes(Encoding.Unicode.GetBytes(text))
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Dim w As New TokenWriter()
        w.BVarchar(newValue)
        w.BVarchar(oldValue)
        EnvChangeRaw(type, w.ToArray())
    End Sub

    Sub EnvChangeRaw(type As Integer, values As Byte())
        Byte1(&HE3)
        UInt16(values.Length + 1)
        Byte1(type)
        Bytes(values)
    End Sub

    Sub ErrorToken(message As String, procName As String)
        Dim w As New TokenWriter()
        w.Int32(50000)
        w.Byte1(1)
        w.Byte1(16)
        w.UInt16(message.Length)
        w.Bytes(Encoding.Unicode.GetBytes(message))
        w.BVarchar("qvtag")
        w.BVarchar(procName)
        w.Int32(1)
        Byte1(&HAA)
        UInt16(w.Length)
        Bytes(w.ToArray())
    End Sub

    Sub ReturnStatus(value As Integer)
        Byte1(&H79)
        Int32(value)
    End Sub

    Sub ReturnValue(ordinal As UShort, name As String, value As Object)
        Dim column As New TdsColumn(name, If(value Is DBNull.Value, GetType(Integer), value.GetType()), {value})
        Byte1(&HAC)
        UInt16(ordinal)
        BVarchar(name)
        Byte1(1)
        Int32(0)
        UInt16(1)
        TypeInfo(column)
        TdsValues.Write(Me, column, value)
    End Sub

    Sub ColMetadata(columns As List(Of TdsColumn))
        Byte1(&H81)
        UInt16(columns.Count)
        For Each c As TdsColumn In columns
            Int32(0)
            UInt16(1)
            TypeInfo(c)
            BVarchar(c.Name)
        Next
    End Sub

    Sub TypeInfo(c As TdsColumn)
        Byte1(c.Type)
        If c.Type = &HE7 Then
            UInt16(c.Size)
            Bytes(Collation)
        Else
            Byte1(c.Size)
        End If
    End Sub
End Class

Module TdsValues
    Private ReadOnly BaseDate As New DateTime(1900, 1, 1)

    Sub Write(w As TokenWriter, c As TdsColumn, value As Object)
        If c.Type = &HE7 Then
            Dim data As Byte() = If(value Is DBNull.Value, Nothing, Encoding.Unicode.GetBytes(Convert.ToString(value)))
            If c.Size <> &HFFFF Then
                If data Is Nothing Then w.UInt16(&HFFFF) Else w.UInt16(data.Length) : w.Bytes(data)
            ElseIf data Is Nothing Then
                w.Bytes(BitConverter.GetBytes(ULong.MaxValue))
            Else
                w.Bytes(BitConverter.GetBytes(CULng(data.Length)))
                If data.Length > 0 Then w.Int32(data.Length) : w.Bytes(data)
                w.Int32(0)
            End If
            Return
        End If
        If value Is DBNull.Value Then w.Byte1(0) : Return
        w.Byte1(c.Size)
        Select Case c.Type
            Case &H26
                w.Bytes(If(c.Size = 8, BitConverter.GetBytes(Convert.ToInt64(value)), BitConverter.GetBytes(Convert.ToInt32(value))))
            Case &H68
                w.Byte1(If(CBool(value), 1, 0))
            Case &H6D
                w.Bytes(BitConverter.GetBytes(Convert.ToDouble(value)))
            Case &H6F
                Dim d As DateTime = CDate(value)
                w.Int32((d.Date - BaseDate).Days)
                w.Int32(CInt(Math.Min(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3), 25919999)))
        End Select
    End Sub

    ''' <summary>Reads one parameter's TYPE_INFO and value; DBNull for a null value.</summary>
    Function Read(r As BinaryReader) As Object
        Dim type As Byte = r.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D, &H6F
                r.ReadByte()
                Dim data As Byte() = r.ReadBytes(r.ReadByte())
                If data.Length = 0 Then Return DBNull.Value
                Select Case type
                    Case &H26
                        Select Case data.Length
                            Case 1 : Return CInt(data(0))
                            Case 2 : Return CInt(BitConverter.ToInt16(data, 0))
                            Case 4 : Return BitConverter.ToInt32(data, 0)
                            Case Else : Return BitConverter.ToInt64(data, 0)
                        End Select
                    Case &H68
                        Return data(0) <> 0
                    Case &H6D
                        Return If(data.Length = 4, CDbl(BitConverter.ToSingle(data, 0)), BitConverter.ToDouble(data, 0))
                    Case Else
                        If data.Length = 4 Then Return BaseDate.AddDays(BitConverter.ToUInt16(data, 0)).AddMinutes(BitConverter.ToUInt16(data, 2))
                        Return BaseDate.AddDays(BitConverter.ToInt32(data, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(data, 4) / 0.3))
                End Select
            Case &H6A, &H6C
                r.ReadByte() : r.ReadByte()
                Dim scale As Integer = r.ReadByte()
                Dim length As Integer = r.ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim positive As Boolean = r.ReadByte() = 1
                Dim magnitude As New BigInteger(r.ReadBytes(length - 1).Concat({CByte(0)}).ToArray())
                Dim result As Decimal = CDec(magnitude) / CDec(Math.Pow(10, scale))
                Return If(positive, result, -result)
            Case &HE7, &HA7, &HEF, &HAF
                Dim maxLength As Integer = r.ReadUInt16()
                r.ReadBytes(5)
                Dim data As Byte()
                If maxLength = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim length As Integer = r.ReadUInt16()
                    data = If(length = &HFFFF, Nothing, r.ReadBytes(length))
                End If
                If data Is Nothing Then Return DBNull.Value
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &H63, &H23
                r.ReadInt32()
                r.ReadBytes(5)
                Dim length As Integer = r.ReadInt32()
                If length = -1 Then Return DBNull.Value
                Dim data As Byte() = r.ReadBytes(length)
                Return If(type = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case Else
                ' A parameter of any other type, such as uniqueidentifier, varbinary, date or
                ' datetime2, is refused with an exception here, whereas SQL Server accepts all of
                ' them.
                Throw New NotSupportedException("TDS type 0x" & type.ToString("X2") & " is not supported")
        End Select
    End Function

    Private Function ReadPlp(r As BinaryReader) As Byte()
        Dim total As ULong = r.ReadUInt64()
        If total = ULong.MaxValue Then Return Nothing
        Dim data As New MemoryStream()
        Do
            Dim chunk As Integer = r.ReadInt32()
            If chunk = 0 Then Return data.ToArray()
            data.Write(r.ReadBytes(chunk), 0, chunk)
        Loop
    End Function
End Module
