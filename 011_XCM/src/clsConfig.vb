Imports System.Xml

''' <summary>
''' 環境定義ファイル（プログラムフォルダの BT4Config.xml）を読み込みます。
''' </summary>
Public Class clsConfig

    '環境定義ファイル名
    Public Const CST_CONFIG_FILE As String = "BT4Config.xml"

    ''' <summary>
    ''' 環境定義ファイルを読み込み、設定値を返します。フォルダの設定はプログラムフォルダを基準に絶対パスへ直します。
    ''' ファイルが無い、または XML として読めない場合は例外を投げます。
    ''' </summary>
    Public Function getConfig() As datConfig
        Dim cfg As New datConfig
        ' This is the base directory of the running application domain, not the current working
        ' directory. The config file path and every relative folder setting resolve against it.
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim path As String = System.IO.Path.Combine(baseDir, CST_CONFIG_FILE)
        Dim doc As New XmlDocument
        Try
            ' The explicit check makes a missing file surface as FileNotFoundException with the
            ' full path attached, before doc.Load is tried.
            If Not System.IO.File.Exists(path) Then
                Throw New System.IO.FileNotFoundException("環境定義ファイルがありません：" & path, path)
            End If
            doc.Load(path)

            With cfg
                .DBServer = getItem(doc, "DBServer")
                .DBName = getItem(doc, "DBName")
                .DBUser = getItem(doc, "DBUser")
                .DBPassword = getItem(doc, "DBPassword")
                ' A missing or non-numeric DBTimeout leaves datConfig's own default in place.
                ' clsDB applies the timeout only when it is greater than 0.
                If IsNumeric(getItem(doc, "DBTimeout")) Then
                    .DBTimeout = CInt(getItem(doc, "DBTimeout"))
                End If
                .LogDir = getDir(baseDir, getItem(doc, "LogDir"), "log")
                .DBGLOG = getItem(doc, "DBGLOG")
                .TemplateDir = getDir(baseDir, getItem(doc, "TemplateDir"), "template")
                .OutputDir = getDir(baseDir, getItem(doc, "OutputDir"), "output")
                .PrintDir = getDir(baseDir, getItem(doc, "PrintDir"), "print")
            End With

            Return cfg
        Catch ex As Exception
            ' The exception is rethrown unchanged, so callers see the same exception as without
            ' the Try; the Finally still releases the document reference.
            Throw
        Finally
            doc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' ルート直下の要素の文字列（前後の空白を除く）。要素が無い場合は Nothing。
    ''' </summary>
    Private Function getItem(ByVal doc As XmlDocument, ByVal name As String) As String
        ' The lookup searches only the direct children of the root element, and if several share
        ' the name, the first one wins. The text is trimmed, so an element holding only spaces
        ' yields an empty string.
        Dim node As XmlNode = doc.DocumentElement.SelectSingleNode(name)
        If node Is Nothing Then
            Return Nothing
        End If
        Return node.InnerText.Trim
    End Function

    ''' <summary>
    ''' 相対パスはプログラムフォルダを基準にします。未設定の場合は既定のフォルダ名を使います。
    ''' </summary>
    Private Function getDir(ByVal baseDir As String, ByVal value As String, ByVal defName As String) As String
        ' Nothing (no element) and empty text (including whitespace trimmed by getItem) both fall
        ' back to the default name. For example, no LogDir element gives the log folder under the
        ' program folder.
        If String.IsNullOrEmpty(value) Then
            value = defName
        End If
        If System.IO.Path.IsPathRooted(value) Then
            Return value
        End If
        ' Combine joins the relative value to the program folder and GetFullPath normalizes it.
        ' For example, ..\out under C:\App\ becomes C:\out.
        Return System.IO.Path.GetFullPath(System.IO.Path.Combine(baseDir, value))
    End Function

End Class
