Option Strict Off

''' <summary>
''' Excel の補助機能（シート名の一覧、雛型ファイル名の確認、新しいブックの準備、終了メッセージ）と列の定数。
''' </summary>
Public Class clsExcelFunc

    ''' <summary>
    ''' 列（列の英字 → 1 から数えた列番号。A～ED の 134 列）
    ''' </summary>
    Public Enum Enum_PosX
        A = 1
        B = 2
        C = 3
        D = 4
        E = 5
        F = 6
        G = 7
        H = 8
        I = 9
        J = 10
        K = 11
        L = 12
        M = 13
        N = 14
        O = 15
        P = 16
        Q = 17
        R = 18
        S = 19
        T = 20
        U = 21
        V = 22
        W = 23
        X = 24
        Y = 25
        Z = 26
        AA = 27
        AB = 28
        AC = 29
        AD = 30
        AE = 31
        AF = 32
        AG = 33
        AH = 34
        AI = 35
        AJ = 36
        AK = 37
        AL = 38
        AM = 39
        AN = 40
        AO = 41
        AP = 42
        AQ = 43
        AR = 44
        [AS] = 45
        AT = 46
        AU = 47
        AV = 48
        AW = 49
        AX = 50
        AY = 51
        AZ = 52
        BA = 53
        BB = 54
        BC = 55
        BD = 56
        BE = 57
        BF = 58
        BG = 59
        BH = 60
        BI = 61
        BJ = 62
        BK = 63
        BL = 64
        BM = 65
        BN = 66
        BO = 67
        BP = 68
        BQ = 69
        BR = 70
        BS = 71
        BT = 72
        BU = 73
        BV = 74
        BW = 75
        BX = 76
        BY = 77
        BZ = 78
        CA = 79
        CB = 80
        CC = 81
        CD = 82
        CE = 83
        CF = 84
        CG = 85
        CH = 86
        CI = 87
        CJ = 88
        CK = 89
        CL = 90
        CM = 91
        CN = 92
        CO = 93
        CP = 94
        CQ = 95
        CR = 96
        CS = 97
        CT = 98
        CU = 99
        CV = 100
        CW = 101
        CX = 102
        CY = 103
        CZ = 104
        DA = 105
        DB = 106
        DC = 107
        DD = 108
        DE = 109
        DF = 110
        DG = 111
        DH = 112
        DI = 113
        DJ = 114
        DK = 115
        DL = 116
        DM = 117
        DN = 118
        [DO] = 119
        DP = 120
        DQ = 121
        DR = 122
        DS = 123
        DT = 124
        DU = 125
        DV = 126
        DW = 127
        DX = 128
        DY = 129
        DZ = 130
        EA = 131
        EB = 132
        EC = 133
        ED = 134
    End Enum

    ''' <summary>
    ''' パラメータシートの 1 セルの出力情報（列・行・表示形式・値）
    ''' </summary>
    Public Structure ExcelPrmInfo
        Public ColIdx As Integer        '列
        Public RowIdx As Integer        '行
        Public FmtType As String        '表示形式
        Public SetValue As String       '値
    End Structure

    'Excel の ProgID
    Private Const CST_PROGID As String = "Excel.Application"
    'Excel のブックの拡張子
    Private Shared ReadOnly CST_BOOK_EXT As String() = {".xls", ".xlsx", ".xlsm"}

    ''' <summary>
    ''' ブックのシート名の一覧（シートの順）。ファイル名が空の場合は空の一覧。
    ''' </summary>
    ''' <param name="fileName">ブックのフルパス</param>
    Public Function getSheetNames(ByVal fileName As String) As ArrayList
        ' An empty or Nothing path returns the empty list at once, so Excel is never started for
        ' it.
        Dim names As New ArrayList
        If String.IsNullOrEmpty(fileName) Then
            Return names
        End If
        ' All three COM references start as Nothing so the Finally block can tell which ones were
        ' actually created when CreateObject, Open or Worksheets fails partway through.
        Dim app As Object = Nothing
        Dim book As Object = Nothing
        Dim sheets As Object = Nothing
        Try
            ' A separate hidden Excel instance is started just to read the names, with alerts off
            ' so no dialog can stop the read.
            app = CreateObject(CST_PROGID)
            app.Visible = False
            app.DisplayAlerts = False
            ' The book is opened read-only and later closed with SaveChanges False, so the
            ' template file is never written.
            book = app.Workbooks.Open(Filename:=fileName, ReadOnly:=True)
            sheets = book.Worksheets
            ' Worksheets is 1-based, so the loop runs from 1 to Count and keeps sheet order; chart
            ' sheets are not in Worksheets and are not listed.
            For i As Integer = 1 To sheets.Count
                names.Add(sheets(i).Name)
            Next
        Finally
            ' References are released child first: the sheets collection, then the closed book,
            ' then the application.
            clsExcel.releaseObject(sheets)
            If book IsNot Nothing Then
                book.Close(SaveChanges:=False)
                clsExcel.releaseObject(book)
            End If
            If app IsNot Nothing Then
                ' Quit is needed because this method created the instance; without it a hidden
                ' Excel process would stay running after the references are released.
                app.Quit()
                clsExcel.releaseObject(app)
            End If
        End Try
        Return names
    End Function

    ''' <summary>
    ''' 雛型ファイル名の確認（Excel のブックの拡張子か、ファイルがあるか）。空の場合は確認しません（True）。
    ''' </summary>
    ''' <param name="fileName">ブックのフルパス</param>
    ''' <param name="msgId">【参照渡し】誤りのメッセージID</param>
    ''' <param name="msgParams">【参照渡し】誤りのメッセージのパラメータ</param>
    ''' <returns>True:正しい　False:誤り（msgId と msgParams を設定）</returns>
    Public Function chkFileName(ByVal fileName As String, ByRef msgId As String, ByRef msgParams() As String) As Boolean
        ' An empty name means no template was chosen, which counts as valid, and msgId and
        ' msgParams are left untouched.
        If String.IsNullOrEmpty(fileName) Then
            Return True
        End If
        ' The extension is lower-cased before the lookup, so "Form.XLSX" passes; a name with no
        ' extension gives an empty string, which is not in the list and fails, as does ".xlsb".
        If Array.IndexOf(CST_BOOK_EXT, Path.GetExtension(fileName).ToLowerInvariant()) < 0 Then
            msgId = "E0003"
            ' The first parameter lists the accepted extensions, here ".xls／.xlsx／.xlsm", joined
            ' from CST_BOOK_EXT so the text follows the array.
            msgParams = New String() {"Excelのブック（" & String.Join("／", CST_BOOK_EXT) & "）でない", "雛型に指定", Nothing}
            Return False
        End If
        ' The existence check runs only after the extension check, so a missing file with a wrong
        ' extension is reported as a wrong type.
        If Not File.Exists(fileName) Then
            msgId = "E0003"
            msgParams = New String() {"雛型ファイルが存在しない", "出力", "必要ファイル：" & fileName}
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 新しいブックのシートを 1 枚にし、sheet をその 1 枚目にします。
    ''' </summary>
    Public Sub initExcel(ByVal sheets As clsExcelSheets, ByVal sheet As clsExcelSheet)
        ' Worked example: with 3 sheets the loop sets sheet to index 3 and deletes it, then index
        ' 2, leaving only index 1. Deleting index 2 first would shift the old third sheet down to
        ' 2 and leave nothing at 3.
        If sheets.Count = 0 Then
            sheets.Add()
        Else
            'インデックスがずれないように後ろのシートから削除
            For i As Integer = sheets.Count To 2 Step -1
                ' The one clsExcelSheet is reused as a cursor: SetSheet moves it to sheet i and
                ' Delete removes that sheet.
                sheet.SetSheet(sheets, i)
                sheet.Delete()
            Next
        End If
        ' In both branches the book ends up with exactly one sheet, and sheet is pointed at it.
        sheet.SetSheet(sheets, 1)
    End Sub

    ''' <summary>
    ''' 終了メッセージを表示します。
    ''' </summary>
    ''' <param name="printFlg">True:印刷　False:Excel出力</param>
    Public Sub putCompleateMsg(ByVal printFlg As Boolean)
        ' printFlg only picks the word inserted as the first parameter of message I0006; the
        ' second parameter is Nothing.
        clsSysMst.showMsgEx("I0006", New String() {If(printFlg, "印刷", "Excel出力"), Nothing})
    End Sub

End Class
