' Exports the checked rows of a bound DataGridView to an Excel workbook built from a template, and
' can hide patient names. exeExcel copies each selected, non-deleted row into a two-dimensional
' string array. It then builds a one-sheet workbook, copies the template's sheets into it and
' fills the "パラメータ" and "データ" sheets. Next it runs a macro on the sheet named in the print
' settings, saves the book as .xls and shows Excel. The constructor only stores the inputs.
' exeExcel creates the helper objects itself and clears them in its Finally block, and SetFormat
' turns column and row bounds into a range address and applies a number format to it.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports XSP
Imports PRINELIN

Partial Public NotInheritable Class LSR010E050
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''--------------------------------------------------------------------------------
    ''  クラス変数宣言
    ''--------------------------------------------------------------------------------
    Dim cliHspName As clsXTM_HSPNAME 'clsXTM_HSPNAMEクラス
    ''' <summary>
    ''' These helper fields are created at the start of exeExcel and set back to Nothing in its
    ''' Finally block, so they hold objects only while that call runs.
    ''' </summary>
    Dim cliPrintSetting_Excel As clsXTM_PRINTSETTING_EXCEL 'clsXTM_PRINTSETTING_EXCELクラス
    Dim cliCom As clsCom 'clsComクラス
    Dim cliExcelFunc As clsExcelFunc     '''Excel専用関数

    ''' <summary>
    ''' These values are set only by the constructor; exeExcel reads the grid's rows, the form's
    ''' name for the settings lookup, the template path and the output name from them.
    ''' </summary>
    Dim pValueFrm As XCM.frmBase = Nothing    '処理を実施するフォーム
    Dim pValueDgv As DataGridView = Nothing   'データグリッドビュー
    Dim pValueTemp As String = Nothing                 'テンプレートパス
    Dim pValuePut As String = Nothing                  '出力ファイル名
    ''' <summary>
    ''' When False, exeExcel writes fixed placeholder text instead of the name and kana-name
    ''' columns.
    ''' </summary>
    Dim pValueName As Boolean = True                  '名前表示の可否 True:表示　False:非表示

    ''' <summary>
    ''' exeExcel walks the position array by index and picks the value by matching that index to
    ''' these members, so position i receives the field of member i, and an index of 4 or more
    ''' writes nothing.
    ''' </summary>
    Private Enum Enum_PosParam          'パラメータの配置
        eTitle = 0              'ﾀｲﾄﾙ
        ePutKensu               '出力件数
        ePutDay                 '出力年月日
        eDpmNm                  '科名
    End Enum

    Private Const CST_IntExcel_ParamaterCnt As Integer = 4
    ''' <summary>
    ''' Upper bound of the second dimension of the row array; VB bounds are inclusive, so columns 0
    ''' to 14 exist while the headings fill 0 to 13.
    ''' </summary>
    Private Const CST_IntExcel_DataCnt As Integer = 14
    ''' <summary>
    ''' Appended to "book!sheet." to form the macro reference passed to MacroRun.
    ''' </summary>
    Private Const CST_Macro As String = "Run_PageSet"

    ''' <summary>
    ''' リソース解放
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only references are dropped here; the Excel objects exeExcel opens are released by its
        ' own Using blocks.
        If disposing Then
            cliHspName = Nothing
            cliPrintSetting_Excel = Nothing
            cliCom = Nothing
            cliExcelFunc = Nothing
            pValueFrm = Nothing
            pValueDgv = Nothing
            pValueTemp = Nothing
            pValuePut = Nothing
            pValueName = Nothing
        End If
    End Sub 'Dispose

    ''' <summary>
    ''' リソース解放
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the fields and then suppresses finalization, since nothing is left to release.
        Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub 'Dispose

    ''' <summary>
    ''' パラメータ初期化処理
    ''' </summary>
    ''' <param name="pForm">処理実行フォーム</param>
    ''' <param name="pDgv">処理に必要なデータグリッドビュー</param>
    ''' <param name="pTempFullPath">テンプレートフルパス</param>
    ''' <param name="pPutFile">出力ファイル名</param>
    ''' <param name="pPutNameFlg">名前表示の有無</param>
    ''' <remarks></remarks>
    Public Sub New( _
      ByVal pForm As XCM.frmBase, _
      ByVal pDgv As DataGridView, _
      ByVal pTempFullPath As String, _
      ByVal pPutFile As String, _
      ByVal pPutNameFlg As Boolean)

        ' Nothing is checked here, so a Nothing form or grid only fails later, when exeExcel reads
        ' it.
        pValueFrm = pForm
        pValueDgv = pDgv
        pValueTemp = pTempFullPath
        pValuePut = pPutFile
        pValueName = pPutNameFlg

    End Sub

    ''' <summary>
    ''' 印刷・プレビュー[基本一覧（患者基本一覧）]
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function exeExcel() As Boolean

        '*************************************************************************
        '***    関 数 名：exeExcel
        '***    機能概要：印刷・プレビュー[基本一覧（患者基本一覧）]
        '***    作 成 日：2013/11/07
        '*************************************************************************

        XCM.clsSysMst.logEx( _
                            XCM.clsSysMst.logLevel.logNML, _
                            "LSR", _
                            Me.GetType.Name, _
                            "exeExcel", _
                            "貸出管理", _
                            "基本一覧（Excel）", _
                            "印刷・プレビュー処理（患者基本一覧） START")
        '********************************
        '***    変数宣言
        '********************************
        Dim strTitleSrc As String = Nothing   'タイトル文字列
        Dim clsHspNameDtClass As datHspName_OneRec = Nothing
        Dim datXtmExcelRec As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        Dim boolFlg As Boolean = False
        Dim iCol1 As Integer = 0
        ' iRow1 counts the rows copied so far; it is both the next free row of strAryDat and the
        ' output count shown and passed to the macro.
        Dim iRow1 As Integer = 0
        Dim strArrayParam() As String = Nothing
        Dim intSheetCnt As Integer              'シート数
        Dim strPutPath As String = Nothing   '出力パス
        Dim strNow As String = Nothing       '現在時刻
        Dim intPutKensu As Integer = 0       '出力件数
        Dim strPutFileName As String = Nothing      '出力ファイル名
        Dim intSheets As Integer = 1
        Dim strAryExcelHead() As String = Nothing ''' ヘッダー
        Dim strAryDat(,) As String
        Dim intExcelPageTitle As XSP.clsExcel.PosInfo ''' ページタイトル
        Dim intExcelParam() As XSP.clsExcel.PosInfo ''' パラメータの出力位置

        Try
            ' Fresh helper objects on each call, released again in Finally.
            cliHspName = New clsXTM_HSPNAME
            cliPrintSetting_Excel = New clsXTM_PRINTSETTING_EXCEL
            cliCom = New clsCom
            cliExcelFunc = New clsExcelFunc
            ' Base position from which getCellStyle and getMultiCellStyle build cell addresses.
            intExcelPageTitle = New XSP.clsExcel.PosInfo(1, 1)
            ' The name from getFileName is used for the saved .xls and written as the
            ' parameter-sheet title.
            strPutFileName = cliCom.getFileName(pValuePut)

            ''' 項目名
            ReDim Preserve strAryExcelHead(14 - 1)
            ' Each heading is also the DataRow column that is read, and the array order fixes the
            ' output columns: index 0 is written to column 1, so BIRTH_DT (index 9) lands in
            ' column 10, the first column of the date format range 10–13.
            strAryExcelHead(0) = "PATIENT_NO"
            strAryExcelHead(1) = "PATIENT_NM"
            strAryExcelHead(2) = "PATIENT_KNM"
            strAryExcelHead(3) = "PREVIOUS1_NM"
            strAryExcelHead(4) = "PREVIOUS1_KNM"
            strAryExcelHead(5) = "PREVIOUS2_NM"
            strAryExcelHead(6) = "PREVIOUS2_KNM"
            strAryExcelHead(7) = "GENDER_CD"
            strAryExcelHead(8) = "GENDER_NM"
            strAryExcelHead(9) = "BIRTH_DT"
            strAryExcelHead(10) = "FIRSTHSPVST_DT"
            strAryExcelHead(11) = "LASTHSPVST_DT"
            strAryExcelHead(12) = "LASTLEFTHSP_DT"
            strAryExcelHead(13) = "REMARKS"

            'EXCEL関連設定取得
            datXtmExcelRec = cliPrintSetting_Excel.getChkExcelSettingOneRec( _
                                        pValueFrm.Name, _
                                        Me.GetType.Name, _
                                        pValueTemp, _
                                        cliExcelFunc _
                                        )
            ' No settings record ends the export with False before anything is opened in Excel.
            If datXtmExcelRec Is Nothing = True Then Return False 'エラー

            If IsNumeric(datXtmExcelRec.NUMBERPRINTED) = True Then
                intSheets = datXtmExcelRec.NUMBERPRINTED                       '印刷部数
            End If

            ' EXCEL出力先ファイルの存在チェック
            If System.IO.Directory.Exists(cliCom.getExcelFolder) = False Then
                ' A missing output folder stops the export with E0003 before Excel is started.
                XCM.clsSysMst.showMsgEx( _
                                        "E0003", _
                                        New String() {"EXCEL出力フォルダが存在しない", "EXCEL出力", "必要フォルダ：" & cliCom.getExcelFolder} _
                                        )
                Return False 'エラー
            End If

            '***  パラメータの出力位置  ***
            intExcelParam = getPos_Paramater()
            '病院名を取得
            clsHspNameDtClass = cliHspName.getHspName_OneRec_DataClass()

            'データ取得・ファイル作成
            ReDim strAryDat(pValueDgv.Rows.Count, CST_IntExcel_DataCnt)
            ' The array has Rows.Count+1 rows. Only checked rows fill it, packed from row 0, and
            ' the rows left over stay Nothing. Each grid row must be bound to a DataRowView.
            For Each dmRow As DataGridViewRow In pValueDgv.Rows
                Dim dmRowView As DataRowView = DirectCast(dmRow.DataBoundItem, DataRowView)
                Dim dmRowSingle As DataRow = dmRowView.Row
                ' A deleted DataRow's items can't be read, so such rows are skipped.
                If dmRowSingle.RowState = DataRowState.Deleted Then
                    Continue For
                End If

                ' CStr of the enum gives its numeric text, so the SELECTED column's text must
                ' equal that number for the row to be exported.
                If dmRowSingle.Item("SELECTED").ToString = CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                    For intColIdx As Integer = 0 To strAryExcelHead.Length - 1
                        Select Case strAryExcelHead(intColIdx)
                            ' Name columns are copied only when names are to be shown; otherwise a
                            ' placeholder goes in the cell.
                            Case "PATIENT_NM", "PREVIOUS1_NM", "PREVIOUS2_NM"
                                If pValueName = True Then
                                    strAryDat(iRow1, intColIdx) = dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString
                                Else
                                    strAryDat(iRow1, intColIdx) = "＊＊　＊＊＊" '名前出力なしの場合
                                End If
                            Case "PATIENT_KNM", "PREVIOUS1_KNM", "PREVIOUS2_KNM"
                                If pValueName = True Then
                                    strAryDat(iRow1, intColIdx) = dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString
                                Else
                                    strAryDat(iRow1, intColIdx) = "** ***" '名前出力なしの場合
                                End If
                            ' For example, "2013-11-07 10:30" becomes "2013/11/07". Empty or
                            ' unparsable values leave the cell Nothing, which is written as blank.
                            ' BIRTH_DT is not in this case and goes through Case Else unchanged.
                            Case "FIRSTHSPVST_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT"
                                If String.IsNullOrEmpty(dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString) = False _
                                AndAlso IsDate(dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString) = True Then
                                    strAryDat(iRow1, intColIdx) = CDate(dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString).ToString("yyyy/MM/dd")
                                End If
                            Case Else
                                strAryDat(iRow1, intColIdx) = dmRowSingle.Item(strAryExcelHead(intColIdx)).ToString
                        End Select
                    Next 'コピーするデータ件数回繰り返す
                    ' Advanced only for checked rows, which keeps the array packed.
                    iRow1 = iRow1 + 1
                End If
            Next 'データグリッドの行数分繰り返す

            'データが無い場合は終了します
            If iRow1 = 0 Then
                ' No checked row means E0004 and False, before any workbook is made.
                XCM.clsSysMst.showMsgEx( _
                                        "E0004", _
                                        New String() {} _
                                        )
                Return False '中止
            End If

            '10,000件を超える場合はメッセージを表示する
            If iRow1 > 10000L Then
                ' More than 10,000 rows only triggers an information message; the export still
                ' goes on.
                Call pValueFrm.showMsg( _
                                        "I0023", _
                                        New String() {CStr(10000L), CStr(10001L), Nothing} _
                                        )
            End If
            ReDim Preserve strArrayParam(0)
            ' Str puts a leading space before non-negative numbers, so 25 rows are passed to the
            ' macro as " 25".
            strArrayParam(0) = Str(iRow1)

            ' The nested Using blocks dispose the book, the book collection and the application in
            ' reverse order. Any exception inside marks all three with setError before it
            ' propagates.
            Using cliGetExcel As New XSP.clsExcel(False)
                Using objExcels As New XSP.clsExcelBooks(cliGetExcel, False) 'Excelアプリケーション・ブックをコレクション
                    Using objExcel As New XSP.clsExcelBook(objExcels, False) 'Workbookオブジェクト（新規作成）

                        Try
                            Using objWorksheets As New XSP.clsExcelSheets(objExcel) 'Worksheetsオブジェクト
                                Using objWorksheet As New XSP.clsExcelSheet()
                                    'シートの数を調べる
                                    If objWorksheets.Count = 0 Then
                                        objWorksheets.Add()
                                    Else 'シートが1以上存在する場合に、2枚目のシートから削除していきます
                                        For intSheetCnt = objWorksheets.Count To 2 Step -1
                                            objWorksheet.SetSheet(objWorksheets, intSheetCnt)
                                            objWorksheet.Delete()
                                        Next
                                    End If
                                    'ワークシートオブジェクトに最初のシートを割当て
                                    objWorksheet.SetSheet(objWorksheets, 1)

                                    'テンプレートの値をコピー
                                    Using objWSheetsTemp As New XSP.clsExcelBook(objExcels, pValueTemp, True)
                                        ' The template book is opened through the same collection,
                                        ' and its sheets are copied after the anchor sheet.
                                        Using objWSheetsTemps As New XSP.clsExcelSheets(objWSheetsTemp)
                                            objWSheetsTemps.CopyAfterSheets(objWorksheet)
                                        End Using
                                    End Using

                                    '先頭のシートを削除する
                                    objWorksheet.SetSheet(objWorksheets, 1)
                                    ' Deleting the anchor leaves only the template's copied
                                    ' sheets, so the sheets named "パラメータ", "データ" and SHEET_NM must
                                    ' come from the template.
                                    objWorksheet.Delete()

                                    Using xlRng As New XSP.clsExcelRange
                                        Using objInsOrkSheet As New XSP.clsExcelRow
                                            '***  パラメータシートのタイトル出力処理  ***
                                            objWorksheet.SetSheet(objWorksheets, "パラメータ")
                                            ' The range from position (2,1) to (2,8) relative to
                                            ' the base is set to text format "@", so the values
                                            ' written below are not reinterpreted by Excel.
                                            strTitleSrc = cliGetExcel.getMultiCellStyle(intExcelPageTitle, New XSP.clsExcel.PosInfo(2, 1), New XSP.clsExcel.PosInfo(2, 8))        ''' 項目名
                                            xlRng.SetMultiFormat(objWorksheet, strTitleSrc, "@")

                                            '***  パラメータの編集処理  ***
                                            For intCntParam As Integer = 0 To intExcelParam.Length - 1
                                                ' Each parameter position is turned into an address
                                                ' relative to the base position.
                                                strTitleSrc = cliGetExcel.getCellStyle(intExcelPageTitle, intExcelParam(intCntParam))
                                                Select Case intCntParam
                                                    Case CInt(Enum_PosParam.eTitle)
                                                        xlRng.SetRangeValue(objWorksheet, strTitleSrc, cliCom.getFileName(pValuePut))
                                                    Case CInt(Enum_PosParam.ePutKensu)
                                                        xlRng.SetRangeValue(objWorksheet, strTitleSrc, CStr(iRow1))
                                                    Case CInt(Enum_PosParam.ePutDay) '出力年月日
                                                        xlRng.SetRangeValue(objWorksheet, strTitleSrc, Now.ToString("yyyy/MM/dd"))
                                                    Case CInt(Enum_PosParam.eDpmNm) '科名を出力
                                                        ' The department name is written only if a
                                                        ' hospital-name record was found; otherwise the
                                                        ' template cell is left as it is.
                                                        If clsHspNameDtClass Is Nothing = False Then
                                                            xlRng.SetRangeValue(objWorksheet, strTitleSrc, clsHspNameDtClass.DPM_NM)
                                                        End If
                                                End Select
                                            Next

                                            '***  データの編集処理  ***
                                            objWorksheet.SetSheet(objWorksheets, "データ")

                                            'Formatの設定
                                            Me.SetFormat(cliGetExcel, xlRng, objWorksheet, 1, 14, iRow1, "@")
                                            ' The text format on columns 1–14 is applied first and
                                            ' the date format on 10–13 second, so the date columns
                                            ' end up with the date format. Both cover rows 2 to
                                            ' iRow1+2, the area the following SetAreaValue fills
                                            ' from strAryDat.
                                            Me.SetFormat(cliGetExcel, xlRng, objWorksheet, 10, 13, iRow1, "yyyy/MM/dd")

                                            '値の代入
                                            xlRng.SetAreaValue(objWorksheet.Worksheet, 1, 2, 14, (iRow1 + 2), strAryDat)
                                        End Using
                                    End Using

                                    'マクロ実行を行うシートへ
                                    objWorksheet.SetSheet(objWorksheets, datXtmExcelRec.SHEET_NM)
                                    ' The macro runs against the sheet named in the print
                                    ' settings, after it is selected.
                                    objWorksheet.SheetSelect()

                                    '画面のフッダーの項目を消す
                                    objWorksheet.setRightFooter(Nothing)

                                    ' マクロの実行
                                    cliGetExcel.MacroRun(objExcel.getName & "!" & objWorksheet.getName & "." & CST_Macro, strArrayParam)

                                    ' A COMException during save or display shows E0013, marks the
                                    ' three Excel objects with setError and returns False. Any
                                    ' other exception is rethrown to the catch around the sheets,
                                    ' which marks them and rethrows again.
                                    Try
                                        'ファイルを保存する
                                        objExcel.SaveAs(cliCom.setExcelPutPath(strPutFileName & ".xls"))

                                        'Excel画面を表示
                                        cliGetExcel.setVisible(True, pValueFrm)
                                    Catch exc As COMException
                                        XCM.clsSysMst.showMsgEx( _
                                                               "E0013", _
                                                               New String() {"ファイルの作成", exc.Message} _
                                                              )
                                        cliGetExcel.setError()
                                        objExcels.setError()
                                        objExcel.setError()
                                        Return False
                                    Catch ex As Exception
                                        Throw
                                    End Try
                                End Using
                            End Using
                        Catch ex As Exception
                            '例外が発生した時の処理
                            cliGetExcel.setError()
                            ' The objects are flagged before the Using blocks dispose them.
                            objExcels.setError()
                            objExcel.setError()
                            Throw
                        End Try

                    End Using
                End Using
            End Using

            ' 終了メッセージを表示
            Call cliExcelFunc.putCompleateMsg(False)
            ' The completion message appears only when save and display succeed.
            Return True '正常終了
        Catch ex As Exception
            ' 呼び元に例外を返します。
            Throw
        Finally
            ' Runs on every exit, including Return False and exceptions, so neither the locals nor
            ' the helper fields keep objects after the call.
            intExcelPageTitle = Nothing
            intExcelParam = Nothing
            strTitleSrc = Nothing
            clsHspNameDtClass = Nothing
            datXtmExcelRec = Nothing
            boolFlg = Nothing
            iCol1 = Nothing
            iRow1 = Nothing
            strPutPath = Nothing
            strNow = Nothing
            intPutKensu = Nothing
            intSheets = Nothing
            strAryExcelHead = Nothing

            cliHspName = Nothing    'clsXTM_HSPNAMEクラス
            cliPrintSetting_Excel = Nothing 'clsXTM_PRINTSETTING_EXCELクラス
            cliCom = Nothing     'clsComクラス
            cliExcelFunc = Nothing     '''Excel専用関数
            strArrayParam = Nothing

        End Try
    End Function

    ''' <summary>
    ''' 書式設定
    ''' </summary>
    ''' <param name="xlApp">Excelアプリケーション</param>
    ''' <param name="xlRange">Excelレンジオブジェクト</param>
    ''' <param name="xlOSheet">Excelシートオブジェクト</param>
    ''' <param name="Fromx">書式設定開始位置x座標</param>
    ''' <param name="Tox">書式設定終了位置x座標</param>
    ''' <param name="Toy">書式設定終了位置y座標</param>
    ''' <param name="strFormat">書式フォーマット</param>
    ''' <remarks></remarks>
    Private Sub SetFormat( _
                        ByRef xlApp As XSP.clsExcel, _
                        ByRef xlRange As XSP.clsExcelRange, _
                        ByRef xlOSheet As XSP.clsExcelSheet, _
                        ByVal Fromx As XSP.clsExcelFunc.Enum_PosX, _
                        ByVal Tox As XSP.clsExcelFunc.Enum_PosX, _
                        ByVal Toy As Integer, _
                        ByVal strFormat As String _
                        )

        '*************************************************************************
        '***    関 数 名：SetFormat
        '***    機能概要：書式設定
        '*************************************************************************

        XCM.clsSysMst.logEx( _
            XCM.clsSysMst.logLevel.logNML, _
            "LSR", _
            Me.GetType.Name, _
            "SetFormat", _
            "貸出管理", _
            "基本一覧（Excel）", _
            "書式設定 START")

        '********************************
        '***    変数宣言
        '********************************
        Dim strAddress As String = Nothing

        ' The bounds are relative to (1,1), and rows start at 2. For example, Fromx 10, Tox 13 and
        ' Toy 25 give the range from (10,2) to (13,27).
        Try
            '印字範囲を取得(Excel形式にして取得)
            strAddress = xlApp.getMultiCellStyle( _
                                                New XSP.clsExcel.PosInfo(1, 1), _
                                                New XSP.clsExcel.PosInfo(CInt(Fromx), 2), _
                                                New XSP.clsExcel.PosInfo(CInt(Tox), Toy + 2))

            '書式を行う範囲を指定
            xlRange.SetMultiFormat(xlOSheet, strAddress, strFormat)

        Catch ex As Exception
            ' 呼び元に例外を返します。
            Throw
        Finally
            strAddress = Nothing
        End Try
    End Sub

End Class
