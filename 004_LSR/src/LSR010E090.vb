' Exports the grid rows the user has checked into an Excel workbook built from a template, runs a
' layout macro in it, then saves the workbook and shows it. The constructor only stores the form,
' grid, template path, output name and name-masking flag, and exeExcel does all of the work.
' exeExcel reads the print setting for this form, copies each checked, non-deleted row into a
' string array whose column order follows strPutExcelItem, and writes header values to the "パラメータ"
' sheet. It then writes the array to the "データ" sheet after SetFormat has applied text, general and
' date formats to column bands. The helper objects held in fields are created at the start of
' exeExcel and released again in its Finally block and in Dispose.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.ConstrainedExecution
Imports XSP
Imports XCM
Imports PRINELIN
Imports System.IO
''' <summary>
''' PrintClass
''' </summary>
''' <remarks></remarks>
Partial Public NotInheritable Class LSR010E090
    Inherits CriticalFinalizerObject
    Implements IDisposable

#Region "InstanceParams"
    ''' <summary>
    ''' 施設名DB操作クラスの生成
    ''' </summary>
    ''' <remarks></remarks>
    Dim cliHspName As clsXTM_HSPNAME
    ''' <summary>
    ''' Looks up the Excel print-setting record for this form, class and template; exeExcel stops
    ''' with False when no record comes back.
    ''' </summary>
    Dim cliPrintSetting_Excel As clsXTM_PRINTSETTING_EXCEL
    ''' <summary>
    ''' Supplies the output title from pValuePut, the Excel output folder that must exist, and the
    ''' full save path.
    ''' </summary>
    Dim cliCom As clsCom
    ''' <summary>
    ''' Passed into the print-setting lookup and used at the end of exeExcel to show the completion
    ''' message.
    ''' </summary>
    Dim cliExcelFunc As clsExcelFunc

    ''' <summary>
    ''' フォーム
    ''' </summary>
    ''' <remarks></remarks>
    Private pValueFrm As frmBase = Nothing
    ''' <summary>
    ''' グリッド
    ''' </summary>
    ''' <remarks></remarks>
    Private pValueDgv As DataGridView = Nothing
    ''' <summary>
    ''' 使用ひな形フルパス
    ''' </summary>
    ''' <remarks></remarks>
    Private pValueTemp As String = Nothing
    ''' <summary>
    ''' 出力ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private pValuePut As String = Nothing
    ''' <summary>
    ''' 患者名出力するかしないか
    ''' </summary>
    ''' <remarks>True:出力 False:非出力</remarks>
    Private pValueName As Boolean = True
    ''' <summary>Excel出力項目の配列（最大）</summary>
    ''' <remarks></remarks>
    Private strPutExcelItem() As String = { _
                                            "PATIENT_NO", _
                                            "BYOREKI_NO", _
                                            "PATIENT_NM", _
                                            "PATIENT_KNM", _
                                            "GENDER_CD", _
                                            "GENDER_NM", _
                                            "BIRTH_DT", _
                                            "FIRSTHSPVST_DT", _
                                            "LASTHSPVST_DT", _
                                            "LASTLEFTHSP_DT", _
                                            "PATIENT_REMARKS", _
                                            "MNGITEM_CD", _
                                            "MNGITEM_NM", _
                                            "MNGITEM_RNM", _
                                            "MNG_DSPORDER", _
                                            "DIV1_CD", _
                                            "DIV1_NM", _
                                            "DIV1_RNM", _
                                            "DIV1_DSPORDER", _
                                            "DIV2_CD", _
                                            "DIV2_NM", _
                                            "DIV2_RNM", _
                                            "DIV2_DSPORDER", _
                                            "DATE1", _
                                            "DATE2", _
                                            "FIRSTRECEIVING_DT", _
                                            "LASTRECEIVING_DT", _
                                            "RECIPIENT_CD", _
                                            "RECIPIENT_NM", _
                                            "RECIPIENT_DSPORDER", _
                                            "MNGSTATUS_CD", _
                                            "MNGSTATUS_NM", _
                                            "MNGSTATUS_RNM", _
                                            "MNGSTATUS_DSPORDER", _
                                            "KEEPLCT_CD", _
                                            "KEEPLCT_NM", _
                                            "KEEPLCT_RNM", _
                                            "KEEPLCT_DSPORDER", _
                                            "DOCTOR_CD", _
                                            "DOCTOR_NM", _
                                            "DOCTOR_DSPORDER", _
                                            "MNGITEMCMB1", _
                                            "MNGCMB1_NM", _
                                            "MNGCMB1_RNM", _
                                            "MNGCMB1_DSPORDER", _
                                            "MNGITEMCMB2", _
                                            "MNGCMB2_NM", _
                                            "MNGCMB2_RNM", _
                                            "MNGCMB2_DSPORDER", _
                                            "MNGITEMTEXT1", _
                                            "MNGITEMTEXT2", _
                                            "MNGITEMCHK1", _
                                            "MNGITEMCHK2", _
                                            "MNGITEMCHK3", _
                                            "MNGITEMCHK4", _
                                            "MNG_REMARKS", _
                                            "SLIP_CD", _
                                            "LENDAIM_CD", _
                                            "LENDAIM_NM", _
                                            "LENDAIM_RNM", _
                                            "LENDAIM_DSPORDER", _
                                            "LCT_CD", _
                                            "LCT_NM", _
                                            "LCT_RNM", _
                                            "LCT_DSPORDER", _
                                            "ISSUE_DT", _
                                            "EXPECTBACK_DT", _
                                            "URGEDBACK_DT", _
                                            "BACK_DT", _
                                            "BORROWER_DIV_CD", _
                                            "BORROWER_DIV_NM", _
                                            "BORROWER_DIV_RNM", _
                                            "BORROWER_DIV_DSPORDER", _
                                            "BORROWER_CD", _
                                            "BORROWER_NM", _
                                            "BORROWER_DSPORDER", _
                                            "TAKER_DIV_CD", _
                                            "TAKER_DIV_NM", _
                                            "TAKER_DIV_RNM", _
                                            "TAKER_DIV_DSPORDER", _
                                            "TAKER_CD", _
                                            "TAKER_NM", _
                                            "TAKER_DSPORDER", _
                                            "LENDCLERK_CD", _
                                            "LENDCLERK_NM", _
                                            "LENDCLERK_DSPORDER", _
                                            "PERSONOFBACK_CD", _
                                            "PERSONOFBACK_NM", _
                                            "PERSONOFBACK_DSPORDER", _
                                            "BACKCLERK_CD", _
                                            "BACKCLERK_NM", _
                                            "BACKCLERK_DSPORDER", _
                                            "LENDCMB1", _
                                            "LENDCMB1_NM", _
                                            "LENDCMB1_RNM", _
                                            "LENDCMB1_DSPORDER", _
                                            "LENDCMB2", _
                                            "LENDCMB2_NM", _
                                            "LENDCMB2_RNM", _
                                            "LENDCMB2_DSPORDER", _
                                            "LENDTEXT1", _
                                            "LENDTEXT2", _
                                            "LENDCHK1", _
                                            "LENDCHK2", _
                                            "LEND_REMARKS" _
                                            }

    ''' <summary>
    ''' Excel出力のパラメータの数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_IntExcel_ParamaterCnt As Integer = 8

    ''' <summary>
    ''' Excel出力のデータの数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_IntExcel_DataCnt As Integer = 105
    ''' <summary>マクロ名</summary>
    Private Const CST_Macro As String = "Run_PageSet"
    ''' <summary>区分１（仮）</summary>
    Private Const CST_DIV1 As String = "区分１"
    ''' <summary>区分２（仮）</summary>
    Private Const CST_DIV2 As String = "区分２"

    ''' <summary>
    ''' パラメータの行数（固定）
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_PosParam
        ''' <summary>
        ''' The values 0 to 7 are matched against the loop index over the Prams position array in
        ''' exeExcel. The order of positions returned by getPos_Paramater must therefore follow this
        ''' order, and there are eight entries, matching CST_IntExcel_ParamaterCnt.
        ''' </summary>
        eTitle = 0      'タイトル
        ''' <summary>
        ''' Receives intRenCnt, the number of checked rows written to the data sheet.
        ''' </summary>
        ePutKensu       '件数
        ePutDay         '出力日
        ''' <summary>
        ''' Filled from the department name of the hospital-name record, and left untouched when
        ''' that record is Nothing.
        ''' </summary>
        eDpmNm          '部門名
        ''' <summary>
        ''' The four division title entries hold either the titles of the last checked row or, when
        ''' several management items are mixed, a blank title and the fixed placeholder short names.
        ''' </summary>
        Div1Title       '区分１
        Div1TitleRnm    '区分１略称
        Div2Title       '区分２
        Div2TitleRnm    '区分２略称
    End Enum

#End Region
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm">フォーム</param>
    ''' <param name="pDgv">グリッド</param>
    ''' <param name="pTempFullPath">使用ひな形フルパス</param>
    ''' <param name="pPutFile">出力ファイル名</param>
    ''' <param name="pPutNameFlg">患者名出力するかしないか(True:出力 False:非出力)</param>
    ''' <remarks></remarks>
    Sub New(ByVal pForm As frmBase, ByVal pDgv As DataGridView, ByVal pTempFullPath As String, ByVal pPutFile As String, ByVal pPutNameFlg As Boolean)
        ' Only stores references, with no checks. exeExcel later reads pValueFrm.Name and treats
        ' each grid row's DataBoundItem as a DataRowView, so the form must be set and the grid
        ' must be bound to a DataView-backed source.
        pValueFrm = pForm
        pValueDgv = pDgv
        pValueTemp = pTempFullPath
        pValuePut = pPutFile
        pValueName = pPutNameFlg
    End Sub
    ''' <summary>
    ''' 印刷：Excel
    ''' </summary>
    ''' <returns>True:成功 False:失敗</returns>
    ''' <remarks></remarks>
    Function exeExcel() As Boolean

        ' Debug-level start marker written before any setting lookup or Excel work.
        logEx(clsSysMst.logLevel.logDBG, _
              "LSR", Me.GetType.Name, "exeExcel", _
              "貸出管理", "貸出一覧（Excel）", _
              "印刷・プレビュー処理（貸出一覧） START" _
              )
        '基準座標
        Dim posOrigin As New clsExcel.PosInfo(1, 1)
        ' Reused for every cell or range address string produced by clsExcel before it is handed
        ' to clsExcelRange.
        Dim strFormat As String = Nothing
        ' Hospital-name record that supplies DPM_NM for the department-name parameter cell; it may
        ' be Nothing.
        Dim drwTmp As datHspName_OneRec = Nothing
        Dim drwPrintSetting As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing

        Dim booLimitChk As Boolean = False

        Dim intOutCnt As Integer = 0
        '連数カウント
        Dim intRenCnt As Integer = 0
        ' Argument list for the layout macro, with a single element holding the printed row count.
        Dim strArray() As String = Nothing
        Dim strWkStr As String
#Disable Warning IDE1006 ' 命名スタイル
        Dim divTitleStr As String = Nothing
#Enable Warning IDE1006 ' 命名スタイル
        Dim strtitle As String = Nothing
        Dim itemCnt As Integer = 0
        Dim strPutFileName As String = Nothing
        Dim intSheetNo As Integer = 1
        ' Both calendar objects are used only when the birthday setting asks for the Japanese-era
        ' form.
        Dim clsCln As clsCalender = Nothing
        Dim clsjpCal As System.Globalization.JapaneseCalendar = Nothing
        Dim strLSRDIV1_TitlePLACE As String = Nothing
        Dim strLSRDIV1_Rnm As String = Nothing
        Dim strLSRDIV2_TitlePLACE As String = Nothing
        Dim strLSRDIV2_Rnm As String = Nothing
        ' Collects the distinct MNGITEM_CD values of the checked rows, because a count above one
        ' means the division titles no longer describe a single management item.
        Dim manageItemSet As HashSet(Of String) = Nothing
        ' Rows by columns; the second index is the position in strPutExcelItem, which is also the
        ' sheet column minus one.
        Dim objPutData(,) As String
        Dim Prams() As clsExcel.PosInfo

        Try
            ' The helpers are created fresh on each call, and the Finally block sets the fields
            ' back to Nothing.
            cliHspName = New clsXTM_HSPNAME
            cliPrintSetting_Excel = New clsXTM_PRINTSETTING_EXCEL
            cliCom = New clsCom
            cliExcelFunc = New clsExcelFunc

            ' Derived once here and reused as the base of the saved file name; the title cell
            ' derives it again from pValuePut.
            strPutFileName = cliCom.getFileName(pValuePut)

            clsCln = New clsCalender
            clsjpCal = New System.Globalization.JapaneseCalendar
            manageItemSet = New HashSet(Of String)

            'Excel出力設定テーブル読み込み
            drwPrintSetting = Me.cliPrintSetting_Excel.getChkExcelSettingOneRec(pValueFrm.Name, _
                                                                           Me.GetType.Name, _
                                                                           pValueTemp, _
                                                                           cliExcelFunc)
            ' Without a print-setting record there is no sheet name for the macro step, so the
            ' export ends here with False.
            If drwPrintSetting Is Nothing Then
                Return False
            End If

            '枚数設定
            If IsNumeric(drwPrintSetting.NUMBERPRINTED) Then
                ' The default of 1 is replaced only when NUMBERPRINTED is numeric.
                intSheetNo = drwPrintSetting.NUMBERPRINTED
            End If

            'Excel書き込みフォルダが存在するかチェック
            If Directory.Exists(cliCom.getExcelFolder) = False Then
                ' The folder is checked before any row is read or Excel is started, so a missing
                ' folder costs only this message and a False result.
                showMsgEx("E0003", _
                          New String() {"EXCEL出力フォルダが存在しない", "EXCEL出力", "必要フォルダ：" & cliCom.getExcelFolder} _
                          )
                Return False
            End If

            'パラメータの構成
            Prams = Me.getPos_Paramater
            ' The array below is sized to the full grid row count plus one and to 106 columns, so
            ' it can hold every row even if all are checked. Only the first intRenCnt rows are
            ' filled.
            drwTmp = cliHspName.getHspName_OneRec_DataClass
            '出力用データテーブル(ダミー)
            ReDim objPutData(pValueDgv.Rows.Count, CST_IntExcel_DataCnt)

            ' Walks every grid row in display order, so the sheet rows follow the grid's current
            ' sort.
            For Each dwvRow As DataGridViewRow In pValueDgv.Rows
                ' Reads values from the underlying DataRow rather than the grid cells, so the
                ' columns are found by DataTable column name even when they are hidden in the
                ' grid.
                Dim rowData As DataRow = CType(dwvRow.DataBoundItem, DataRowView).Row
                ' A deleted DataRow throws when its current values are read, so such rows are
                ' skipped before any field is touched.
                If rowData.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                '選択カラムが"-1"であるもの、つまりチェックの入ったもの(装着の入っているもの）に対して処理。
                If rowData("SELECTED").ToString = CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                    '出力項目分の処理
                    For itemCount As Integer = 0 To (strPutExcelItem.Length - 1)
                        ' The column name drives both the lookup in the DataRow and the formatting
                        ' branch, and itemCount fixes the output column. Every name in the list
                        ' must exist as a column of the bound table.
                        strWkStr = strPutExcelItem.GetValue(itemCount).ToString

                        ' When pValueName is False, the kanji name becomes a full-width
                        ' placeholder and the kana name becomes a half-width one, so the sheet
                        ' never receives the real name.
                        If strWkStr = "PATIENT_NM" OrElse _
                            strWkStr = "PREVIOUS1_NM" OrElse _
                            strWkStr = "PREVIOUS2_NM" Then
                            '患者名で・・が来たら
                            If pValueName Then
                                '患者名出力する
                                objPutData(intRenCnt, itemCount) = rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()
                            Else
                                '出力しない
                                objPutData(intRenCnt, itemCount) = "＊＊　＊＊＊"
                            End If

                        ElseIf strWkStr = "PATIENT_KNM" OrElse _
                                strWkStr = "PREVIOUS1_KNM" OrElse _
                                strWkStr = "PREVIOUS2_KNM" Then
                            'フリガナで・・が来たら
                            If pValueName Then
                                '患者名出力する
                                objPutData(intRenCnt, itemCount) = rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()
                            Else
                                '出力しない
                                objPutData(intRenCnt, itemCount) = "** ***"
                            End If

                            '日付の整形
                        ElseIf strWkStr = "FIRSTHSPVST_DT" OrElse _
                                strWkStr = "LASTHSPVST_DT" OrElse _
                                strWkStr = "LASTLEFTHSP_DT" OrElse _
                                strWkStr = "DATE1" OrElse _
                                strWkStr = "DATE2" OrElse _
                                strWkStr = "FIRSTRECEIVING_DT" OrElse _
                                strWkStr = "LASTRECEIVING_DT" OrElse _
                                strWkStr = "ISSUE_DT" OrElse _
                                strWkStr = "EXPECTBACK_DT" OrElse _
                                strWkStr = "URGEDBACK_DT" OrElse _
                                strWkStr = "BACK_DT" Then

                            ' A date value is written only when it is non-empty and parses as a
                            ' date, and it is reduced to yyyy/MM/dd with no time part. Any other
                            ' value leaves the cell as Nothing, so the sheet shows it blank.
                            If (Not String.IsNullOrEmpty(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString())) AndAlso _
                                IsDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()) Then
                                objPutData(intRenCnt, itemCount) = _
                                    CDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()).ToString("yyyy/MM/dd")

                            End If

                        ElseIf strWkStr = "BIRTH_DT" Then
                            '誕生日(環境設定によって表示を変える)

                            If (Not String.IsNullOrEmpty(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString())) AndAlso _
                                IsDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()) Then
                                ' The birthday form comes from the environment setting
                                ' PUT_BIRTHDAY and is read again for each checked row.
                                Dim strPutBirthday As String = XCM.clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.PUT_BIRTHDAY) '日にちの出力先

                                ' Setting "1" builds an era prefix from getGengoHalf, then the
                                ' Japanese-calendar year padded to two digits, then "/MM/dd". For
                                ' example, era year 5 becomes "05" in front of the month and day.
                                If strPutBirthday = CStr(1) Then
                                    objPutData(intRenCnt, itemCount) = _
                                        clsCln.getGengoHalf(CDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString())) & _
                                        clsjpCal.GetYear(CDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString())).ToString("00") & _
                                        "/" & Format(CDate(rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()), "MM/dd")
                                Else
                                    ' Any other setting writes the stored text unchanged; the 7–10
                                    ' column band is still given the date number format later.
                                    objPutData(intRenCnt, itemCount) = rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()
                                End If
                            End If
                        Else
                            '文字項目こちらへ
                            objPutData(intRenCnt, itemCount) = rowData(strPutExcelItem.GetValue(itemCount).ToString).ToString()
                        End If

                        ' These lines run once per output column, not once per row. The HashSet
                        ' ignores repeats, and the four division titles are simply overwritten, so
                        ' the last checked row's titles are kept.
                        manageItemSet.Add(rowData("MNGITEM_CD").ToString())
                        strLSRDIV1_TitlePLACE = rowData("DIV1TITLE").ToString
                        strLSRDIV1_Rnm = rowData("DIV1TITLE_RNM").ToString
                        strLSRDIV2_TitlePLACE = rowData("DIV2TITLE").ToString
                        strLSRDIV2_Rnm = rowData("DIV2TITLE_RNM").ToString
                    Next

                    '連数カウントアップ
                    intRenCnt = intRenCnt + 1
                End If
            Next
            ' With nothing checked, the E0004 message is shown and the method returns False before
            ' Excel is started.
            If intRenCnt = 0 Then
                '印刷対象データが０件の場合
                Call showMsgEx("E0004", New String() {})
                Return False
            End If
            ' More than 10000 rows only triggers an informational message; the export continues
            ' with all rows.
            If intRenCnt > 10000 Then
                pValueFrm.showMsg("I0023", New String() {CStr(10000L), CStr(10001L), Nothing})
            End If

            '印刷件数をセット
            ReDim strArray(0)
            ' Str puts a leading space in front of a non-negative number, so the macro receives,
            ' for example, " 12" for twelve rows.
            strArray(0) = Str(intRenCnt)

            '↓↓↓Excel出力--------------------------------------------------------------------------
            Using clsMgrExcel = New clsExcel(False)
                '↓Excelファイルオープン-------------------------------------------------------------------------
                Using clsMgrBooks = New clsExcelBooks(clsMgrExcel, False)
                    ' The nested Using blocks dispose the book, then the books collection, then
                    ' the Excel instance, in reverse order of creation.
                    Using clsMgrTmpBook = New clsExcelBook(clsMgrBooks, False)
                        ' Any failure inside marks all three Excel wrappers with setError before
                        ' they are disposed, and the exception is then rethrown.
                        Try
                            Using clsMgrTmpSheets = New clsExcelSheets(clsMgrTmpBook)
                                '既存のシートは不要なので削除
                                Using clsMgrTmpSheet = New clsExcelSheet
                                    ' Makes sure there is exactly one sheet to anchor the template
                                    ' copy.
                                    If clsMgrTmpSheets.Count = 0 Then
                                        '何もないなら推奨のワークシートに
                                        clsMgrTmpSheets.Add()
                                    Else
                                        '既にあるなら消す
                                        For idx As Integer = clsMgrTmpSheets.Count To 2 Step -1
                                            ' Deleting from the highest index down to 2 keeps the
                                            ' lower indexes stable while sheets are removed. One
                                            ' sheet is left because an Excel workbook cannot have
                                            ' zero sheets.
                                            clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, idx)
                                            clsMgrTmpSheet.Delete()
                                        Next
                                    End If
                                    '最後の一枚を代入
                                    clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, 1)
                                    ' Opens the template as a second book, and all of its sheets
                                    ' are copied in after the anchor sheet.
                                    Using clsMgrFormatBook = New clsExcelBook(clsMgrBooks, pValueTemp, True)
                                        Using clsMrgSheets = New clsExcelSheets(clsMgrFormatBook)
                                            clsMrgSheets.CopyAfterSheets(clsMgrTmpSheet)
                                        End Using
                                    End Using
                                    '消しちゃう
                                    clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, 1)
                                    ' Index 1 is still the anchor sheet, because the template
                                    ' sheets were copied after it. Deleting it leaves only the
                                    ' template sheets.
                                    clsMgrTmpSheet.Delete()

                                    Using clsMgrRange = New clsExcelRange
                                        Using clsMgrRow = New clsExcelRow
                                            ' The template must contain sheets named "パラメータ" and
                                            ' "データ". The multi-cell range that follows covers
                                            ' column 2, rows 1 to CST_IntExcel_ParamaterCnt, and
                                            ' it is set to text so that values such as the count
                                            ' are not converted.
                                            clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, "パラメータ")
                                            'タイトル・件数などの書き込みのための座標を取得
                                            strFormat = clsMgrExcel.getMultiCellStyle(posOrigin, _
                                                                                            New clsExcel.PosInfo(2, 1), _
                                                                                            New clsExcel.PosInfo(2, CST_IntExcel_ParamaterCnt))
                                            '書式、文字を設定
                                            clsMgrRange.SetMultiFormat(clsMgrTmpSheet, strFormat, "@")

                                            '管理項目が複数あるなら、区分のタイトルを仮の名称に切り替え
                                            If manageItemSet.Count > 1 Then
                                                ' With two or more distinct management items, the
                                                ' full titles are blanked and the short names are
                                                ' replaced by the fixed placeholders.
                                                strLSRDIV1_TitlePLACE = Nothing
                                                strLSRDIV1_Rnm = CST_DIV1
                                                strLSRDIV2_TitlePLACE = Nothing
                                                strLSRDIV2_Rnm = CST_DIV2
                                            End If
                                            ' Each position in Prams is paired with the enum value
                                            ' equal to its index. A position beyond the enum's
                                            ' range would match no Case and be skipped.
                                            For itemCount As Integer = 0 To (Prams.Length - 1)
                                                strFormat = clsMgrExcel.getCellStyle(posOrigin, Prams(itemCount))
                                                Select Case itemCount
                                                    Case Enum_PosParam.eTitle
                                                        'タイトル
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, cliCom.getFileName(pValuePut))
                                                    ' Written as a string, so it stays text in the cell
                                                    ' formatted above.
                                                    Case Enum_PosParam.ePutKensu
                                                        '件数
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, CStr(intRenCnt))
                                                    ' The output date is the machine's current local
                                                    ' date in yyyy/MM/dd form.
                                                    Case Enum_PosParam.ePutDay
                                                        '出力日
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, Now.ToString("yyyy/MM/dd"))
                                                    Case Enum_PosParam.eDpmNm
                                                        '部門名
                                                        If drwTmp IsNot Nothing Then
                                                            ' When no hospital record was found, the department
                                                            ' cell keeps whatever the template holds.
                                                            clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, drwTmp.DPM_NM)
                                                        End If
                                                    Case Enum_PosParam.Div1Title
                                                        '区分１
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, strLSRDIV1_TitlePLACE)
                                                    Case Enum_PosParam.Div1TitleRnm
                                                        '区分１略称
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, strLSRDIV1_Rnm)
                                                    Case Enum_PosParam.Div2Title
                                                        '区分２
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, strLSRDIV2_TitlePLACE)
                                                    Case Enum_PosParam.Div2TitleRnm
                                                        '区分２略称
                                                        clsMgrRange.SetRangeValue(clsMgrTmpSheet, strFormat, strLSRDIV2_Rnm)
                                                End Select
                                            Next

                                            '書式、文字を設定
                                            clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, "データ")

                                            ' First the whole 105-column data block is set to
                                            ' text, so that codes keep leading zeros. The calls
                                            ' that follow then re-format selected columns on top
                                            ' of it.
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 1, CST_IntExcel_DataCnt, intRenCnt, "@")

                                            'データのカンマ編集をする項目
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 15, 15, intRenCnt, "General")
                                            ' Columns 15, 19, 23, 30, 34, 38, 41, 45, 49, 61, 65,
                                            ' 73, 76, 80, 83, 86, 89, 92, 96 and 100 are the
                                            ' display-order fields. Columns 52–55 and 103–104 are
                                            ' the check fields. Their 1-based numbers are their
                                            ' strPutExcelItem index plus one.
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 19, 19, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 23, 23, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 30, 30, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 34, 34, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 38, 38, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 41, 41, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 45, 45, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 49, 49, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 52, 55, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 61, 61, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 65, 65, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 73, 73, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 76, 76, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 80, 80, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 83, 83, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 86, 86, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 89, 89, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 92, 92, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 96, 96, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 100, 100, intRenCnt, "General")
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 103, 104, intRenCnt, "General")

                                            'データの日付編集をする項目
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 7, 10, intRenCnt, "yyyy/MM/dd")
                                            ' Columns 7–10 cover BIRTH_DT to LASTLEFTHSP_DT, 24–27
                                            ' cover DATE1 to LASTRECEIVING_DT, and 66–69 cover
                                            ' ISSUE_DT to BACK_DT. Moving a name in
                                            ' strPutExcelItem means updating these numbers.
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 24, 27, intRenCnt, "yyyy/MM/dd")
                                            ' The array is then written from column 1, row 2
                                            ' through column 105, row intRenCnt+2, so the first
                                            ' checked row lands on sheet row 2.
                                            SetFormat(clsMgrExcel, clsMgrRange, clsMgrTmpSheet, 66, 69, intRenCnt, "yyyy/MM/dd")

                                            '値を設定
                                            clsMgrRange.SetAreaValue(clsMgrTmpSheet.Worksheet, 1, 2, CST_IntExcel_DataCnt, intRenCnt + 2, objPutData)
                                        End Using
                                    End Using

                                    'シートを１枚目に設定してからマクロ実行
                                    clsMgrTmpSheet.SetSheet(clsMgrTmpSheets, drwPrintSetting.SHEET_NM)
                                    ' The sheet named in the print setting is selected and made
                                    ' active before its macro is called by sheet name.
                                    clsMgrTmpSheet.SheetSelect()
                                    'フッターを空文字に
                                    clsMgrTmpSheet.setRightFooter(Nothing)
                                    'レイアウトをきれいにするマクロを実行
                                    clsMgrExcel.MacroRun(clsMgrTmpBook.getName & "!" & clsMgrTmpSheet.getName & "." & CST_Macro, strArray)
                                    'ファイル保存
                                    Try
                                        ' Saved in the Excel output folder under the name taken
                                        ' from pValuePut with ".xls" appended. The workbook is
                                        ' made visible only after the save succeeds.
                                        clsMgrTmpBook.SaveAs(cliCom.setExcelPutPath(strPutFileName & ".xls"))

                                        '別アプリケーションでのダイアログを表示する為、
                                        'Application.VBEnable = Falseを入れてコントロールの制限を掛けている時に
                                        '標準のMessageBox呼ばないと、制限がかかった状態で「保存しますか？」ダイアログが現れVB利用箇所でロックするので、
                                        '無理やり保存を通したのち、Excel側を表示
                                        clsMgrExcel.setVisible(True, pValueFrm)
                                    Catch ex As COMException
                                        ' A COM failure on save shows E0013 with the COM message,
                                        ' marks all three wrappers as failed and returns False.
                                        ' The Using blocks still dispose them on the way out.
                                        Call showMsgEx("E0013", New String() {"ファイルの作成", ex.Message})

                                        Call clsMgrExcel.setError()
                                        Call clsMgrBooks.setError()
                                        Call clsMgrTmpBook.setError()

                                        Return False

                                    Catch ex As Exception
                                        ' Other exceptions are rethrown to the outer handler,
                                        ' which marks the wrappers as failed before they are
                                        ' disposed.
                                        Throw

                                    End Try
                                End Using
                            End Using
                        Catch ex As Exception
                            ' Each wrapper is marked as failed before its Using block ends, so its
                            ' disposal runs in the error state.
                            Call clsMgrExcel.setError()
                            Call clsMgrBooks.setError()
                            Call clsMgrTmpBook.setError()
                            Throw
                        End Try
                    End Using
                End Using
                '↑Excelファイルオープン-------------------------------------------------------------------------
            End Using
            '↑↑↑Excel出力--------------------------------------------------------------------------
            Call cliExcelFunc.putCompleateMsg(False)
            ' True is reached only after the save and the completion message; every early exit
            ' above returns False.
            Return True

        Catch ex As Exception
            Throw
        Finally
            ' Runs on every exit path, including the early False returns and rethrown exceptions,
            ' and resets the locals and helper fields.
            posOrigin = Nothing
            Prams = Nothing
            strFormat = Nothing
            drwTmp = Nothing
            drwPrintSetting = Nothing
            booLimitChk = False
            intOutCnt = 0
            intRenCnt = 0
            divTitleStr = Nothing
            strtitle = Nothing
            itemCnt = 0
            intSheetNo = 0
            ' The Finally block also clears the instance's column list, so each LSR010E090
            ' instance supports only one exeExcel call.
            strPutExcelItem = Nothing
            strLSRDIV1_TitlePLACE = Nothing
            strLSRDIV1_Rnm = Nothing
            strLSRDIV2_TitlePLACE = Nothing
            strLSRDIV2_Rnm = Nothing
            manageItemSet = Nothing
            ' The helper fields exist only for the duration of one exeExcel call.
            cliHspName = Nothing
            cliPrintSetting_Excel = Nothing
            cliCom = Nothing
            cliExcelFunc = Nothing
            clsCln = Nothing
            clsjpCal = Nothing
            strArray = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 書式設定（Excel）
    ''' </summary>
    ''' <param name="xlApp">クラス</param>
    ''' <param name="xlRange"></param>
    ''' <param name="xlOSheet">シートオブジェクト</param>
    ''' <param name="strFormat">書式</param>
    ''' <remarks></remarks>
    Private Sub SetFormat(ByRef xlApp As clsExcel, ByRef xlRange As clsExcelRange, ByRef xlOSheet As clsExcelSheet, _
                                  ByVal Fromx As clsExcelFunc.Enum_PosX, ByVal Tox As clsExcelFunc.Enum_PosX, _
                                  ByVal Toy As Integer, _
                                  ByVal strFormat As String)
        ' Formats the data-sheet block from column Fromx to column Tox, rows 2 to Toy+2, relative
        ' to the origin at column 1, row 1. For example, Fromx 15, Tox 15 and Toy 3 format column
        ' 15, rows 2 to 5.
        logEx(clsSysMst.logLevel.logDBG, _
              "LSR", Me.GetType.Name, "SetFormat", _
              "貸出管理", "貸出一覧（Excel）", _
              "書式設定 START" _
              )
        ' The range address comes from clsExcel and is passed to clsExcelRange.SetMultiFormat,
        ' together with the format code, for example "@", "General" or "yyyy/MM/dd".
        Dim strRange As String
        Try
            'データの最初～２行目(タイトル行)にかけての書式をセットする
            strRange = xlApp.getMultiCellStyle(New clsExcel.PosInfo(1, 1),
                                                            New clsExcel.PosInfo(Fromx, 2),
                                                            New clsExcel.PosInfo(Tox, Toy + 2))

            '書式、文字を設定
            xlRange.SetMultiFormat(xlOSheet, strRange, strFormat)
        Catch ex As Exception
            Throw
        Finally
            strRange = Nothing
        End Try
    End Sub
#Region "IDisposable Support"

    ''' IDisposable
    Protected Sub Dispose(disposing As Boolean)
        ' Only drops references held by the instance. The Excel objects are owned and disposed by
        ' the Using blocks in exeExcel, not here.
        If disposing Then
            If Me.cliHspName IsNot Nothing Then
                Me.cliHspName = Nothing
            End If
            If Me.cliPrintSetting_Excel IsNot Nothing Then
                Me.cliPrintSetting_Excel = Nothing
            End If
            If Me.cliCom IsNot Nothing Then
                Me.cliCom = Nothing
            End If
            If Me.cliExcelFunc IsNot Nothing Then
                Me.cliExcelFunc = Nothing
            End If
            If Me.pValueFrm IsNot Nothing Then
                Me.pValueFrm = Nothing
            End If
            If Me.pValueDgv IsNot Nothing Then
                Me.pValueDgv = Nothing
            End If
            If Me.pValueTemp IsNot Nothing Then
                Me.pValueTemp = Nothing
            End If
            If Me.pValuePut IsNot Nothing Then
                Me.pValuePut = Nothing
            End If
            ' Resets the name flag so a disposed instance would mask names rather than print them.
            If Me.pValueName Then
                Me.pValueName = False
            End If
            ' Clearing the column list here is unconditional, unlike the guarded field resets
            ' above.
            Me.strPutExcelItem = Nothing

        End If
    End Sub

    ' このコードは Visual Basic の正しいパターンを追加するために提供されています。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        MyBase.Finalize()
        ' Tells the runtime not to run this object's finalizer, since cleanup has already been
        ' done by Dispose(True).
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
