' Builds the lending list printout from the rows checked in a grid and either prints it or shows
' it in Excel as a preview. exePrint_Kasidasi_Itiran drives the whole flow. It gathers the keys of
' the checked rows and reads their managed-item details from the database, along with staff,
' lending-purpose, combo, free-item and own-hospital master data. It then fills a "パラメータ" sheet
' from the lending header object and a "データ" sheet with one row per item, with SetFormat setting
' cell number formats first. The data-access objects are created into class fields on each call,
' so Dispose releases whatever the last call left behind. blnNamePut, given to the constructor,
' decides whether patient names appear or are masked.
Imports System.Math
Imports XCM.clsSysMst
Imports XSP.clsCom
Imports XSP.clsExcel
Imports System.Windows.Forms


Partial Public NotInheritable Class PRINELIN010E020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable


#Region "内部変数宣言"

    ''' <summary>
    ''' Calling form, used for logging, message boxes, its Name as a key for the print settings, and
    ''' as the owner when the preview is made visible.
    ''' </summary>
    Private pFrm As XCM.frmBase = Nothing     '呼び出し元Formインスタンス
    ''' <summary>
    ''' Staff master access; exePrint_Kasidasi_Itiran creates it and reads the full staff table so
    ''' lender, borrower and taker codes can be turned into names and divisions.
    ''' </summary>
    Private cliXTMStaff As XSP.clsXTM_STAFF

    ''' <summary>
    ''' Created fresh on each print call; Dispose calls its Dispose only when disposing is True.
    ''' </summary>
    Private cliLFI As XSP.clsLTM_LENDFREEITEM        '貸出利用項目マスタデータアクセス層クラス
    ''' <summary>
    ''' Reads every combo master row once per print so combo codes on the parameter sheet can be
    ''' looked up in memory.
    ''' </summary>
    Private cliLendCmb As XSP.clsLTM_LENDCMB        '貸出コンボマスタデータアクセス層クラス
    ''' <summary>
    ''' Reads the lending purpose list so the purpose code can be shown with its name and short
    ''' name.
    ''' </summary>
    Private cliLendAim As XSP.clsLTM_LENDAIM        '貸出目的マスタデータアクセス層クラス
    ''' <summary>
    ''' Supplies both the item table filtered by the built WHERE clause and the check for child
    ''' items used by the VOLUMEKEY_PARENT column.
    ''' </summary>
    Private cliMngItemInfo As XSP.clsLTI_MNGITEMINFO  '標準管理項目データアクセス層クラス
    ''' <summary>
    ''' Supplies the single record whose DPM_NM is written at the Dpm position.
    ''' </summary>
    Private cliHspName As XSP.clsXTM_HSPNAME        '委託先マスターのデータアクセスを行う

    ''' <summary>
    ''' Created and queried on each print call; the table it returns is released in the Finally
    ''' block.
    ''' </summary>
    Private cliMngItemLct As XSP.clsLTM_MNGITEMLCT  '管理場所マスタデータアクセス層クラス
    ''' <summary>
    ''' Looks up the Excel print setting for this form and class; a missing record makes the print
    ''' call return False.
    ''' </summary>
    Private cliPrintSetting_Excel As XSP.clsXTM_PRINTSETTING_EXCEL
    ''' <summary>
    ''' Provides getDtItmValue, which every code value is passed through before it is placed inside
    ''' a SQL or DataTable.Select filter.
    ''' </summary>
    Private cliCom As XSP.clsCom
    ''' <summary>
    ''' Passed to the print-setting lookup and used at the end to show the completion message.
    ''' </summary>
    Private cliExcelFunc As XSP.clsExcelFunc

    ''' <summary>
    ''' True prints real patient names; False writes fixed asterisk masks in the name columns.
    ''' Defaults to True before the constructor runs.
    ''' </summary>
    Private blnNamePut As Boolean = True

#End Region

#Region "定数"

    ''' <summary>
    ''' Ordinal positions of the parameter sheet cells; the loop index ii is compared with these
    ''' values, so each member must keep the value that matches its entry in PAR.
    ''' </summary>
    Private Enum Enum_PosParam
        'Developer Add Start 2017/02/11
        Slip = 0
        LCreak
        LCreakNm
        LAim
        LAimNm
        LAimRnm
        LLct
        LLctNm
        ''' <summary>
        ''' Explicit value 9 leaves ordinal 8 without a member, so PAR(8) matches no Case and
        ''' nothing is written there.
        ''' </summary>
        ISsueDt = 9
        ExpectDt
        BorrDiv
        BorrDivNm
        BorrDivRnm
        Borr
        BorrNm
        TakeDiv
        TakeDivNm
        TakeDivRnm
        Take
        TakeNm
        Remark
        Cmb1T    'Developer 20170907 追加
        Cmb1TRnm    'Developer 20170907 追加
        Cmb1
        Cmb1Nm    'Developer 20170907 追加
        Cmb1Rnm    'Developer 20170907 追加
        Cmb2T    'Developer 20170907 追加
        Cmb2TRnm    'Developer 20170907 追加
        Cmb2
        Cmb2Nm    'Developer 20170907 追加
        Cmb2Rnm    'Developer 20170907 追加
        Text1T    'Developer 20170907 追加
        Text1TRnm    'Developer 20170907 追加
        Text1    'Developer 20170907 追加
        Text2T    'Developer 20170907 追加
        Text2TRnm    'Developer 20170907 追加
        Text2    'Developer 20170907 追加
        Chk1T    'Developer 20170907 追加
        Chk1TRnm    'Developer 20170907 追加
        Chk1    'Developer 20170907 追加
        Chk2T    'Developer 20170907 追加
        Chk2TRnm    'Developer 20170907 追加
        Chk2    'Developer 20170907 追加
        Cnt
        Dpm
        'Developer Add End 2017/02/12
        PutYmd
        ''' <summary>
        ''' Div1Title through Date2TitleRnm take ordinals 47 to 54 and receive the heading strings
        ''' collected from the item rows, or the fixed defaults when several item codes are printed.
        ''' </summary>
        Div1Title
        Div1TitleRnm
        Div2Title
        Div2TitleRnm
        Date1Title
        Date1TitleRnm
        Date2Title
        Date2TitleRnm
    End Enum

    ''' <summary>
    ''' Equals the highest ordinal in Enum_PosParam, Date2TitleRnm at 54.
    ''' </summary>
    Private Const CST_IntExcel_ParamaterCnt As Integer = 54 ' パラメータの項目数
    ''' <summary>
    ''' Last column index of each ExcelData row; the data sheet is formatted from column A to CC,
    ''' which is 81 columns in spreadsheet lettering. strItm fills 79 of them, indices 0 to 78.
    ''' </summary>
    Private Const CST_IntExcel_DataCnt As Integer = 81  'Developer　列数：24→81 '出力データ（行目）項目数
    ''' <summary>
    ''' Name of the workbook macro; the print path builds the same name inline when it calls
    ''' MacroRun.
    ''' </summary>
    Private Const CST_PRINELIN010E020_Macro As String = "Run_PageSet"

    ''' <summary>
    ''' Fallback short headings written when the printed rows span more than one item code, because
    ''' one item's own headings would not fit the others.
    ''' </summary>
    Private Const CST_DIV1 As String = "区分１"
    Private Const CST_DIV2 As String = "区分２"
    Private Const CST_DATE1 As String = "日付１"
    Private Const CST_DATE2 As String = "日付２"

#End Region

#Region "破棄処理"
    ''' <summary>
    ''' Releases what the last print call created; only cliLFI and cliMngItemInfo get an explicit
    ''' Dispose, and the other fields are just dropped.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Managed objects
            If Not cliLFI Is Nothing Then
                cliLFI.Dispose()
            End If
            If Not cliMngItemInfo Is Nothing Then
                cliMngItemInfo.Dispose()
            End If
        End If

        ' References are cleared even when disposing is False, so a second call finds Nothing and
        ' skips the Dispose calls.
        cliLFI = Nothing
        cliMngItemInfo = Nothing
        cliHspName = Nothing
        cliLendAim = Nothing
        cliLendCmb = Nothing
        cliMngItemLct = Nothing
        cliXTMStaff = Nothing
        pFrm = Nothing
        cliPrintSetting_Excel = Nothing
        cliCom = Nothing
        cliExcelFunc = Nothing

        ' Assigning Nothing to a Boolean stores False.
        blnNamePut = Nothing
    End Sub

    ''' <summary>
    ''' Public entry for IDisposable: releases managed objects, then suppresses finalization so the
    ''' object is not finalized again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        Me.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "コンストラクタ(1)"

    ''' <summary>コンストラクタ(1)</summary>
    ''' <param name="pForm">フォーム</param>
    Public Sub New(ByVal pForm As System.Windows.Forms.Form, ByVal pNamePutFlg As Boolean)

        'メンバー変数にコピー
        pFrm = pForm
        ' Decides for the whole life of this instance whether PATIENT_NM and PATIENT_KNM are
        ' printed or masked.
        blnNamePut = pNamePutFlg

    End Sub

#End Region
    ''' <summary>
    ''' Prints or previews the checked, newly updated rows of the grid, depending on pPrintFlg.
    ''' datLendUpd supplies the header values for the parameter sheet. Returns False with no output
    ''' when the print setting is missing, no row qualifies, datLendUpd is Nothing, or no item row
    ''' is found. Returns True after the workbook has been printed or shown. Other errors are
    ''' rethrown after the Excel objects are disposed.
    ''' </summary>
    Public Function exePrint_Kasidasi_Itiran(ByVal da As System.Windows.Forms.DataGridView, _
                                                        ByVal pPrintFlg As Boolean, _
                                                            ByVal datLendUpd As datPRINELIN010F010_KasidasiUpd) As Boolean

        ' Debug-level trace marking the start of the print so a failing run can be located in the
        ' log.
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "exePrint_Kasidasi_Itiran", "印刷・プレビュー処理（貸出一覧） START")

        Const CST_LENDFREEITEM As String = "貸出利用項目"

        '-----------------------------------------------------------------------------
        ' 一覧
        '-----------------------------------------------------------------------------
        Dim ExcelTitle As String = Nothing

        ' Tables and records read from the masters are released or cleared in the outer Finally,
        ' whichever way the method exits.
        Dim dtMngItemInfo As DataTable = Nothing
        Dim dtStaff As DataTable = Nothing
        Dim datLFIOneRec As XSP.datLTM_LENDFREEITEMOneRec = Nothing
        Dim dtMngLct As DataTable = Nothing         '管理場所マスタデータテーブル
        Dim dtLendAim As DataTable = Nothing
        Dim dtLendCmb As DataTable = Nothing
        Dim datHspNameOneRec As XSP.datHspName_OneRec = Nothing
        Dim datSelPrintSetting_ExcelOneRec As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        ' Declared as Nothing, which for a Boolean means False until a qualifying row is found.
        Dim chkSlip As Boolean = Nothing
        ' Number of qualifying rows from the first pass; it sizes the first dimension of
        ' ExcelData.
        Dim intHitCount As Integer = 0
        Dim strSql As String = Nothing
        Dim strFormat As String = Nothing

        Dim i As Integer = 0
        Dim intColIndex As Integer = 0
        Dim patientNo As String = Nothing
        Dim mngItemCd As String = Nothing
        Dim serialNo As Integer = 0
        Dim drMngItem() As DataRow = Nothing
        Dim strPrint As String() = Nothing

        ' Holds the values for the data sheet, one row per printed item and one column per strItm
        ' name.
        Dim ExcelData(,) As String
        Dim dr As System.Windows.Forms.DataGridViewRow
        Dim drRow As DataRow = Nothing
        Dim cliExcel As XSP.clsExcel = Nothing
        Dim xlRange As XSP.clsExcel.PosInfo
        Dim xlBooks As XSP.clsExcelBooks = Nothing
        Dim xlBook As XSP.clsExcelBook = Nothing
        Dim xlSheets As XSP.clsExcelSheets = Nothing
        Dim xlSheet As XSP.clsExcelSheet = Nothing
        ' Loop counter for deleting surplus sheets from the last one down.
        Dim i2 As Integer
        Dim xlBook_now As XSP.clsExcelBook = Nothing
        Dim xlSheets_now As XSP.clsExcelSheets = Nothing
        ' Cell positions for the parameter sheet, indexed by Enum_PosParam ordinal.
        Dim PAR() As XSP.clsExcel.PosInfo
        Dim sITEMNM As String
        Dim oPrm As datPRINELIN010F010_KasidasiUpd
        Dim ii As Integer

        ' Column order of the data sheet: position k in this array is column k of each ExcelData
        ' row, so inserting or removing a name shifts every later column and the column letters
        ' passed to SetFormat.
        Dim strItm As String() = {"MNGITEM_CD", "MNGITEM_NM", "MNGITEM_RNM", "MNGITEM_DSPORDER", "BYOREKI_NO", _
                                              "PATIENT_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM", _
                                              "DIV1TITLE", "DIV1TITLE_RNM", "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER", _
                                              "DIV2TITLE", "DIV2TITLE_RNM", "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", _
                                              "DATE1TITLE", "DATE1TITLE_RNM", "DATE1", _
                                              "DATE2TITLE", "DATE2TITLE_RNM", "DATE2", _
                                              "DOCTOR_CD", "DOC_STAFF_NM", "DOC_DSPORDER", _
                                              "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", "RECIPIENT_CD", "REP_STAFF_NM", "REP_DSPORDER", _
                                              "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", _
                                              "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", _
                                              "VOLUMEKEY", "VOLUMEKEY_PARENT", _
                                              "MNGITEMCMB1TITLE", "MNGITEMCMB1TITLE_RNM", _
                                              "MNGITEMCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
                                              "MNGITEMCMB2TITLE", "MNGITEMCMB2TITLE_RNM", _
                                              "MNGITEMCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", _
                                              "MNGITEMTEXT1TITLE", "MNGITEMTEXT1TITLE_RNM", "MNGITEMTEXT1", _
                                              "MNGITEMTEXT2TITLE", "MNGITEMTEXT2TITLE_RNM", "MNGITEMTEXT2", _
                                              "MNGITEMCHK1TITLE", "MNGITEMCHK1TITLE_RNM", "MNGITEMCHK1TITLE1", "MNGITEMCHK1", _
                                              "MNGITEMCHK2TITLE", "MNGITEMCHK2TITLE_RNM", "MNGITEMCHK2TITLE1", "MNGITEMCHK2", _
                                              "MNGITEMCHK3TITLE", "MNGITEMCHK3TITLE_RNM", "MNGITEMCHK3TITLE1", "MNGITEMCHK3", _
                                              "MNGITEMCHK4TITLE", "MNGITEMCHK4TITLE_RNM", "MNGITEMCHK4TITLE1", "MNGITEMCHK4", _
                                              "REMARKS"}
        ' Heading strings taken from the item rows; each printed row overwrites them, so the last
        ' row's values are the ones written unless several item codes force the defaults.
        Dim strDiv1Title As String = Nothing
        Dim strDiv1TitleRnm As String = Nothing
        Dim strDiv2Title As String = Nothing
        Dim strDiv2TitleRnm As String = Nothing
        Dim strDate1Title As String = Nothing
        Dim strDate1TitleRnm As String = Nothing
        Dim strDate2Title As String = Nothing
        Dim strDate2TitleRnm As String = Nothing
        ' Collects distinct MNGITEM_CD values of the printed rows; Add ignores duplicates, so
        ' Count tells whether more than one item code is present.
        Dim hsMngItemCd As HashSet(Of String) = Nothing

        ' The outer Finally releases every table and clears every local, whether the method
        ' returns early, completes or throws.
        Try

            '------------------------------------------------------------
            '初期処理
            '------------------------------------------------------------

            cliXTMStaff = New XSP.clsXTM_STAFF

            ' Recreated on each call; an instance left by a previous call is replaced without
            ' being disposed here.
            cliLFI = New XSP.clsLTM_LENDFREEITEM        '貸出利用項目マスタデータアクセス層クラス
            cliLendCmb = New XSP.clsLTM_LENDCMB        '貸出コンボマスタデータアクセス層クラス
            cliLendAim = New XSP.clsLTM_LENDAIM        '貸出目的マスタデータアクセス層クラス
            cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO       '標準管理項目マスタデータアクセス層クラス
            cliHspName = New XSP.clsXTM_HSPNAME        '委託先マスターのデータアクセスを行う

            cliMngItemLct = New XSP.clsLTM_MNGITEMLCT        '管理場所マスタデータアクセス層クラス
            cliPrintSetting_Excel = New XSP.clsXTM_PRINTSETTING_EXCEL
            cliCom = New XSP.clsCom
            cliExcelFunc = New XSP.clsExcelFunc

            ' Origin (1,1) used as the reference position for all getCellStyle and
            ' getMultiCellStyle calls.
            xlRange = New XSP.clsExcel.PosInfo(1, 1)
            hsMngItemCd = New HashSet(Of String)

            '------------------------------------------------------------
            'ＤＢからデータ取得
            '------------------------------------------------------------
            'エクセル設定データ取得
            datSelPrintSetting_ExcelOneRec = cliPrintSetting_Excel.getChkExcelSettingOneRec(pFrm.Name, Me.GetType.Name, ExcelTitle, cliExcelFunc)
            ' No Excel setting for this form and class: stop with False; any message comes from
            ' the lookup itself.
            If datSelPrintSetting_ExcelOneRec Is Nothing Then
                Return False
            End If

            ' Copies defaults to 1. A non-numeric NUMBERPRINTED, including an empty one, keeps the
            ' single copy.
            Dim printNum As Integer = 1
            If IsNumeric(datSelPrintSetting_ExcelOneRec.NUMBERPRINTED) = True Then
                printNum = datSelPrintSetting_ExcelOneRec.NUMBERPRINTED
            End If

            '------------------------------------------------------------
            ' [パラメータ設定]スプレッド．チェックがオンのデータを保持
            '------------------------------------------------------------
            For Each dr In da.Rows
                ' The grid must be bound through DataRowViews; any other bound item makes this
                ' cast throw.
                drRow = CType(CType(dr.DataBoundItem, DataRowView).Row, DataRow)

                '削除データを排除
                If drRow.RowState = DataRowState.Deleted Then
                    ' Reading fields of a deleted DataRow throws, so deleted rows are skipped
                    ' before any Item access.
                    Continue For
                End If

                '画面上でcheckしてあった行かどうか調べる
                If drRow.Item("SELECTED").ToString() = CStr(clsConst.Enum_CheckBox_Flg.Checked) AndAlso _
                    drRow.Item("UPDATED").ToString() = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then


                    ' The first qualifying row opens the WHERE clause and each later one adds an
                    ' OR group. For example, two rows give "WHERE (A.PATIENT_NO='p1' AND
                    ' A.MNGITEM_CD='m1' AND A.SERIAL_NO='1') OR (...)".
                    If strSql Is Nothing Then
                        strSql = "WHERE (A.PATIENT_NO='" & cliCom.getDtItmValue(drRow.Item("PATIENT_NO").ToString()) & _
                        "' AND A.MNGITEM_CD='" & cliCom.getDtItmValue(drRow.Item("MNGITEM_CD").ToString()) & _
                         "' AND A.SERIAL_NO='" & drRow.Item("SERIAL_NO").ToString() & "') "
                    Else
                        strSql = strSql & "OR (A.PATIENT_NO='" & cliCom.getDtItmValue(drRow.Item("PATIENT_NO").ToString()) & _
                        "' AND A.MNGITEM_CD='" & cliCom.getDtItmValue(drRow.Item("MNGITEM_CD").ToString()) & _
                         "' AND A.SERIAL_NO='" & drRow.Item("SERIAL_NO").ToString() & "') "
                    End If


                    ' Counts only rows passing both the SELECTED and UPDATED tests; the second
                    ' pass uses the same tests, so its row counter cannot exceed this number.
                    intHitCount += 1
                    chkSlip = True

                End If

            Next

            '印刷するデータが無ければメッセージ作って処理終了
            If chkSlip = False OrElse datLendUpd Is Nothing Then
                '伝票なし
                XCM.clsSysMst.showMsgEx("E0004")
                ' Also reached when rows were checked but no lending header was passed in, since
                ' the parameter sheet needs it.
                Return False
            End If

            'エクセルワーク取得
            PAR = getPos_Paramater()

            ' 表項目情報の取得
            dtMngItemInfo = cliMngItemInfo.getALL_MngInfo(strSql)
            ' 職員マスタの取得
            dtStaff = cliXTMStaff.getALL_Staff()
            ' 貸出利用項目情報の取得
            datLFIOneRec = cliLFI.getLendFreeItemOneRec()
            '管理場所取得
            dtMngLct = cliMngItemLct.getAll_MngLct()
            '貸出目的
            dtLendAim = cliLendAim.getLendAimList()
            'コンボマスタ取得
            dtLendCmb = cliLendCmb.getAll_LendCmb()
            ' 自院名の取得
            datHspNameOneRec = cliHspName.getHspName_OneRec_DataClass()


            'Developer 20170907 start エクセル出力変更する


            ExcelData = New String(intHitCount, CST_IntExcel_DataCnt) {}

            ' Row index into ExcelData; it grows only for rows whose item is found, so at the end
            ' it is the number of rows actually printed.
            i = 0

            ' Second pass over the grid with the same filters as the first, now filling ExcelData
            ' from the rows fetched by the WHERE clause.
            For Each dr In da.Rows
                drRow = CType(CType(dr.DataBoundItem, DataRowView).Row, DataRow)

                '削除データを排除
                If drRow.RowState = DataRowState.Deleted Then
                    Continue For
                End If

                '画面上でcheckしてあった行かどうか調べる
                If drRow.Item("SELECTED").ToString() = CStr(clsConst.Enum_CheckBox_Flg.Checked) AndAlso _
                    drRow.Item("UPDATED").ToString() = CStr(clsConst.Enum_UpdNew_Flg.NewUpdate) Then

                    '▲▲▲20161014 1)印刷内容の変更（通常処理側） START

                    patientNo = drRow.Item("PATIENT_NO").ToString()
                    ' The three key fields identify one managed item; the same three values were
                    ' used to build the SQL filter.
                    mngItemCd = drRow.Item("MNGITEM_CD").ToString()
                    ' Converting through the string throws if SERIAL_NO is not an integer; the
                    ' number is then used unquoted in the Select filter below.
                    serialNo = CType(drRow.Item("SERIAL_NO").ToString(), Integer)

                    '▲▲▲20161014 1)印刷内容の変更（通常処理側） END

                    ' エクセル印刷データ作成用、貸出利用項目マスタ（表頭ヘッダー値）の取得
                    drMngItem = dtMngItemInfo.Select("PATIENT_NO='" & cliCom.getDtItmValue(patientNo) & _
                             "' AND MNGITEM_CD='" & cliCom.getDtItmValue(mngItemCd) & _
                              "' AND SERIAL_NO=" & serialNo & "")

                    ' Only the first matching row is used; when nothing matches, the grid row is
                    ' skipped without using an ExcelData row.
                    If drMngItem.Length > 0 Then

                        ' intColIndex is the column within the output row. It advances for every
                        ' name, including the title names that write nothing, so each position
                        ' stays aligned with strItm.
                        intColIndex = 0

                        For Each sITEMNM In strItm
                            ' This column is computed rather than read. An empty VOLUMEKEY leads
                            ' to the child-item check, which chooses the ENV_KAISOU_ZUI_ARI text
                            ' or an empty string; a non-empty VOLUMEKEY gives the
                            ' ENV_KAISOU_ZUI_NASI text.
                            If sITEMNM = "VOLUMEKEY_PARENT" Then

                                If String.IsNullOrEmpty(drMngItem(0).Item("VOLUMEKEY").ToString) Then
                                    ' The serial number is read again from the fetched row rather
                                    ' than from the grid.
                                    If cliMngItemInfo.chkMngItem_Children(patientNo, mngItemCd, _
                                                                          CType(drMngItem(0).Item("SERIAL_NO").ToString, Integer)) = True Then

                                        ExcelData(i, intColIndex) = ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ENV_KAISOU_ZUI_ARI)
                                    Else
                                        ExcelData(i, intColIndex) = ""
                                    End If
                                Else
                                    ExcelData(i, intColIndex) = ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ENV_KAISOU_ZUI_NASI)
                                End If

                            ElseIf sITEMNM = "PATIENT_NM" Then
                                ' With names allowed, the column index doubles as the index into
                                ' strItm, so strItm(intColIndex) is the current name.
                                If blnNamePut = True Then
                                    ExcelData(i, intColIndex) = drMngItem(0)(strItm(intColIndex)).ToString()
                                Else
                                    ' Fixed full-width mask written in place of the name when
                                    ' names must not be printed.
                                    ExcelData(i, intColIndex) = "＊＊　＊＊＊"
                                End If
                            ElseIf sITEMNM = "PATIENT_KNM" Then
                                If blnNamePut = True Then
                                    ExcelData(i, intColIndex) = drMngItem(0)(strItm(intColIndex)).ToString()
                                Else
                                    ' Half-width mask used for the kana name column.
                                    ExcelData(i, intColIndex) = "** ***"
                                End If
                            ElseIf sITEMNM = "BIRTH_DT" OrElse _
                                    sITEMNM = "DATE1" OrElse _
                                    sITEMNM = "DATE2" OrElse _
                                    sITEMNM = "FIRSTRECEIVING_DT" OrElse _
                                    sITEMNM = "LASTHSPVST_DT" OrElse _
                                    sITEMNM = "LASTLEFTHSP_DT" OrElse _
                                    sITEMNM = "LASTRECEIVING_DT" Then
                                ' Dates are written only when the value is non-empty and IsDate
                                ' accepts it; otherwise the cell stays Nothing and prints blank.
                                ' For example, a stored date 5 March 2024 becomes "2024/03/05".
                                If Not String.IsNullOrEmpty(drMngItem(0)(strItm(intColIndex)).ToString) AndAlso _
                                        IsDate(drMngItem(0)(strItm(intColIndex))) = True Then

                                    ExcelData(i, intColIndex) = CDate(drMngItem(0)(strItm(intColIndex))).ToString("yyyy/MM/dd")
                                End If

                                'Developer Add Start 2017/02/15
                            ElseIf sITEMNM = "MNGITEM_CD" Then
                                ' Records the item code before writing it, so the parameter pass
                                ' can tell whether rows of different items were printed together.
                                hsMngItemCd.Add(drMngItem(0)(strItm(intColIndex)).ToString)

                                ExcelData(i, intColIndex) = drMngItem(0)(strItm(intColIndex)).ToString
                                'Developer Add End 2017/02/15

                            ElseIf sITEMNM = "DIV1TITLE" Then
                                ' Title columns only feed the parameter-sheet headings and leave
                                ' their ExcelData cells empty.
                                strDiv1Title = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DIV1TITLE_RNM" Then
                                strDiv1TitleRnm = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DIV2TITLE" Then
                                strDiv2Title = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DIV2TITLE_RNM" Then
                                strDiv2TitleRnm = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DATE1TITLE" Then
                                strDate1Title = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DATE1TITLE_RNM" Then
                                strDate1TitleRnm = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DATE2TITLE" Then
                                strDate2Title = drMngItem(0)(strItm(intColIndex)).ToString
                            ElseIf sITEMNM = "DATE2TITLE_RNM" Then
                                strDate2TitleRnm = drMngItem(0)(strItm(intColIndex)).ToString

                            Else
                                ' All other names are copied as text from the column of the same
                                ' name; a name missing from the fetched table makes this indexer
                                ' throw.
                                ExcelData(i, intColIndex) = drMngItem(0)(strItm(intColIndex)).ToString
                            End If
                            ' Advances after every name, including the title names that write
                            ' nothing.
                            intColIndex = intColIndex + 1
                        Next
                    Else
                        ' Skips the i increment, so the next found row reuses this ExcelData row;
                        ' unused trailing rows stay Nothing.
                        Continue For
                    End If
                    ' Moves to the next ExcelData row only after a complete row has been written.
                    i = i + 1
                End If
            Next

            'データ0ならメッセージ出して終了
            If i = 0 Then
                ' Every checked row lacked a matching item record, so there is nothing to print.
                XCM.clsSysMst.showMsgEx("E0004")
                Return False
            End If

            '件数チェック
            If i > 10000L Then
                ' More than 10000 rows only shows an information message; printing continues with
                ' all rows.
                pFrm.showMsg("I0023", {CStr(10000L), CStr(10001L), Nothing})
            End If

            'Developer 20170907 end

            '----------------
            '準備
            '----------------
            '一覧表示用エクセル--
            strPrint = {Str(i)}
            '---------------
            'エクセル出力
            '---------------
            cliExcel = New XSP.clsExcel(pPrintFlg)
            ' Each Excel object below is created inside its own Try so its Finally disposes it
            ' even when a later step fails, in reverse order of creation.
            Try
                xlRange = New XSP.clsExcel.PosInfo(1, 1)
                ' Books and book are created with the same print flag as the application object.
                xlBooks = New XSP.clsExcelBooks(cliExcel, pPrintFlg)
                Try
                    ' xlBook is the working book that receives the copied sheets and the data.
                    xlBook = New XSP.clsExcelBook(xlBooks, pPrintFlg)
                    Try
                        Try

                            ' Sheet collection of the working book, disposed by the Finally
                            ' further down.
                            xlSheets = New XSP.clsExcelSheets(xlBook)
                            Try
                                ' One sheet wrapper is reused; SetSheet repoints it to a sheet by
                                ' index or by name.
                                xlSheet = New XSP.clsExcelSheet()
                                Try

                                    ' A new book may have no sheets or several; either way exactly
                                    ' one sheet remains before the copy.
                                    If xlSheets.Count = 0 Then
                                        xlSheets.Add()
                                    Else
                                        ' Deleting from the last index down keeps the lower
                                        ' indexes valid while sheets are removed; for example,
                                        ' with three sheets it deletes 3 and then 2.
                                        For i2 = xlSheets.Count To 2 Step -1
                                            xlSheet.SetSheet(xlSheets, i2)
                                            xlSheet.Delete()
                                        Next
                                    End If
                                    ' Points at the single remaining sheet, which is passed to the
                                    ' copy and deleted afterwards.
                                    xlSheet.SetSheet(xlSheets, 1)

                                    ' Second book opened under ExcelTitle; its sheets go into the
                                    ' working book after the remaining sheet.
                                    xlBook_now = New XSP.clsExcelBook(xlBooks, ExcelTitle, True)
                                    Try
                                        Try
                                            xlSheets_now = New XSP.clsExcelSheets(xlBook_now)
                                            Try
                                                ' Copies this book's sheets after xlSheet, which
                                                ' brings the "パラメータ" and "データ" sheets used below
                                                ' into the working book.
                                                xlSheets_now.CopyAfterSheets(xlSheet)
                                            Finally
                                                If (Not xlSheets_now Is Nothing) Then
                                                    xlSheets_now.Dispose()
                                                End If
                                            End Try
                                        Catch ex As Exception
                                            ' Marks the book as failed before rethrowing so its
                                            ' Dispose can act on the error state.
                                            xlBook_now.setError()
                                            Throw
                                        End Try
                                    Finally
                                        ' Disposed right after the copy; only the working book is
                                        ' used from here on.
                                        If (Not xlBook_now Is Nothing) Then
                                            xlBook_now.Dispose()
                                        End If
                                    End Try

                                    '▽▽▽20161014 1)印刷内容の変更（印刷処理側） START
                                    Dim xlRgParam As New XSP.clsExcelRange

                                    ' The range helper is shared by the parameter and data sheets
                                    ' and disposed in the Finally below.
                                    Try

                                        ' Disposed in the inner Finally.
                                        Dim xlRowParam As New XSP.clsExcelRow
                                        Try

                                            ' All parameter values below are written to the sheet
                                            ' with this name.
                                            xlSheet.SetSheet(xlSheets, "パラメータ")

                                            ' Positions take the column first, as SetFormat passes
                                            ' them, so this block covers columns 2 to 4 of rows 1
                                            ' to 23 and is set to text.
                                            strFormat = cliExcel.getMultiCellStyle(xlRange, _
                                                                                   New XSP.clsExcel.PosInfo(2, 1), _
                                                                                   New XSP.clsExcel.PosInfo(4, 23))
                                            xlRgParam.SetMultiFormat(xlSheet, strFormat, "@")

                                            ' A single cell set to General, followed by two cells
                                            ' in the same row set to text.
                                            strFormat = cliExcel.getCellStyle(xlRange, New XSP.clsExcel.PosInfo(8, 1))
                                            xlRgParam.SetMultiFormat(xlSheet, strFormat, "General")

                                            ' Cells at columns 8, rows 6 to 7 are set to text so
                                            ' codes keep leading zeros.
                                            strFormat = cliExcel.getMultiCellStyle(xlRange, _
                                                                                   New XSP.clsExcel.PosInfo(8, 6), _
                                                                                   New XSP.clsExcel.PosInfo(8, 7))
                                            xlRgParam.SetMultiFormat(xlSheet, strFormat, "@")
                                            '-------------------------------------------------------------
                                            ' パラメータ情報出力
                                            '-------------------------------------------------------------

                                            'Developer Add Start 2017/02/16
                                            '管理項目が2種類以上の場合、Titleを出力しない
                                            If hsMngItemCd.Count > 1 Then
                                                ' More than one distinct item code: full headings
                                                ' are cleared and the short headings fall back to
                                                ' the generic labels; with one code, the values from
                                                ' the last row stay.
                                                strDiv1Title = Nothing
                                                strDiv1TitleRnm = CST_DIV1
                                                strDiv2Title = Nothing
                                                strDiv2TitleRnm = CST_DIV2
                                                strDate1Title = Nothing
                                                strDate1TitleRnm = CST_DATE1
                                                strDate2Title = Nothing
                                                strDate2TitleRnm = CST_DATE2
                                            End If
                                            'Developer Add End 2017/02/16

                                            For ii = 0 To PAR.Length - 1
                                                ' Resolves the cell for this ordinal as a format
                                                ' string used by SetRangeValue.
                                                strFormat = cliExcel.getCellStyle(xlRange, PAR(ii))
                                                'Developer Add Start 2017/02/16
                                                oPrm = datLendUpd
                                                ' Compares the loop index with Enum_PosParam
                                                ' ordinals; ordinals with no Case, such as 8 and
                                                ' PutYmd, leave their cell empty.
                                                Select Case ii
                                                    Case Enum_PosParam.Slip
                                                        ' Raw header codes are written as given; the name
                                                        ' cases below look them up in the master tables.
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.SlipCd)
                                                    Case Enum_PosParam.LCreak
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendCreak)
                                                    Case Enum_PosParam.LCreakNm
                                                        ' The name is looked up in the staff table already
                                                        ' in memory; an unknown code writes nothing.
                                                        If oPrm.LendCreak IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.LendCreak) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFF_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.LAim
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendAim)
                                                    Case Enum_PosParam.LAimNm
                                                        If oPrm.LendAim IsNot Nothing Then
                                                            ' Both the purpose name and short name come from the
                                                            ' same lookup by LENDAIM_CD.
                                                            drMngItem = dtLendAim.Select("LENDAIM_CD='" & cliCom.getDtItmValue(oPrm.LendAim) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("LENDAIM_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.LAimRnm
                                                        If oPrm.LendAim IsNot Nothing Then
                                                            drMngItem = dtLendAim.Select("LENDAIM_CD='" & cliCom.getDtItmValue(oPrm.LendAim) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("LENDAIM_RNM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.LLct
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendLct)
                                                    Case Enum_PosParam.LLctNm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendLctUpdNm)
                                                    Case Enum_PosParam.ISsueDt
                                                        ' DateTime.MinValue marks an unset date, so the cell
                                                        ' is left empty instead of showing year 1.
                                                        If Not oPrm.Issu_Dt.Equals(DateTime.MinValue) Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.Issu_Dt.ToString("yyyy/MM/dd"))
                                                        End If
                                                    Case Enum_PosParam.ExpectDt
                                                        If Not oPrm.Expectback_Dt.Equals(DateTime.MinValue) Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.Expectback_Dt.ToString("yyyy/MM/dd"))
                                                        End If
                                                    Case Enum_PosParam.BorrDiv
                                                        ' The borrower's staff division code, name and short
                                                        ' name come from the staff master, each through its
                                                        ' own lookup.
                                                        If oPrm.BorrCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.BorrCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_CD").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.BorrDivNm
                                                        If oPrm.BorrCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.BorrCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.BorrDivRnm
                                                        If oPrm.BorrCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.BorrCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_RNM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Borr
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.BorrCd)
                                                    Case Enum_PosParam.BorrNm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.BorrUpdNm)
                                                    Case Enum_PosParam.TakeDiv
                                                        ' Same lookup as for the borrower, keyed on the
                                                        ' taker code.
                                                        If oPrm.TakeCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.TakeCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_CD").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.TakeDivNm
                                                        If oPrm.TakeCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.TakeCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.TakeDivRnm
                                                        If oPrm.TakeCd IsNot Nothing Then
                                                            drMngItem = dtStaff.Select("STAFF_CD='" & cliCom.getDtItmValue(oPrm.TakeCd) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("STAFFDIV_RNM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Take
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.TakeCd)
                                                    Case Enum_PosParam.TakeNm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.TakeUpdNm)
                                                    Case Enum_PosParam.Remark
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.Remarks)
                                                    Case Enum_PosParam.Cmb1T
                                                        ' Titles come from the lending free-item record;
                                                        ' without one, the title cells stay empty.
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCMB1TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Cmb1TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCMB1TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Cmb1
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendCmb1)
                                                    Case Enum_PosParam.Cmb1Nm
                                                        If oPrm.LendCmb1 IsNot Nothing Then
                                                            ' Combo names are found by the fixed MNGITEM_CD
                                                            ' "XX", the row division for combo 1, and the chosen
                                                            ' combo code; the same filter serves the short-name
                                                            ' case.
                                                            drMngItem = dtLendCmb.Select( _
                                                                            "MNGITEM_CD='" & cliCom.getDtItmValue("XX") & "' AND " & _
                                                                            "DIV_CD='" & Enum_LENROWDIV.LENROWDIVCMB1 & "' AND " & _
                                                                            "CMB_CD='" & cliCom.getDtItmValue(oPrm.LendCmb1) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("CMBCNT_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Cmb1Rnm
                                                        If oPrm.LendCmb1 IsNot Nothing Then
                                                            drMngItem = dtLendCmb.Select( _
                                                                                "MNGITEM_CD='" & cliCom.getDtItmValue("XX") & "' AND " & _
                                                                                "DIV_CD='" & Enum_LENROWDIV.LENROWDIVCMB1 & "' AND " & _
                                                                                "CMB_CD='" & cliCom.getDtItmValue(oPrm.LendCmb1) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("CMBCNT_RNM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Cmb2T
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCMB2TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Cmb2TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCMB2TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Cmb2
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendCmb2)
                                                    Case Enum_PosParam.Cmb2Nm
                                                        If oPrm.LendCmb2 IsNot Nothing Then
                                                            ' Same lookup as combo 1, but with the combo 2 row
                                                            ' division and the combo 2 code.
                                                            drMngItem = dtLendCmb.Select( _
                                                                            "MNGITEM_CD='" & cliCom.getDtItmValue("XX") & "' AND " & _
                                                                            "DIV_CD='" & Enum_LENROWDIV.LENROWDIVCMB2 & "' AND " & _
                                                                            "CMB_CD='" & cliCom.getDtItmValue(oPrm.LendCmb2) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("CMBCNT_NM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Cmb2Rnm
                                                        If oPrm.LendCmb2 IsNot Nothing Then
                                                            drMngItem = dtLendCmb.Select( _
                                                                                "MNGITEM_CD='" & cliCom.getDtItmValue("XX") & "' AND " & _
                                                                                "DIV_CD='" & Enum_LENROWDIV.LENROWDIVCMB2 & "' AND " & _
                                                                                "CMB_CD='" & cliCom.getDtItmValue(oPrm.LendCmb2) & "'")
                                                            If drMngItem.Length > 0 Then
                                                                xlRgParam.SetRangeValue(xlSheet, strFormat, drMngItem(0)("CMBCNT_RNM").ToString)
                                                            End If
                                                        End If
                                                    Case Enum_PosParam.Text1T
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDTEXT1TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Text1TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDTEXT1TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Text1
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendText1)
                                                    Case Enum_PosParam.Text2T
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDTEXT2TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Text2TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDTEXT2TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Text2
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, oPrm.LendText2)
                                                    Case Enum_PosParam.Chk1T
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCHK1TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Chk1TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCHK1TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Chk1
                                                        ' The check value is printed only when its title is
                                                        ' set, so an unused check item leaves an empty cell
                                                        ' instead of a stray value.
                                                        If datLFIOneRec IsNot Nothing AndAlso _
                                                            Not String.IsNullOrEmpty(datLFIOneRec.LENDCHK1TITLE_NM) Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, CStr(oPrm.Check1))
                                                        End If
                                                    Case Enum_PosParam.Chk2T
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCHK2TITLE_NM)
                                                        End If
                                                    Case Enum_PosParam.Chk2TRnm
                                                        If datLFIOneRec IsNot Nothing Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, datLFIOneRec.LENDCHK2TITLE_RNM)
                                                        End If
                                                    Case Enum_PosParam.Chk2
                                                        If datLFIOneRec IsNot Nothing AndAlso _
                                                            Not String.IsNullOrEmpty(datLFIOneRec.LENDCHK2TITLE_NM) Then
                                                            xlRgParam.SetRangeValue(xlSheet, strFormat, CStr(oPrm.Check2))
                                                        End If
                                                    Case Enum_PosParam.Cnt
                                                        ' Writes i, the number of rows placed in ExcelData,
                                                        ' not the number of checked grid rows.
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, CStr(i))
                                                    Case Enum_PosParam.Dpm
                                                        ' Department name of the own-hospital record;
                                                        ' nothing is written when no record was found.
                                                        If datHspNameOneRec IsNot Nothing Then xlRgParam.SetRangeValue(xlSheet, strFormat, datHspNameOneRec.DPM_NM)
                                                    Case Enum_PosParam.Div1Title
                                                        ' These heading values are either the last row's
                                                        ' titles or, for several item codes, Nothing for the
                                                        ' full titles and the generic labels for the short
                                                        ' ones.
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDiv1Title)
                                                    Case Enum_PosParam.Div1TitleRnm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDiv1TitleRnm)
                                                    Case Enum_PosParam.Div2Title
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDiv2Title)
                                                    Case Enum_PosParam.Div2TitleRnm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDiv2TitleRnm)
                                                    Case Enum_PosParam.Date1Title
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDate1Title)
                                                    Case Enum_PosParam.Date1TitleRnm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDate1TitleRnm)
                                                    Case Enum_PosParam.Date2Title
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDate2Title)
                                                    Case Enum_PosParam.Date2TitleRnm
                                                        xlRgParam.SetRangeValue(xlSheet, strFormat, strDate2TitleRnm)
                                                End Select
                                                ' Cleared so the next pass reloads it from
                                                ' datLendUpd.
                                                oPrm = Nothing
                                                'Developer Add End 2017/02/16
                                            Next

                                            '-------------------------------------------------------------
                                            ' データ出力
                                            '-------------------------------------------------------------
                                            xlSheet.SetSheet(xlSheets, "データ")

                                            ' Formats must be set before the values are written:
                                            ' the whole data block, columns A to CC, becomes text
                                            ' first, and the calls after it override single
                                            ' columns.
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.A, XSP.clsExcelFunc.Enum_PosX.CC, i, "@")      '（テキスト）
                                            ' Y, AB, AF and AG are the 25th, 28th, 32nd and 33rd
                                            ' columns, the positions that DATE1, DATE2,
                                            ' FIRSTRECEIVING_DT and LASTRECEIVING_DT hold in
                                            ' strItm when counted from one.
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.Y, XSP.clsExcelFunc.Enum_PosX.Y, i, "yyyy/MM/dd") '(日付)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AB, XSP.clsExcelFunc.Enum_PosX.AB, i, "yyyy/MM/dd") '(日付)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AF, XSP.clsExcelFunc.Enum_PosX.AG, i, "yyyy/MM/dd") '(日付)
                                            ' These columns are switched back to General after the
                                            ' text format so their values are not stored as text.
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.D, XSP.clsExcelFunc.Enum_PosX.D, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.P, XSP.clsExcelFunc.Enum_PosX.P, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.V, XSP.clsExcelFunc.Enum_PosX.V, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AE, XSP.clsExcelFunc.Enum_PosX.AE, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AJ, XSP.clsExcelFunc.Enum_PosX.AJ, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AN, XSP.clsExcelFunc.Enum_PosX.AN, i, "General") '(標準)
                                            ' AR to AS is the only multi-column General range in
                                            ' this list.
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AR, XSP.clsExcelFunc.Enum_PosX.AS, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.AZ, XSP.clsExcelFunc.Enum_PosX.AZ, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.BF, XSP.clsExcelFunc.Enum_PosX.BF, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.BP, XSP.clsExcelFunc.Enum_PosX.BP, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.BT, XSP.clsExcelFunc.Enum_PosX.BT, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.BX, XSP.clsExcelFunc.Enum_PosX.BX, i, "General") '(標準)
                                            SetFormat(cliExcel, xlRgParam, xlSheet, XSP.clsExcelFunc.Enum_PosX.CB, XSP.clsExcelFunc.Enum_PosX.CB, i, "General") '(標準)

                                            ' Writes ExcelData as one block, starting at column 1
                                            ' of row 2 and ending at column CST_IntExcel_DataCnt
                                            ' of row i + 2, with row 1 left for headings.
                                            xlRgParam.SetAreaValue(xlSheet.Worksheet, 1, 2, CST_IntExcel_DataCnt, i + 2, ExcelData)
                                            '▲▲▲20161014 1)印刷内容の変更（印刷処理側） END

                                        Finally

                                            ' The helpers are disposed even when a write fails.
                                            If Not xlRowParam Is Nothing Then
                                                xlRowParam.Dispose()
                                            End If
                                        End Try

                                    Finally
                                        ' Released before the placeholder sheet is deleted and the
                                        ' output sheet is selected.
                                        If Not xlRgParam Is Nothing Then
                                            xlRgParam.Dispose()
                                        End If
                                    End Try

                                    ' Removes the sheet kept only as the copy anchor; the copied
                                    ' sheets remain.
                                    xlSheet.SetSheet(xlSheets, 1)
                                    xlSheet.Delete()

                                    ' The sheet named in the print settings becomes the active
                                    ' sheet whose macro is run and which is printed.
                                    xlSheet.SetSheet(xlSheets, datSelPrintSetting_ExcelOneRec.SHEET_NM)
                                    xlSheet.SheetSelect()
                                    ' Clears the right footer of the output sheet before printing.
                                    xlSheet.setRightFooter(Nothing)

                                    'エクセル印刷する（エクセルプレビュー）
                                    If pPrintFlg = True Then
                                        ' The macro is run with the row count from Str, which puts
                                        ' a leading space before positive numbers, then printNum
                                        ' copies are printed.
                                        cliExcel.MacroRun(xlBook.getName & "!" & xlSheet.getName() & ".Run_PageSet", strPrint)
                                        xlSheet.putPrintOut(printNum)
                                    Else
                                        ' Preview path: Excel is made visible with the form as
                                        ' owner before the page-setup macro runs; nothing is
                                        ' printed.
                                        cliExcel.setVisible(True, pFrm)
                                        ' Same macro and argument as the print path, so the
                                        ' preview shows the same page layout.
                                        cliExcel.MacroRun(xlBook.getName & "!" & xlSheet.getName() & ".Run_PageSet", strPrint)
                                    End If
                                Finally
                                    ' Dispose order follows creation in reverse: sheet, sheets,
                                    ' book, books, application.
                                    If (Not xlSheet Is Nothing) Then
                                        xlSheet.Dispose()
                                    End If
                                End Try
                            Finally
                                If (Not xlSheets Is Nothing) Then
                                    xlSheets.Dispose()
                                End If
                            End Try
                        Catch ex As Exception
                            ' Any failure while building the workbook marks the application, books
                            ' and book as failed before their Finally blocks dispose them, and is
                            ' then rethrown.
                            cliExcel.setError()
                            xlBooks.setError()
                            xlBook.setError()
                            Throw
                        End Try
                    Finally
                        ' Disposed in every case, after the inner sheet objects are gone.
                        If (Not xlBook Is Nothing) Then
                            xlBook.Dispose()
                        End If
                    End Try
                Finally
                    ' Disposed after the working book.
                    If (Not xlBooks Is Nothing) Then
                        xlBooks.Dispose()
                    End If
                End Try
            Finally
                ' The application wrapper is disposed last, after every book and sheet object it
                ' owns.
                If (Not cliExcel Is Nothing) Then
                    cliExcel.Dispose()
                End If
            End Try

            ' Shown only after the Excel objects are disposed; an exception above skips it.
            cliExcelFunc.putCompleateMsg(pPrintFlg)

            ' Reached only when the workbook was printed or shown without error.
            Return True

        Catch ex As Exception
            ' Rethrows unchanged; the Finally below still runs.
            Throw
        Finally

            ' Runs on every exit, including the early Return False paths, so tables from a partly
            ' finished run are released too.
            xlRange = Nothing
            PAR = Nothing
            strFormat = Nothing
            ' Each table is disposed only if its query ran; early returns leave some as Nothing.
            If dtMngItemInfo IsNot Nothing Then
                dtMngItemInfo.Dispose()
            End If
            If dtStaff IsNot Nothing Then
                dtStaff.Dispose()
            End If
            If dtLendAim IsNot Nothing Then
                dtLendAim.Dispose()
            End If
            If dtMngLct IsNot Nothing Then
                dtMngLct.Dispose()
            End If
            If dtLendCmb IsNot Nothing Then
                dtLendCmb.Dispose()
            End If
            dtMngItemInfo = Nothing
            dtStaff = Nothing
            datLFIOneRec = Nothing
            dtLendAim = Nothing
            dtMngLct = Nothing
            dtLendCmb = Nothing
            datHspNameOneRec = Nothing
            datSelPrintSetting_ExcelOneRec = Nothing
            chkSlip = Nothing
            drMngItem = Nothing
            intHitCount = 0
            i = 0
            patientNo = Nothing
            mngItemCd = Nothing
            serialNo = Nothing
            ExcelTitle = Nothing
            strSql = Nothing

            strItm = Nothing
            strDiv1Title = Nothing
            strDiv1TitleRnm = Nothing
            strDiv2Title = Nothing
            strDiv2TitleRnm = Nothing
            strDate1Title = Nothing
            strDate1TitleRnm = Nothing
            strDate2Title = Nothing
            strDate2TitleRnm = Nothing
            hsMngItemCd = Nothing

            strPrint = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Applies one number format to columns Fromx through Tox, rows 2 to Toy + 2 of the sheet. For
    ''' example, Fromx A, Tox CC and Toy 3 cover A2:CC5. xlApp builds the range text relative to
    ''' (1,1), and xlRange applies it to xlOSheet.
    ''' </summary>
    Private Sub SetFormat(ByRef xlApp As XSP.clsExcel, ByRef xlRange As XSP.clsExcelRange, ByRef xlOSheet As XSP.clsExcelSheet _
                          , ByVal Fromx As XSP.clsExcelFunc.Enum_PosX, ByVal Tox As XSP.clsExcelFunc.Enum_PosX, ByVal Toy As Integer _
                          , ByVal strFormat As String)

        ' Debug-level trace for each format call.
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "SetFormat", "書式設定 START")

        Dim sFormat As String = Nothing

        Try
            ' Row 2 is the first data row, matching the start row used when ExcelData is written.
            sFormat = xlApp.getMultiCellStyle(New XSP.clsExcel.PosInfo(1, 1), New XSP.clsExcel.PosInfo(Fromx, 2), New XSP.clsExcel.PosInfo(Tox, Toy + 2))
            ' strFormat is the Excel format code, such as "@" for text or "yyyy/MM/dd" for dates.
            xlRange.SetMultiFormat(xlOSheet, sFormat, strFormat)

        Catch ex As Exception
            ' Rethrows unchanged so the caller's Catch can mark the Excel objects as failed.
            Throw
        Finally
            ' Clears the range text whether or not the call succeeded.
            sFormat = Nothing
        End Try
    End Sub

End Class
