' Builds loan-management list reports in Excel from a grid held in cPutTate: each clsTate is one
' output row, and each of its clsYoko entries is one cell. SetVariousInfo first reads the print
' mode, date ranges and labels from the form into pPrmShtData. ChkMaxRowColForExcel can then test
' the grid against sheet limits, and PutExcel copies the template sheets into a new workbook.
' PutExcel then calls PutExcelDataForPrev for preview or print, or PutExcelData for parameter and
' data sheets. Both writers flatten the grid through SetArray and read cPutTate(0) for the column
' count and headers, so the grid needs at least one row, and each row needs at least as many cells
' as the first.
Imports XCM.clsSysMst.logLevel
''' <summary>
''' Holds the report grid, the header values and the layout positions between calls; Dispose only
''' drops references to them.
''' </summary>
Public NotInheritable Class clsLST010F010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "構造定義"
    'Excelの制御情報
    Public Structure PrmShtCellInfo
        ''' <summary>
        ''' PutExcelData fills Name from Enum_PrmShtItm.ToString, so it holds the enum member's
        ''' name, not its number.
        ''' </summary>
        Public Name As String                   '項目名
        ''' <summary>
        ''' Decides the number format PutExcelData applies before writing StrValue: "yyyy/MM/dd" for
        ''' dates, "General" for integers, and text "@" for anything else.
        ''' </summary>
        Public FormatType As Enum_CellFmtType   'セル書式（0:文字列 1:日付 2:数値)
        ''' <summary>
        ''' ColIdx and RowIdx are 1-based sheet positions, passed to XSP.clsExcel.PosInfo as column
        ''' first and then row.
        ''' </summary>
        Public ColIdx As Integer                'セル位置（列）
        Public RowIdx As Integer                'セル位置（行）
        Public StrValue As String               '設定値
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="pName"></param>
        ''' <param name="pFormatType"></param>
        ''' <param name="pColIdx"></param>
        ''' <param name="pRowIdx"></param>
        ''' <param name="pStrValue"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal pName As String,
                       ByVal pFormatType As Enum_CellFmtType,
                       ByVal pColIdx As Integer,
                       ByVal pRowIdx As Integer,
                       ByVal pStrValue As String)
            Name = pName
            FormatType = pFormatType
            ColIdx = pColIdx
            RowIdx = pRowIdx
            StrValue = pStrValue
        End Sub

    End Structure

    ''' <summary>
    ''' Dataシートの各列情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure DataShtColInfo
        Public Name As String                   '項目名
        Public FormatType As Enum_CellFmtType   'セル書式（0:文字列 1:日付 2:数値)
        Public ColIdx As Integer                'セル位置（列）
        Public Sub New(ByVal pName As String,
                       ByVal pFormatType As Enum_CellFmtType,
                       ByVal pColIdx As Integer)
            Name = pName
            FormatType = pFormatType
            ColIdx = pColIdx
        End Sub
    End Structure

    ''' <summary>
    ''' セル位置情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure CellColRow
        ''' <summary>
        ''' A 1-based sheet position; BaseShtCellInfo uses these to place titles and data on the
        ''' layout sheet.
        ''' </summary>
        Public Col As Integer   '列
        Public Row As Integer   '行
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="pCol"></param>
        ''' <param name="pRow"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal pCol As Integer,
                       ByVal pRow As Integer)
            Col = pCol
            Row = pRow
        End Sub
    End Structure

    ''' <summary>
    ''' ベースシート情報
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Structure BaseShtCellInfo
        ''' <summary>
        ''' Each of the four title cells receives one pPrmShtData value in PutExcelDataForPrev:
        ''' HspName, ListName, Period and TateNm.
        ''' </summary>
        Public TitleHspNm As CellColRow        '施設名
        Public TitleListNm As CellColRow       'リスト名
        Public TitlePeriod As CellColRow       '対象期間
        Public TitleTate As CellColRow         '指定区分
        ''' <summary>
        ''' Top of the row-title column; its Row also anchors the four template rows that
        ''' PutExcelDataForPrev deletes or extends to match the row count.
        ''' </summary>
        Public StartTitleTate As CellColRow    '縦軸の先頭セル位置
        ''' <summary>
        ''' First column-header cell; PutExcelDataForPrev writes headers from here, one every
        ''' StepTitleYoko columns.
        ''' </summary>
        Public StartTitleYoko As CellColRow    '横軸の先頭セルの位置
        ''' <summary>
        ''' Width of one styled column block; it is the stride of the header loop and the width of
        ''' the block whose style is copied across.
        ''' </summary>
        Public StepTitleYoko As Integer        '横軸のセル数
        ''' <summary>
        ''' Top-left cell of the numeric area filled from SetArray's detail array.
        ''' </summary>
        Public StartData As CellColRow         'データ領域の先頭セルの位置
    End Structure
#End Region

#Region "列挙定義"
    ''' <summary>
    ''' Excelのセル書式
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_CellFmtType As Integer
        TypeString = 0
        TypeDate = 1
        TypeInteger = 2
    End Enum
    ''' <summary>
    ''' 帳票の種別
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_PrintMode As Integer
        ''' <summary>
        ''' The values also serve as indexes into ListNo and ListNmPrefix, so None (0) selects the
        ''' empty first entry of each.
        ''' </summary>
        None = 0
        L_DivByPurpose = 1         '借用者部門別・貸出目的別・貸出件数
        L_PurposeByMonth = 2        '貸出目的別・貸出月別・貸出件数
        U_DivByMonth = 3           '借用者部門別・貸出月別・未返却件数
        U_BorrowerByMonth = 4      '借用者別・貸出月別・未返却件数
        Stat_OnBusiness = 5         '業務量統計
    End Enum
    ''' <summary>
    ''' パラメータシートの項目名
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_PrmShtItm As Integer
        ''' <summary>
        ''' Only the member names are written out, as the Name of each parameter-sheet entry.
        ''' </summary>
        HspName = 0                '施設名
        ListName = 1               'リスト名
        PutDay = 2                 '作成日
        PutTime = 3                '作成時刻
        IssueDtFrom = 4            '貸出日（From）
        IssueDtTo = 5              '貸出日（To）
        MngItemNm = 6             '管理物品
        BaseDtFrom = 7             '集計基準日（From）
        BaseDtTo = 8               '集計基準日（To）
        ListNumber = 9             'リスト番号
        DspZeroRowNm = 10          ''該当無し表示
        DspAbbreviationNm = 11     ''略称用
        DspOrderNm = 12            ''並び順
    End Enum


#End Region

#Region "構造体定義"
    'Excelのパラメータシートの制御情報
    Public Structure PrmShtData
        ''' <summary>
        ''' SetVariousInfo sets this from the first checked option button, in the order of its If
        ''' chain, and sets None when no button is checked.
        ''' </summary>
        Public PrintMode As Enum_PrintMode
        Public HspName As String               '施設名
        Public ListName As String              'リスト名
        Public PutDay As String                '作成日
        Public PutTime As String               '作成時刻
        ''' <summary>
        ''' Built from CST_LST_DEF_PERIOD with the From and To placeholders replaced by the chosen
        ''' date range.
        ''' </summary>
        Public Period As String                '対象期間
        Public TateNm As String                '指定区分（lbl044LST010F010.Text)
        Public PresentDay As String            '現在期間
        Public IssueDtFrom As String           '貸出日（From）
        Public IssueDtTo As String             '貸出日（To）
        Public BaseDtFrom As String            '集計基準日（From）
        Public BaseDtTo As String              '集計基準日（To）
        Public MngItemNm As String             '管理物品名
        Public ListNumber As String           'リスト番号
        Public DspZeroRowNm As String          ''該当無し表示
        Public DspAbbreviationNm As String     ''略称用
        Public DspOrderNm As String            ''並び順
        ''' <summary>
        ''' SetArray writes this text in place of any cell whose value is 0.
        ''' </summary>
        Public ReplaceZeroCharacter As String  ' 0 の文字列
    End Structure

#End Region

#Region "定数定義"

    ''' <summary>
    ''' Marks a total column; PutExcelDataForPrev keeps the name of such a column instead of turning
    ''' it into a month label.
    ''' </summary>
    Public Const CST_TATEYOKO_KEY_TOTAL As String = "TOTAL"
    Public Const CST_TATEYOKO_NM_TOTAL As String = "総数"

    Public Const CST_TATEYOKO_KEY_NONE As String = "NONE"
    Public Const CST_TATEYOKO_NM_NONE As String = "該当無し"

    ''' <summary>
    ''' In Stat_OnBusiness mode these are matched against YokoKey1, and the matching suffix is
    ''' appended to the column name, so a cell named "X" with key "2" is headed "X_貸出".
    ''' </summary>
    Public Const CST_TATEYOKO_KEY_ADD As String = "1"
    Public Const CST_TATEYOKO_KEY_LEND As String = "2"
    Public Const CST_TATEYOKO_KEY_RETURN As String = "3"

    Public Const CST_TATEYOKO_NM_ADD = "_新規作成"
    Public Const CST_TATEYOKO_NM_LEND = "_貸出"
    Public Const CST_TATEYOKO_NM_RETURN = "_返却"

    Private Const CST_FIXED_TEMPLATE_FILENAME As String = "..\bin\BT4LST.xls"
    Private Const CST_DEF_CopyCnt As Integer = 1
    Private Const CST_COPYROW_OFFSET_1 As Integer = 1
    Private Const CST_COPYROW_OFFSET_2 As Integer = 2
    Private Const CST_COPYROW_OFFSET_3 As Integer = 3
    Private Const CST_DEF_HEADER_ROW As Integer = 1
    Public Const CST_DEF_HEADER_COL As Integer = 1
    Private Const CST_DEF_HEADER_START_COL As Integer = 2
    Private Const CST_DEF_DETAIL_START_COL As Integer = 2
    Public Const CST_DEF_DETAIL_START_ROW As Integer = 2
    ''' <summary>
    ''' Search keys shared with TateFindKey and YokoFindKey. The Get...FindIndex methods set them
    ''' just before each search, so a predicate always reads the keys set last.
    ''' </summary>
    Private pFindKey_Tate As String         'FindKey 縦軸
    Private pFindKey_Yoko1 As String        'FindKey 横軸
    Private pFindKey_Yoko2 As String        'FindKey 横軸

    ''' <summary>
    ''' Both arrays are indexed by the Enum_PrintMode value, and index 0 belongs to None.
    ''' </summary>
    Private ListNo As String() = {"", "00001", "00002", "00003", "00004", "00005"}
    Private ListNmPrefix As String() = {"", "借用者部門別・貸出目的別・貸出件数", "貸出目的別・貸出月別・貸出件数", "借用者部門別・貸出月別・未返却件数", "借用者別・貸出月別・未返却件数", "業務量統計"}
    ''' <summary>
    ''' SetVariousInfo replaces the placeholder words CST_LST_REP_MNGITEM and CST_LST_REP_DATE with
    ''' the managed item name and the creation day.
    ''' </summary>
    Private Const CST_LST_DEF_LISTNM_ADD1 = "[管理物]"
    Private Const CST_LST_DEF_LISTNM_ADD2 = "（年月日時分現在貸出中）"
    Private Const CST_LST_REP_MNGITEM = "管理物"
    Private Const CST_LST_REP_DATE = "年月日時分"

    ''' <summary>
    ''' The From and To placeholders are replaced by the two dates of whichever range the mode uses.
    ''' </summary>
    Private Const CST_LST_DEF_PERIOD = "（対象期間From～対象期間To）"
    Private Const CST_LST_REP_PERIOD_From = "対象期間From"
    Private Const CST_LST_REP_PERIOD_To = "対象期間To"
    ''' <summary>
    ''' Month header template: PutExcelDataForPrev replaces ｘｘ with a month number taken from the
    ''' column name.
    ''' </summary>
    Private Const CST_LST_ISSUE_DT_MONTH = "ｘｘ月"
    Private Const CST_LST_REP_ISSUE_DT = "ｘｘ"

    ''' <summary>
    ''' Names of the two template sheets; preview and print output keeps the sheet for the current
    ''' mode and deletes the other one.
    ''' </summary>
    Private Const CST_SHT_ExceptStat_OnBusiness = "貸出管理＿貸出・未返却＿書式"
    Private Const CST_SHT_Stat_OnBusiness = "貸出管理＿業務量＿書式"

    ''' <summary>
    ''' Row and column limits of the newer and the older workbook formats; ChkMaxRowColForExcel
    ''' picks one pair from the extension length.
    ''' </summary>
    Private Const CST_SHT_MAX_COL_2007 As Integer = 16384
    Private Const CST_SHT_MAX_ROW_2007 As Integer = 1048576
    Private Const CST_SHT_MAX_COL_2003 As Integer = 256
    Private Const CST_SHT_MAX_ROW_2003 As Integer = 65536

    ''' <summary>
    ''' An extension of this length selects the newer limits: "xlsx" has 4 characters, "xls" has 3.
    ''' </summary>
    Private Const CST_BOOK_EXT_LEN_2007 As Integer = 4
    Private Const CST_STR_DOT = "."
    Private Const CST_HHMM_FORMAT = "HH:mm"
#End Region

#Region "変数定義"
    ''施設名()
    Private datHspName As XSP.datHspName_OneRec = Nothing
    ''データ領域のみ
    Private pBaseSheetNm As String
#End Region

#Region "Publicプロパティ定義"
    ''' <summary>
    ''' Element 0 also supplies the headers and the column count used for every row, so every writer
    ''' needs the list to be non-empty.
    ''' </summary>
    Public cPutTate As New List(Of clsTate)
    ''' <summary>
    ''' Filled by SetVariousInfo and read by PutExcel, its two writers and ChkMaxRowColForExcel, so
    ''' SetVariousInfo must run before any of them.
    ''' </summary>
    Public pPrmShtData As PrmShtData
    ''' <summary>
    ''' Layout positions read only by PutExcelDataForPrev; they must be set before a preview or
    ''' print run.
    ''' </summary>
    Public pBaseShtInfo As BaseShtCellInfo

#End Region

#Region "内部保持クラス"

    ''' <summary>
    ''' One report row: GetTateFindIndex matches TateKey, and the writers use TateName as the row
    ''' title.
    ''' </summary>
    Public Class clsTate
        Public TateKey As String
        Public TateName As String
        Public LstYokoData As List(Of clsYoko)
        Public Sub New(ByVal pTateKey As String,
       ByVal pTateName As String,
       ByVal pclsYokoData As List(Of clsYoko))

            TateKey = pTateKey
            TateName = pTateName
            ' Copies each cell into a new clsYoko, so later changes to the caller's objects do not
            ' reach this row. pclsYokoData must not be Nothing, because its Count is read first.
            LstYokoData = New List(Of clsYoko)
            If pclsYokoData.Count > 0 Then
                For i As Integer = 0 To pclsYokoData.Count - 1
                    Dim cYoko As clsYoko = pclsYokoData(i)
                    LstYokoData.Add(New clsYoko(cYoko.YokoKey1, cYoko.YokoKey2, cYoko.YokoName, cYoko.YokoValue))
                    cYoko = Nothing
                Next i
            End If
        End Sub

    End Class

    ''' <summary>
    ''' One cell: YokoKey1 and YokoKey2 together identify it for GetYokoFindIndex, YokoName heads
    ''' its column, and YokoValue is the count written out.
    ''' </summary>
    Public Class clsYoko
        Public YokoKey1 As String
        Public YokoKey2 As String
        Public YokoName As String
        Public YokoValue As Integer
        Public Sub New(ByVal pYokoKey1 As String,
                ByVal pYokoKey2 As String,
                ByVal pYokoName As String,
                ByVal pYokoValue As Integer)
            YokoKey1 = pYokoKey1
            YokoKey2 = pYokoKey2
            YokoName = pYokoName
            YokoValue = pYokoValue
        End Sub
    End Class

#End Region

    ''' <summary>
    ''' デストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub Dispose(ByVal disposing As Boolean) '
        ' Only references are dropped. Assigning Nothing to the structure pPrmShtData resets its
        ' fields to their defaults.
        If disposing Then
            datHspName = Nothing
            cPutTate = Nothing
            pPrmShtData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' デストラクタ使用していない
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases the held data; GC.SuppressFinalize then stops the finalizer from running for
        ' this instance.
        Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' 縦軸データTable Access用インデックス取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTateFindIndex(ByVal cTate As List(Of clsTate), pTate1 As String) As Integer
        Try
            '変数にFindKeyセット
            pFindKey_Tate = pTate1
            ' FindIndex calls TateFindKey on each row in order and returns the index of the first
            ' match, or -1 when no row has the key.
            GetTateFindIndex = cTate.FindIndex(AddressOf TateFindKey)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 横軸データTable Access用インデックス取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetYokoFindIndex(cYoko As List(Of clsYoko), pYoko1 As String, pYoko2 As String) As Integer
        Try
            '変数にFindKeyセット
            pFindKey_Yoko1 = pYoko1
            pFindKey_Yoko2 = pYoko2
            ' A cell matches only when both keys are equal, and the result is -1 when no cell has
            ' that pair. For example, keys "1" and "TOTAL" find only a cell whose YokoKey1 is "1"
            ' and whose YokoKey2 is "TOTAL".
            GetYokoFindIndex = cYoko.FindIndex(AddressOf YokoFindKey)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 無名関数（縦軸データTable Access用）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TateFindKey(ByVal cTate As clsTate) As Boolean
        Try
            ' The first row whose TateKey equals the stored key ends the search.
            If cTate.TateKey = pFindKey_Tate Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 無名関数（横軸データTable Access用）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function YokoFindKey(ByVal cYoko As clsYoko) As Boolean
        Try
            ' And evaluates both comparisons on every call; a cell counts only when both keys
            ' match.
            If cYoko.YokoKey1 = pFindKey_Yoko1 And cYoko.YokoKey2 = pFindKey_Yoko2 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 各種情報の設定
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="pReplaceZeroCharacter"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SetVariousInfo(ByRef pFrm As LST010F010,
                                   ByVal pReplaceZeroCharacter As String,
                                   ByVal pbPutExcel As Boolean) As Boolean
        pFrm.log(logNML, "SetVariousInfo", "各種情報の設定 Start")

        Dim csx As XSP.clsXTM_HSPNAME
        Try
            csx = New XSP.clsXTM_HSPNAME
            ' When the lookup returns Nothing, an empty record is used instead, so HspName below
            ' can still be read.
            datHspName = csx.getHspName_OneRec_DataClass

            If datHspName Is Nothing Then
                datHspName = New XSP.datHspName_OneRec
            End If
            ' Starts from a fresh structure, so fields this mode does not set stay Nothing: the
            ' issue dates and MngItemNm in statistics mode, and the base dates in every other
            ' mode.
            pPrmShtData = New PrmShtData()

            ' With no button checked the mode is None, and ListNo and ListNmPrefix then give their
            ' empty first entries.
            If pFrm.rdo021LST010F010.Checked Then
                pPrmShtData.PrintMode = Enum_PrintMode.L_DivByPurpose
            ElseIf pFrm.rdo023LST010F010.Checked Then
                pPrmShtData.PrintMode = Enum_PrintMode.L_PurposeByMonth

            ElseIf pFrm.rdo033LST010F010.Checked Then
                pPrmShtData.PrintMode = Enum_PrintMode.U_DivByMonth
            ElseIf pFrm.rdo035LST010F010.Checked Then
                pPrmShtData.PrintMode = Enum_PrintMode.U_BorrowerByMonth
            ElseIf pFrm.rdo042LST010F010.Checked Then
                pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness
            Else
                pPrmShtData.PrintMode = Enum_PrintMode.None
            End If
            pPrmShtData.HspName = datHspName.HSP_NM

            ' PutDay also fills the date placeholder in the list name further down.
            pPrmShtData.PutDay = Now.ToString("yyyy/MM/dd")
            pPrmShtData.PutTime = Now.ToString(CST_HHMM_FORMAT)

            pPrmShtData.TateNm = pFrm.lbl044LST010F010.Text

            ' Statistics mode reports over the base-date range; every other mode uses the
            ' issue-date range and the managed item name.
            If pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness Then
                pPrmShtData.BaseDtFrom = pFrm.dte039LST010F010.DateValue.ToString("yyyy/MM/dd")
                pPrmShtData.BaseDtTo = pFrm.dte041LST010F010.DateValue.ToString("yyyy/MM/dd")

                'データから置換え
                pPrmShtData.Period = CST_LST_DEF_PERIOD.Replace(CST_LST_REP_PERIOD_From, pPrmShtData.BaseDtFrom).
                                                        Replace(CST_LST_REP_PERIOD_To, pPrmShtData.BaseDtTo)
            Else
                pPrmShtData.IssueDtFrom = pFrm.dte007LST010F010.DateValue.ToString("yyyy/MM/dd")
                pPrmShtData.IssueDtTo = pFrm.dte009LST010F010.DateValue.ToString("yyyy/MM/dd")

                'データから置換え
                pPrmShtData.Period = CST_LST_DEF_PERIOD.Replace(CST_LST_REP_PERIOD_From, pPrmShtData.IssueDtFrom).
                                                        Replace(CST_LST_REP_PERIOD_To, pPrmShtData.IssueDtTo)
                ''パラメータに設定するのは[管理物]がつかないもの
                pPrmShtData.MngItemNm = pFrm.lbl004LST010F010.Text
            End If
            ''ListNo
            pPrmShtData.ListNumber = ListNo(pPrmShtData.PrintMode)
            ' These three label texts are copied unchanged onto the parameter sheet by
            ' PutExcelData.
            pPrmShtData.DspZeroRowNm = pFrm.lbl054LST010F010.Text
            pPrmShtData.DspAbbreviationNm = pFrm.lbl057LST010F010.Text
            pPrmShtData.DspOrderNm = pFrm.lbl060LST010F010.Text

            ' Workbook output builds the name from the fixed prefix for the mode, while preview
            ' and print use the text the user typed, trimmed.
            If pbPutExcel Then
                pPrmShtData.ListName = ListNmPrefix(pPrmShtData.PrintMode)
                'A0201-12 20160325 Start----
                If pPrmShtData.PrintMode <> Enum_PrintMode.Stat_OnBusiness Then
                    ' Example: mode L_DivByPurpose with item name "A" gives the first prefix
                    ' followed by "[A]".
                    pPrmShtData.ListName = pPrmShtData.ListName & CST_LST_DEF_LISTNM_ADD1.Replace(CST_LST_REP_MNGITEM, pPrmShtData.MngItemNm)
                End If
                'A0201-12 20160325 End----
                If (pPrmShtData.PrintMode = Enum_PrintMode.L_DivByPurpose Or pPrmShtData.PrintMode = Enum_PrintMode.L_PurposeByMonth) AndAlso pFrm.chk011LST010F010.Checked Then
                    ' Only the two loan-count modes add the "currently on loan" suffix, and only
                    ' when chk011 is checked; the placeholder receives PutDay and no time.
                    pPrmShtData.ListName = pPrmShtData.ListName & CST_LST_DEF_LISTNM_ADD2.Replace(CST_LST_REP_DATE, pPrmShtData.PutDay)
                End If
            Else
                pPrmShtData.ListName = pFrm.txt051LST010F010.Text.Trim
                'A0201-12 20160325 Start----
                If pPrmShtData.PrintMode <> Enum_PrintMode.Stat_OnBusiness Then
                    ' Example: typed text "T" with item name "A" becomes "T[A]"; statistics mode
                    ' keeps "T" as typed.
                    pPrmShtData.ListName = pPrmShtData.ListName & CST_LST_DEF_LISTNM_ADD1.Replace(CST_LST_REP_MNGITEM, pPrmShtData.MngItemNm)
                End If
                'A0201-12 20160325 End----
            End If
            pPrmShtData.ReplaceZeroCharacter = pReplaceZeroCharacter

            ' The method returns True or rethrows; it has no path that returns False.
            Return True
        Catch ex As Exception
            Throw
        Finally
            csx = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="pPrintFlg"></param>
    ''' <param name="pFileNm"></param>
    ''' <param name="pSheetNm"></param>
    ''' <param name="pbPutExcel"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PutExcel(ByRef pFrm As XCM.frmBase,
                             ByVal pPrintFlg As Boolean,
                             ByVal pFileNm As String,
                             ByVal pSheetNm As String,
                             ByVal pbPutExcel As Boolean) As Boolean
        pFrm.log(logNML, "PutExcel", "Excel出力処理 Start")

        Try
            ' pPrintFlg goes to the Excel wrappers and also decides between printing and showing
            ' Excel at the end.
            Using xlApp As New XSP.clsExcel(pPrintFlg)
                ' Reference position at column 1, row 1, from which getCellStyle and
                ' getMultiCellStyle build cell addresses.
                Dim homePos As New XSP.clsExcel.PosInfo(CST_DEF_HEADER_COL, CST_DEF_HEADER_ROW)

                Using xlOBooks As New XSP.clsExcelBooks(xlApp, pPrintFlg)
                    Using xlOBook As New XSP.clsExcelBook(xlOBooks, pPrintFlg)
                        Try
                            Using xlOSheets As New XSP.clsExcelSheets(xlOBook)
                                Using xlOSheet As New XSP.clsExcelSheet
                                    ' The new book is cut down to exactly one sheet, deleting from
                                    ' the last index down so the remaining indexes stay valid.
                                    ' That sheet holds the book's place until the template sheets
                                    ' arrive.
                                    If xlOSheets.Count = 0 Then
                                        xlOSheets.Add()
                                    Else
                                        For ix As Integer = xlOSheets.Count To 2 Step -1
                                            xlOSheet.SetSheet(xlOSheets, ix)
                                            xlOSheet.Delete()
                                        Next ix
                                    End If
                                    ' The template sheets are copied after this sheet, so they
                                    ' start at index 2 until it is deleted.
                                    xlOSheet.SetSheet(xlOSheets, 1)
                                    ''設定情報を出力
                                    Using xlBook As New XSP.clsExcelBook(xlOBooks, pFileNm, True)
                                        Using xlSheets As New XSP.clsExcelSheets(xlBook)
                                            xlSheets.CopyAfterSheets(xlOSheet)
                                        End Using
                                    End Using

                                    ' Preview and print keep only the template sheet for the
                                    ' current mode. Statistics mode deletes the non-statistics
                                    ' sheet, other modes delete the statistics sheet, and the loop
                                    ' stops after the first match.
                                    If pbPutExcel = False Then
                                        Dim pSheetName As String
                                        If pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness Then
                                            pSheetName = CST_SHT_ExceptStat_OnBusiness
                                        Else
                                            pSheetName = CST_SHT_Stat_OnBusiness
                                        End If
                                        ''定型書式以外のシートは削除
                                        For i As Integer = xlOSheets.Count To 1 Step -1
                                            xlOSheet.SetSheet(xlOSheets, i)
                                            If xlOSheet.getSheetName = pSheetName Then
                                                xlOSheet.Delete()
                                                Exit For
                                            End If
                                        Next i
                                        xlOSheet.SetSheet(xlOSheets, 1)
                                    End If

                                    Using xlRange As New XSP.clsExcelRange
                                        Using xlRow As New XSP.clsExcelRow
                                            ' Both writers receive the same wrappers and select
                                            ' their own target sheets.
                                            If pbPutExcel = False Then
                                                ' 帳票の出力（プレビュー・印刷用）
                                                PutExcelDataForPrev(pFrm, xlApp, homePos, xlOSheets, xlOSheet, xlRange)
                                            Else
                                                ' 帳票の出力（ユーザー指定）
                                                PutExcelData(pFrm, xlApp, homePos, xlOSheets, xlOSheet, xlRange)
                                            End If
                                        End Using
                                    End Using

                                    ' Deletes the sheet kept at index 1, so the first copied
                                    ' template sheet becomes sheet 1.
                                    xlOSheet.SetSheet(xlOSheets, 1)
                                    xlOSheet.Delete()
                                    If pbPutExcel = False Then
                                        ''プレビュー・印刷処理
                                        xlOSheet.SetSheet(xlOSheets, 1)
                                        xlOSheet.SheetSelect()
                                        ' Printing sends CST_DEF_CopyCnt copies; otherwise Excel
                                        ' is made visible for preview.
                                        If pPrintFlg Then
                                            xlOSheet.putPrintOut(CST_DEF_CopyCnt)
                                        Else
                                            xlApp.setVisible(True, pFrm)
                                        End If
                                    Else
                                        ''データシートを表示
                                        xlOSheet.SetSheet(xlOSheets, IIf(String.IsNullOrEmpty(pSheetNm), 1, pSheetNm))

                                        xlOSheet.SheetSelect()
                                        xlApp.setVisible(True, pFrm)
                                    End If
                                End Using
                            End Using
                        Catch ex As Exception
                            ' Each wrapper is flagged with setError before the exception passes
                            ' out through the Using blocks.
                            xlApp.setError()
                            xlOBooks.setError()
                            xlOBook.setError()
                            Throw
                        End Try
                    End Using
                End Using
            End Using

            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' プレビュー・印刷用データ出力
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="xlApp"></param>
    ''' <param name="posHome"></param>
    ''' <param name="xlOSheets"></param>
    ''' <param name="xlOSheet"></param>
    ''' <param name="xlRange"></param>
    ''' <remarks></remarks>
    Private Sub PutExcelDataForPrev(ByRef pFrm As XCM.frmBase,
                                    ByRef xlApp As XSP.clsExcel,
                                    ByVal posHome As XSP.clsExcel.PosInfo,
                                    ByRef xlOSheets As XSP.clsExcelSheets,
                                    ByRef xlOSheet As XSP.clsExcelSheet,
                                    ByRef xlRange As XSP.clsExcelRange)
        pFrm.log(logNML, "PutExcelDataForPrev", "プレビュー・印刷用データ出力 Start")

        Try
            Dim strStyleFrom As String
            Dim strStyleTo As String

            Dim intIdx As Integer
            Dim intColFrom As Integer
            Dim intColTo As Integer
            Dim intColIdx As Integer
            Dim intColMax As Integer
            Dim intRowMax As Integer
            Dim strTitleNm As String
            Dim strTemp As String
            Dim tempArray As String(,)

            xlOSheet.SetSheet(xlOSheets, pBaseSheetNm)
            ''縦軸の合計値
            intColFrom = pBaseShtInfo.StartTitleYoko.Col
            ' The last header column, with one column for each cell of the first row.
            intColTo = pBaseShtInfo.StartTitleYoko.Col + cPutTate(0).LstYokoData.Count - 1

            'ExcelシートのRowDataをカウント
            If intColFrom < intColTo Then

                intRowMax = pBaseShtInfo.StartTitleTate.Row + 3
                strStyleFrom = xlApp.getMultiCellStyle(posHome,
                                                           New XSP.clsExcel.PosInfo(intColFrom, pBaseShtInfo.StartTitleYoko.Row),
                                                           New XSP.clsExcel.PosInfo(pBaseShtInfo.StartData.Col + pBaseShtInfo.StepTitleYoko - 1, intRowMax))
                strStyleTo = xlApp.getMultiCellStyle(posHome,
                                                      New XSP.clsExcel.PosInfo(intColFrom + pBaseShtInfo.StepTitleYoko, pBaseShtInfo.StartTitleYoko.Row),
                                                      New XSP.clsExcel.PosInfo(intColTo, intRowMax))

                Using basRange As New XSP.clsExcelRange(xlOSheet, strStyleFrom)
                    Using newRange As New XSP.clsExcelRange(xlOSheet, strStyleTo)
                        basRange.Copy(newRange)
                    End Using
                End Using
            End If
            ' From here on intRowMax is the last index of cPutTate, not a sheet row.
            intRowMax = cPutTate.Count - 1

            Using cellRow1 As New XSP.clsExcelRow(xlOSheet, pBaseShtInfo.StartTitleTate.Row + 1),
                      cellRow2 As New XSP.clsExcelRow(xlOSheet, pBaseShtInfo.StartTitleTate.Row + 2),
                      cellRow3 As New XSP.clsExcelRow(xlOSheet, pBaseShtInfo.StartTitleTate.Row + 3)
                ' The template has four data rows starting at StartTitleTate.Row; rows are deleted
                ' or inserted until their count equals cPutTate.Count.
                Select Case intRowMax
                    ' One data row: all three extra template rows are removed.
                    Case 0
                        ' Deleting from the bottom up leaves the rows above each deleted row where
                        ' they were.
                        cellRow3.Delete()
                        cellRow2.Delete()
                        cellRow1.Delete()

                    Case 1 'cPutTate行:2 + cPutTate行:3 = 3行分値が存在する為２行削除

                        cellRow2.Delete()
                        cellRow1.Delete()

                    Case 2 'cPutTate行:2 = 2行分値が存在する為１行削除
                        cellRow2.Delete()

                    Case 3 'そのまま
                        '処理しない

                    Case Else
                        'データ数が3を超える場合の処理
                        For i As Integer = 0 To intRowMax - 3 - 1
                            'cPutTate.Count > 3の場合行を挿入
                            cellRow2.Insert()
                        Next i

                        ' Example: 6 rows give intRowMax 5, so 2 rows are inserted at the third
                        ' template row, and its format is then copied onto rows
                        ' StartTitleTate.Row+3 to StartTitleTate.Row+4.
                        Dim intMaxRow As Integer = pBaseShtInfo.StartTitleTate.Row + 2 + 1
                        Using newRow As New XSP.clsExcelRow(xlOSheet,
                                                    xlApp.getMultiRowStyle(posHome.X, intMaxRow, intMaxRow + intRowMax - 3 - 1))
                            cellRow2.Copy(newRow)
                        End Using

                End Select
            End Using

            ''データシートのパラメータ設定値をセット
            strTemp = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(Me.pBaseShtInfo.TitleHspNm.Col, Me.pBaseShtInfo.TitleHspNm.Row))
            ' Writes the four header values into the title cells given by pBaseShtInfo.
            xlRange.SetRangeValue(xlOSheet, strTemp, pPrmShtData.HspName)
            strTemp = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(Me.pBaseShtInfo.TitleListNm.Col, Me.pBaseShtInfo.TitleListNm.Row))
            xlRange.SetRangeValue(xlOSheet, strTemp, pPrmShtData.ListName)
            strTemp = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(Me.pBaseShtInfo.TitlePeriod.Col, Me.pBaseShtInfo.TitlePeriod.Row))
            xlRange.SetRangeValue(xlOSheet, strTemp, pPrmShtData.Period)
            strTemp = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(Me.pBaseShtInfo.TitleTate.Col, Me.pBaseShtInfo.TitleTate.Row))
            xlRange.SetRangeValue(xlOSheet, strTemp, pPrmShtData.TateNm)

            ''縦軸（データのタイトル部）フォーマット
            For cntCol = 0 To cPutTate(0).LstYokoData.Count - 1 Step pBaseShtInfo.StepTitleYoko '0,19,38,..
                ' Headers go only at the start of each StepTitleYoko block, each taken from the
                ' cell at the same index in row 0.
                intIdx = pBaseShtInfo.StartTitleYoko.Col + cntCol
                strTemp = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(intIdx, pBaseShtInfo.StartTitleYoko.Row))
                ''タイトル行:月別の場合はみ出し文字を調整
                If (pPrmShtData.PrintMode = Enum_PrintMode.L_PurposeByMonth OrElse
                    pPrmShtData.PrintMode = Enum_PrintMode.U_DivByMonth OrElse
                    pPrmShtData.PrintMode = Enum_PrintMode.U_BorrowerByMonth) AndAlso
                    Not (cPutTate(0).LstYokoData(cntCol).YokoKey1 = CST_TATEYOKO_KEY_TOTAL OrElse
                         cPutTate(0).LstYokoData(cntCol).YokoKey2 = CST_TATEYOKO_KEY_TOTAL) Then
                    ' For month columns, the last two characters of YokoName are read as an
                    ' integer and placed into ｘｘ月, so a name ending in "04" becomes "4月". Total
                    ' columns keep their name.
                    strTitleNm = CST_LST_ISSUE_DT_MONTH.Replace(CST_LST_REP_ISSUE_DT, CInt(cPutTate(0).LstYokoData(cntCol).YokoName.Substring(cPutTate(0).LstYokoData(cntCol).YokoName.Length - 2)).ToString())
                Else
                    strTitleNm = cPutTate(0).LstYokoData(cntCol).YokoName
                End If

                xlRange.SetRangeValue(xlOSheet, strTemp, strTitleNm)
            Next cntCol
            ''データの最大列は？
            tempArray = Nothing
            Dim detArray(,) As String = Nothing
            ' SetArray sizes and fills both arrays: one title for each row and one string for each
            ' cell.
            SetArray(pFrm, detArray, tempArray)

            ' Despite its name, intColMax holds the last sheet row: StartTitleTate.Row plus the
            ' row count minus 1.
            intColMax = pBaseShtInfo.StartTitleTate.Row + tempArray.GetLength(0) - 1
            intColIdx = pBaseShtInfo.StartData.Col + cPutTate(0).LstYokoData.Count - 1

            ' Both areas end on the row intColMax, which is derived from StartTitleTate.Row, so
            ' the titles and the detail rows line up only when StartData.Row equals that row.
            xlRange.SetAreaValue(xlOSheet.Worksheet, pBaseShtInfo.StartTitleTate.Col, pBaseShtInfo.StartTitleTate.Row, pBaseShtInfo.StartTitleTate.Col, intColMax, tempArray)
            xlRange.SetAreaValue(xlOSheet.Worksheet, pBaseShtInfo.StartData.Col, pBaseShtInfo.StartData.Row, intColIdx, intColMax, detArray)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 帳票Excelデータ出力
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="xlApp"></param>
    ''' <param name="posHome"></param>
    ''' <param name="xlOSheets"></param>
    ''' <param name="xlOSheet"></param>
    ''' <param name="xlRange"></param>
    ''' <remarks></remarks>
    Private Sub PutExcelData(ByRef pFrm As XCM.frmBase,
                            ByRef xlApp As XSP.clsExcel,
                            ByVal posHome As XSP.clsExcel.PosInfo,
                            ByRef xlOSheets As XSP.clsExcelSheets,
                            ByRef xlOSheet As XSP.clsExcelSheet,
                            ByRef xlRange As XSP.clsExcelRange)
        pFrm.log(logNML, "PutExcelData", "帳票Excelデータ出力 Start")

        Try
            Dim strStyle As String

            Dim hsuTitleYoko As New Hashtable()
            Dim tatY, tatX As Integer
            Dim strTemp As String
            Dim xlColMax, xlRowMax As Integer
            Dim CellConvStr As String

            Dim detArray(,) As String = Nothing
            Dim tateArray(,) As String = Nothing

            Dim PrmData As PrmShtCellInfo
            Dim pHeadrListPrm As PrmShtCellInfo()
            'パラメータシート設定
            pHeadrListPrm = {New PrmShtCellInfo(Enum_PrmShtItm.HspName.ToString(), Enum_CellFmtType.TypeString, 3, 1, pPrmShtData.HspName),   '施設名
                             New PrmShtCellInfo(Enum_PrmShtItm.ListName.ToString(), Enum_CellFmtType.TypeString, 3, 2, pPrmShtData.ListName),   'リスト名
                             New PrmShtCellInfo(Enum_PrmShtItm.PutDay.ToString(), Enum_CellFmtType.TypeString, 3, 3, pPrmShtData.PutDay),    '作成日
                             New PrmShtCellInfo(Enum_PrmShtItm.PutTime.ToString(), Enum_CellFmtType.TypeString, 3, 4, pPrmShtData.PutTime),   '作成時刻
                             New PrmShtCellInfo(Enum_PrmShtItm.IssueDtFrom.ToString(), Enum_CellFmtType.TypeString, 3, 7, pPrmShtData.IssueDtFrom), '貸出日（From）
                             New PrmShtCellInfo(Enum_PrmShtItm.IssueDtTo.ToString(), Enum_CellFmtType.TypeString, 3, 8, pPrmShtData.IssueDtTo),  '貸出日（To
                             New PrmShtCellInfo(Enum_PrmShtItm.MngItemNm.ToString(), Enum_CellFmtType.TypeString, 2, 9, pPrmShtData.MngItemNm),  '管理物品
                             New PrmShtCellInfo(Enum_PrmShtItm.BaseDtFrom.ToString(), Enum_CellFmtType.TypeString, 3, 11, pPrmShtData.BaseDtFrom),  '集計基準日（From)
                             New PrmShtCellInfo(Enum_PrmShtItm.BaseDtTo.ToString(), Enum_CellFmtType.TypeString, 3, 12, pPrmShtData.BaseDtTo),   '集計基準日（To）
                             New PrmShtCellInfo(Enum_PrmShtItm.ListNumber.ToString(), Enum_CellFmtType.TypeString, 2, 15, pPrmShtData.ListNumber),  'リスト番号
                             New PrmShtCellInfo(Enum_PrmShtItm.DspZeroRowNm.ToString(), Enum_CellFmtType.TypeString, 8, 7, pPrmShtData.DspZeroRowNm),    '該当無し表示
                             New PrmShtCellInfo(Enum_PrmShtItm.DspAbbreviationNm.ToString(), Enum_CellFmtType.TypeString, 8, 8, pPrmShtData.DspAbbreviationNm),    '略称表示
                             New PrmShtCellInfo(Enum_PrmShtItm.DspOrderNm.ToString(), Enum_CellFmtType.TypeString, 8, 9, pPrmShtData.DspOrderNm)   '並び順
                             }
            xlOSheet.SetSheet(xlOSheets, "パラメータ")
            For Each PrmData In pHeadrListPrm
                strStyle = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(PrmData.ColIdx, PrmData.RowIdx))
                ' The cell's format is set before its value, so the value is written into a cell
                ' that already has its format.
                Select Case PrmData.FormatType
                    Case Enum_CellFmtType.TypeDate
                        xlRange.SetMultiFormat(xlOSheet, strStyle, "yyyy/MM/dd")
                    Case Enum_CellFmtType.TypeInteger
                        xlRange.SetMultiFormat(xlOSheet, strStyle, "General")
                    Case Else
                        xlRange.SetMultiFormat(xlOSheet, strStyle, "@")
                End Select
                xlRange.SetRangeValue(xlOSheet, strStyle, PrmData.StrValue)
            Next
            'データシート設定
            xlOSheet.SetSheet(xlOSheets, "データ")
            '文字列書式指定
            xlColMax = 1 + cPutTate(0).LstYokoData.Count
            xlRowMax = 1 + cPutTate.Count        '縦軸×1行
            ' Example: 3 cells per row and 4 rows give A1:D5, which is first set entirely to text.
            ' Columns B to D are then set to General, leaving only column A as text.
            strStyle = xlApp.getMultiCellStyle(posHome,
                                                   New XSP.clsExcel.PosInfo(1, 1),
                                                   New XSP.clsExcel.PosInfo(xlColMax, xlRowMax))
            xlRange.SetMultiFormat(xlOSheet, strStyle, "@")
            '帳票左上指定
            For col As Integer = 2 To xlColMax
                strStyle = xlApp.getMultiCellStyle(posHome,
                                                       New XSP.clsExcel.PosInfo(col, 1),
                                                       New XSP.clsExcel.PosInfo(col, xlRowMax))
                xlRange.SetMultiFormat(xlOSheet, strStyle, "General")
            Next col
            '左上値（縦軸名）
            strStyle = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(1, 1))
            ' Cell A1 receives the row-axis label.
            xlRange.SetRangeValue(xlOSheet, strStyle, pPrmShtData.TateNm)
            '縦軸（データのタイトル部）
            If pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness Then
                hsuTitleYoko.Add(CST_TATEYOKO_KEY_ADD, CST_TATEYOKO_NM_ADD)
                hsuTitleYoko.Add(CST_TATEYOKO_KEY_LEND, CST_TATEYOKO_NM_LEND)
                hsuTitleYoko.Add(CST_TATEYOKO_KEY_RETURN, CST_TATEYOKO_NM_RETURN)
            End If
            ' The header for cell cntCol goes to column 2 + cntCol of row 1.
            For cntCol = 0 To cPutTate(0).LstYokoData.Count - 1
                tatY = 2 + cntCol
                strStyle = xlApp.getCellStyle(posHome, New XSP.clsExcel.PosInfo(tatY, 1))
                'A0201-1 Start ---
                If pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness AndAlso
                   hsuTitleYoko.ContainsKey(cPutTate(0).LstYokoData(cntCol).YokoKey1) Then
                    '2014/04/17 ADD START
                    CellConvStr = cPutTate(0).LstYokoData(cntCol).YokoName & hsuTitleYoko.Item(cPutTate(0).LstYokoData(cntCol).YokoKey1)
                    '2014/04/17 ADD END
                    'A0201-1 End ---
                Else
                    CellConvStr = cPutTate(0).LstYokoData(cntCol).YokoName
                End If
                xlRange.SetRangeValue(xlOSheet, strStyle, CellConvStr)
            Next

            ''
            tateArray = Nothing
            SetArray(pFrm, detArray, tateArray)

            'データの最大行
            xlRowMax = 2 + tateArray.GetLength(0) - 1
            'データの最大列
            xlColMax = 2 + cPutTate(0).LstYokoData.Count - 1
            ' Row titles fill column A from row 2 to the last row, and counts fill from B2 across
            ' to xlColMax. Example: 4 rows and 3 cells give A2:A5 and B2:D5.
            xlRange.SetAreaValue(xlOSheet.Worksheet, 1, 2, 1, xlRowMax, tateArray)
            ''配列に値をセットする
            ''ヘッダー
            xlRange.SetAreaValue(xlOSheet.Worksheet, 2, 2, xlColMax, xlRowMax, detArray)


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 配列に値を設定
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="strDetail">>数値データ配列を返す</param>
    ''' <param name="strTitleTateData">>縦軸のタイトルカラムの値を返す</param>
    ''' <remarks></remarks>
    Private Sub SetArray(ByRef pFrm As XCM.frmBase,
                         ByRef strDetail As String(,),
                         ByRef strTitleTateData As String(,))
        pFrm.log(logNML, "SetArray", "配列に値を設定 Start")

        Try
            Dim intColMax As Integer    '横軸項目数
            Dim intRowMax As Integer    '縦軸項目数
            Dim intRowIdx As Integer    '現在処理中の行数
            Dim intColIdx As Integer    '現在処理中の列数

            ' The column count comes from row 0 and is used for every row, so a shorter row raises
            ' an index error and the extra cells of a longer row are ignored.
            intColMax = cPutTate(0).LstYokoData.Count - 1
            intRowMax = cPutTate.Count - 1
            ' ReDim creates new arrays and, because the parameters are ByRef, hands them back to
            ' the caller; the bounds are upper indexes, so n rows need an upper bound of n-1.
            ReDim strDetail(intRowMax, intColMax)
            ReDim strTitleTateData(intRowMax, 0)

            For RowLoop = 0 To cPutTate.Count - 1

                intRowIdx = RowLoop
                strTitleTateData(intRowIdx, 0) = cPutTate(RowLoop).TateName

                For ColLoop = 0 To intColMax
                    ' Example: values 0 and 7 with ReplaceZeroCharacter "-" become "-" and "7".
                    If cPutTate(RowLoop).LstYokoData(ColLoop).YokoValue = 0 Then
                        strDetail(intRowIdx, ColLoop) = pPrmShtData.ReplaceZeroCharacter
                    Else
                        strDetail(intRowIdx, ColLoop) = CStr(cPutTate(RowLoop).LstYokoData(ColLoop).YokoValue)
                    End If

                Next ColLoop
            Next RowLoop


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 統計用テンプレートファイル名取得
    ''' </summary>
    ''' <param name="pFrm"></param>
    ''' <param name="pFileNm"></param>
    ''' <param name="pbGetFullPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileNmForStatistics(ByRef pFrm As XCM.frmBase,
                                           ByVal pFileNm As String,
                                           ByVal pbGetFullPath As Boolean) As String
        pFrm.log(logNML, "GetFileNmForStatistics", "統計用テンプレートファイル名取得 Start")

        Dim pFileNmForStatistics As String = String.Empty

        Dim clsCom As XSP.clsCom
        Try
            clsCom = New XSP.clsCom()

            Dim pIsFullPath As Boolean
            Dim pTmpFileNm As String
            Dim pTmpFullPath As String

            ' A Nothing or empty argument is returned exactly as it was given.
            If String.IsNullOrEmpty(pFileNm) Then
                Return pFileNm
            End If

            ' Only a file that exists is treated as a path; any other argument is treated as a
            ' bare template name.
            If System.IO.File.Exists(pFileNm) Then
                pTmpFileNm = System.IO.Path.GetFileName(pFileNm)
                pTmpFullPath = System.IO.Path.GetFullPath(pFileNm)
                pIsFullPath = True
            Else
                pTmpFileNm = pFileNm
                pTmpFullPath = String.Empty
                pIsFullPath = False
            End If

            ' A full-path request returns the existing file's absolute path, or otherwise the name
            ' as resolved by setExcelTemplatePath.
            If pbGetFullPath Then
                If pIsFullPath = True Then
                    pFileNmForStatistics = pTmpFullPath
                Else
                    pFileNmForStatistics = clsCom.setExcelTemplatePath(pTmpFileNm)
                End If
            Else
                ' A name request returns the bare name when the file sits where
                ' setExcelTemplatePath would place it, and otherwise keeps the caller's argument.
                If pIsFullPath = False Then
                    pFileNmForStatistics = pTmpFileNm
                Else
                    If clsCom.setExcelTemplatePath(pTmpFileNm) <> pTmpFullPath Then
                        pFileNmForStatistics = pFileNm
                    Else
                        pFileNmForStatistics = pTmpFileNm
                    End If
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            clsCom = Nothing
        End Try

        Return pFileNmForStatistics
    End Function

    ''' <summary>
    ''' Excel用最大行列数チェック
    ''' </summary>
    ''' <param name="cTate"></param>
    ''' <param name="pFileNm"></param>
    ''' <param name="pErrMsgCd"></param>
    ''' <param name="pErrMsgParm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChkMaxRowColForExcel(ByRef pFrm As XCM.frmBase,
                                         ByRef cTate As List(Of clsTate),
                                         ByVal pFileNm As String,
                                         ByVal pbPutExcel As Boolean,
                                         ByRef pErrMsgCd As String,
                                         ByRef pErrMsgParm() As String) As Boolean

        pFrm.log(logNML, "ChkMaxRowColForExcel", "Excel用最大行列数チェック Start")

        Dim intColLimit As Integer
        Dim intRowLimit As Integer
        Dim strExtension As String
        Dim intColMax As Integer
        Dim intRowMax As Integer
        Dim pBaseShtInfo As New BaseShtCellInfo

        ' The extension is the text after the last dot; a name with no dot is used whole, because
        ' LastIndexOf then gives -1.
        strExtension = pFileNm.Substring(pFileNm.LastIndexOf(CST_STR_DOT) + 1)

        ''2007以降と2003以前
        If strExtension.Length = CST_BOOK_EXT_LEN_2007 Then
            intColLimit = CST_SHT_MAX_COL_2007
            intRowLimit = CST_SHT_MAX_ROW_2007
        Else
            intColLimit = CST_SHT_MAX_COL_2003
            intRowLimit = CST_SHT_MAX_ROW_2003
        End If

        ' Workbook output puts row titles in column A, leaving one column fewer for cells; preview
        ' output subtracts TitleTate.Col of a layout built locally for the current print mode.
        If pbPutExcel Then
            intColMax = intColLimit - 1
        Else
            pBaseShtInfo = New BaseShtCellInfo(pPrmShtData.PrintMode)
            intColMax = intColLimit - pBaseShtInfo.TitleTate.Col
        End If

        ' Example: with an .xls name and workbook output, the limit is 255 cells per row, so a row
        ' of 256 cells fails with E0003.
        If cTate(0).LstYokoData.Count > intColMax Then
            pErrMsgCd = "E0003"
            pErrMsgParm = New String(2) {}
            pErrMsgParm(0) = "出力する列の数がEXCELの最大値を超過している"
            pErrMsgParm(1) = "出力"
            pErrMsgParm(2) = Nothing
            Return False
        End If

        ' Workbook output keeps row 1 for headers, so 65535 rows fit with .xls; preview output
        ' subtracts the rows above StartData.
        If pbPutExcel Then
            intRowMax = intRowLimit - 1
        Else
            pBaseShtInfo = New BaseShtCellInfo(pPrmShtData.PrintMode)
            intRowMax = intRowLimit - (pBaseShtInfo.StartData.Row - 1)
        End If

        ' pErrMsgCd and pErrMsgParm are set only on failure; on success they keep whatever values
        ' the caller passed in.
        If cTate.Count > intRowMax Then
            pErrMsgCd = "E0003"
            pErrMsgParm = New String(2) {}
            pErrMsgParm(0) = "出力する行の数がEXCELの最大値を超過している"
            pErrMsgParm(1) = "出力"
            pErrMsgParm(2) = Nothing
            Return False
        End If

        Return True
    End Function


End Class
