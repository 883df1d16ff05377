' Fills an Excel template with the return list, for printing or preview, from the rows shown in
' the form's grid. The constructor fixes the data sheet column layout once. exePrint then asks the
' function class clsPRINELIN010F010 for four things in this order: the selected rows, the print
' data, the print parameters and the Excel print setting. SetPrmShtInfo turns the parameters held
' in strCndInfo into cell positions and values for the parameter sheet, so it has to run after
' GetPrintParm has set that field. exePrint passes the data sheet layout and the parameter sheet
' array to exePutExcel, which writes the output.
Imports XCM.clsSysMst
Imports XCM.clsComFnc
Imports XSP.clsComDb
Imports XSP.clsExcelFunc
Imports XSP.clsSLPfunc
Imports XSP.PRM_TBL_INFO
Imports XSP.Enum_PrintType

''' <summary>
''' Prints or previews the return list by filling an Excel template. The data sheet layout comes
''' from DataShtInfo and the parameter sheet cells from sParmShtInfo. Both go to
''' clsPRINELIN010F010.exePutExcel.
''' </summary>
Public NotInheritable Class PRINELIN010E040
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''' <summary>
    ''' Set once in the constructor. Both methods log through it, and exePrint reads the grid and
    ''' the name radio button from it.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing										' パラメータフォーム
    ''' <summary>
    ''' Each exePrint call replaces this with a new instance built with the form, so this field
    ''' carries nothing over from an earlier print.
    ''' </summary>
    Private cliPRINELIN010F010 As clsPRINELIN010F010      								'機能クラス
    ''' <summary>
    ''' Assigned from GetPrintParm in exePrint and read only by SetPrmShtInfo, which therefore
    ''' depends on that assignment having happened first.
    ''' </summary>
    Private strCndInfo As clsPRINELIN010F010.UpdInfo                                 '画面検索条件情報
    ''' <summary>
    ''' Rebuilt on each SetPrmShtInfo call. Each entry pairs a 1-based column and row on the
    ''' parameter sheet with a cell format and a value.
    ''' </summary>
    Private sParmShtInfo As clsPRINELIN010F010.ExcelPrmInfo()                        'パラメータシート情報配列
    ''' <summary>
    ''' Each entry names a result column and gives its cell format: "@" for text or "yyyy/MM/dd" for
    ''' dates. Lending-record columns also carry Enum_SetTblType.Lend, and entries without a third
    ''' argument take whatever default ExcelDataColInfo gives. Being ReadOnly, it can only be
    ''' assigned in the constructor, and every exePutExcel call gets the same array.
    ''' </summary>
    Private ReadOnly DataShtInfo As clsPRINELIN010F010.ExcelDataColInfo()

    'パラメータシートデータ設定用定数
    '列情報
    Private Const Col_B As Integer = 2
    ''' <summary>
    ''' Column numbers count from 1, matching the letters: B is 2, C is 3, D is 4 and H is 8.
    ''' Changing a value moves every parameter cell that uses it.
    ''' </summary>
    Private Const Col_C As Integer = 3
    Private Const Col_D As Integer = 4
    ''' <summary>
    ''' In SetPrmShtInfo column H receives the print count, Dpm_Nm and PutDate, apart from the title
    ''' columns B to D.
    ''' </summary>
    Private Const Col_H As Integer = 8
    '行情報
    Private Const Row_1 As Integer = 1
    ''' <summary>
    ''' SetPrmShtInfo uses these constants from Row_6 to Row_25. Rows 1 to 5 are written there as
    ''' plain numbers with the same values, so renumbering a constant does not move those cells.
    ''' </summary>
    Private Const Row_2 As Integer = 2
    Private Const Row_3 As Integer = 3
    Private Const Row_4 As Integer = 4
    Private Const Row_5 As Integer = 5
    Private Const Row_6 As Integer = 6
    Private Const Row_7 As Integer = 7
    Private Const Row_8 As Integer = 8
    Private Const Row_9 As Integer = 9
    Private Const Row_10 As Integer = 10
    Private Const Row_11 As Integer = 11
    Private Const Row_12 As Integer = 12
    Private Const Row_13 As Integer = 13
    Private Const Row_14 As Integer = 14
    Private Const Row_15 As Integer = 15
    Private Const Row_16 As Integer = 16
    Private Const Row_17 As Integer = 17
    Private Const Row_18 As Integer = 18
    Private Const Row_19 As Integer = 19
    Private Const Row_20 As Integer = 20
    Private Const Row_21 As Integer = 21
    Private Const Row_22 As Integer = 22
    Private Const Row_23 As Integer = 23
    Private Const Row_24 As Integer = 24
    Private Const Row_25 As Integer = 25

    ''' <summary>
    ''' 破棄（IDisposable）
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only managed references are dropped here. None of the shown fields is an unmanaged
        ' handle, so nothing runs when disposing is False.
        If disposing Then
            ' Once this is Nothing, a later exePrint or SetPrmShtInfo call throws
            ' NullReferenceException at its first pFrm.log call.
            pFrm = Nothing
            cliPRINELIN010F010 = Nothing
            strCndInfo = Nothing
            ' DataShtInfo is ReadOnly and cannot be assigned outside the constructor, so it keeps
            ' its array after Dispose.
            sParmShtInfo = Nothing
            strCndInfo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 破棄
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the references before the finalization step that follows.
        Dispose(True)
        Finalize()
        ' Keeps the runtime from queuing the finalizer for this object, since finalization was
        ' already invoked directly above.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm">パラメタフォーム</param>
    ''' <remarks>初期処理</remarks>
    Public Sub New(ByVal pForm As PRINELIN010F010)
        'Dataシート情報の設定
        '使用する場所が1ヶ所の為コンストラクタでセット
        DataShtInfo = New clsPRINELIN010F010.ExcelDataColInfo() _
      { _
       New clsPRINELIN010F010.ExcelDataColInfo("SLIP_CD",      "@",            clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_CD",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_NM",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEM_RNM",   "@")            , _
       New clsPRINELIN010F010.ExcelDataColInfo("BYOREKI_NO",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NO",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_NM",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("PATIENT_KNM",   "@")            , _
       New clsPRINELIN010F010.ExcelDataColInfo("GENDER_NM",   "@")             , _
       New clsPRINELIN010F010.ExcelDataColInfo("DIV1_NM",   "@")               , _
       New clsPRINELIN010F010.ExcelDataColInfo("DIV1_RNM",   "@")              , _
       New clsPRINELIN010F010.ExcelDataColInfo("DIV2_NM",   "@")               , _
       New clsPRINELIN010F010.ExcelDataColInfo("DIV2_RNM",   "@")              , _
       New clsPRINELIN010F010.ExcelDataColInfo("DATE1", "yyyy/MM/dd")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("DATE2", "yyyy/MM/dd")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("DOC_STAFF_NM",   "@")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("FIRSTRECEIVING_DT",   "yyyy/MM/dd") , _
       New clsPRINELIN010F010.ExcelDataColInfo("LASTRECEIVING_DT",   "yyyy/MM/dd") , _
       New clsPRINELIN010F010.ExcelDataColInfo("RECIPIENT_NM",   "@")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_NM",   "@")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGSTATUS_RNM",   "@")          , _
       New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_NM",   "@")            , _
       New clsPRINELIN010F010.ExcelDataColInfo("KEEPLCT_RNM",   "@")           , _
       New clsPRINELIN010F010.ExcelDataColInfo("VOLUMEKEY_NM",   "@")          , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB1_RNM",   "@")       , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCMB2_RNM",   "@")       , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT1",   "@")          , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMTEXT2",   "@")          , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK1_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK2_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK3_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("MNGITEMCHK4_NM",   "@")        , _
       New clsPRINELIN010F010.ExcelDataColInfo("REMARKS",   "@")               , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDAIM_NM",   "@",            clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDAIM_RNM",   "@",           clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("LCT_NM",   "@",                clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("LCT_RNM",   "@",               clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("ISSUE_DT",     "yyyy/MM/dd",   clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("EXPECTBACK_DT",  "yyyy/MM/dd", clsPRINELIN010F010.Enum_SetTblType.Lend)             , _
       New clsPRINELIN010F010.ExcelDataColInfo("URGEDBACK_DT",     "yyyy/MM/dd",   clsPRINELIN010F010.Enum_SetTblType.Lend)        , _
       New clsPRINELIN010F010.ExcelDataColInfo("BACK_DT", "yyyy/MM/dd", clsPRINELIN010F010.Enum_SetTblType.Lend)                     , _
       New clsPRINELIN010F010.ExcelDataColInfo("STD_BOR_STAFFDIV_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                  , _
       New clsPRINELIN010F010.ExcelDataColInfo("STD_BOR_STAFFDIV_RNM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                 , _
       New clsPRINELIN010F010.ExcelDataColInfo("BORROWER_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                          , _
       New clsPRINELIN010F010.ExcelDataColInfo("STD_TAK_STAFFDIV_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                 , _
       New clsPRINELIN010F010.ExcelDataColInfo("STD_TAK_STAFFDIV_RNM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                , _
       New clsPRINELIN010F010.ExcelDataColInfo("TAKER_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                            , _
       New clsPRINELIN010F010.ExcelDataColInfo("ST_LDC_STAFF_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                     , _
       New clsPRINELIN010F010.ExcelDataColInfo("PERSONOFBACK_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                     , _
       New clsPRINELIN010F010.ExcelDataColInfo("BACKCLERK_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                        , _
       New clsPRINELIN010F010.ExcelDataColInfo("LDCMB1_CMBCNT_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                    , _
       New clsPRINELIN010F010.ExcelDataColInfo("LDCMB1_CMBCNT_RNM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                   , _
       New clsPRINELIN010F010.ExcelDataColInfo("LDCMB2_CMBCNT_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                    , _
       New clsPRINELIN010F010.ExcelDataColInfo("LDCMB2_CMBCNT_RNM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                   , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDTEXT1", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                           , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDTEXT2", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                           , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDCHK1_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                         , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDCHK2_NM", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                         , _
       New clsPRINELIN010F010.ExcelDataColInfo("LENDINFO_REMARKS", "@", clsPRINELIN010F010.Enum_SetTblType.Lend)                    , _
       New clsPRINELIN010F010.ExcelDataColInfo("USER_NM",   "@") _
      }
        '引数保持
        pFrm = pForm

    End Sub

    ''' <summary>
    ''' [印刷]ボタン押下時処理／[プレビュー]ボタン押下時処理（返却一覧）
    ''' </summary>
    ''' <param name="pPrintFlg">[印刷]ボタン押下:True／[プレビュー表示]ボタン押下:False</param>
    ''' <remarks></remarks>
    Public Function exePrint(ByVal pPrintFlg As Boolean) As Boolean
        ' Entry log through the form. If pFrm is Nothing, this line is where the call fails.
        pFrm.log(logLevel.logDBG, "exePrint", "印刷・プレビュー処理（返却一覧） Start")

        '印刷結果一覧帳票初期定義
        Dim datSettingPrn As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing     '印刷設定取得
        ' Starts as Nothing and is filled by GetPrintSettingExcel through its by-reference
        ' parameter. exePutExcel then receives it as the template path.
        Dim strExcelTemplate As String = Nothing                                'レポートテンプレートパス
        ' Used only to show the completion message after exePutExcel reports success.
        Dim cliExcel As XSP.clsExcelFunc                                        'Excelクラス
        ' Rows returned by GetPrintData, handed to exePutExcel together with DataShtInfo as the
        ' data sheet source.
        Dim cndList As ArrayList = Nothing

        '一覧系初期定義
        Dim blnSelUpd As Boolean                    '更新対象印刷フラグ
        Dim dgv As DataGridView                     '対象となるDataGridView定義
        Dim dtResult As DataTable = Nothing         '対象となるDataTable定義
        ' Fixed to Back in this class. SetPrmShtInfo later reads the UpdValues_Back part of the
        ' parameters that GetPrintParm returns for this type.
        Dim printParmType As clsPRINELIN010F010.Enum_GetParmType           '印刷種別
        Dim blnNamePut As Boolean                   '患者氏名印字フラグ

        ' Holds the management item codes of the selected rows, which are passed to GetPrintParm
        ' together with the row count.
        Dim hsMngItemCd As HashSet(Of String)

        ' Any exception is rethrown to the caller. The Finally block still runs and clears the
        ' locals first.
        Try
            cliExcel = New XSP.clsExcelFunc
            ' A fresh function class for each print, built with the form. It is kept in the field,
            ' so it stays referenced until Dispose or the next call.
            cliPRINELIN010F010 = New clsPRINELIN010F010(pFrm)                             '機能クラスインスタンス

            ' The same grid is passed to both GetSelectedInfo and GetPrintData, so selection and
            ' print data come from one source.
            dgv = pFrm.dgv178PRINELIN010F010                                         '対象DataGridView設定
            ' Always True for the return list, so GetPrintData takes only the rows that are
            ' checked and newly updated.
            blnSelUpd = True                                                    '更新対象印刷フラグセット処理
            ' The name radio button: with 有り checked, GetPrintData prints patient names
            ' unmasked.
            blnNamePut = pFrm.rdo198PRINELIN010F010.Checked                                          '患者氏名印字フラグセット処理

            ' Selects the return-list parameter type passed to GetPrintParm.
            printParmType = clsPRINELIN010F010.Enum_GetParmType.Back                 '印刷設定種別選択

            '対象データ取得（ユーザーに表示されている全データを対象とする）
            Dim selectedDataInfo As ArrayList = cliPRINELIN010F010.GetSelectedInfo(dgv, True)
            ' When GetSelectedInfo returns Nothing, the method returns False without calling
            ' GetPrintData, GetPrintParm or exePutExcel.
            If selectedDataInfo Is Nothing Then

                Return False
            End If
            ' GetSelectedInfo returns a fixed layout. Index 0 is the row count, which must convert
            ' to Integer or CInt throws. Index 1 is the set of management item codes, 2 is the
            ' WHERE clause for the item records and 3 the one for the lending records. Changing
            ' that order in GetSelectedInfo breaks these conversions.
            Dim intSelCnt As Integer = CInt(selectedDataInfo(0).ToString)
            ' The ArrayList element is Object. The plain assignment is a late-bound conversion
            ' that throws InvalidCastException if index 1 is not a HashSet(Of String).
            hsMngItemCd = selectedDataInfo(1)
            Dim strWhere As String = selectedDataInfo(2).ToString
            Dim strWhereLend As String = selectedDataInfo(3).ToString

            '印刷用データ取得（ユーザーに表示されている全データを対象とする）
            cndList = cliPRINELIN010F010.GetPrintData(dgv, blnSelUpd, blnNamePut,
                                        strWhere, strWhereLend)
            '印刷用パラメータ取得
            strCndInfo = cliPRINELIN010F010.GetPrintParm(printParmType, hsMngItemCd, intSelCnt)

            '印刷設定取得
            datSettingPrn = cliPRINELIN010F010.GetPrintSettingExcel(strCndInfo.PrtId_Excel, strExcelTemplate)                    'Excelパスを取得するため参照渡し
            ' When GetSelectedInfo returns Nothing, the method stops with False. SetPrmShtInfo and
            ' exePutExcel never run, and no Excel output is made.
            If datSettingPrn Is Nothing Then

                Return False
            End If
            'パラメータシート情報設定
            SetPrmShtInfo()
            'Excel出力
            If cliPRINELIN010F010.exePutExcel(pPrintFlg, datSettingPrn, strExcelTemplate, _
                                        cndList, DataShtInfo, sParmShtInfo, "Run_PageSet", 1, 2) Then

                ' Runs only when exePutExcel returns True and passes pPrintFlg on unchanged.
                cliExcel.putCompleateMsg(pPrintFlg)
            End If
            ' True is returned once exePutExcel has run, whatever it returned. False comes only
            ' from the two early checks above.
            Return True

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace, after the
            ' Finally block below has run.
            Throw
        Finally
            ' Runs on both early returns, on success and when an exception propagates.
            datSettingPrn = Nothing                                                        '共通：印刷設定(NULL設定)

            If dtResult Is Nothing = False Then
                dtResult.Dispose()
            End If
            dtResult = Nothing
            ' Only local references are cleared here. The strCndInfo, sParmShtInfo and
            ' cliPRINELIN010F010 fields keep their values until Dispose or the next exePrint call.
            cndList = Nothing

            cliExcel = Nothing
        End Try
    End Function

    ''' <summary>
    ''' パラメータシート情報設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetPrmShtInfo()
        ' Entry log through the form. The method reads strCndInfo throughout, so it must be called
        ' after GetPrintParm has set it.
        pFrm.log(logLevel.logDBG, "SetPrmShtInfo", "パラメータシート情報設定 Start")

        ' Column B holds each title, C its short name (the _RNM value) and D the TITLE1 value of
        ' checkbox items, one row per item. Rows 1 to 5 carry the return values, rows 6 to 19 the
        ' management item titles and rows 20 to 25 the lending titles. In column H, row 1 gets
        ' PutCount with the General format so it is not forced to text, row 6 gets Dpm_Nm and row
        ' 7 gets PutDate.
        Try
            '出力するパラメータを設定
            sParmShtInfo = New clsPRINELIN010F010.ExcelPrmInfo() _
                {               _
                    New clsPRINELIN010F010.ExcelPrmInfo(Col_B, 1, "@", strCndInfo.UpdValues_Back.Back_Dt) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, 2, "@", strCndInfo.UpdValues_Back.PersonOfBackDiv_Nm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, 2, "@", strCndInfo.UpdValues_Back.PersonOfBackDiv_Rnm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, 3, "@", strCndInfo.UpdValues_Back.PersonOfBack_Nm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, 4, "@", strCndInfo.UpdValues_Back.BackClerkDiv_Nm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, 4, "@", strCndInfo.UpdValues_Back.BackClerkDiv_Rnm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, 5, "@", strCndInfo.UpdValues_Back.BackClerk_Nm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_6, "@", strCndInfo.MngItemInfo.DIV1TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_6, "@", strCndInfo.MngItemInfo.DIV1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_7, "@", strCndInfo.MngItemInfo.DIV2TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_7, "@", strCndInfo.MngItemInfo.DIV2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_8, "@", strCndInfo.MngItemInfo.DATE1TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_8, "@", strCndInfo.MngItemInfo.DATE1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_9, "@", strCndInfo.MngItemInfo.DATE2TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_9, "@", strCndInfo.MngItemInfo.DATE2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_10, "@", strCndInfo.MngItemInfo.MNGITEMCMB1TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_10, "@", strCndInfo.MngItemInfo.MNGITEMCMB1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_11, "@", strCndInfo.MngItemInfo.MNGITEMCMB2TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_11, "@", strCndInfo.MngItemInfo.MNGITEMCMB2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_12, "@", strCndInfo.MngItemInfo.MNGITEMTEXT1TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_12, "@", strCndInfo.MngItemInfo.MNGITEMTEXT1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_13, "@", strCndInfo.MngItemInfo.MNGITEMTEXT2TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_13, "@", strCndInfo.MngItemInfo.MNGITEMTEXT2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_14, "@", strCndInfo.MngItemInfo.MNGITEMTEXT3TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_14, "@", strCndInfo.MngItemInfo.MNGITEMTEXT3TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_15, "@", strCndInfo.MngItemInfo.MNGITEMCHK1TITLE1) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_16, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_16, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_16, "@", strCndInfo.MngItemInfo.MNGITEMCHK2TITLE1) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_17, "@", strCndInfo.MngItemInfo.MNGITEMCHK3TITLE1) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_18, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_18, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_D, Row_18, "@", strCndInfo.MngItemInfo.MNGITEMCHK4TITLE1) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_19, "@", strCndInfo.MngItemInfo.BYOREKITITLE) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_19, "@", strCndInfo.MngItemInfo.BYOREKITITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_20, "@", strCndInfo.LendFreeInfo.LENDCMB1TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_20, "@", strCndInfo.LendFreeInfo.LENDCMB1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_21, "@", strCndInfo.LendFreeInfo.LENDCMB2TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_21, "@", strCndInfo.LendFreeInfo.LENDCMB2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_22, "@", strCndInfo.LendFreeInfo.LENDTEXT1TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_22, "@", strCndInfo.LendFreeInfo.LENDTEXT1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_23, "@", strCndInfo.LendFreeInfo.LENDTEXT2TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_23, "@", strCndInfo.LendFreeInfo.LENDTEXT2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_24, "@", strCndInfo.LendFreeInfo.LENDCHK1TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_24, "@", strCndInfo.LendFreeInfo.LENDCHK1TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_B, Row_25, "@", strCndInfo.LendFreeInfo.LENDCHK2TITLE_NM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_C, Row_25, "@", strCndInfo.LendFreeInfo.LENDCHK2TITLE_RNM) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_H, 1, "General", strCndInfo.PutCount.ToString) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_6, "@", strCndInfo.Dpm_Nm) _
                  , New clsPRINELIN010F010.ExcelPrmInfo(Col_H, Row_7, "@", strCndInfo.PutDate) _
                }
        Catch ex As Exception
            ' The whole array is built before the assignment. If reading strCndInfo throws,
            ' sParmShtInfo keeps its previous value, and the bare Throw passes the exception to
            ' exePrint with its original stack trace.
            Throw
        End Try
    End Sub

End Class
