' SQL Server の代役(スタンドイン)です。本物の SQL Server の代わりに TDS で応答し、T-SQL を
' PostgreSQL 用に書き換えて私設の PostgreSQL クラスタで実行します。
' このファイル: TDS 7.4 の読み書き(パケット、トークン、パラメーターと値の型)。
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>TDS のメッセージ(トークン列など)をリトルエンディアンで書く。</summary>
Public Class TdsWriter
    Private ReadOnly ms As New MemoryStream

    Public Const TokColMetadata As Byte = &H81
    Public Const TokRow As Byte = &HD1
    Public Const TokDone As Byte = &HFD
    Public Const TokDoneProc As Byte = &HFE
    Public Const TokDoneInProc As Byte = &HFF
    Public Const TokError As Byte = &HAA
    Public Const TokInfo As Byte = &HAB
    Public Const TokLoginAck As Byte = &HAD
    Public Const TokEnvChange As Byte = &HE3
    Public Const TokReturnStatus As Byte = &H79

    Public Const DoneFinal As Integer = &H0
    Public Const DoneMore As Integer = &H1
    Public Const DoneError As Integer = &H2
    Public Const DoneCount As Integer = &H10
    Public Const DoneAttn As Integer = &H20

    ''' <summary>照合順序 Japanese_CI_AS(LCID 0x411、大文字小文字・かな・幅を区別しない)</summary>
    Public Shared ReadOnly Collation As Byte() = {&H11, &H4, &HD0, &H0, &H0}

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(ms.Length)
        End Get
    End Property

    Public Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    Public Sub Clear()
        ms.SetLength(0)
    End Sub

    Public Sub U8(v As Integer)
        ms.WriteByte(CByte(v And &HFF))
    End Sub

    Public Sub U16(v As Integer)
        U8(v)
        U8(v >> 8)
    End Sub

    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub U32(v As UInteger)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub Bytes(b As Byte())
        ms.Write(b, 0, b.Length)
    End Sub

    ''' <summary>B_VARCHAR(文字数 1 バイト + UTF-16)</summary>
    Public Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>US_VARCHAR(文字数 2 バイト + UTF-16)</summary>
    Public Sub USVarChar(s As String)
        U16(s.Length)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>長さ 2 バイト付きのトークン</summary>
    Public Sub Token(type As Byte, body As TdsWriter)
        U8(type)
        U16(body.Length)
        Bytes(body.ToArray())
    End Sub

    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        U8(token)
        U16(status)
        U16(curCmd)
        I64(count)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Dim b As New TdsWriter
        b.U8(type)
        b.BVarChar(newValue)
        b.BVarChar(oldValue)
        Token(TokEnvChange, b)
    End Sub

    Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        Dim b As New TdsWriter
        b.U8(type)
        b.U8(newValue.Length)
        b.Bytes(newValue)
        b.U8(oldValue.Length)
        b.Bytes(oldValue)
        Token(TokEnvChange, b)
    End Sub

    Public Sub ErrorOrInfo(type As Byte, number As Integer, state As Integer, severity As Integer, message As String, serverName As String)
        Dim b As New TdsWriter
        b.I32(number)
        b.U8(state)
        b.U8(severity)
        b.USVarChar(message)
        b.BVarChar(serverName)
        ' The procedure name is always sent empty and the line number always 1, whereas SQL Server
        ' reports the procedure and the batch line that raised the message.
        b.BVarChar("")
        b.I32(1)
        Token(type, b)
    End Sub
End Class

''' <summary>結果の列の TDS 型</summary>
Public Enum ColType
    Int2
    Int4
    Int8
    Decimal_
    Float4
    Float8
    Bit
    DateTime_
    NVarChar
    NVarCharMax
    VarBinary
    VarBinaryMax
    Guid_
End Enum

''' <summary>値を TDS の型で書く。</summary>
Public Module TdsValues

    Private ReadOnly Epoch1900 As New DateTime(1900, 1, 1)

    Public Sub WriteTypeInfo(w As TdsWriter, t As ColType, scale As Integer)
        Select Case t
            ' Integer columns are always announced as the nullable INTN type, whereas SQL Server
            ' uses the fixed INT4 type and its siblings for columns declared NOT NULL.
            Case ColType.Int2 : w.U8(&H26) : w.U8(2)
            Case ColType.Int4 : w.U8(&H26) : w.U8(4)
            Case ColType.Int8 : w.U8(&H26) : w.U8(8)
            ' Every decimal column is announced with precision 38 and a 17-byte length, whereas
            ' SQL Server sends the column's declared precision and the shortest length that fits
            ' it.
            Case ColType.Decimal_ : w.U8(&H6A) : w.U8(17) : w.U8(38) : w.U8(scale)
            Case ColType.Float4 : w.U8(&H6D) : w.U8(4)
            Case ColType.Float8 : w.U8(&H6D) : w.U8(8)
            Case ColType.Bit : w.U8(&H68) : w.U8(1)
            Case ColType.DateTime_ : w.U8(&H6F) : w.U8(8)
            ' nvarchar columns here, and varbinary columns below, are always announced with a
            ' maximum of 8000 bytes, not the declared column size that SQL Server sends.
            Case ColType.NVarChar : w.U8(&HE7) : w.U16(8000) : w.Bytes(TdsWriter.Collation)
            Case ColType.NVarCharMax : w.U8(&HE7) : w.U16(&HFFFF) : w.Bytes(TdsWriter.Collation)
            Case ColType.VarBinary : w.U8(&HA5) : w.U16(8000)
            Case ColType.VarBinaryMax : w.U8(&HA5) : w.U16(&HFFFF)
            Case ColType.Guid_ : w.U8(&H24) : w.U8(16)
        End Select
    End Sub

    Public Sub WriteValue(w As TdsWriter, t As ColType, scale As Integer, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case t
            Case ColType.Int2
                If isNull Then w.U8(0) Else w.U8(2) : w.U16(CInt(Convert.ToInt16(v)))
            Case ColType.Int4
                If isNull Then w.U8(0) Else w.U8(4) : w.I32(Convert.ToInt32(v))
            Case ColType.Int8
                If isNull Then w.U8(0) Else w.U8(8) : w.I64(Convert.ToInt64(v))
            Case ColType.Float4
                If isNull Then w.U8(0) Else w.U8(4) : w.Bytes(BitConverter.GetBytes(Convert.ToSingle(v)))
            Case ColType.Float8
                If isNull Then w.U8(0) Else w.U8(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case ColType.Bit
                If isNull Then w.U8(0) Else w.U8(1) : w.U8(If(Convert.ToBoolean(v), 1, 0))
            Case ColType.Guid_
                If isNull Then w.U8(0) Else w.U8(16) : w.Bytes(CType(v, Guid).ToByteArray())
            Case ColType.DateTime_
                If isNull Then
                    w.U8(0)
                Else
                    w.U8(8)
                    WriteDateTime(w, CDate(v))
                End If
            Case ColType.Decimal_
                If isNull Then
                    w.U8(0)
                Else
                    Dim d = Convert.ToDecimal(v)
                    w.U8(17)
                    w.U8(If(d < 0, 0, 1))
                    Dim mag = Unscaled(Math.Abs(d), scale)
                    Dim b = mag.ToByteArray()
                    Dim buf(15) As Byte
                    Array.Copy(b, buf, Math.Min(b.Length, 16))
                    w.Bytes(buf)
                End If
            Case ColType.NVarChar
                If isNull Then
                    w.U16(&HFFFF)
                Else
                    Dim b = Encoding.Unicode.GetBytes(TextOf(v))
                    w.U16(b.Length)
                    w.Bytes(b)
                End If
            Case ColType.VarBinary
                If isNull Then
                    w.U16(&HFFFF)
                Else
                    Dim b = CType(v, Byte())
                    w.U16(b.Length)
                    w.Bytes(b)
                End If
            Case ColType.NVarCharMax, ColType.VarBinaryMax
                If isNull Then
                    w.I64(-1)
                Else
                    Dim b = If(t = ColType.NVarCharMax, Encoding.Unicode.GetBytes(TextOf(v)), CType(v, Byte()))
                    w.I64(b.Length)
                    If b.Length > 0 Then
                        w.I32(b.Length)
                        w.Bytes(b)
                    End If
                    w.I32(0)
                End If
        End Select
    End Sub

    ''' <summary>nvarchar として送る値の文字列</summary>
    Public Function TextOf(v As Object) As String
        ' A TimeSpan is sent as text in hh:mm:ss form, with days and milliseconds added when they
        ' are present, whereas SQL Server sends time columns in the TDS time type.
        If TypeOf v Is TimeSpan Then
            Dim ts = CType(v, TimeSpan)
            Return If(ts.Days <> 0, ts.ToString("d\.hh\:mm\:ss"), ts.ToString("hh\:mm\:ss")) & If(ts.Milliseconds <> 0, "." & ts.Milliseconds.ToString("000"), "")
        End If
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff")
        If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture)
        Return v.ToString()
    End Function

    ''' <summary>datetime: 1900/1/1 からの日数と、1/300 秒単位の時刻</summary>
    Public Sub WriteDateTime(w As TdsWriter, d As DateTime)
        Dim days = CInt(Math.Floor((d.Date - Epoch1900).TotalDays))
        Dim ticks = CLng(Math.Round(d.TimeOfDay.Ticks / 10000D * 0.3D, MidpointRounding.AwayFromZero))
        If ticks >= 300L * 86400L Then
            days += 1
            ticks = 0
        End If
        w.I32(days)
        w.U32(CUInt(ticks))
    End Sub

    ''' <summary>10 進数の scale 桁に合わせた整数値</summary>
    Public Function Unscaled(d As Decimal, scale As Integer) As BigInteger
        Dim bits = Decimal.GetBits(d)
        Dim dscale = (bits(3) >> 16) And &HFF
        Dim mag = (New BigInteger(CUInt(bits(2))) << 64) Or (New BigInteger(CUInt(bits(1))) << 32) Or New BigInteger(CUInt(bits(0)))
        If scale >= dscale Then
            Return mag * BigInteger.Pow(10, scale - dscale)
        End If
        Dim div = BigInteger.Pow(10, dscale - scale)
        Dim q = BigInteger.Divide(mag, div)
        If BigInteger.Remainder(mag, div) * 2 >= div Then q += 1
        Return q
    End Function

    Public Function DecimalScale(d As Decimal) As Integer
        Return (Decimal.GetBits(d)(3) >> 16) And &HFF
    End Function
End Module

''' <summary>RPC のパラメーター 1 つ</summary>
Public Class TdsParam
    Public Name As String
    ''' <summary>宣言された TDS の型(ログ用)</summary>
    Public TypeName As String
    ''' <summary>値(NULL なら Nothing)</summary>
    Public Value As Object
    ''' <summary>PostgreSQL に型を決めずに渡す(文字列)</summary>
    Public Untyped As Boolean
    Public PgType As NpgsqlTypes.NpgsqlDbType
End Class

''' <summary>要求メッセージをリトルエンディアンで読む。</summary>
Public Class TdsReader
    Private ReadOnly buf As Byte()
    Public Pos As Integer

    Public Sub New(b As Byte())
        buf = b
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return buf.Length - Pos
        End Get
    End Property

    Public Function U8() As Integer
        Pos += 1
        Return buf(Pos - 1)
    End Function

    Public Function U16() As Integer
        Pos += 2
        Return buf(Pos - 2) Or (CInt(buf(Pos - 1)) << 8)
    End Function

    Public Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(buf, Pos - 4)
    End Function

    Public Function U32() As UInteger
        Pos += 4
        Return BitConverter.ToUInt32(buf, Pos - 4)
    End Function

    Public Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(buf, Pos - 8)
    End Function

    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(buf, Pos, r, 0, n)
        Pos += n
        Return r
    End Function

    Public Function Unicode(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(buf, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function

    ''' <summary>ALL_HEADERS を飛ばす(TDS 7.2 以降の SQL バッチ・RPC・トランザクション要求の先頭)</summary>
    Public Sub SkipAllHeaders()
        If Remaining >= 4 Then
            Dim total = BitConverter.ToInt32(buf, Pos)
            ' The headers are passed over unread, so any transaction descriptor in them has no
            ' effect here, whereas SQL Server uses it to tie the request to an open transaction.
            If total >= 4 AndAlso total <= Remaining Then Pos += total
        End If
    End Sub

    ''' <summary>PLP(長さ不定の値)を読む。NULL なら Nothing。</summary>
    Private Function Plp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = CInt(U32())
            If n = 0 Then Exit Do
            ms.Write(buf, Pos, n)
            Pos += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function CollationEncoding(col As Byte()) As Encoding
        Dim info = BitConverter.ToInt32(col, 0)
        If (info And &H4000000) <> 0 Then Return Encoding.UTF8
        Dim lcid = info And &HFFFFF
        Try
            If col(4) <> 0 Then Return Encoding.GetEncoding(1252)
            Return Encoding.GetEncoding(Globalization.CultureInfo.GetCultureInfo(lcid).TextInfo.ANSICodePage)
        Catch ex As Exception
            Return Encoding.GetEncoding(1252)
        End Try
    End Function

    ''' <summary>TYPE_INFO と値を読む。</summary>
    Public Sub ReadTypedValue(p As TdsParam)
        Dim typ = U8()
        Dim v As Object = Nothing
        Dim T = NpgsqlTypes.NpgsqlDbType.Unknown
        Dim untyped = False
        Select Case typ
            Case &H30, &H34, &H38, &H7F, &H32, &H3B, &H3E, &H3D, &H3A, &H3C, &H7A
                ' 長さ固定の型(NULL なし)
                Dim len = If(typ = &H30 OrElse typ = &H32, 1, If(typ = &H34, 2, If(typ = &H7F OrElse typ = &H3E OrElse typ = &H3D OrElse typ = &H3C, 8, 4)))
                Dim kind = typ
                ReadFixed(kind, len, v, T, p)
            Case &H26, &H68, &H6D, &H6E, &H6F
                U8()
                Dim len = U8()
                If len = 0 Then
                    Select Case typ
                        Case &H26 : T = NpgsqlTypes.NpgsqlDbType.Integer : p.TypeName = "int"
                        Case &H68 : T = NpgsqlTypes.NpgsqlDbType.Smallint : p.TypeName = "bit"
                        Case &H6D : T = NpgsqlTypes.NpgsqlDbType.Double : p.TypeName = "float"
                        Case &H6E : T = NpgsqlTypes.NpgsqlDbType.Numeric : p.TypeName = "money"
                        Case &H6F : T = NpgsqlTypes.NpgsqlDbType.Timestamp : p.TypeName = "datetime"
                    End Select
                Else
                    Dim kind As Integer
                    Select Case typ
                        Case &H26 : kind = If(len = 1, &H30, If(len = 2, &H34, If(len = 4, &H38, &H7F)))
                        Case &H68 : kind = &H32
                        Case &H6D : kind = If(len = 4, &H3B, &H3E)
                        Case &H6E : kind = If(len = 4, &H7A, &H3C)
                        Case &H6F : kind = If(len = 4, &H3A, &H3D)
                    End Select
                    ReadFixed(kind, len, v, T, p)
                End If
            Case &H6A, &H6C
                U8()
                U8()
                Dim scale = U8()
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Numeric
                p.TypeName = "decimal"
                If len > 0 Then
                    Dim sign = U8()
                    Dim raw = Bytes(len - 1)
                    Dim mag = New BigInteger(raw.Concat({CByte(0)}).ToArray())
                    Dim d As Decimal
                    If raw.Length <= 12 OrElse mag < (BigInteger.One << 96) Then
                        Dim b12(12) As Byte
                        Array.Copy(raw, b12, Math.Min(raw.Length, 12))
                        d = New Decimal(BitConverter.ToInt32(b12, 0), BitConverter.ToInt32(b12, 4), BitConverter.ToInt32(b12, 8), sign = 0, CByte(Math.Min(scale, 28)))
                    Else
                        Dim digits = mag.ToString().PadLeft(scale + 1, "0"c)
                        d = Decimal.Parse(digits.Substring(0, digits.Length - scale) & "." & digits.Substring(digits.Length - scale), Globalization.CultureInfo.InvariantCulture)
                        If sign = 0 Then d = -d
                    End If
                    v = d
                End If
            Case &H28
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Date
                p.TypeName = "date"
                If len > 0 Then v = ReadDate3()
            Case &H29
                Dim scale = U8()
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Time
                p.TypeName = "time"
                If len > 0 Then v = New TimeSpan(ReadTime(len, scale))
            Case &H2A
                Dim scale = U8()
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Timestamp
                p.TypeName = "datetime2"
                If len > 0 Then
                    Dim t100 = ReadTime(len - 3, scale)
                    v = ReadDate3().AddTicks(t100)
                End If
            Case &H2B
                Dim scale = U8()
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Timestamp
                p.TypeName = "datetimeoffset"
                If len > 0 Then
                    Dim t100 = ReadTime(len - 5, scale)
                    Dim d = ReadDate3().AddTicks(t100)
                    Dim offs = CShort(U16())
                    ' The offset is folded into the DateTime and then dropped, so the parameter
                    ' reaches PostgreSQL as a plain local timestamp, whereas SQL Server keeps the
                    ' offset as part of the datetimeoffset value.
                    v = d.AddMinutes(offs)
                End If
            Case &H24
                U8()
                Dim len = U8()
                T = NpgsqlTypes.NpgsqlDbType.Uuid
                p.TypeName = "uniqueidentifier"
                If len > 0 Then v = New Guid(Bytes(16))
            Case &HA7, &HAF, &HE7, &HEF
                Dim maxLen = U16()
                Dim col = Bytes(5)
                Dim uni = (typ = &HE7 OrElse typ = &HEF)
                Dim enc = If(uni, Encoding.Unicode, CollationEncoding(col))
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim len = U16()
                    raw = If(len = &HFFFF, Nothing, Bytes(len))
                End If
                If raw IsNot Nothing Then v = enc.GetString(raw)
                untyped = True
                p.TypeName = If(typ = &HE7, "nvarchar", If(typ = &HEF, "nchar", If(typ = &HA7, "varchar", "char")))
            Case &HA5, &HAD
                Dim maxLen = U16()
                If maxLen = &HFFFF Then
                    v = Plp()
                Else
                    Dim len = U16()
                    If len <> &HFFFF Then v = Bytes(len)
                End If
                T = NpgsqlTypes.NpgsqlDbType.Bytea
                p.TypeName = "varbinary"
            Case &H23, &H63, &H22
                U32()
                Dim enc As Encoding = Encoding.Unicode
                If typ <> &H22 Then
                    Dim col = Bytes(5)
                    If typ = &H23 Then enc = CollationEncoding(col)
                End If
                Dim len = I32()
                If len >= 0 Then
                    Dim raw = Bytes(len)
                    If typ = &H22 Then v = raw Else v = enc.GetString(raw)
                End If
                If typ = &H22 Then
                    T = NpgsqlTypes.NpgsqlDbType.Bytea
                Else
                    untyped = True
                End If
                p.TypeName = If(typ = &H23, "text", If(typ = &H63, "ntext", "image"))
            ' Types outside the cases above, such as xml, sql_variant and table-valued parameters,
            ' are refused with an exception, whereas SQL Server accepts them.
            Case Else
                Throw New NotSupportedException("parameter type 0x" & typ.ToString("X2") & " is not supported")
        End Select
        p.Value = v
        p.Untyped = untyped
        p.PgType = T
    End Sub

    Private Sub ReadFixed(kind As Integer, len As Integer, ByRef v As Object, ByRef T As NpgsqlTypes.NpgsqlDbType, p As TdsParam)
        Select Case kind
            Case &H30 : v = CShort(U8()) : T = NpgsqlTypes.NpgsqlDbType.Smallint : p.TypeName = "tinyint"
            Case &H34 : v = CShort(U16() - If(buf(Pos - 1) >= 128, 65536, 0)) : T = NpgsqlTypes.NpgsqlDbType.Smallint : p.TypeName = "smallint"
            Case &H38 : v = I32() : T = NpgsqlTypes.NpgsqlDbType.Integer : p.TypeName = "int"
            Case &H7F : v = I64() : T = NpgsqlTypes.NpgsqlDbType.Bigint : p.TypeName = "bigint"
            Case &H32 : v = CShort(U8()) : T = NpgsqlTypes.NpgsqlDbType.Smallint : p.TypeName = "bit"
            Case &H3B : v = BitConverter.ToSingle(Bytes(4), 0) : T = NpgsqlTypes.NpgsqlDbType.Real : p.TypeName = "real"
            Case &H3E : v = BitConverter.ToDouble(Bytes(8), 0) : T = NpgsqlTypes.NpgsqlDbType.Double : p.TypeName = "float"
            Case &H3D
                Dim days = I32()
                Dim ticks = U32()
                v = New DateTime(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * 10000000D / 300D)))
                T = NpgsqlTypes.NpgsqlDbType.Timestamp : p.TypeName = "datetime"
            Case &H3A
                Dim days = U16()
                Dim mins = U16()
                v = New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)
                T = NpgsqlTypes.NpgsqlDbType.Timestamp : p.TypeName = "smalldatetime"
            Case &H3C
                Dim hi = CLng(I32())
                Dim lo = CLng(U32())
                v = CDec((hi << 32) Or lo) / 10000D
                T = NpgsqlTypes.NpgsqlDbType.Numeric : p.TypeName = "money"
            Case &H7A
                v = CDec(I32()) / 10000D
                T = NpgsqlTypes.NpgsqlDbType.Numeric : p.TypeName = "smallmoney"
        End Select
    End Sub

    ''' <summary>0001/1/1 からの日数(3 バイト)</summary>
    Private Function ReadDate3() As DateTime
        Dim d = U8() Or (U8() << 8) Or (U8() << 16)
        Return New DateTime(1, 1, 1).AddDays(d)
    End Function

    ''' <summary>時刻(10^-scale 秒単位)を 100ns 単位で</summary>
    Private Function ReadTime(len As Integer, scale As Integer) As Long
        Dim b = Bytes(len)
        Dim v As Long = 0
        For k = len - 1 To 0 Step -1
            v = (v << 8) Or b(k)
        Next
        For k = scale To 6
            v *= 10
        Next
        For k = 8 To scale
            v \= 10
        Next
        Return v
    End Function
End Class
