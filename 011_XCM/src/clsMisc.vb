Imports System.Security.Cryptography

''' <summary>
''' 共通の小さな関数（ハッシュ、バイト単位の文字列切出し、Shift_JIS 変換チェック）。
''' </summary>
Public NotInheritable Class clsMisc

    ''' <summary>
    ''' The constructor is private because the class only has shared helpers.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' 文字列の SHA1 ハッシュ（UTF-8 のバイト列に対する 40 桁の大文字 16 進）。Nothing は空文字として扱います。
    ''' </summary>
    Public Shared Function getSha1Hash(ByVal str As String) As String
        ' The capacity is 40 because SHA1 gives 20 bytes, written as two hex characters each.
        Dim sb As New StringBuilder(40)
        If str Is Nothing Then
            str = String.Empty
        End If
        Using sha As SHA1 = SHA1.Create()
            For Each b As Byte In sha.ComputeHash(Encoding.UTF8.GetBytes(str))
                ' "X2" writes each byte as two uppercase hex digits, with a leading zero where
                ' needed.
                sb.Append(b.ToString("X2"))
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Shift_JIS のバイト数で文字列を切り出します（全角の途中では切りません）。
    ''' 例：fMidB("あいうabc", 0, 5) は "あい"。
    ''' </summary>
    ''' <param name="str">対象文字列</param>
    ''' <param name="start">開始バイト位置（0 始まり）</param>
    ''' <param name="byteLen">最大バイト数</param>
    Public Shared Function fMidB(ByVal str As String, ByVal start As Integer, ByVal byteLen As Integer) As String
        Dim pos As Integer = 0
        Dim idx As Integer = 0
        Dim cnt As Integer = 0
        Dim sb As New StringBuilder
        If String.IsNullOrEmpty(str) Then
            Return String.Empty
        End If
        '開始位置までの文字を飛ばす
        Do While idx < str.Length AndAlso pos < start
            ' Skipping stops once pos reaches start. If start falls inside a two-byte character,
            ' that whole character is skipped: start 1 on "あい" begins at い.
            pos += getSjisByteCount(str.Chars(idx))
            idx += 1
        Loop
        Do While idx < str.Length
            Dim w As Integer = getSjisByteCount(str.Chars(idx))
            ' Copying stops at the first character that would exceed byteLen. For "あいうabc" with
            ' length 5, う would make 6, so the result is "あい". A byteLen of 0 or less returns an
            ' empty string.
            If cnt + w > byteLen Then
                Exit Do
            End If
            sb.Append(str.Chars(idx))
            cnt += w
            idx += 1
        Loop
        Return sb.ToString
    End Function

    ''' <summary>
    ''' すべての文字を Shift_JIS に変換できれば True（空文字・Nothing も True）。
    ''' </summary>
    Public Shared Function chkSjis(ByVal str As String) As Boolean
        If String.IsNullOrEmpty(str) Then
            Return True
        End If
        Try
            ' The exception fallback makes an unmappable character throw instead of being replaced
            ' by "?", which is what lets this detect failure.
            Dim enc As Encoding = Encoding.GetEncoding("shift_jis", EncoderFallback.ExceptionFallback, DecoderFallback.ExceptionFallback)
            enc.GetBytes(str)
            Return True
        Catch ex As EncoderFallbackException
            ' Only encoder failures are caught here.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shift_JIS での 1 文字のバイト数（ASCII と半角カナは 1、それ以外は 2）
    ''' </summary>
    Private Shared Function getSjisByteCount(ByVal c As Char) As Integer
        Dim code As Integer = AscW(c)
        ' This keeps the code in 0 to &HFFFF even if AscW reports a negative value.
        If code < 0 Then code += &H10000
        ' &HFF61 to &HFF9F is the halfwidth katakana block. Any other non-ASCII character is
        ' counted as 2 bytes, whether or not Shift_JIS can encode it.
        If code <= &H7F OrElse (code >= &HFF61 AndAlso code <= &HFF9F) Then
            Return 1
        End If
        Return 2
    End Function

End Class
