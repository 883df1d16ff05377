''' <summary>
''' ボタン等のイメージ。各イメージは空白（透明）のプレースホルダです。
''' Enum_BmpType の値は機能マスタ（XTM_FUNCTION.ICON_ID）のアイコンIDでもあります（0=イメージなし）。
''' </summary>
Public Class clsBmp

    ''' <summary>
    ''' イメージの種類
    ''' </summary>
    Public Enum Enum_BmpType
        BMP_NONE = 0        'イメージなし
        Login = 1           'ログイン
        SEARCH = 2          '検索
        PRINT = 3           '印刷
        IMP = 4             '取込み
        [Option] = 5        'オプション
        btn_Cancel = 6      '取消ボタン
        btn_Close = 7       '閉じるボタン
        btn_Qst = 8         '問合せボタン
        TrushCan = 9        'ごみ箱（一覧の削除ボタン）
    End Enum

    'メニュー・ログインのイメージサイズ
    Private Const CST_LARGE_SIZE As Integer = 48
    'ボタン・一覧のイメージサイズ
    Private Const CST_SMALL_SIZE As Integer = 16

    ''' <summary>
    ''' 指定の種類のイメージ（透明）を返します。BMP_NONE は Nothing。
    ''' </summary>
    Public Function getBmp(ByVal bmpType As Enum_BmpType) As Image
        Dim size As Integer
        Select Case bmpType
            Case Enum_BmpType.BMP_NONE
                Return Nothing
            ' These five kinds get the large 48-pixel size. BMP_NONE has already returned, so
            ' every other value, including an integer outside the enum, falls to the 16-pixel
            ' size.
            Case Enum_BmpType.Login, Enum_BmpType.SEARCH, Enum_BmpType.PRINT, Enum_BmpType.IMP, Enum_BmpType.Option
                size = CST_LARGE_SIZE
            Case Else
                size = CST_SMALL_SIZE
        End Select
        ' Each call builds a new 32-bit ARGB bitmap and clears it to fully transparent. No
        ' reference is kept here, so the caller owns the image and disposes it.
        Dim bmp As New Bitmap(size, size, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)
        End Using
        Return bmp
    End Function

End Class
