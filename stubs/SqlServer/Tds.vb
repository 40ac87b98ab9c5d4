' Stand-in for Microsoft SQL Server: the TDS 7.4 protocol as Mono's System.Data.SqlClient speaks it.
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace SqlServer

    ''' <summary>
    ''' Carries the TDS wire format for the server: constants for packet types, data types, tokens
    ''' and DONE status bits, plus classes that read requests, build responses and move them over
    ''' the socket. TdsChannel joins a client's packets into one message until a header's status has
    ''' bit 0 set, and cuts each response into packets of at most PacketSize bytes, header included.
    ''' TdsReader walks a request payload with a moving Pos, reading type infos and values from RPC
    ''' parameters: integers and bits become Long, floats, money and decimals become Double, dates
    ''' become text through FormatDate, and a NULL becomes Nothing. TdsWriter appends tokens to a
    ''' memory stream; a token whose length comes first is built in a separate writer so that length
    ''' is known before the body is copied in.
    ''' </summary>
    Friend Module TdsConst
        ' packet types
        Public Const PktBatch As Byte = 1
        Public Const PktRpc As Byte = 3
        Public Const PktReply As Byte = 4
        Public Const PktAttention As Byte = 6
        Public Const PktTransMgr As Byte = 14
        Public Const PktLogin7 As Byte = 16
        Public Const PktPrelogin As Byte = 18
        ' data types
        Public Const TyInt1 As Byte = &H30, TyBit As Byte = &H32, TyInt2 As Byte = &H34, TyInt4 As Byte = &H38, TyInt8 As Byte = &H7F
        Public Const TyDateTim4 As Byte = &H3A, TyFlt4 As Byte = &H3B, TyMoney As Byte = &H3C, TyDateTime As Byte = &H3D
        Public Const TyFlt8 As Byte = &H3E, TyMoney4 As Byte = &H7A
        Public Const TyGuid As Byte = &H24, TyIntN As Byte = &H26, TyBitN As Byte = &H68, TyDecimalN As Byte = &H6A
        Public Const TyNumericN As Byte = &H6C, TyFltN As Byte = &H6D, TyMoneyN As Byte = &H6E, TyDateTimN As Byte = &H6F
        Public Const TyDateN As Byte = &H28, TyTimeN As Byte = &H29, TyDateTime2N As Byte = &H2A, TyDateTimeOffsetN As Byte = &H2B
        Public Const TyBigVarBin As Byte = &HA5, TyBigVarChr As Byte = &HA7, TyBigBinary As Byte = &HAD, TyBigChar As Byte = &HAF
        Public Const TyNVarChar As Byte = &HE7, TyNChar As Byte = &HEF, TyText As Byte = &H23, TyNText As Byte = &H63, TyImage As Byte = &H22
        ' tokens
        Public Const TokColMetadata As Byte = &H81, TokRow As Byte = &HD1, TokDone As Byte = &HFD, TokDoneProc As Byte = &HFE
        Public Const TokDoneInProc As Byte = &HFF, TokReturnStatus As Byte = &H79, TokReturnValue As Byte = &HAC
        Public Const TokEnvChange As Byte = &HE3, TokLoginAck As Byte = &HAD, TokInfo As Byte = &HAB, TokError As Byte = &HAA
        ' done status
        Public Const DoneMore As Integer = 1, DoneError As Integer = 2, DoneCount As Integer = &H10, DoneAttn As Integer = &H20
        ' current command codes
        Public Const CmdSelect As Integer = &HC1, CmdInsert As Integer = &HC3, CmdDelete As Integer = &HC4, CmdUpdate As Integer = &HC5
        Public Const CmdExec As Integer = &HE0
        ' Persian_100_CI_AS: LCID 0x429, ignore case/kana/width, version 1
        Public ReadOnly Collation As Byte() = {&H29, &H4, &HD0, &H10, 0}
    End Module

    ' A data type as TDS describes it.
    Friend Class TdsType
        Public Type As Byte
        Public Length As Integer      ' byte length (fixed types) or max length; &HFFFF = max
        Public Precision As Byte
        Public Scale As Byte
        Public Coll As Byte() = TdsConst.Collation

        Public Shared Function Int(n As Integer) As TdsType
            Return New TdsType With {.Type = TyIntN, .Length = n}
        End Function
        Public Shared ReadOnly Property Bit As TdsType
            Get
                Return New TdsType With {.Type = TyBitN, .Length = 1}
            End Get
        End Property
        Public Shared ReadOnly Property Float As TdsType
            Get
                Return New TdsType With {.Type = TyFltN, .Length = 8}
            End Get
        End Property
        Public Shared ReadOnly Property Money As TdsType
            Get
                Return New TdsType With {.Type = TyMoneyN, .Length = 8}
            End Get
        End Property
        Public Shared ReadOnly Property DateTime As TdsType
            Get
                Return New TdsType With {.Type = TyDateTimN, .Length = 8}
            End Get
        End Property
        Public Shared Function Dec(p As Integer, s As Integer) As TdsType
            Return New TdsType With {.Type = TyDecimalN, .Length = 17, .Precision = CByte(Math.Min(Math.Max(p, 1), 38)), .Scale = CByte(Math.Min(Math.Max(s, 0), 38))}
        End Function
        Public Shared Function NVarChar(maxChars As Integer) As TdsType
            Return New TdsType With {.Type = TyNVarChar, .Length = If(maxChars > 4000, &HFFFF, Math.Max(maxChars, 1) * 2)}
        End Function
        Public Shared Function VarBinary(maxBytes As Integer) As TdsType
            Return New TdsType With {.Type = TyBigVarBin, .Length = If(maxBytes > 8000, &HFFFF, Math.Max(maxBytes, 1))}
        End Function

        ' the T-SQL name, for variables bound from RPC parameters
        Public Function SqlName() As String
            Select Case Type
                Case TyIntN, TyInt4 : Return If(Length = 8, "bigint", If(Length = 2, "smallint", If(Length = 1, "tinyint", "int")))
                Case TyInt8 : Return "bigint"
                Case TyInt2 : Return "smallint"
                Case TyInt1 : Return "tinyint"
                Case TyBit, TyBitN : Return "bit"
                Case TyFlt4, TyFlt8, TyFltN : Return "float"
                Case TyMoney, TyMoney4, TyMoneyN : Return "money"
                Case TyDecimalN, TyNumericN : Return "decimal(" & Precision & "," & Scale & ")"
                Case TyDateTime, TyDateTim4, TyDateTimN, TyDateTime2N, TyDateN : Return "datetime"
                Case TyBigVarBin, TyBigBinary, TyImage : Return "varbinary(max)"
            End Select
            Return "nvarchar(max)"
        End Function
    End Class

    ' Reads a request payload.
    Friend Class TdsReader
        Private ReadOnly _b As Byte()
        Public Pos As Integer

        Public Sub New(b As Byte())
            _b = b
        End Sub

        Public ReadOnly Property AtEnd As Boolean
            Get
                Return Pos >= _b.Length
            End Get
        End Property

        Public ReadOnly Property Data As Byte()
            Get
                Return _b
            End Get
        End Property

        Public Function U8() As Byte
            Pos += 1
            Return _b(Pos - 1)
        End Function
        Public Function U16() As Integer
            Pos += 2
            Return _b(Pos - 2) Or (CInt(_b(Pos - 1)) << 8)
        End Function
        Public Function I32() As Integer
            Pos += 4
            Return BitConverter.ToInt32(_b, Pos - 4)
        End Function
        Public Function U32() As UInteger
            Pos += 4
            Return BitConverter.ToUInt32(_b, Pos - 4)
        End Function
        Public Function I64() As Long
            Pos += 8
            Return BitConverter.ToInt64(_b, Pos - 8)
        End Function
        Public Function Bytes(n As Integer) As Byte()
            Dim r(n - 1) As Byte
            Array.Copy(_b, Pos, r, 0, n)
            Pos += n
            Return r
        End Function
        Public Function UStr(chars As Integer) As String
            Dim s = Encoding.Unicode.GetString(_b, Pos, chars * 2)
            Pos += chars * 2
            Return s
        End Function
        Public Function BVarChar() As String
            Return UStr(U8())
        End Function
        Public Function UsVarChar() As String
            Return UStr(U16())
        End Function

        Public Sub SkipAllHeaders()
            Dim total = I32()
            Pos += total - 4
        End Sub

        Public Function ReadTypeInfo() As TdsType
            Dim t As New TdsType With {.Type = U8()}
            Select Case t.Type
                Case TyInt1 : t.Length = 1
                Case TyBit : t.Length = 1
                Case TyInt2 : t.Length = 2
                Case TyInt4, TyDateTim4, TyFlt4, TyMoney4 : t.Length = 4
                Case TyInt8, TyMoney, TyDateTime, TyFlt8 : t.Length = 8
                Case TyIntN, TyBitN, TyFltN, TyMoneyN, TyDateTimN, TyGuid : t.Length = U8()
                Case TyDecimalN, TyNumericN : t.Length = U8() : t.Precision = U8() : t.Scale = U8()
                Case TyDateN : t.Length = 3
                Case TyTimeN, TyDateTime2N, TyDateTimeOffsetN : t.Scale = U8()
                Case TyBigVarChr, TyBigChar, TyNVarChar, TyNChar : t.Length = U16() : t.Coll = Bytes(5)
                Case TyBigVarBin, TyBigBinary : t.Length = U16()
                Case TyText, TyNText : t.Length = I32() : t.Coll = Bytes(5)
                Case TyImage : t.Length = I32()
                Case Else
                    Throw New TSqlException(8009, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & t.Type.ToString("X2") & " is not supported.")
            End Select
            Return t
        End Function

        Private Function Plp() As Byte()
            Dim total = I64()
            If total = -1 Then Return Nothing
            Dim ms As New MemoryStream()
            Do
                Dim n = I32()
                If n = 0 Then Exit Do
                ms.Write(_b, Pos, n)
                Pos += n
            Loop
            Return ms.ToArray()
        End Function

        Private Shared Function CodePageOf(coll As Byte()) As Encoding
            Try
                Dim lcid = coll(0) Or (CInt(coll(1)) << 8) Or ((CInt(coll(2)) And &HF) << 16)
                Dim cp = New Globalization.CultureInfo(lcid).TextInfo.ANSICodePage
                Return Encoding.GetEncoding(cp)
            Catch
                Return Encoding.GetEncoding(1256)
            End Try
        End Function

        Private Shared ReadOnly Day0 As New DateTime(1900, 1, 1)

        ' a value of the given type; Nothing for NULL
        Public Function ReadValue(t As TdsType) As Object
            Select Case t.Type
                Case TyInt1 : Return CLng(U8())
                Case TyBit : Return CLng(U8())
                Case TyInt2 : Return CLng((U16() << 16) >> 16)
                Case TyInt4 : Return CLng(I32())
                Case TyInt8 : Return I64()
                Case TyFlt4 : Pos += 4 : Return CDbl(BitConverter.ToSingle(_b, Pos - 4))
                Case TyFlt8 : Pos += 8 : Return BitConverter.ToDouble(_b, Pos - 8)
                Case TyMoney, TyMoney4, TyDateTime, TyDateTim4
                    Return FixedValue(t.Type, t.Length)
                Case TyIntN, TyBitN, TyFltN, TyMoneyN, TyDateTimN
                    Dim n = U8()
                    If n = 0 Then Return Nothing
                    Select Case t.Type
                        Case TyIntN
                            Select Case n
                                Case 1 : Return CLng(U8())
                                Case 2 : Return CLng((U16() << 16) >> 16)
                                Case 4 : Return CLng(I32())
                                Case Else : Return I64()
                            End Select
                        Case TyBitN : Return CLng(If(U8() <> 0, 1, 0))
                        Case TyFltN
                            If n = 4 Then Pos += 4 : Return CDbl(BitConverter.ToSingle(_b, Pos - 4))
                            Pos += 8 : Return BitConverter.ToDouble(_b, Pos - 8)
                        Case TyMoneyN : Return FixedValue(If(n = 4, TyMoney4, TyMoney), n)
                        Case Else : Return FixedValue(If(n = 4, TyDateTim4, TyDateTime), n)
                    End Select
                Case TyGuid
                    Dim n = U8()
                    If n = 0 Then Return Nothing
                    Return New Guid(Bytes(16)).ToString()
                Case TyDecimalN, TyNumericN
                    Dim n = U8()
                    If n = 0 Then Return Nothing
                    Dim sign = U8()
                    Dim mag = Bytes(n - 1)
                    Dim d As Decimal = 0
                    For k = mag.Length - 1 To 0 Step -1
                        d = d * 256D + mag(k)
                    Next
                    For k = 1 To t.Scale
                        d /= 10D
                    Next
                    Return CDbl(If(sign = 1, d, -d))
                Case TyDateN
                    Dim n = U8()
                    If n = 0 Then Return Nothing
                    Dim days = U8() Or (CInt(U8()) << 8) Or (CInt(U8()) << 16)
                    Return FormatDate(New DateTime(1, 1, 1).AddDays(days))
                Case TyDateTime2N, TyTimeN, TyDateTimeOffsetN
                    Dim n = U8()
                    If n = 0 Then Return Nothing
                    Dim tlen = If(t.Scale <= 2, 3, If(t.Scale <= 4, 4, 5))
                    Dim ticks As Long = 0
                    For k = 0 To tlen - 1
                        ticks = ticks Or (CLng(U8()) << (8 * k))
                    Next
                    For k = t.Scale To 6
                        ticks *= 10
                    Next
                    If t.Type = TyTimeN Then Return New TimeSpan(ticks).ToString()
                    Dim days = U8() Or (CInt(U8()) << 8) Or (CInt(U8()) << 16)
                    If t.Type = TyDateTimeOffsetN Then Pos += 2
                    Return FormatDate(New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks))
                Case TyBigVarChr, TyBigChar, TyNVarChar, TyNChar, TyBigVarBin, TyBigBinary
                    Dim raw As Byte()
                    If t.Length = &HFFFF Then
                        raw = Plp()
                    Else
                        Dim n = U16()
                        If n = &HFFFF Then Return Nothing
                        raw = Bytes(n)
                    End If
                    If raw Is Nothing Then Return Nothing
                    Select Case t.Type
                        Case TyNVarChar, TyNChar : Return Encoding.Unicode.GetString(raw)
                        Case TyBigVarChr, TyBigChar : Return CodePageOf(t.Coll).GetString(raw)
                        Case Else : Return raw
                    End Select
                Case TyText, TyNText, TyImage
                    Dim ptrLen = U8()
                    If ptrLen = 0 Then Return Nothing
                    Pos += ptrLen + 8
                    Dim n = I32()
                    Dim raw = Bytes(n)
                    If t.Type = TyNText Then Return Encoding.Unicode.GetString(raw)
                    If t.Type = TyText Then Return CodePageOf(t.Coll).GetString(raw)
                    Return raw
            End Select
            Return Nothing
        End Function

        Private Function FixedValue(type As Byte, n As Integer) As Object
            Select Case type
                Case TyMoney
                    Dim hi = CLng(I32())
                    Dim lo = CLng(U32())
                    Return CDbl(((hi << 32) Or lo) / 10000D)
                Case TyMoney4 : Return CDbl(I32() / 10000D)
                Case TyDateTime
                    Dim days = I32()
                    Dim ticks = U32()
                    Return FormatDate(Day0.AddDays(days).AddMilliseconds(Math.Round(ticks * 10.0 / 3.0)))
                Case Else ' smalldatetime
                    Dim days = U16()
                    Dim mins = U16()
                    Return FormatDate(Day0.AddDays(days).AddMinutes(mins))
            End Select
        End Function
    End Class

    ' Builds a response and sends it in packets.
    Friend Class TdsWriter
        Private ReadOnly _ms As New MemoryStream()

        Public ReadOnly Property Length As Long
            Get
                Return _ms.Length
            End Get
        End Property

        Public Sub U8(v As Integer)
            _ms.WriteByte(CByte(v And &HFF))
        End Sub
        Public Sub U16(v As Integer)
            _ms.WriteByte(CByte(v And &HFF)) : _ms.WriteByte(CByte((v >> 8) And &HFF))
        End Sub
        Public Sub I32(v As Integer)
            _ms.Write(BitConverter.GetBytes(v), 0, 4)
        End Sub
        Public Sub U32(v As UInteger)
            _ms.Write(BitConverter.GetBytes(v), 0, 4)
        End Sub
        Public Sub I64(v As Long)
            _ms.Write(BitConverter.GetBytes(v), 0, 8)
        End Sub
        Public Sub Bytes(b As Byte())
            _ms.Write(b, 0, b.Length)
        End Sub
        Public Sub BVarChar(s As String)
            s = If(s, "")
            If s.Length > 255 Then s = s.Substring(0, 255)
            U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub
        Public Sub UsVarChar(s As String)
            s = If(s, "")
            U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
        End Sub

        Public Function ToArray() As Byte()
            Return _ms.ToArray()
        End Function

        Public Sub Clear()
            _ms.SetLength(0)
        End Sub

        ' ---------------------------------------------------------------- tokens

        Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
            Dim body As New TdsWriter
            body.U8(type) : body.BVarChar(newValue) : body.BVarChar(oldValue)
            U8(TokEnvChange) : U16(CInt(body.Length)) : Bytes(body.ToArray())
        End Sub

        Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
            Dim body As New TdsWriter
            body.U8(type)
            body.U8(newValue.Length) : body.Bytes(newValue)
            body.U8(oldValue.Length) : body.Bytes(oldValue)
            U8(TokEnvChange) : U16(CInt(body.Length)) : Bytes(body.ToArray())
        End Sub

        Public Sub LoginAck()
            Dim body As New TdsWriter
            body.U8(1)
            body.Bytes(New Byte() {&H74, 0, 0, 4})
            body.BVarChar("Microsoft SQL Server")
            body.Bytes(New Byte() {12, 0, 7, &HD0})
            U8(TokLoginAck) : U16(CInt(body.Length)) : Bytes(body.ToArray())
        End Sub

        Public Sub Message(isError As Boolean, number As Integer, state As Integer, severity As Integer, text As String, procName As String, line As Integer)
            Dim body As New TdsWriter
            body.I32(number) : body.U8(state) : body.U8(severity)
            If text.Length > 4000 Then text = text.Substring(0, 4000)
            body.UsVarChar(text)
            ' The server name in every message is this fixed text, unlike SQL Server, which sends
            ' its own instance name.
            body.BVarChar("SQLSTANDIN")
            body.BVarChar(procName)
            body.I32(line)
            U8(If(isError, TokError, TokInfo)) : U16(CInt(body.Length)) : Bytes(body.ToArray())
        End Sub

        Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
            U8(token) : U16(status) : U16(curCmd) : I64(count)
        End Sub

        Public Sub TypeInfo(t As TdsType)
            U8(t.Type)
            Select Case t.Type
                Case TyIntN, TyBitN, TyFltN, TyMoneyN, TyDateTimN, TyGuid : U8(t.Length)
                Case TyDecimalN, TyNumericN : U8(17) : U8(t.Precision) : U8(t.Scale)
                Case TyDateN
                Case TyTimeN, TyDateTime2N, TyDateTimeOffsetN : U8(t.Scale)
                Case TyBigVarChr, TyBigChar, TyNVarChar, TyNChar : U16(t.Length) : Bytes(t.Coll)
                Case TyBigVarBin, TyBigBinary : U16(t.Length)
            End Select
        End Sub

        Public Sub ColMetadata(names As IList(Of String), types As IList(Of TdsType))
            U8(TokColMetadata)
            U16(names.Count)
            For k = 0 To names.Count - 1
                I32(0)
                ' Every column is flagged nullable with user type 0, so NOT NULL columns are also
                ' reported as nullable, unlike SQL Server.
                U16(1) ' nullable
                TypeInfo(types(k))
                BVarChar(names(k))
            Next
        End Sub

        Private Shared ReadOnly Day0 As New DateTime(1900, 1, 1)

        ' writes a value; converts where it can and writes NULL where it cannot
        Public Sub Value(t As TdsType, v As Object)
            Try
                ValueCore(t, v)
            Catch ex As TSqlException
                Throw
            Catch
                ValueCore(t, Nothing)
            End Try
        End Sub

        Private Sub ValueCore(t As TdsType, v As Object)
            Dim isNull = Values.IsNull(v)
            Select Case t.Type
                Case TyIntN
                    If isNull Then U8(0) : Return
                    Dim n = Values.ToNumber(If(TypeOf v Is DateTime, Values.Coerce(v, "bigint"), v))
                    If n Is Nothing Then U8(0) : Return
                    Dim l = If(TypeOf n Is Double, CLng(Math.Truncate(CDbl(n))), CLng(n))
                    Select Case t.Length
                        Case 1 : U8(1) : U8(CInt(l And &HFF))
                        Case 2 : U8(2) : U16(CInt(l And &HFFFF))
                        Case 4 : U8(4) : I32(CInt(l))
                        Case Else : U8(8) : I64(l)
                    End Select
                Case TyBitN
                    If isNull Then U8(0) : Return
                    Dim n = Values.ToNumber(v)
                    If n Is Nothing Then
                        Dim s = CStr(v).Trim()
                        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then n = 1L Else If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then n = 0L
                    End If
                    If n Is Nothing Then U8(0) : Return
                    U8(1) : U8(If(CDbl(n) <> 0, 1, 0))
                Case TyFltN
                    If isNull Then U8(0) : Return
                    Dim n = Values.ToNumber(v)
                    If n Is Nothing Then U8(0) : Return
                    If t.Length = 4 Then
                        U8(4) : Bytes(BitConverter.GetBytes(CSng(n)))
                    Else
                        U8(8) : Bytes(BitConverter.GetBytes(CDbl(n)))
                    End If
                Case TyMoneyN
                    If isNull Then U8(0) : Return
                    Dim n = Values.ToNumber(v)
                    If n Is Nothing Then U8(0) : Return
                    Dim m = CLng(Math.Round(CDec(n) * 10000D))
                    If t.Length = 4 Then
                        U8(4) : I32(CInt(m))
                    Else
                        U8(8) : I32(CInt(m >> 32)) : U32(CUInt(m And &HFFFFFFFFL))
                    End If
                Case TyDecimalN, TyNumericN
                    If isNull Then U8(0) : Return
                    Dim n = Values.ToNumber(v)
                    If n Is Nothing Then U8(0) : Return
                    Dim d = Math.Round(CDec(n), t.Scale, MidpointRounding.AwayFromZero)
                    Dim neg = d < 0
                    d = Math.Abs(d)
                    For k = 1 To t.Scale
                        d *= 10D
                    Next
                    Dim bits = Decimal.GetBits(Decimal.Truncate(d))
                    U8(17) : U8(If(neg, 0, 1))
                    I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
                Case TyDateTimN
                    If isNull Then U8(0) : Return
                    Dim d = CDate(Values.ToDate(v))
                    Dim days = CInt(Math.Floor((d.Date - Day0).TotalDays))
                    Dim ticks = CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                    If t.Length = 4 Then
                        U8(4) : U16(days) : U16(CInt(d.TimeOfDay.TotalMinutes))
                    Else
                        U8(8) : I32(days) : U32(ticks)
                    End If
                Case TyNVarChar, TyNChar, TyBigVarChr, TyBigChar
                    Dim raw As Byte() = Nothing
                    If Not isNull Then
                        Dim s = Values.ToStr(v)
                        ' Non-Unicode text is always encoded with one fixed code page, and t.Coll
                        ' is ignored, unlike SQL Server, which encodes it by the column's
                        ' collation.
                        raw = If(t.Type = TyNVarChar OrElse t.Type = TyNChar, Encoding.Unicode.GetBytes(s), Encoding.GetEncoding(1256).GetBytes(s))
                    End If
                    VarBytes(t, raw)
                Case TyBigVarBin, TyBigBinary
                    Dim raw As Byte() = Nothing
                    If Not isNull Then raw = If(TypeOf v Is Byte(), CType(v, Byte()), CType(Values.Coerce(v, "varbinary"), Byte()))
                    VarBytes(t, raw)
                Case Else
                    Throw New InvalidOperationException("type " & t.Type)
            End Select
        End Sub

        Private Sub VarBytes(t As TdsType, raw As Byte())
            If t.Length = &HFFFF Then
                If raw Is Nothing Then I64(-1) : Return
                I64(raw.Length)
                If raw.Length > 0 Then I32(raw.Length) : Bytes(raw)
                I32(0)
            Else
                If raw Is Nothing Then U16(&HFFFF) : Return
                If raw.Length > t.Length Then ReDim Preserve raw(t.Length - 1)
                U16(raw.Length) : Bytes(raw)
            End If
        End Sub

    End Class

    ' The socket side: messages in, packets out.
    Friend Class TdsChannel
        Private ReadOnly _s As NetworkStream
        Public PacketSize As Integer = 4096

        Public Sub New(s As NetworkStream)
            _s = s
        End Sub

        Private Function ReadExact(n As Integer) As Byte()
            Dim b(n - 1) As Byte
            Dim got = 0
            While got < n
                Dim r = _s.Read(b, got, n - got)
                If r <= 0 Then Return Nothing
                got += r
            End While
            Return b
        End Function

        ' one message; Nothing when the client went away
        Public Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
            Dim ms As New MemoryStream()
            Dim first = True
            Do
                Dim hdr = ReadExact(8)
                If hdr Is Nothing Then Return Nothing
                Dim len = (CInt(hdr(2)) << 8) Or hdr(3)
                If first Then type = hdr(0) : status = hdr(1) : first = False
                If len > 8 Then
                    Dim body = ReadExact(len - 8)
                    If body Is Nothing Then Return Nothing
                    ms.Write(body, 0, body.Length)
                End If
                If (hdr(1) And 1) <> 0 Then Exit Do
            Loop
            Return ms.ToArray()
        End Function

        Public Sub Send(type As Byte, data As Byte())
            Dim maxBody = PacketSize - 8
            Dim off = 0
            Dim id = 1
            Do
                Dim n = Math.Min(maxBody, data.Length - off)
                Dim last = off + n >= data.Length
                Dim pkt(n + 7) As Byte
                pkt(0) = type
                pkt(1) = CByte(If(last, 1, 0))
                pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
                ' Bytes 4 and 5 of the header stay zero, so no session id is sent, unlike SQL
                ' Server, which puts the connection's SPID there in every packet.
                pkt(6) = CByte(id And &HFF)
                Array.Copy(data, off, pkt, 8, n)
                _s.Write(pkt, 0, pkt.Length)
                off += n
                id += 1
                If last Then Exit Do
            Loop
            _s.Flush()
        End Sub
    End Class

End Namespace
