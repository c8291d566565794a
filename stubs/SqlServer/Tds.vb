' A stand-in for Microsoft SQL Server (not the real thing): the TDS data types and tokens it
' reads from and writes to System.Data.SqlClient (type info, values, DONE, ERROR, ENVCHANGE ...).
Imports System.IO
Imports System.Numerics
Imports System.Text
Imports System.Globalization

Public Class TdsType
    ' Code is the TDS type byte; Len the value size (fixed/N types) or the max byte length
    ' (character and binary types, &HFFFF = MAX, sent in PLP chunks).
    Public Code As Byte, Len As Integer, Prec As Byte, Scale As Byte
    ' NotNull: a NOT NULL result column, sent in the fixed-length form SqlClient expects for it.
    Public NotNull As Boolean
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Shared ReadOnly Epoch As New DateTime(1900, 1, 1)

    Sub New(code As Byte, len As Integer, Optional prec As Byte = 0, Optional scale As Byte = 0)
        Me.Code = code : Me.Len = len : Me.Prec = prec : Me.Scale = scale
    End Sub

    Function IsChar() As Boolean
        Return Code = &HE7 OrElse Code = &HEF OrElse Code = &HA7 OrElse Code = &HAF
    End Function

    ' Reads TYPE_INFO of an RPC parameter.
    Shared Function Read(r As BinaryReader) As TdsType
        Dim c = r.ReadByte()
        Select Case c
            Case &H30, &H32 : Return New TdsType(c, 1)
            Case &H34 : Return New TdsType(c, 2)
            Case &H38, &H3B, &H3A, &H7A : Return New TdsType(c, 4)
            Case &H7F, &H3E, &H3D, &H3C : Return New TdsType(c, 8)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : Return New TdsType(c, r.ReadByte())
            Case &H6A, &H6C : Return New TdsType(c, r.ReadByte(), r.ReadByte(), r.ReadByte())
            Case &H28 : Return New TdsType(c, 3)
            Case &H29, &H2A, &H2B : Return New TdsType(c, 0, 0, r.ReadByte())
            Case &HA7, &HAF, &HE7, &HEF
                Dim t As New TdsType(c, r.ReadUInt16()) : r.ReadBytes(5) : Return t
            Case &HA5, &HAD : Return New TdsType(c, r.ReadUInt16())
            Case &H23, &H63
                Dim t As New TdsType(c, r.ReadInt32()) : r.ReadBytes(5) : Return t
            Case &H22 : Return New TdsType(c, r.ReadInt32())
        End Select
        ' Any type code not listed here, such as xml or sql_variant, throws NotSupportedException
        ' in this stub, where SQL Server accepts such parameters.
        Throw New NotSupportedException("TDS type 0x" & c.ToString("X2") & " is not handled by this stand-in")
    End Function

    ' Reads a value of this type; DBNull for NULL.
    Function ReadValue(r As BinaryReader) As Object
        Dim n As Integer, b As Byte()
        Select Case Code
            Case &H30, &H32, &H34, &H38, &H3B, &H3A, &H7A, &H7F, &H3E, &H3D, &H3C : n = Len
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                If Len = &HFFFF Then
                    b = ReadPlp(r)
                Else
                    n = r.ReadUInt16() : b = If(n = &HFFFF, Nothing, r.ReadBytes(n))
                End If
                If b Is Nothing Then Return DBNull.Value
                If Code = &HE7 OrElse Code = &HEF Then Return Encoding.Unicode.GetString(b)
                ' Non-Unicode character data is decoded as Latin-1 whatever collation the client
                ' sent, and that collation is skipped unread in Read; SQL Server decodes such data
                ' by the collation's code page.
                Return If(IsChar(), CObj(Encoding.Latin1.GetString(b)), b)
            Case &H23, &H63, &H22
                n = r.ReadInt32() : If n < 0 Then Return DBNull.Value
                b = r.ReadBytes(n)
                Return If(Code = &H63, Encoding.Unicode.GetString(b), If(Code = &H23, CObj(Encoding.Latin1.GetString(b)), b))
            Case Else
                n = r.ReadByte() : If n = 0 Then Return DBNull.Value
        End Select
        b = r.ReadBytes(n)
        Select Case Code
            Case &H30, &H34, &H38, &H7F, &H26
                Select Case n
                    Case 1 : Return b(0)
                    Case 2 : Return BitConverter.ToInt16(b, 0)
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H32, &H68 : Return b(0) <> 0
            Case &H3B, &H3E, &H6D : Return If(n = 4, CObj(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H3C, &H7A, &H6E
                If n = 4 Then Return BitConverter.ToInt32(b, 0) / 10000D
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H3D, &H3A, &H6F
                If n = 4 Then Return Epoch.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return Epoch.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
            Case &H6A, &H6C
                Dim m = New BigInteger(b.Skip(1).Concat({CByte(0)}).ToArray())
                Dim v = CDec(m) / CDec(BigInteger.Pow(10, Scale))
                Return If(b(0) = 0, -v, v)
            Case &H24 : Return New Guid(b)
            Case &H28 : Return DateTime.MinValue.AddDays(Day3(b, 0))
            Case &H2A
                Dim t = b.Take(n - 3).Concat(New Byte(8 - (n - 3)) {}).ToArray()
                Return DateTime.MinValue.AddDays(Day3(b, n - 3)).AddTicks(CLng(BitConverter.ToInt64(t, 0) * 10 ^ (7 - Scale)))
        End Select
        ' Read accepts type info for time and datetimeoffset, but a non-NULL value of either
        ' throws here, where SQL Server takes such parameters.
        Throw New NotSupportedException("TDS type 0x" & Code.ToString("X2") & " is not handled by this stand-in")
    End Function

    Shared Function Day3(b As Byte(), i As Integer) As Integer
        Return b(i) Or (CInt(b(i + 1)) << 8) Or (CInt(b(i + 2)) << 16)
    End Function

    Shared Function ReadPlp(r As BinaryReader) As Byte()
        If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = r.ReadInt32() : If n = 0 Then Exit Do
            ms.Write(r.ReadBytes(n))
        Loop
        Return ms.ToArray()
    End Function

    ' The nullable form used for results and return values.
    Function Nullable() As TdsType
        Select Case Code
            Case &H30, &H34, &H38, &H7F : Return New TdsType(&H26, Len)
            Case &H32 : Return New TdsType(&H68, 1)
            Case &H3B, &H3E : Return New TdsType(&H6D, Len)
            ' Date and datetime2 results go back as datetime in this stub, unlike SQL Server,
            ' which sends them in their own types.
            Case &H3D, &H3A, &H28, &H2A : Return New TdsType(&H6F, 8)
            ' Money and smallmoney results go out as decimal(19,4) here; SQL Server sends them as
            ' money.
            Case &H3C, &H7A, &H6E : Return New TdsType(&H6A, 17, 19, 4)
            ' Text, ntext, binary, varbinary, image, uniqueidentifier, time and datetimeoffset
            ' results all become nvarchar(max) here, where SQL Server returns each in its own
            ' type.
            Case &H23, &H63, &HA5, &HAD, &H22, &H24, &H29, &H2B : Return New TdsType(&HE7, &HFFFF)
        End Select
        Return Me
    End Function

    Function FixedCode() As Byte
        If Not NotNull Then Return 0
        Select Case Code
            Case &H26 : Return If(Len = 1, &H30, If(Len = 2, &H34, If(Len = 4, &H38, &H7F)))
            Case &H68 : Return &H32
            Case &H6D : Return If(Len = 4, &H3B, &H3E)
            Case &H6F : Return &H3D
        End Select
        Return 0
    End Function

    Sub WriteInfo(w As BinaryWriter)
        If FixedCode() <> 0 Then w.Write(FixedCode()) : Return
        w.Write(Code)
        Select Case Code
            Case &H6A, &H6C : w.Write(CByte(17)) : w.Write(Prec) : w.Write(Scale)
            Case &HE7, &HEF, &HA7, &HAF : w.Write(CUShort(Len)) : w.Write(Collation)
            Case Else : w.Write(CByte(Len))
        End Select
    End Sub

    Sub WriteValue(w As BinaryWriter, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        If IsChar() Then
            Dim b = If(isNull, Nothing, If(Code = &HE7 OrElse Code = &HEF, Encoding.Unicode, Encoding.Latin1).GetBytes(Str(v)))
            If Len <> &HFFFF Then
                If isNull Then w.Write(UShort.MaxValue) Else w.Write(CUShort(b.Length)) : w.Write(b)
            ElseIf isNull Then
                w.Write(ULong.MaxValue)
            Else
                w.Write(CULng(b.Length))
                If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                w.Write(0)
            End If
            Return
        End If
        If isNull Then w.Write(CByte(0)) : Return
        Dim ci = CultureInfo.InvariantCulture, lenByte = FixedCode() = 0
        Select Case Code
            Case &H26
                If lenByte Then w.Write(CByte(Len))
                Select Case Len
                    Case 1 : w.Write(Convert.ToByte(v, ci))
                    Case 2 : w.Write(Convert.ToInt16(v, ci))
                    Case 4 : w.Write(Convert.ToInt32(v, ci))
                    Case Else : w.Write(Convert.ToInt64(v, ci))
                End Select
            Case &H68
                If lenByte Then w.Write(CByte(1))
                w.Write(CByte(If(ToBool(v), 1, 0)))
            Case &H6D
                If lenByte Then w.Write(CByte(Len))
                If Len = 4 Then w.Write(Convert.ToSingle(v, ci)) Else w.Write(Convert.ToDouble(v, ci))
            Case &H6F
                Dim d = Convert.ToDateTime(v, ci)
                Dim days = (d.Date - Epoch).Days, t = CLng(Math.Round(d.TimeOfDay.Ticks / 10000.0 * 0.3))
                If t >= 25920000 Then days += 1 : t = 0
                If lenByte Then w.Write(CByte(8))
                w.Write(days) : w.Write(CUInt(t))
            Case &H6A, &H6C
                Dim d = Math.Round(Convert.ToDecimal(v, ci), Scale)
                Dim m = BigInteger.Abs(New BigInteger(d * CDec(BigInteger.Pow(10, Scale))))
                Dim mb = m.ToByteArray()
                w.Write(CByte(17)) : w.Write(CByte(If(d < 0, 0, 1)))
                w.Write(mb.Concat(New Byte(16) {}).Take(16).ToArray())
            Case Else : Throw New NotSupportedException("cannot send TDS type 0x" & Code.ToString("X2"))
        End Select
    End Sub

    Shared Function ToBool(v As Object) As Boolean
        If TypeOf v Is String Then Return v = "1" OrElse String.Equals(v, "true", StringComparison.OrdinalIgnoreCase)
        Return Convert.ToDecimal(v, CultureInfo.InvariantCulture) <> 0
    End Function

    Shared Function Str(v As Object) As String
        If TypeOf v Is Byte() Then Return Convert.ToHexString(v)
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function
End Class

' Writes the tokens of one response into a buffer.
Public Class TokenWriter
    Public ReadOnly Buf As New MemoryStream
    Public ReadOnly W As BinaryWriter
    Sub New()
        W = New BinaryWriter(Buf)
    End Sub

    Shared Sub BVarChar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    ' A token with a 2-byte length before its body.
    Sub Token(t As Byte, body As Action(Of BinaryWriter))
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        body(bw)
        W.Write(t) : W.Write(CUShort(ms.Length)) : W.Write(ms.ToArray())
    End Sub

    Sub Done(t As Byte, status As Integer, curCmd As Integer, count As Long)
        W.Write(t) : W.Write(CUShort(status)) : W.Write(CUShort(curCmd)) : W.Write(count)
    End Sub

    Sub EnvString(type As Byte, newV As String, oldV As String)
        Token(&HE3, Sub(b)
                        b.Write(type) : BVarChar(b, newV) : BVarChar(b, oldV)
                    End Sub)
    End Sub

    Sub EnvBytes(type As Byte, newV As Byte(), oldV As Byte())
        Token(&HE3, Sub(b)
                        b.Write(type) : b.Write(CByte(newV.Length)) : b.Write(newV) : b.Write(CByte(oldV.Length)) : b.Write(oldV)
                    End Sub)
    End Sub

    Sub [Error](number As Integer, cls As Byte, msg As String)
        Token(&HAA, Sub(b)
                        b.Write(number) : b.Write(CByte(1)) : b.Write(cls)
                        b.Write(CUShort(msg.Length)) : b.Write(Encoding.Unicode.GetBytes(msg))
                        BVarChar(b, "127.0.0.1") : BVarChar(b, "") : b.Write(1)
                    End Sub)
    End Sub

    Sub LoginAck()
        Token(&HAD, Sub(b)
                        b.Write(CByte(1)) : b.Write(New Byte() {&H74, 0, 0, 4})
                        BVarChar(b, "Microsoft SQL Server") : b.Write(New Byte() {15, 0, 7, &HD0})
                    End Sub)
    End Sub

    Sub ReturnValue(ordinal As Integer, name As String, t As TdsType, v As Object)
        W.Write(CByte(&HAC)) : W.Write(CUShort(ordinal)) : BVarChar(W, name) : W.Write(CByte(1))
        W.Write(0) : W.Write(CUShort(1)) : t.WriteInfo(W) : t.WriteValue(W, v)
    End Sub
End Class
