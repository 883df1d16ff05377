''' <summary>
''' clsLST010F010 の残り：定型書式（BT4LST.xls）のセル位置と、プレビュー・印刷の入口 ExePrint。
''' </summary>
Partial Class clsLST010F010

#Region "構造定義"
    ''' <summary>
    ''' ベースシート情報（定型書式のセル位置）
    ''' </summary>
    Partial Public Structure BaseShtCellInfo
        ''' <summary>
        ''' 帳票の種別の定型書式のセル位置を設定します。
        ''' 貸出・未返却（"貸出管理＿貸出・未返却＿書式"）：施設名 A1、リスト名 A2、対象期間 A3、指定区分 A5、
        ''' 横軸の見出し B5 から 1 列ずつ、縦軸 A6 から、データ B6 から。
        ''' 業務量（"貸出管理＿業務量＿書式"）：横軸の見出し B5 から 3 列ずつ（6 行目が 新規作成・貸出・返却）、
        ''' 縦軸 A7 から、データ B7 から（他は同じ）。
        ''' </summary>
        ''' <param name="pPrintMode">帳票の種別</param>
        Public Sub New(ByVal pPrintMode As Enum_PrintMode)
            ' Each CellColRow is (column, row), so (1, 1) is A1 and (2, 5) is B5; the title cells
            ' and the heading start are the same for every report type.
            TitleHspNm = New CellColRow(1, 1)
            TitleListNm = New CellColRow(1, 2)
            TitlePeriod = New CellColRow(1, 3)
            TitleTate = New CellColRow(1, 5)
            StartTitleYoko = New CellColRow(2, 5)
            ' Only the business-volume layout differs: its headings step three columns at a time,
            ' and its titles and data start one row lower, at row 7.
            If pPrintMode = Enum_PrintMode.Stat_OnBusiness Then
                StepTitleYoko = 3
                StartTitleTate = New CellColRow(1, 7)
                StartData = New CellColRow(2, 7)
            Else
                StepTitleYoko = 1
                StartTitleTate = New CellColRow(1, 6)
                StartData = New CellColRow(2, 6)
            End If
        End Sub
    End Structure
#End Region

    ''' <summary>
    ''' プレビュー・印刷処理（定型書式に統計を書き、プレビューは Excel を表示、印刷は 1 部印刷）
    ''' </summary>
    ''' <param name="pFrm">呼出し元の画面</param>
    ''' <param name="pParmSheetData">帳票のパラメータ（SetVariousInfo で作ったもの）</param>
    ''' <param name="cTate">縦軸項目一覧</param>
    ''' <param name="pPrintFlg">True:印刷、False:プレビュー</param>
    ''' <returns>TRUE:成功、FALSE:失敗</returns>
    Public Function ExePrint(ByRef pFrm As XCM.frmBase,
                             ByVal pParmSheetData As PrmShtData,
                             ByVal cTate As List(Of clsTate),
                             ByVal pPrintFlg As Boolean) As Boolean
        pFrm.log(XCM.clsSysMst.logLevel.logNML, "ExePrint", "プレビュー・印刷処理 Start")

        Try
            ' The parameters are stored in the class field first, because the lines below and
            ' PutExcel read pPrmShtData rather than the argument.
            pPrmShtData = pParmSheetData

            '定型書式のファイル（プログラムのフォルダーから）
            Dim path As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
                                 CST_FIXED_TEMPLATE_FILENAME.Replace("\"c, System.IO.Path.DirectorySeparatorChar)))
            If Not System.IO.File.Exists(path) Then
                showMsgEx("E0003", {"雛型ファイルが存在しない", "出力", String.Concat("必要ファイル：", path)})
                Return False
            End If

            '帳票の種別の書式シートとセル位置
            pBaseShtInfo = New BaseShtCellInfo(pPrmShtData.PrintMode)
            If pPrmShtData.PrintMode = Enum_PrintMode.Stat_OnBusiness Then
                pBaseSheetNm = CST_SHT_Stat_OnBusiness
            Else
                pBaseSheetNm = CST_SHT_ExceptStat_OnBusiness
            End If

            Dim errMsgID As String = String.Empty
            Dim errMsgPrm() As String = Nothing
            ' The size check runs before the list is stored, so a rejected list is never written;
            ' the check supplies the message ID and parameters shown on failure.
            If ChkMaxRowColForExcel(pFrm, cTate, path, False, errMsgID, errMsgPrm) = False Then
                showMsgEx(errMsgID, errMsgPrm)
                Return False
            End If

            cPutTate = cTate
            Return PutExcel(pFrm, pPrintFlg, path, pBaseSheetNm, False)

        Catch ex As Exception
            ' Exceptions are rethrown to the caller; False is returned only for a missing template
            ' or a failed size check, otherwise PutExcel's result.
            Throw
        End Try
    End Function

End Class
