''' <summary>
''' ライセンス・端末登録のハッシュ検証。
''' ハッシュは clsMisc.getSha1Hash（SHA1、40 桁の大文字 16 進）で、対象の値を "|" でつないだ文字列に
''' 製品固有の秘密文字列を加えて計算し、登録値（HASH_CD）と一致した場合だけ有効とします。
''' </summary>
Public NotInheritable Class clsLicense

    '種別（ハッシュ対象の先頭）
    Private Const CST_KIND_PRODUCT As String = "BT4-LICENSE"
    ''' <summary>
    ''' The kind is the first hashed field, which keeps product hashes and activation hashes apart
    ''' even when the other values are the same.
    ''' </summary>
    Private Const CST_KIND_ACTIVATION As String = "BT4-ACTIVATION"
    '秘密文字列
    Private Const CST_SECRET As String = "BT4:7f3c91d2-5a6e-4b8f-9c0d-e21a4b6f8d53"
    '日付の書式
    Private Const CST_DATE_FORMAT As String = "yyyy/MM/dd"

    ''' <summary>
    ''' The constructor is private because the class only has shared members, so no instance can be
    ''' created.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' 端末登録（XTM_ACTIVATION）の検証：製品NOと端末名に対するハッシュが一致すれば True。
    ''' </summary>
    ''' <param name="hashCd">登録されたハッシュ</param>
    ''' <param name="prdNo">製品NO</param>
    ''' <param name="hostNm">端末名</param>
    Public Shared Function chkHash(ByVal hashCd As String, ByVal prdNo As String, ByVal hostNm As String) As Boolean
        If String.IsNullOrEmpty(hashCd) Then
            Return False
        End If
        ' Nothing becomes an empty string and both values are trimmed. The host name is also
        ' uppercased, so "pc01 " and "PC01" give the same hash, while the product number keeps its
        ' case.
        Dim calc As String = makeHash(CST_KIND_ACTIVATION, nz(prdNo), nz(hostNm).ToUpperInvariant)
        ' The comparison ignores case, so a registered hash in lowercase hex still matches the
        ' uppercase output of getSha1Hash.
        Return String.Equals(hashCd.Trim, calc, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' 製品ライセンス（XTM_PRODUCT）の検証：製品NO、端末登録要否、ライセンス数、期間に対するハッシュが一致し、
    ''' かつ本日が期間内（開始日・終了日は指定がある場合のみ）であれば True。
    ''' </summary>
    ''' <param name="hashCd">登録されたハッシュ</param>
    ''' <param name="prdNo">製品NO</param>
    ''' <param name="reqActivation">端末登録要否（1=要）</param>
    ''' <param name="licNum">ライセンス数</param>
    ''' <param name="startDt">期間開始日（yyyy/MM/dd、無い場合は Nothing）</param>
    ''' <param name="endDt">期間終了日（yyyy/MM/dd、無い場合は Nothing）</param>
    Public Shared Function chkHash(ByVal hashCd As String, ByVal prdNo As String, ByVal reqActivation As Integer, ByVal licNum As Integer,
                                   ByVal startDt As String, ByVal endDt As String) As Boolean
        Dim dtFrom As Date
        Dim dtTo As Date
        Dim today As Date = Date.Today
        If String.IsNullOrEmpty(hashCd) Then
            Return False
        End If
        ' For example, prdNo "A1", reqActivation 1, licNum 5 and no dates hash the text
        ' "BT4-LICENSE|A1|1|5|||" followed by the secret string.
        Dim calc As String = makeHash(CST_KIND_PRODUCT, nz(prdNo), CStr(reqActivation), CStr(licNum), nz(startDt), nz(endDt))
        If Not String.Equals(hashCd.Trim, calc, StringComparison.OrdinalIgnoreCase) Then
            Return False
        End If
        '期間チェック
        If Not String.IsNullOrEmpty(startDt) Then
            ' A date that is not exactly yyyy/MM/dd rejects the license even when the hash
            ' matched.
            If Not Date.TryParseExact(startDt, CST_DATE_FORMAT, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtFrom) Then
                Return False
            End If
            ' Date.Today has no time part, so both the start day and the end day count as inside
            ' the period.
            If today < dtFrom Then
                Return False
            End If
        End If
        If Not String.IsNullOrEmpty(endDt) Then
            If Not Date.TryParseExact(endDt, CST_DATE_FORMAT, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtTo) Then
                Return False
            End If
            If today > dtTo Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The kind, each item and the secret are joined with "|". An empty item still adds its
    ''' separator, so field positions stay fixed.
    ''' </summary>
    Private Shared Function makeHash(ByVal kind As String, ByVal ParamArray items() As String) As String
        Return clsMisc.getSha1Hash(kind & "|" & String.Join("|", items) & "|" & CST_SECRET)
    End Function

    ''' <summary>
    ''' Unlike the nz in clsLog, this one trims, so padding from database columns does not change
    ''' the hash.
    ''' </summary>
    Private Shared Function nz(ByVal str As String) As String
        If str Is Nothing Then
            Return String.Empty
        End If
        Return str.Trim
    End Function

End Class
