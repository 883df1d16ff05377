' Exports the grid rows the user has checked as a managed-item list in an Excel workbook. exeExcel
' reads the Excel print setting and the hospital department name, and turns each checked,
' non-deleted row into a line of strings whose columns follow strPutExcelItem. It then builds a
' new workbook from the template's sheets, writes header values to the "パラメータ" sheet and the
' string grid to the "データ" sheet, runs the template macro, saves the book and shows it. SetFormat
' is the helper that applies one number format to a block of data columns over the written rows.
' The constructor supplies the form, grid, template path, output name and name-masking flag, while
' exeExcel creates the cli* helpers itself and sets them back to Nothing in its Finally block.
Option Explicit On

Imports System.IO
Imports XCM
Imports XSP

''' <summary>
''' 管理物一覧（Excel）
''' </summary>
Partial Public NotInheritable Class LSR010E070 : Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject : Implements IDisposable

#Region "Field"

    ''' <summary>
    ''' The four helper fields are created at the start of exeExcel and cleared in its Finally
    ''' block, so they hold objects only while an export is running.
    ''' </summary>
    Private cliHspName As clsXTM_HSPNAME
    Private cliPrintSetting_Excel As clsXTM_PRINTSETTING_EXCEL
    Private cliCom As clsCom
    Private cliExcelFunc As XSP.clsExcelFunc

    ''' <summary>
    ''' These five values come straight from the constructor and are read by exeExcel.
    ''' </summary>
    Private pValueFrm As frmBase = Nothing
    Private pValueDgv As DataGridView = Nothing
    Private pValueTemp As String = Nothing
    Private pValuePut As String = Nothing
    ''' <summary>
    ''' When False, only PATIENT_NM and PATIENT_KNM are replaced with fixed asterisk strings; every
    ''' other column, including PATIENT_NO and BIRTH_DT, is still written as is.
    ''' </summary>
    Private pValueName As Boolean = True    'True: 個人情報を出力  False: 個人情報をマスク

    ' EXCELに転記するカラム配列
    Private strPutExcelItem() As String = _
                  New String() {"PATIENT_NO", "BYOREKI_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM", _
                                "BIRTH_DT", "FIRSTHSPVST_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT", "PATIENT_REMARKS", "MNGITEM_CD", _
                                "MNGITEM_NM", "MNGITEM_RNM", "MNG_DSPORDER", "DIV1_CD", "DIV1_NM", "DIV1_RNM", _
                                "DIV1_DSPORDER", "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", "DATE1", _
                                "DATE2", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", "RECIPIENT_CD", "RECIPIENT_NM", "RECIPIENT_DSPORDER", _
                                "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", "MNGSTATUS_DSPORDER", "KEEPLCT_CD", "KEEPLCT_NM", _
                                "KEEPLCT_RNM", "KEEPLCT_DSPORDER", "DOCTOR_CD", "DOCTOR_NM", "DOCTOR_DSPORDER", "MNGITEMCMB1", _
                                "MNGCMB1_NM", "MNGCMB1_RNM", "MNGCMB1_DSPORDER", "MNGITEMCMB2", "MNGCMB2_NM", "MNGCMB2_RNM", _
                                "MNGCMB2_DSPORDER", "MNGITEMTEXT1", "MNGITEMTEXT2", "MNGITEMCHK1", "MNGITEMCHK2", "MNGITEMCHK3", _
                                "MNGITEMCHK4", "VOLUMEKEY_NM", "MNG_REMARKS", "SLIP_CD", "LENDAIM_CD", "LENDAIM_NM", _
                                "LENDAIM_RNM", "LENDAIM_DSPORDER", "LCT_CD", "LCT_NM", "LCT_RNM", "LCT_DSPORDER", "ISSUE_DT", _
                                "EXPECTBACK_DT", "URGEDBACK_DT", "BACK_DT", "BORROWER_DIV_CD", "BORROWER_DIV_NM", "BORROWER_DIV_RNM", _
                                "BORROWER_DIV_DSPORDER", "BORROWER_CD", "BORROWER_NM", "BORROWER_DSPORDER", "TAKER_DIV_CD", "TAKER_DIV_NM", _
                                "TAKER_DIV_RNM", "TAKER_DIV_DSPORDER", "TAKER_CD", "TAKER_NM", "TAKER_DSPORDER", "LENDCLERK_CD", _
                                "LENDCLERK_NM", "LENDCLERK_DSPORDER", "PERSONOFBACK_CD", "PERSONOFBACK_NM", "PERSONOFBACK_DSPORDER", "BACKCLERK_CD", _
                                "BACKCLERK_NM", "BACKCLERK_DSPORDER", "LENDCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
                                "LENDCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", "LENDTEXT1", "LENDTEXT2", _
                                "LENDCHK1", "LENDCHK2", "LEND_REMARKS"}

#End Region

#Region "Const"

    ''' <summary>
    ''' Matches the twelve Enum_PosParam values 0 to 11 that select a header cell.
    ''' </summary>
    Private Const CST_IntExcel_ParamaterCnt As Integer = 12
    ''' <summary>
    ''' Equals the number of entries in strPutExcelItem. The item at index i is written to Excel
    ''' column i+1, so MNG_DSPORDER at index 14 lands in column 15, and 106 is also the last data
    ''' column.
    ''' </summary>
    Private Const CST_IntExcel_DataCnt As Integer = 106
    ''' <summary>
    ''' Template macro, called as book name &amp; "!" &amp; sheet name &amp; ".Run_PageSet" with the
    ''' output row count as its only argument.
    ''' </summary>
    Private Const CST_Macro As String = "Run_PageSet"
    ''' <summary>
    ''' Generic header labels used as the short names when the exported rows span more than one
    ''' managed item.
    ''' </summary>
    Private Const CST_DIV1 As String = "区分１"
    Private Const CST_DIV2 As String = "区分２"
    Private Const CST_DATE1 As String = "日付１"
    Private Const CST_DATE2 As String = "日付２"

#End Region

#Region "Paramaterの列対応定数"

    ''' <summary>
    ''' Each value is an index into the position array from getPos_Paramater, and exeExcel's header
    ''' loop picks the value to write by that same index.
    ''' </summary>
    Private Enum Enum_PosParam
        eTitle = 0          '0:タイトル
        ePutKensu = 1       '1:出力件数
        ePutDay = 2         '2:出力日付
        eDpmNm = 3          '3:表示部門
        Div1Title = 4       '4:区分1
        Div1TitleRnm = 5    '5:区分1略名
        Div2Title = 6       '6:区分2
        Div2TitleRnm = 7    '7:区分2略名
        Date1Title = 8      '8:日付１
        Date1TitleRnm = 9   '9:日付１略名
        Date2Title = 10     '10:日付２
        Date2TitleRnm = 11  '11:日付２略名
    End Enum

#End Region

#Region "Dispose"

    ''' <summary>
    ''' Only drops references. No Excel object is closed here, because those live in the Using
    ''' blocks inside exeExcel.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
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
            strPutExcelItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs the clearing path with disposing = True and then suppresses finalization for this
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)

    End Sub

#End Region

#Region "New"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm">呼出元（親）フォーム</param>
    ''' <param name="pDgv">呼出元（親）フォームのDataGridView</param>
    Public Sub New(ByVal pForm As frmBase, ByVal pDgv As DataGridView, ByVal pTempFullPath As String, ByVal pPutFile As String, ByVal pPutNameFlg As Boolean)
        ' The values are stored as passed. pValuePut is later run through cliCom.getFileName both
        ' for the title cell and for the saved file name.
        Me.pValueFrm = pForm
        Me.pValueDgv = pDgv
        Me.pValueTemp = pTempFullPath
        Me.pValuePut = pPutFile
        Me.pValueName = pPutNameFlg
    End Sub

#End Region

#Region "ExcelのExport処理"

    ''' <summary>
    ''' Excel出力
    ''' </summary>
    Public Function exeExcel() As Boolean

        '開始ログ出力
        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "LSR", Me.GetType().Name, "exeExcel", _
              "貸出管理", "管理物一覧（Excel）", "印刷・プレビュー処理（管理物一覧） START")

        '--------------------------------------------------------------
        '初期化
        '--------------------------------------------------------------
        Dim xlPosInfo As clsExcel.PosInfo = Nothing                             '座標（Parameter）
        Dim xlPatientPos() As clsExcel.PosInfo                                  '座標（Parameter）
        Dim strExcelCellStyle As String = Nothing                               'セルスタイル（Parameter）

        'データクラス宣言
        Dim ardata1 As datHspName_OneRec = Nothing                              '部門名
        Dim ardata2 As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing               '印刷設定（Excel）
        Dim blnChkPutEndFlg As Boolean = False                                  'チェック処理用　印刷終了フラグ
        Dim intRowCnt As Integer = 0                                            '出力件数
        Dim intPutCnt As Integer = 0                                            'データ印刷行数
        Dim strMacroParam() As String = Nothing                                 'マクロパラメータ

        Dim strExcelFileName As String = Nothing                                'EXCELファイル名
        Dim strExcelPutFileName As String = Nothing                             'EXCEL出力ファイル名
        Dim intPrintSettingCnt As Integer = 0                                   '印刷設定件数
        Dim strFolderFileName As String = Nothing                               'EXCELパス＋EXCELファイル名
        Dim intPrintOutCount As Integer = 1                                     '印刷枚数

        Dim objCalender As clsCalender = Nothing
        Dim cal As Globalization.JapaneseCalendar = Nothing

        'データ取得用
        Dim strDiv1 As String = Nothing
        Dim strDiv1Rnm As String = Nothing
        Dim strDiv2 As String = Nothing
        Dim strDiv2Rnm As String = Nothing
        Dim strDate1 As String = Nothing
        Dim strDate1Rnm As String = Nothing
        Dim strDate2 As String = Nothing
        Dim strDate2Rnm As String = Nothing

        ' Collects the distinct MNGITEM_CD values of the exported rows; a count above one switches
        ' the header titles to the generic labels.
        Dim hsMngItemCd As HashSet(Of String) = Nothing '管理物件数確認用

        ' First index is the output row, second index is the strPutExcelItem position, which is
        ' also the Excel column minus one.
        Dim strPutData(,) As String
        Dim strCalcData As String

        Try

            'インスタンスの生成
            cliHspName = New clsXTM_HSPNAME()
            cliPrintSetting_Excel = New clsXTM_PRINTSETTING_EXCEL()
            cliCom = New clsCom()
            cliExcelFunc = New clsExcelFunc

            ' Origin passed as the first argument to every getCellStyle and getMultiCellStyle call
            ' in this method and in SetFormat.
            xlPosInfo = New clsExcel.PosInfo(1, 1)

            '-------------------------------------------------------------
            ' 印刷ファイル名の取得
            '-------------------------------------------------------------
            strFolderFileName = cliCom.getFileName(pValuePut)

            '和暦変換用
            objCalender = New clsCalender
            cal = New Globalization.JapaneseCalendar
            hsMngItemCd = New HashSet(Of String)

            '---------------------------------------------------------------
            '   「帳票実行設定」取込み
            '---------------------------------------------------------------
            ardata2 = cliPrintSetting_Excel.getChkExcelSettingOneRec(pValueFrm.Name, _
                                                                    Me.GetType().Name, pValueTemp, cliExcelFunc)
            ' A missing print setting ends the export with False before Excel is started. No
            ' message is shown at this point.
            If ardata2 Is Nothing Then
                Return False
            Else
                ' 印刷枚数
                If IsNumeric(ardata2.NUMBERPRINTED) Then
                    ' Only a numeric NUMBERPRINTED replaces the default of 1.
                    intPrintOutCount = ardata2.NUMBERPRINTED
                End If

                ' エクセル出力フォルダが存在しない場合はエラー表示
                If Not Directory.Exists(cliCom.getExcelFolder()) Then

                    Call clsSysMst.showMsgEx("E0003", New String() {"EXCEL出力フォルダが存在しない", "EXCEL出力", _
                                          "必要フォルダ：" & cliCom.getExcelFolder()})

                    Return False
                End If
            End If

            '---------------------------------------------------------------
            ' DBからデータを基に、転記するための文字列を作成する
            '---------------------------------------------------------------

            xlPatientPos = getPos_Paramater()

            'EXCELに出力用データの文字列の取得
            ardata1 = cliHspName.getHspName_OneRec_DataClass()
            ' The bounds are upper indices, giving Rows.Count + 1 rows by 107 columns. There is
            ' room for every grid row even if all are checked; rows after the last exported one
            ' stay Nothing.
            strPutData = New String(pValueDgv.Rows.Count, CST_IntExcel_DataCnt) {}

            ' 転記データ作成
            For Each usrRow As DataGridViewRow In pValueDgv.Rows

                ' 削除された行は除く
                Dim usrDrAt As DataRow = CType(usrRow.DataBoundItem, DataRowView).Row
                If usrDrAt.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                'DSスキーマ　Integer型　VB＝Boolean型
                ' 「選択」にチェックされている行に絞る
                If usrDrAt("SELECTED").ToString() <> CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                    Continue For
                End If

                '-------------------------------------------------------------
                ' EXCEL出力項目から作成
                '-------------------------------------------------------------
                For i As Integer = 0 To strPutExcelItem.Length - 1 Step 1

                    Select Case strPutExcelItem(i)

                        Case "PATIENT_NM"                       '患者名
                            ' Masking applies per row, so a False flag yields identical
                            ' placeholder text in every exported row.
                            If pValueName = True Then
                                strPutData(intPutCnt, i) = usrDrAt(strPutExcelItem(i)).ToString
                            Else
                                strPutData(intPutCnt, i) = "＊＊　＊＊＊"
                            End If

                        Case "PATIENT_KNM"                      '患者名カナ
                            If pValueName = True Then
                                strPutData(intPutCnt, i) = usrDrAt(strPutExcelItem(i)).ToString
                            Else
                                strPutData(intPutCnt, i) = "** ***"
                            End If

                        ' These dates are rewritten as yyyy/MM/dd text. An empty or unparsable
                        ' value leaves the cell Nothing, so it is written blank instead of as the
                        ' raw text.
                        Case "FIRSTHSPVST_DT",
                             "LASTHSPVST_DT",
                             "LASTLEFTHSP_DT",
                             "DATE1",
                             "DATE2",
                             "FIRSTRECEIVING_DT",
                             "LASTRECEIVING_DT",
                             "ISSUE_DT",
                             "EXPECTBACK_DT",
                             "URGEDBACK_DT",
                             "BACK_DT"

                            If Not String.IsNullOrEmpty(usrDrAt(strPutExcelItem(i)).ToString) AndAlso _
                               IsDate(usrDrAt(strPutExcelItem(i)).ToString) Then

                                strPutData(intPutCnt, i) = CDate(usrDrAt(strPutExcelItem(i)).ToString).ToString("yyyy/MM/dd")

                            End If

                        ' For the xml_orca DB format, 2010-02-02 becomes the getGengoHalf prefix &
                        ' "22" (JapaneseCalendar year, padded to two digits) & "/" & "02/02".
                        ' Other formats keep the raw text. Empty or non-date values stay blank.
                        Case "BIRTH_DT"
                            If Not String.IsNullOrEmpty(usrDrAt(strPutExcelItem(i)).ToString) AndAlso _
                                IsDate(usrDrAt(strPutExcelItem(i)).ToString) Then

                                'XML_ORCA：和暦表示（ルビ/平成22/02/02）
                                strCalcData = XCM.clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.DBFormatTypeTo)
                                If strCalcData = CStr(datEnv.Enum_ORCA_DBTYPE.xml_orca) Then
                                    strPutData(intPutCnt, i) = objCalender.getGengoHalf(CDate(usrDrAt(strPutExcelItem(i)).ToString)) & _
                                    cal.GetYear(CDate(usrDrAt(strPutExcelItem(i)).ToString)).ToString("00") & _
                                    "/" & Format(CDate(usrDrAt(strPutExcelItem(i)).ToString), "MM/dd")
                                Else
                                    'XML_PRE_ORCA：そのまま表示
                                    strPutData(intPutCnt, i) = usrDrAt(strPutExcelItem(i)).ToString
                                End If

                            End If

                        Case Else                               'それ以外の場合
                            ' Remaining columns are copied as their ToString text, so a DBNull
                            ' value becomes an empty string.
                            strPutData(intPutCnt, i) = usrDrAt(strPutExcelItem(i)).ToString
                    End Select

                    '----------------------------------------------------------------------
                    ' タイトルの取得
                    '----------------------------------------------------------------------
                    hsMngItemCd.Add(usrDrAt("MNGITEM_CD").ToString)
                    strDiv1 = usrDrAt("DIV1TITLE").ToString
                    strDiv1Rnm = usrDrAt("DIV1TITLE_RNM").ToString
                    strDiv2 = usrDrAt("DIV2TITLE").ToString
                    strDiv2Rnm = usrDrAt("DIV2TITLE_RNM").ToString
                    strDate1 = usrDrAt("DATE1TITLE").ToString
                    strDate1Rnm = usrDrAt("DATE1TITLE_RNM").ToString
                    strDate2 = usrDrAt("DATE2TITLE").ToString
                    strDate2Rnm = usrDrAt("DATE2TITLE_RNM").ToString

                Next

                ' Incremented only for rows that passed both filters, so exported rows are packed
                ' from index 0 with no gaps.
                intPutCnt = intPutCnt + 1
            Next

            '------------------------------------------------------------------------------------------
            ' check件数０件の場合処理を終了する
            '------------------------------------------------------------------------------------------
            If intPutCnt = 0 Then

                ' With no exported rows, E0004 is shown and Excel is never started.
                Call clsSysMst.showMsgEx("E0004")

                Return False
            Else
                ' Above 10000 rows, message I0023 is shown with 10000 and 10001 as arguments, but
                ' the export continues with all rows.
                If intPutCnt > 10000L Then
                    pValueFrm.showMsg("I0023", New String() {CStr(10000L), CStr(10000L + 1), Nothing})
                End If
            End If

            '本体に渡すパラメータの設定
            strMacroParam = New String() {Str(intPutCnt)}

            'データ設定
            Using xlApp As New clsExcel(False)

                ' Nesting order is application, books, new book, sheets, sheet. The inner Try
                ' calls setError on the three outer wrappers for any failure before rethrowing,
                ' and the Using blocks still dispose them.
                Using xlBooks As New clsExcelBooks(xlApp, False)

                    Using xlOBook As New clsExcelBook(xlBooks, False)

                        Try
                            Using xlOSheets As New clsExcelSheets(xlOBook)

                                Using xlOSheet As New clsExcelSheet 'EXCELのシート設定

                                    ' シート数が０の場合、１つ追加する
                                    If xlOSheets.Count = 0 Then
                                        xlOSheets.Add()
                                    Else
                                        ' シートが複数ある場合、先頭のシートを残し、それ以外を削除する
                                        For i As Integer = xlOSheets.Count To 2 Step -1
                                            xlOSheet.SetSheet(xlOSheets, i)
                                            xlOSheet.Delete()
                                        Next
                                    End If
                                    ' データ用シートは先頭
                                    xlOSheet.SetSheet(xlOSheets, 1)

                                    ' 先頭シートへの書式設定のためテンプレートシートからシートコピーする
                                    Using xlTemp As New clsExcelBook(xlBooks, pValueTemp, True)
                                        Using xlOSheets2 As New clsExcelSheets(xlTemp)
                                            xlOSheets2.CopyAfterSheets(xlOSheet)
                                        End Using
                                    End Using
                                    ' 元の先頭シートは削除する
                                    xlOSheet.SetSheet(xlOSheets, 1)
                                    xlOSheet.Delete()

                                    Using xlPrintRange As New clsExcelRange 'EXCELへ転記
                                        Using xlgyou As New clsExcelRow
                                            '----------------------------------------------------------------------
                                            ' ヘッダー部分転記
                                            '----------------------------------------------------------------------
                                            xlOSheet.SetSheet(xlOSheets, "パラメータ")
                                            'タイトル
                                            strExcelCellStyle = xlApp.getMultiCellStyle(xlPosInfo, New clsExcel.PosInfo(2, 1), New clsExcel.PosInfo(2, 8))
                                            ' 書式を文字としておく
                                            xlPrintRange.SetMultiFormat(xlOSheet, strExcelCellStyle, "@")

                                            '---------------------------------------------------------------
                                            ' 管理項目が複数件の場合
                                            '---------------------------------------------------------------
                                            If hsMngItemCd.Count > 1 Then
                                                strDiv1 = Nothing
                                                strDiv1Rnm = CST_DIV1
                                                strDiv2 = Nothing
                                                strDiv2Rnm = CST_DIV2
                                                strDate1 = Nothing
                                                strDate1Rnm = CST_DATE1
                                                strDate2 = Nothing
                                                strDate2Rnm = CST_DATE2
                                            End If

                                            '---------------------------------------------------------------
                                            ' 書式設定(データシート以外)の設定
                                            '---------------------------------------------------------------
                                            For idx2 As Integer = 0 To xlPatientPos.Length - 1 Step 1

                                                strExcelCellStyle = xlApp.getCellStyle(xlPosInfo, xlPatientPos(idx2))

                                                Select Case idx2
                                                    Case Enum_PosParam.eTitle
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, cliCom.getFileName(pValuePut))
                                                    Case Enum_PosParam.ePutKensu
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, CStr(intPutCnt))
                                                    Case Enum_PosParam.ePutDay
                                                        ' Output date is the current local date at export
                                                        ' time.
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, Now.ToString("yyyy/MM/dd"))
                                                    Case Enum_PosParam.eDpmNm
                                                        If Not ardata1 Is Nothing Then
                                                            xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, ardata1.DPM_NM)
                                                        End If
                                                    Case Enum_PosParam.Div1Title
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDiv1)
                                                    Case Enum_PosParam.Div1TitleRnm
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDiv1Rnm)
                                                    Case Enum_PosParam.Div2Title
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDiv2)
                                                    Case Enum_PosParam.Div2TitleRnm
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDiv2Rnm)
                                                    Case Enum_PosParam.Date1Title
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDate1)
                                                    Case Enum_PosParam.Date1TitleRnm
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDate1Rnm)
                                                    Case Enum_PosParam.Date2Title
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDate2)
                                                    Case Enum_PosParam.Date2TitleRnm
                                                        xlPrintRange.SetRangeValue(xlOSheet, strExcelCellStyle, strDate2Rnm)
                                                End Select

                                            Next

                                            '---------------------------------------------------------------
                                            ' 書式設定(データシート)の設定
                                            '---------------------------------------------------------------
                                            xlOSheet.SetSheet(xlOSheets, "データ")
                                            ' 書式を文字としておく
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 1, CST_IntExcel_DataCnt, intPutCnt, "@")
                                            ' 数値項目は書式を標準に戻しておく
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 15, 15, intPutCnt, "General")
                                            ' Columns set back to General hold display orders and
                                            ' checkbox values, for example 15 = MNG_DSPORDER and
                                            ' 52 to 55 = MNGITEMCHK1 to MNGITEMCHK4.
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 19, 19, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 23, 23, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 30, 30, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 34, 34, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 38, 38, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 41, 42, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 45, 45, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 49, 49, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 52, 55, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 62, 62, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 66, 66, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 74, 74, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 77, 77, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 81, 81, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 84, 84, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 87, 87, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 90, 90, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 93, 93, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 97, 97, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 101, 101, intPutCnt, "General")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 104, 105, intPutCnt, "General")
                                            ' 日付項目の書式
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 7, 10, intPutCnt, "yyyy/MM/dd")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 24, 27, intPutCnt, "yyyy/MM/dd")
                                            Call SetFormat(xlApp, xlPrintRange, xlOSheet, 67, 70, intPutCnt, "yyyy/MM/dd")

                                            ' The whole grid is written in one call spanning
                                            ' columns 1 to 106 and rows 2 to intPutCnt + 2, the
                                            ' same row span that SetFormat formats; row 1 is not
                                            ' written.
                                            xlPrintRange.SetAreaValue(xlOSheet.Worksheet, 1, 2, CST_IntExcel_DataCnt, intPutCnt + 2, strPutData)

                                        End Using
                                    End Using
                                    ' The sheet named in the print setting is selected first, and
                                    ' its name is used to qualify the macro call below.
                                    xlOSheet.SetSheet(xlOSheets, ardata2.SHEET_NM)
                                    xlOSheet.SheetSelect()
                                    xlOSheet.setRightFooter(Nothing)
                                    xlApp.MacroRun(xlOBook.getName & "!" & xlOSheet.getName & "." & CST_Macro, strMacroParam)

                                    Try

                                        'EXCEL保存
                                        xlOBook.SaveAs(cliCom.setExcelPutPath(strFolderFileName & ".xls"))

                                        'EXCEL表示
                                        xlApp.setVisible(True, pValueFrm)

                                    Catch COMExcept As System.Runtime.InteropServices.COMException

                                        ' ファイルの作成に失敗した場合
                                        clsSysMst.showMsgEx("E0013", New String() {"ファイルの作成", COMExcept.Message})

                                        ' A COMException while saving or showing shows E0013 with
                                        ' the error text, marks the three wrappers with setError
                                        ' and returns False; the Using blocks still dispose them.
                                        xlApp.setError()
                                        xlBooks.setError()
                                        xlOBook.setError()

                                        Return False

                                    Catch ex As Exception
                                        ' Any other exception reaches the inner catch above, which
                                        ' marks the wrappers and rethrows.
                                        Throw
                                    End Try

                                End Using
                            End Using
                        Catch ex As Exception
                            xlApp.setError()
                            xlBooks.setError()
                            xlOBook.setError()
                            Throw
                        End Try

                    End Using
                End Using

            End Using

            'EXCEL出力正常終了
            cliExcelFunc.putCompleateMsg(False)
            Return True

        Catch ex As Exception
            Throw
        Finally

            ' Runs on every exit, including the early Return False paths. Besides locals, it
            ' clears the helper fields and strPutExcelItem.
            xlPosInfo = Nothing
            xlPatientPos = Nothing
            strExcelCellStyle = Nothing
            ardata1 = Nothing
            ardata2 = Nothing
            blnChkPutEndFlg = Nothing
            intRowCnt = Nothing
            intPutCnt = Nothing
            strExcelFileName = Nothing
            strExcelPutFileName = Nothing
            intPrintSettingCnt = Nothing
            intPrintOutCount = Nothing
            strPutExcelItem = Nothing

            strDiv1 = Nothing
            strDiv1Rnm = Nothing
            strDiv2 = Nothing
            strDiv2Rnm = Nothing
            strDate1 = Nothing
            strDate1Rnm = Nothing
            strDate2 = Nothing
            strDate2Rnm = Nothing

            hsMngItemCd = Nothing

            cliHspName = Nothing
            cliPrintSetting_Excel = Nothing
            cliCom = Nothing
            cliExcelFunc = Nothing

            objCalender = Nothing
            cal = Nothing

            strMacroParam = Nothing

        End Try

    End Function

#End Region

#Region "書式設定"

    ''' <summary>
    ''' 書式設定
    ''' </summary>
    Private Sub SetFormat(ByRef xlApp As clsExcel, ByRef xlRange As clsExcelRange, ByRef xlOSheet As clsExcelSheet, _
                          ByVal Fromx As clsExcelFunc.Enum_PosX, _
                          ByVal Tox As clsExcelFunc.Enum_PosX, _
                          ByVal Toy As Integer, _
                          ByVal strFormat As String)

        '開始ログ出力
        clsSysMst.logEx(clsSysMst.logLevel.logDBG, "LSR", Me.GetType().Name, "SetFormat", _
              "貸出管理", "管理物一覧（Excel）", "書式設定 START")

        ' Formats columns Fromx to Tox from row 2 to Toy + 2, which matches the data rows written
        ' by SetAreaValue when Toy is the exported row count.
        Dim strExcelCellStyle As String

        Try

            ' Example: Fromx 15, Tox 15, Toy 25 gives the block from PosInfo(15,2) to
            ' PosInfo(15,27), that is, column 15 over all 25 data rows plus one.
            strExcelCellStyle = xlApp.getMultiCellStyle(New clsExcel.PosInfo(1, 1), _
                                                        New clsExcel.PosInfo(Fromx, 2), _
                                                        New clsExcel.PosInfo(Tox, Toy + 2))
            xlRange.SetMultiFormat(xlOSheet, strExcelCellStyle, strFormat)
        Catch ex As Exception
            Throw
        Finally
            ' Cleared on both the normal path and the rethrow path.
            strExcelCellStyle = Nothing
        End Try

    End Sub

#End Region

End Class
