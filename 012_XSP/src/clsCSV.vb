''' <summary>
''' CSV ファイルの出力（Shift_JIS、CRLF 区切り、カンマ・ダブルクォート・改行を含む値は "…" で囲みます）。
''' ファイルはフォルダとファイル名で指定し、書込みのたびに追記します。
''' </summary>
Public Class clsCSV
    Implements IDisposable

    ''' <summary>
    ''' Encoding.GetEncoding(932) is the Shift_JIS code page named in the class summary. It is used
    ''' for every write.
    ''' </summary>
    Private Const CST_ENCODING As Integer = 932
    Private csvPath As String = Nothing

    ''' <summary>
    ''' CSV の既定の出力先フォルダ（環境定義の出力フォルダ）
    ''' </summary>
    Public Shared Function getCSVPath() As String
        Return clsSysMst.ctlConfigData.OutputDir
    End Function

    ''' <param name="fileName">ファイル名</param>
    ''' <param name="directoryName">フォルダ</param>
    Public Sub New(ByVal fileName As String, ByVal directoryName As String)
        ' A Nothing folder leaves only the file name. Later file calls then resolve it against the
        ' process's current directory.
        csvPath = Path.Combine(If(directoryName, String.Empty), fileName)
    End Sub

    ''' <summary>
    ''' 出力先ファイルのフルパス
    ''' </summary>
    Public Function getCSVPutPath() As String
        ' GetFullPath resolves a relative csvPath against the current directory at the time of the
        ' call.
        Return Path.GetFullPath(csvPath)
    End Function

    ''' <summary>
    ''' 出力先にファイルがあれば True
    ''' </summary>
    Public Function chkFileFind() As Boolean
        Return File.Exists(csvPath)
    End Function

    ''' <summary>
    ''' 出力先のファイルを削除します。
    ''' </summary>
    Public Sub delFile()
        If File.Exists(csvPath) Then
            File.Delete(csvPath)
        End If
    End Sub

    ''' <summary>
    ''' 1 行を書き込みます。
    ''' </summary>
    Public Sub putCSV(ByVal fields() As String)
        ' The file is opened in append mode and closed on every call. Call delFile first to start
        ' a new file.
        Using sw As New StreamWriter(csvPath, True, Encoding.GetEncoding(CST_ENCODING))
            sw.Write(toLine(fields) & vbCrLf)
        End Using
    End Sub

    ''' <summary>
    ''' 行（値の並び：ArrayList や配列）の並びをまとめて書き込みます。
    ''' </summary>
    Public Sub putCSV_Array(ByVal rows As ArrayList)
        ' Each row must be IEnumerable, or the cast throws. A String row is enumerated by
        ' character and so writes one field per character.
        Using sw As New StreamWriter(csvPath, True, Encoding.GetEncoding(CST_ENCODING))
            For Each row As Object In rows
                sw.Write(toLine(CType(row, IEnumerable)) & vbCrLf)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Passing Nothing yields an empty line, so putCSV still writes a bare CRLF.
    ''' </summary>
    Private Shared Function toLine(ByVal fields As IEnumerable) As String
        Dim sb As New StringBuilder
        Dim first As Boolean = True
        If fields IsNot Nothing Then
            For Each field As Object In fields
                If Not first Then sb.Append(",")
                first = False
                ' Nothing and DBNull fields both become empty fields. Every other value uses
                ' ToString.
                sb.Append(quote(If(field Is Nothing OrElse IsDBNull(field), String.Empty, field.ToString)))
            Next
        End If
        Return sb.ToString
    End Function

    Private Shared Function quote(ByVal value As String) As String
        ' A value such as a"b,c becomes "a""b,c". Values without a comma, quote, CR or LF are
        ' written unquoted.
        If value.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & value.Replace("""", """""") & """"
        End If
        Return value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
