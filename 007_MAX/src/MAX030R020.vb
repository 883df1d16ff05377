' Builds a printed list of hospital stays that fail one chosen consistency check between
' admission, department-stay, operation, ward, emergency and CB dates. exeReport drives the run:
' it loads five environment settings, clears this host's rows from the MTW_CHK_OBJECT work table,
' and lets exeReportPre fill that table for the check picked by the pressed button name. It then
' counts the rows, writes the header and prints. Simple checks are one INSERT…SELECT built in
' setSQL and run by GetPrtDat. Checks that need row-by-row date logic read the stays, query their
' sub-records and write each failing stay through InsMTW_CHK_OBJECT, and every row written or
' counted is keyed by the host name.
Option Explicit On

Imports XCM
Imports XSP


''' <summary>
''' 診療情報管理クラス
''' </summary>
Public Class MAX030R020
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable
#Region " Class-Level Declarations "
    '---ログ関連 Ver.3.3.0 START 2015.11.16---
    Private Const CST_LOG_PRODUCT = "診療情報管理"
    ''' <summary>
    ''' Passed with CST_LOG_PRODUCT to every logEx call in this class, so all of its log entries
    ''' carry the same product and class labels.
    ''' </summary>
    Private Const CST_LOG_CLASS = "論理チェック印刷"
    '---ログ関連 Ver.3.3.0 END 2015.11.16---

#Region " frmパターン情報 "
    ''' <summary>
    ''' Calling screen. Its Name selects the print-setting row, it is handed to pCliSearch.getSearch
    ''' before each SQL text is built, and it shows the no-data message.
    ''' </summary>
    Private pForm As XCM.frmBase = Nothing
    ''' <summary>
    ''' Passed unchanged to clsReportFunc when the report is opened in exeReport.
    ''' </summary>
    Private pPrint As Boolean = False
    ''' <summary>
    ''' Arrives as "title,subtitle". exeReport splits it and keeps only the first part here, with
    ''' the second part going to pSubTitle. Example: "A,B" leaves pTitle = A and pSubTitle = B.
    ''' </summary>
    Private pTitle As String = Nothing
    ''' <summary>
    ''' Filled only by exeReport from the text after the first comma of the title, and printed as
    ''' header string STR1.
    ''' </summary>
    Private pSubTitle As String = Nothing
    ''' <summary>
    ''' Printed as header string STR2 by getHeaderData and not used in any SQL text.
    ''' </summary>
    Private pCondition As String = Nothing
    ''' <summary>
    ''' Name of the pressed button. exeReportPre compares it with the sBTN_PTN constants to choose
    ''' the one check to run.
    ''' </summary>
    Private pPattern As String = Nothing
    ''' <summary>
    ''' Search-condition source shared by all SQL building. setSQL asks it to read the screen, and
    ''' setSubSql/setSubSqlIns take the WHERE fragment and its parameters from it.
    ''' </summary>
    Private pCliSearch As clsSearch
    ''' <summary>
    ''' Key passed to pCliSearch.getSqlWhere and setDbParam(Da), which selects the condition
    ''' fragment and parameters that are produced.
    ''' </summary>
    Private pTblCd As String = Nothing
#End Region

#Region " IDisposable Support "
    ''' <summary>
    ''' Only drops references held by the fields. The database and report objects are created and
    ''' disposed inside exeReport, so nothing needs closing here.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            '----------------------------------------------------
            'マネージ状態を破棄します (マネージ オブジェクト)。
            '----------------------------------------------------
            pForm = Nothing
            pPrint = False
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs the managed cleanup, then calls the base finalizer directly and tells the runtime not
    ''' to finalize this object again.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上記の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region " 帳票パターンボタン情報 "
    ''' <summary>
    ''' Button names compared with pPattern in exeReportPre. Judged by the SQL each one leads to,
    ''' 3_x are department-stay checks, 4_x operation checks, 5_x ward checks, 6_x emergency checks
    ''' and 7_x CB checks.
    ''' </summary>
    Private Const sBTN_PTN_3_1 As String = "btn035MAX030F010"
    Private Const sBTN_PTN_3_2 As String = "btn038MAX030F010"
    Private Const sBTN_PTN_3_3 As String = "btn041MAX030F010"
    Private Const sBTN_PTN_3_4 As String = "btn044MAX030F010"

    ''' <summary>
    ''' Operation checks: 4_1 and 4_2 run as single INSERTs, while 4_3 and 4_4 recompute day counts
    ''' row by row.
    ''' </summary>
    Private Const sBTN_PTN_4_1 As String = "btn049MAX030F010"
    Private Const sBTN_PTN_4_2 As String = "btn052MAX030F010"
    Private Const sBTN_PTN_4_3 As String = "btn055MAX030F010"
    Private Const sBTN_PTN_4_4 As String = "btn058MAX030F010"

    ''' <summary>
    ''' Ward checks: 5_3 and 5_5 walk the wards in serial order, and the rest are single INSERTs.
    ''' </summary>
    Private Const sBTN_PTN_5_1 As String = "btn063MAX030F010"
    Private Const sBTN_PTN_5_2 As String = "btn066MAX030F010"
    Private Const sBTN_PTN_5_3 As String = "btn069MAX030F010"
    Private Const sBTN_PTN_5_4 As String = "btn072MAX030F010"
    Private Const sBTN_PTN_5_5 As String = "btn075MAX030F010"
    ''' <summary>
    ''' Emergency checks that compare entering and leaving dates with the stay.
    ''' </summary>
    Private Const sBTN_PTN_6_1 As String = "btn080MAX030F010"
    Private Const sBTN_PTN_6_2 As String = "btn083MAX030F010"

    ''' <summary>
    ''' CB checks whose bounds depend on the ENV0071 setting.
    ''' </summary>
    Private Const sBTN_PTN_7_1 As String = "btn088MAX030F010"
    Private Const sBTN_PTN_7_2 As String = "btn091MAX030F010"

    ''' <summary>
    ''' 帳票で使用するSQLのID
    ''' </summary>
    Private Enum Enum_SQLID
        ''' <summary>
        ''' setSQL compares its Integer prcId against these members, so each value must stay unique.
        ''' SUB1 queries list the stays to check, and SUB2 queries fetch the neighbouring stay for
        ''' one of them.
        ''' </summary>
        SQLID_MTI_CH_CHK1_SUB1 = 1      'SQLID_MTI_CH_CHK1_チェック対象抽出(1)
        SQLID_MTI_CH_CHK1_SUB2 = 2      'SQLID_MTI_CH_CHK1_チェック対象抽出(2)
        SQLID_MTI_CH_CHK2_SUB1 = 3      'SQLID_MTI_CH_CHK2_チェック対象抽出(1)
        SQLID_MTI_CH_CHK2_SUB2 = 4      'SQLID_MTI_CH_CHK2_チェック対象抽出(2)
        SQLID_MTI_CH_CHK3 = 5           'SQLID_MTI_CH_CHK3_チェック対象抽出
        SQLID_MTI_CH_CHK4 = 6           'SQLID_MTI_CH_CHK4_チェック対象抽出
        SQLID_MTI_OPE_CHK1 = 7          'SQLID_MTI_OPE_CHK1_チェック対象抽出
        SQLID_MTI_OPE_CHK2 = 8          'SQLID_MTI_OPE_CHK2_チェック対象抽出
        ''' <summary>
        ''' Shared by GetMTI_OPE_CHK3 and GetMTI_OPE_CHK4, which read different columns of the same
        ''' result.
        ''' </summary>
        SQLID_MTI_OPE_CHK3_CHK4 = 9     'SQLID_MTI_OPE_CHK3&CHK4_チェック対象抽出
        SQLID_MTI_WARD_CHK1 = 10        'SQLID_MTI_WARD_CHK1_チェック対象抽出
        SQLID_MTI_WARD_CHK2 = 11        'SQLID_MTI_WARD_CHK2_チェック対象抽出
        ''' <summary>
        ''' Shared by GetMTI_WARD_CHK3 and GetMTI_WARD_CHK5, which both walk the wards of one stay
        ''' in serial order.
        ''' </summary>
        SQLID_MTI_WARD_CHK3_CHK5 = 12   'SQLID_MTI_WARD_CHK3_チェック対象抽出
        SQLID_MTI_WARD_CHK4 = 13        'SQLID_MTI_WARD_CHK4_チェック対象抽出
        SQLID_MTI_EMERGENCY_CHK1 = 14   'SQLID_MTI_EMERGENCY_CHK1_チェック対象抽出
        SQLID_MTI_EMERGENCY_CHK2 = 15   'SQLID_MTI_EMERGENCY_CHK2_チェック対象抽出
        SQLID_MTI_CB_CHK1 = 16          'SQLID_MTI_CB_CHK1_チェック対象抽出
        SQLID_MTI_CB_CHK2 = 17          'SQLID_MTI_CB_CHK2_チェック対象抽出
        ''' <summary>
        ''' Admission list with its stays, used as the outer loop of every row-by-row operation and
        ''' ward check.
        ''' </summary>
        SQLID_GET_BASE = 18             'SQLID_GET_BASE_基本情報取得

        ''' <summary>
        ''' Counts this host's work rows for GetPrtDatCnt.
        ''' </summary>
        SQLID_SEL_MTW_CHK_OBJECT = 19   '『TW_チェック対象一覧』抽出用
        ''' <summary>
        ''' Single-row insert used by InsMTW_CHK_OBJECT for each flagged stay.
        ''' </summary>
        SQLID_INS_MTW_CHK_OBJECT = 20   '『TW_チェック対象一覧』登録用

    End Enum

#End Region

#Region " 環境変数用運用ユーザグループ定数 "
    ''' <summary>
    ''' These five settings are filled only at the start of exeReport and are read by setSQL and the
    ''' row-by-row checks. exeReportPre therefore depends on exeReport having loaded them first.
    ''' </summary>
    Private strENV0005 As String        '(診察の転科元終了日)
    ''' <summary>
    ''' Chooses whether the operation checks in setSQL are bounded by the stay start/end or by the
    ''' admission/discharge dates.
    ''' </summary>
    Private strENV0067 As String        '(術前、術後日と手術終了日の前後関係に関する条件)
    ''' <summary>
    ''' Chooses whether CB dates are bounded by the stay dates or by the admission and discharge
    ''' dates.
    ''' </summary>
    Private strENV0071 As String        '(CBと科歴の関係に関する条件)
    ''' <summary>
    ''' Selects the day-count formula in GetMTI_OPE_CHK3. A value matching neither case leaves the
    ''' computed count at 0.
    ''' </summary>
    Private strENV0078 As String        '(術前日数の算出方法)
    ''' <summary>
    ''' Selects whether GetMTI_OPE_CHK4 adds one day. A value matching neither case keeps the plain
    ''' difference.
    ''' </summary>
    Private strENV0079 As String        '(術後日数の算出方法)
#End Region

#End Region

#Region " Constracta "

    ''' <summary>
    ''' Only stores its arguments, and no database or screen work happens until exeReport.
    ''' pCliSearch is taken ByRef, but the field keeps the object reference itself.
    ''' </summary>
    Public Sub New(ByVal pForm As XCM.frmBase, _
                   ByVal pPrint As Boolean, _
                   ByVal pTitle As String, _
                   ByVal pCondition As String, _
                   ByRef pCliSearch As clsSearch, _
                   ByVal pTblCd As String, _
                   ByVal pPattern As String)
        Me.pForm = pForm
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        Me.pPattern = pPattern

    End Sub

#End Region

#Region " Method "
    ''' <summary>
    ''' 帳票出力
    ''' </summary>
    Friend Function exeReport() As Boolean

        ' Returns True only when printing succeeded. It returns False when no print setting
        ' exists, the button name is unknown, no rows were found or AcPrint reports failure.
        ' Exceptions are rethrown after the local references are cleared.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReport", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力処理 Start")   'Ver.3.3.0 2015.11.16

        Dim ACCESS As New clsXTM_PRINTSETTING_ACCESS
        Dim COM As New clsCom
        Dim ARec As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim sFileNm As String = Nothing
        Dim result As Boolean = False
        Try
            '基本情報

            Me.strENV0005 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0005)
            ' The settings are loaded before any SQL is built, because setSQL and the check
            ' methods branch on them.
            Me.strENV0067 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0067)
            Me.strENV0071 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0071)
            Me.strENV0078 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0078)
            Me.strENV0079 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0079)

            'タイトルの保存
            Dim sTitle() As String = Split(Me.pTitle, ",")
            ' pTitle must contain a comma. Split on text without one gives a single element, and
            ' sTitle(1) then raises IndexOutOfRangeException. Anything after a second comma is
            ' ignored.
            Me.pTitle = sTitle(0)
            Me.pSubTitle = sTitle(1)

            '帳票出力情報取得
            ARec = ACCESS.getAccessSettingOneRec(pForm.Name, Me.GetType.Name)
            ' The print-setting row is found by screen name plus this class's name. With no row
            ' there is nothing to print, so the method returns False before Excel or the database
            ' is touched.
            If ARec Is Nothing Then
                Return False
            End If

            '帳票のフルパス取得
            sFileNm = COM.setReportPath(ARec.FILE_NM)

            'Add Start 2017.01.10 Ver.3.9.0

            'Excel起動 
            Using report As New clsReportFunc(pForm, sFileNm, ARec.REPORT_NM, Me.pPrint)

                ' The database session lives only inside this block. Leaving by Return closes both
                ' the session and the report object through Using.
                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    ' Clears this report's stored header before a new one is written further down.
                    report.exeHeaderDel(db, Me.GetType.Name, True)

                    '過去のデータ削除
                    report.exeWorkDel(db, _
                                    " DELETE " & _
                                    "	FROM " & _
                                    "		MTW_CHK_OBJECT " & _
                                    " WHERE " & _
                                    "		HOST_NM = @HOST_NM", _
                                    "@HOST_NM", _
                                    True)

                    '印刷用、一時テーブルへのデータ格納
                    If Me.exeReportPre(db) = False Then Return False


                    '*****************************************************
                    '出力内容が無い場合、EXCEL起動前にメッセージを表示して抜ける
                    '*****************************************************
                    If GetPrtDatCnt(db) = 0 Then
                        ' result is still False here, so the caller sees this empty case as a
                        ' failed print.
                        Me.pForm.showMsg("E0004", New String() {Nothing, Nothing})
                        Return result
                    End If
                    '*****************************************************
                    '出力内容が無い場合、EXCEL起動前にメッセージを表示して抜ける
                    '*****************************************************

                    'ヘッダー部書き込み
                    report.exeHeaderIns(db, getHeaderData, True)


                End Using

                ' Runs after the database block has closed, so the work rows and header are
                ' already written. NUMBERPRINTED from the print setting is handed to AcPrint.
                If report.AcPrint(ARec.NUMBERPRINTED) = False Then
                    result = False
                Else
                    result = True
                End If

            End Using

            'Add End   2017.01.10 Ver.3.9.0 

        Catch ex As Exception
            ' Rethrow keeps the original stack. The Finally block only drops local references.
            Throw
        Finally
            ACCESS = Nothing
            ARec = Nothing
            COM = Nothing

        End Try
        Return result
    End Function

    ''' <summary>
    ''' 帳票出力用データ準備
    ''' </summary>
    Friend Function exeReportPre(ByRef db As clsDB) As Boolean

        ' Dispatches on pPattern to exactly one check, which writes its failing stays into
        ' MTW_CHK_OBJECT. It returns False without touching the database when pPattern matches no
        ' button, and True once the check has run. It does not report how many rows were written.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReportPre", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ準備処理 Start")   'Ver.3.3.0 2015.11.16

        Try
            '********************************************************
            'ボタン押下により条件分岐
            '********************************************************
            Select Case pPattern
                ' 3_1 and 3_2 need the neighbouring stay, so they run row by row. 3_3 and 3_4 are
                ' single INSERT…SELECT statements.
                Case sBTN_PTN_3_1
                    'チェック対象一覧の取得
                    Me.GetMTI_CH_CHK1(db)

                Case sBTN_PTN_3_2
                    'チェック対象一覧の取得
                    Me.GetMTI_CH_CHK2(db)

                ' Stays starting before the admission date, written directly by the database.
                Case sBTN_PTN_3_3
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK3)

                Case sBTN_PTN_3_4
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK4)


                ' Operations too early for the bound chosen by ENV0067.
                Case sBTN_PTN_4_1
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK1)


                Case sBTN_PTN_4_2
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_OPE_CHK2)

                ' 4_3 and 4_4 recompute day counts in code, so they cannot be expressed as one
                ' INSERT.
                Case sBTN_PTN_4_3
                    'チェック対象一覧の取得
                    Me.GetMTI_OPE_CHK3(db)


                Case sBTN_PTN_4_4
                    'チェック対象一覧の取得
                    Me.GetMTI_OPE_CHK4(db)

                Case sBTN_PTN_5_1
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_WARD_CHK1)

                Case sBTN_PTN_5_2
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_WARD_CHK2)

                ' 5_3 and 5_5 compare each ward with the one before it in serial order.
                Case sBTN_PTN_5_3
                    'チェック対象一覧の取得
                    Me.GetMTI_WARD_CHK3(db)

                Case sBTN_PTN_5_4
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_WARD_CHK4)

                Case sBTN_PTN_5_5
                    'チェック対象一覧の取得
                    Me.GetMTI_WARD_CHK5(db)

                Case sBTN_PTN_6_1
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_EMERGENCY_CHK1)

                Case sBTN_PTN_6_2
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_EMERGENCY_CHK2)

                Case sBTN_PTN_7_1
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_CB_CHK1)

                Case sBTN_PTN_7_2
                    'チェック対象一覧の取得
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_CB_CHK2)

                ' An unknown button name ends the report with False before any row is written.
                Case Else
                    Return False

            End Select
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 印刷対象のデータ件数を確認
    ''' </summary>
    ''' <param name="db">clsDBオブジェクト</param>
    Private Function GetPrtDatCnt(ByRef db As clsDB) As Integer

        ' Returns the number of MTW_CHK_OBJECT rows for this host. COUNT(*) always yields one row,
        ' so the loop reads it once. cnt stays 0 only if no row comes back.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDatCnt", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ件数の確認 Start")   'Ver.3.3.0 2015.11.16

        Dim cnt As Integer = 0
        Dim dt As New DataTable
        Try

            ' データ取得
            'SQL作成：共通処理
            setSQL(db, , Enum_SQLID.SQLID_SEL_MTW_CHK_OBJECT)

            ' HOST_NM is bound after setSQL has set the statement, using the Da methods that pair
            ' with execQueryDa.
            db.setParamDa("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
            db.setValDa("@HOST_NM", XCM.clsConst.CST_HOST_NM)
            db.execQueryDa(dt)
            For Each row As DataRow In dt.Rows
                ' COUNTER is assigned to an Integer through implicit conversion, and Exit For
                ' keeps only the first row.
                cnt = row("COUNTER")
                Exit For
            Next


            ' Returned from inside Try, so the Finally block still disposes the table before the
            ' caller gets the count.
            Return cnt


        Catch ex As Exception
            Throw
        Finally
            dt.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' 各機能の件数を取得する処理（１回のSQL発行で件数が取得できるもの用）
    ''' </summary>
    ''' <param name="db">clsDBオブジェクト</param>
    Private Sub GetPrtDat(ByRef db As clsDB, _
                           ByVal tbltyp As Enum_SQLID)

        ' Used for checks whose SQL is one INSERT…SELECT into MTW_CHK_OBJECT. setSQL builds the
        ' text and binds it with the search condition, and execNonQuery runs it. No rows come back
        ' here, and the result is read later by GetPrtDatCnt.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDat", CST_LOG_PRODUCT, CST_LOG_CLASS, "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")   'Ver.3.3.0 2015.11.16


        Try

            ' The optional sql argument is skipped, so setSQL builds the text from tbltyp alone.
            setSQL(db, , tbltyp)
            db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' 科歴内の転科元終了日との前後関係チェック
    ''' </summary>
    Private Sub GetMTI_CH_CHK1(ByRef db As clsDB)
        ' Flags stays whose start does not line up with the end of the nearest earlier stay. For
        ' each stay from SUB1 it runs SUB2 and, depending on ENV0005, requires equal dates or a
        ' one-day gap at most. A stay with no earlier qualifying stay is flagged as well. Each
        ' failing stay is written once.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_CH_CHK1", CST_LOG_PRODUCT, CST_LOG_CLASS, "科歴内の転科元終了日との前後関係チェック Start")   'Ver.3.3.0 2015.11.16

        Dim tbl As DataTable = Nothing
        Dim tblSub As DataTable = Nothing
        Try

            ' Both tables are created once. The sub table is cleared per row so each SUB2 result
            ' starts empty.
            tbl = New DataTable
            tblSub = New DataTable

            '***********************************************************
            '①「診療科変更歴」マスタの転科元終了日 ＞ 一つ前の科歴の終了日の場合
            '***********************************************************
            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim iLASTCH_NO As Integer               '１つ前の科歴№
            Dim sPastCH_ENDDT As String             '１つ前の科歴の終了日
            Dim sCH_ENDDT As String                 '科歴の終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード
            Dim cntFlg As Boolean                   'データ存在フラグ

            '診療科変更歴のデータより科歴№が１以外を抽出
            setSQL(db, , Enum_SQLID.SQLID_MTI_CH_CHK1_SUB1)

            db.execQueryDa(tbl)

            For Each row As DataRow In tbl.Rows

                sPATIENT_NO = row("PATIENT_NO")
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                ' iLASTCH_NO receives this stay's own CH_NO. SUB2 uses it as the upper bound to
                ' find earlier stays, and it is also the CH_NO written for a flagged stay.
                iLASTCH_NO = row("CH_NO")
                ' sPastCH_ENDDT is filled from this stay's START_DT. That start date is what the
                ' checks below compare with the earlier stay's END_DT.
                sPastCH_ENDDT = row("START_DT").ToString
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                ' Reset per stay, so a flag set for one stay never carries into the next.
                cntFlg = False
                ' Clear keeps the columns and drops the previous stay's rows before the new SUB2
                ' result is loaded.
                tblSub.Clear()

                ' SUB2 sets its own statement and @FIXED_CD. The three keys below are added after
                ' it and narrow the query to earlier stays of the same admission.
                setSQL(db, , Enum_SQLID.SQLID_MTI_CH_CHK1_SUB2)
                db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                db.setParamDa("@HSP_HISTORY_NO")
                db.setParamDa("@CH_NO")
                db.setValDa("@PATIENT_NO", sPATIENT_NO)
                db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                db.setValDa("@CH_NO", iLASTCH_NO, False)
                db.execQueryDa(tblSub)

                ' No earlier stay with a qualifying end code means nothing precedes this start, so
                ' the stay is flagged.
                If tblSub.Rows.Count = 0 Then
                    cntFlg = True
                Else
                    For Each rowSub As DataRow In tblSub.Rows
                        ' The earlier stay's end date is held apart, so a flagged stay is
                        ' always written with its own END_DT.
                        Dim sPrevCH_ENDDT As String = rowSub("END_DT").ToString
                        ' Only the first SUB2 row is examined. SUB2 orders by CH_NO descending, so
                        ' that row is the nearest earlier stay. An ENV0005 value matching neither
                        ' case leaves the stay unflagged.
                        Select Case Me.strENV0005
                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndDt
                                '転科元終了日＝科歴終了日であること。
                                If Not String.IsNullOrEmpty(sPastCH_ENDDT) AndAlso _
                                   Not String.IsNullOrEmpty(sPrevCH_ENDDT) Then
                                    ' Exact mode. Example: a start on day 10 with an earlier end
                                    ' on day 10 passes, and an earlier end on day 9 is flagged. An
                                    ' empty date on either side skips the test, and the stay
                                    ' passes.
                                    If Not DateTime.Parse(sPastCH_ENDDT) = DateTime.Parse(sPrevCH_ENDDT) Then
                                        cntFlg = True
                                    End If
                                End If

                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndLastDt
                                '転科元終了日はX日～科歴終了日までの期間であること。
                                If Not String.IsNullOrEmpty(sPastCH_ENDDT) AndAlso _
                                   Not String.IsNullOrEmpty(sPrevCH_ENDDT) Then
                                    ' The day before this stay's start, turned into text and
                                    ' parsed back below. Example: a start on day 10 gives day 9,
                                    ' so an earlier end on day 10 or day 9 passes, while day 8 or
                                    ' day 11 is flagged.
                                    Dim chkPastCHEndDtLast As String = DateTime.Parse(sPastCH_ENDDT).AddDays(-1)
                                    If Not DateTime.Parse(sPastCH_ENDDT) = DateTime.Parse(sPrevCH_ENDDT) AndAlso _
                                       Not DateTime.Parse(chkPastCHEndDtLast) = DateTime.Parse(sPrevCH_ENDDT) Then
                                        cntFlg = True
                                    End If
                                End If
                        End Select
                        ' Stops after the nearest earlier stay, so farther stays are never
                        ' compared.
                        Exit For
                    Next
                End If

                If cntFlg = True Then
                    ' Code, record status and registrant are passed as Nothing, so those columns
                    ' are written empty for this check.
                    Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, iLASTCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                End If

            Next

        Catch ex As Exception
            Throw
        Finally
            If Not tbl Is Nothing Then tbl.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tbl = Nothing
            tblSub = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 科歴内の転科先開始日との前後関係チェック
    ''' </summary>
    Private Sub GetMTI_CH_CHK2(ByRef db As clsDB)

        ' Mirror of GetMTI_CH_CHK1 that looks forward. For each stay from SUB1 it fetches the
        ' nearest later stay through SUB2 and checks that the later start lines up with this
        ' stay's END_DT under the ENV0005 rule. A stay with no later qualifying stay is flagged.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_CH_CHK2", CST_LOG_PRODUCT, CST_LOG_CLASS, "科歴内の転科先開始日との前後関係チェック Start")   'Ver.3.3.0 2015.11.16

        Dim tbl As DataTable = Nothing
        Dim tblSub As DataTable = Nothing

        Try
            tbl = New DataTable
            tblSub = New DataTable

            '***********************************************************
            '②「診療科変更歴」マスタの転科先開始日＞一つ後の科歴の開始日の場合
            '***********************************************************
            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim iNextCH_NO As Integer               '１つ後の科歴№
            Dim sNextCH_STARTDT As String           '１つ後の科歴の開始日
            Dim sCH_ENDDT As String                 '科歴の終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード
            Dim cntFlg As Boolean                   'データ存在フラグ

            '①診療科変更歴のデータより科歴No.が１以外を抽出
            setSQL(db, , Enum_SQLID.SQLID_MTI_CH_CHK2_SUB1)
            db.execQueryDa(tbl)

            For Each row As DataRow In tbl.Rows
                sPATIENT_NO = row("PATIENT_NO")
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                ' iNextCH_NO takes this stay's own CH_NO. SUB2 uses it as the lower bound for
                ' later stays, and it is the CH_NO written when the stay is flagged.
                iNextCH_NO = row("CH_NO")
                sNextCH_STARTDT = Nothing
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                cntFlg = False
                tblSub.Clear()
                setSQL(db, , Enum_SQLID.SQLID_MTI_CH_CHK2_SUB2)
                db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                db.setParamDa("@HSP_HISTORY_NO")
                db.setParamDa("@CH_NO")
                db.setValDa("@PATIENT_NO", sPATIENT_NO)
                db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                db.setValDa("@CH_NO", iNextCH_NO, False)
                db.execQueryDa(tblSub)

                ' No later stay with a qualifying start code means the stay is flagged.
                If tblSub.Rows.Count = 0 Then
                    cntFlg = True
                Else
                    For Each rowSub As DataRow In tblSub.Rows
                        sNextCH_STARTDT = rowSub("START_DT").ToString
                        ' SUB2 orders by CH_NO ascending and only its first row is read, so the
                        ' comparison is always with the next stay.
                        Select Case Me.strENV0005
                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndDt
                                '転科元終了日＝科歴開始日であること。
                                If Not String.IsNullOrEmpty(sNextCH_STARTDT) AndAlso _
                                   Not String.IsNullOrEmpty(sCH_ENDDT) Then
                                    ' Exact mode: an end on day 9 passes only with a next start on
                                    ' day 9. Empty dates skip the test.
                                    If Not DateTime.Parse(sNextCH_STARTDT) = DateTime.Parse(sCH_ENDDT) Then
                                        cntFlg = True
                                    End If
                                End If

                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndLastDt
                                '転科元終了日はX日～科歴終了日までの期間であること。
                                If Not String.IsNullOrEmpty(sNextCH_STARTDT) AndAlso _
                                   Not String.IsNullOrEmpty(sCH_ENDDT) Then
                                    ' The day after this stay's end. Example: an end on day 9 lets
                                    ' the next start fall on day 9 or day 10, while day 11 or day
                                    ' 8 is flagged.
                                    Dim chkNextCHStartDt As String = DateTime.Parse(sCH_ENDDT).AddDays(1)
                                    If Not DateTime.Parse(sNextCH_STARTDT) = DateTime.Parse(sCH_ENDDT) AndAlso _
                                       Not DateTime.Parse(sNextCH_STARTDT) = DateTime.Parse(chkNextCHStartDt) Then
                                        cntFlg = True
                                    End If
                                End If
                        End Select
                        Exit For
                    Next
                End If

                If cntFlg = True Then
                    ' The stay's own END_DT is written, not the next stay's start.
                    Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, iNextCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                End If

            Next

        Catch ex As Exception
            Throw
        Finally
            If Not tbl Is Nothing Then tbl.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tbl = Nothing
            tblSub = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
    ''' </summary>
    Private Sub GetMTI_OPE_CHK3(ByRef db As clsDB)

        ' Recomputes the pre-operation day count for each operation of each stay. The stay is
        ' flagged when the stored PRE_OPE_DAYS is below -1 or differs from the computed value.
        ' Stays come from GET_BASE, and operations come from the OPE_CHK3_CHK4 query, which keeps
        ' only operation kinds with a FIXED_CD2 value.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_OPE_CHK3", CST_LOG_PRODUCT, CST_LOG_CLASS, "術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック Start")   'Ver.3.3.0 2015.11.16

        Dim tblBase As DataTable = Nothing
        Dim tblSub As DataTable = Nothing

        Try
            tblBase = New DataTable
            tblSub = New DataTable

            '***********************************************************
            '①科歴開始日と手術開始日を比べて、マイナスならエラー
            '***********************************************************

            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim sCH_NO As String                    '科歴№
            Dim sCH_STARTDT As String               '科歴開始日
            Dim sCH_ENDDT As String                 '科歴終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード
            Dim sOpeDt As String                    '手術開始日 
            Dim sPreOpeDays As String               '術前日数（DB値）
            Dim iDateDiff As Integer                '日付間隔（術前日数（DB値）と比較する算出値）


            setSQL(db, , Enum_SQLID.SQLID_GET_BASE)
            db.execQueryDa(tblBase)

            For Each row As DataRow In tblBase.Rows

                sPATIENT_NO = row("PATIENT_NO").ToString
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                sCH_NO = row("CH_NO").ToString
                ' The start used here is the admission date HSP_DT from MTI_HSP, not the stay's
                ' START_DT.
                sCH_STARTDT = row("HSP_DT").ToString
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                ' GET_BASE left-joins the stays, so an admission without any stay gives an empty
                ' CH_NO. Such rows are skipped, because CInt below needs a number.
                If Not String.IsNullOrEmpty(sCH_NO) Then
                    tblSub.Clear()
                    setSQL(db, , Enum_SQLID.SQLID_MTI_OPE_CHK3_CHK4)
                    db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO")
                    db.setParamDa("@CH_NO")
                    db.setValDa("@PATIENT_NO", sPATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                    ' CH_NO is kept as text for writing and converted here for the lookup.
                    db.setValDa("@CH_NO", CInt(sCH_NO), False)

                    db.execQueryDa(tblSub)
                    For Each rowSub As DataRow In tblSub.Rows
                        sOpeDt = rowSub("OPE_DT").ToString
                        sPreOpeDays = rowSub("PRE_OPE_DAYS").ToString
                        iDateDiff = 0

                        ' If any of the three values is missing, both sides are forced to 0. The
                        ' test below then passes, and the operation is not flagged.
                        If String.IsNullOrEmpty(sCH_STARTDT) OrElse _
                           String.IsNullOrEmpty(sOpeDt) OrElse _
                           String.IsNullOrEmpty(sPreOpeDays) Then
                            iDateDiff = 0
                            sPreOpeDays = 0
                        Else
                            '術前日数算出方法パラメータで分岐
                            Select Case Me.strENV0078
                                '術前日数=手術開始日-科歴開始日 
                                Case datEnv.Enum_ENV0078.PreOpeInHospital
                                    ' Example: a start on day 1 and an operation on day 5 give 4.
                                    ' An ENV0078 value matching neither case leaves iDateDiff at
                                    ' 0.
                                    iDateDiff = DateDiff(DateInterval.Day, DateTime.Parse(sCH_STARTDT), DateTime.Parse(sOpeDt))

                                    '術前日数=手術開始日-科歴開始日+1
                                Case datEnv.Enum_ENV0078.PreOpeInHospitalPlus
                                    ' The start is moved one day later before the difference is
                                    ' taken. Example: a start on day 1 and an operation on day 5
                                    ' give DateDiff from day 2 to day 5, which is 3.
                                    iDateDiff = DateDiff(DateInterval.Day, DateTime.Parse(sCH_STARTDT).AddDays(1), DateTime.Parse(sOpeDt))
                            End Select
                        End If

                        ' Flags when the stored count is below -1 or differs from the computed
                        ' one. Example: computed 4 with stored 4 passes, while stored 3 or -2
                        ' fails. The first failing operation writes the stay once and ends the
                        ' loop.
                        If Not CInt(sPreOpeDays) >= -1 OrElse _
                           Not CInt(sPreOpeDays) = iDateDiff Then
                            ' sCH_NO is text and reaches the Integer parameter by implicit
                            ' conversion.
                            Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                            Exit For
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            Throw
        Finally
            If Not tblBase Is Nothing Then tblBase.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tblBase = Nothing
            tblSub = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
    ''' </summary>
    Private Function GetMTI_OPE_CHK4(ByRef db As clsDB) As Integer

        ' Recomputes the post-operation day count from the operation end date, or the start date
        ' when there is no end, to the discharge date. The stay is flagged when AFTER_OPE_DAYS is
        ' negative or differs from the computed count. It shares the base and operation queries
        ' with GetMTI_OPE_CHK3.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_OPE_CHK4", CST_LOG_PRODUCT, CST_LOG_CLASS, "術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック Start")   'Ver.3.3.0 2015.11.16

        Dim tblBase As DataTable = Nothing
        Dim tblSub As DataTable = Nothing

        Try
            tblBase = New DataTable
            tblSub = New DataTable

            '***********************************************************
            '②手術終了日と科歴、告知終了日を比べて、マイナスならエラー
            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim sCH_NO As String                    '科歴№
            Dim sOUT_HSP_DT As String               '退院年月日
            Dim sCH_ENDDT As String                 '科歴終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード
            Dim sOpeDt As String                    '手術開始日 
            Dim sOpeEndDt As String                 '手術終了日
            Dim sAfterOpeDays As String             '術後日数（DB値）
            Dim iDateDiff As Integer                '日付間隔（術後日数（DB値）と比較する算出値）

            setSQL(db, , Enum_SQLID.SQLID_GET_BASE)
            db.execQueryDa(tblBase)

            For Each row As DataRow In tblBase.Rows

                sPATIENT_NO = row("PATIENT_NO").ToString
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                sCH_NO = row("CH_NO").ToString
                ' The end point is the discharge date OUT_HSP_DT from MTI_HSP, not the stay end.
                sOUT_HSP_DT = row("OUT_HSP_DT").ToString
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                If Not String.IsNullOrEmpty(sCH_NO) Then
                    tblSub.Clear()
                    setSQL(db, , Enum_SQLID.SQLID_MTI_OPE_CHK3_CHK4)
                    db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO")
                    db.setParamDa("@CH_NO")
                    db.setValDa("@PATIENT_NO", sPATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                    db.setValDa("@CH_NO", CInt(sCH_NO), False)

                    db.execQueryDa(tblSub)
                    For Each rowSub As DataRow In tblSub.Rows
                        sOpeDt = rowSub("OPE_DT").ToString
                        sOpeEndDt = rowSub("END_DT").ToString
                        sAfterOpeDays = rowSub("AFTER_OPE_DAYS").ToString
                        iDateDiff = 0

                        ' Forced to 0 = 0, so the operation passes, when discharge is missing,
                        ' when both operation dates are missing, or when no stored count exists.
                        If String.IsNullOrEmpty(sOUT_HSP_DT) OrElse _
                           (String.IsNullOrEmpty(sOpeDt) AndAlso _
                            String.IsNullOrEmpty(sOpeEndDt)) OrElse _
                           String.IsNullOrEmpty(sAfterOpeDays) Then
                            iDateDiff = 0
                            sAfterOpeDays = 0
                        Else
                            '手術終了日が無い場合は手術開始日を使用
                            If String.IsNullOrEmpty(sOpeEndDt) Then
                                ' Fallback when only the start date exists. Example: an operation
                                ' on day 5 and discharge on day 20 give 15.
                                iDateDiff = DateDiff(DateInterval.Day, DateTime.Parse(sOpeDt), DateTime.Parse(sOUT_HSP_DT))
                            Else
                                iDateDiff = DateDiff(DateInterval.Day, DateTime.Parse(sOpeEndDt), DateTime.Parse(sOUT_HSP_DT))
                            End If

                            '術後日数算出方法パラメータで分岐
                            Select Case Me.strENV0079
                                '術後日数=手術開始日-退院年月日
                                Case datEnv.Enum_ENV0079.AfterOpeInHspLeftDt

                                    '術後日数=手術開始日-退院年月日+1
                                Case datEnv.Enum_ENV0079.AfterOpeInHspLeftDtPlus
                                    ' Plus mode adds one day, so the example above becomes 16. The
                                    ' plain mode and any unmatched value keep the difference as it
                                    ' is.
                                    iDateDiff = iDateDiff + 1
                            End Select
                        End If

                        ' Flags a stored count below 0 or one that differs from the computed
                        ' value. Here 0 is the floor, unlike -1 in the pre-operation check.
                        If Not CInt(sAfterOpeDays) >= 0 OrElse _
                           Not CInt(sAfterOpeDays) = iDateDiff Then
                            Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                            Exit For
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            Throw

        Finally
            If Not tblBase Is Nothing Then tblBase.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tblBase = Nothing
            tblSub = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 病棟開始日が前の病棟の病棟終了日より過去のチェック
    ''' </summary>
    Private Sub GetMTI_WARD_CHK3(ByRef db As clsDB)

        ' Walks the wards of each stay in WARD_SERIAL_NO order and flags the stay when a ward
        ' starts before the previous ward ended. The previous end is carried in sWARD_EndDt from
        ' one loop turn to the next.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_WARD_CHK3", CST_LOG_PRODUCT, CST_LOG_CLASS, "病棟開始日が前の病棟の病棟終了日より過去のチェック Start")   'Ver.3.3.0 2015.11.16

        Dim tblBase As DataTable = Nothing
        Dim tblSub As DataTable = Nothing

        Try
            tblBase = New DataTable
            tblSub = New DataTable

            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim sCH_NO As String                    '科歴№
            Dim sWARD_StartDt_Nest As String        '病棟開始日/後
            Dim sWARD_EndDt As String               '病棟終了日/前
            Dim sCH_ENDDT As String                 '科歴終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード

            setSQL(db, , Enum_SQLID.SQLID_GET_BASE)
            db.execQueryDa(tblBase)

            For Each row As DataRow In tblBase.Rows

                sPATIENT_NO = row("PATIENT_NO").ToString
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                sCH_NO = row("CH_NO").ToString
                ' Both dates are reset per stay, so the first ward of a stay is never compared
                ' with the last ward of the previous stay.
                sWARD_StartDt_Nest = Nothing
                sWARD_EndDt = Nothing
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                If Not String.IsNullOrEmpty(sCH_NO) Then
                    tblSub.Clear()
                    setSQL(db, , Enum_SQLID.SQLID_MTI_WARD_CHK3_CHK5)
                    db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO")
                    db.setParamDa("@CH_NO")
                    db.setValDa("@PATIENT_NO", sPATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                    db.setValDa("@CH_NO", CInt(sCH_NO), False)

                    db.execQueryDa(tblSub)

                    For Each rowSub As DataRow In tblSub.Rows
                        ' The start is read before the previous end is updated. The comparison
                        ' needs the previous ward's end, not this ward's.
                        sWARD_StartDt_Nest = rowSub("WARD_START_DT").ToString
                        '***病棟開始日は一つ前の病棟トレースの終了日を越えてる場合、エラー
                        If Not String.IsNullOrEmpty(sWARD_StartDt_Nest) AndAlso _
                           Not String.IsNullOrEmpty(sWARD_EndDt) AndAlso _
                               DateTime.Parse(sWARD_StartDt_Nest) < DateTime.Parse(sWARD_EndDt) Then

                            ' Example: the previous ward ends on day 10, so a next start on day 9
                            ' is flagged and day 10 or later passes. An empty date on either side
                            ' skips the comparison.
                            Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                            Exit For

                        End If

                        ' Updated only after the comparison. An empty end here makes the next ward
                        ' skip its check.
                        sWARD_EndDt = rowSub("WARD_END_DT").ToString
                    Next
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            If Not tblBase Is Nothing Then tblBase.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tblBase = Nothing
            tblSub = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 科歴内での病棟前後関係のチェック
    ''' </summary>
    Private Sub GetMTI_WARD_CHK5(ByRef db As clsDB)

        ' Same walk as GetMTI_WARD_CHK3, but the gap between one ward's end and the next ward's
        ' start must follow ENV0005. Depending on the setting, the dates must be equal, or the end
        ' must fall on the start day or the day before it.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_WARD_CHK5", CST_LOG_PRODUCT, CST_LOG_CLASS, "科歴内での病棟前後関係のチェック Start")   'Ver.3.3.0 2015.11.16

        Dim tblBase As DataTable = Nothing
        Dim tblSub As DataTable = Nothing

        Try
            tblBase = New DataTable
            tblSub = New DataTable

            Dim cntFlg As Boolean                   'データ存在フラグ
            Dim sPATIENT_NO As String               '患者番号
            Dim iHSP_HISTORY_NO As Integer          '診療科変更歴№
            Dim sCH_NO As String                    '科歴№
            Dim sWARD_StartDt_Nest As String        '病棟開始日/後
            Dim sWARD_EndDt As String               '病棟終了日/前
            Dim sCH_ENDDT As String                 '科歴終了日
            Dim sBYOREKI_NO As String               '病歴番号
            Dim sPATIENT_NM As String               '患者名称
            Dim sDEPT_CD As String                  '診療科コード
            Dim sDOCTOR_CD As String                '主治医コード

            setSQL(db, , Enum_SQLID.SQLID_GET_BASE)
            db.execQueryDa(tblBase)

            For Each row As DataRow In tblBase.Rows

                sPATIENT_NO = row("PATIENT_NO").ToString
                iHSP_HISTORY_NO = row("HSP_HISTORY_NO")
                sCH_NO = row("CH_NO").ToString
                sWARD_StartDt_Nest = Nothing
                sWARD_EndDt = Nothing
                sCH_ENDDT = row("END_DT").ToString
                sBYOREKI_NO = row("BYOREKI_NO").ToString
                sPATIENT_NM = row("PATIENT_NM").ToString
                sDEPT_CD = row("DEPT_CD").ToString
                sDOCTOR_CD = row("DOCTOR_CD").ToString

                ' Reset per stay. Once set, it stays True until the stay is written, and the Exit
                ' For right after ends the walk.
                cntFlg = False

                If Not String.IsNullOrEmpty(sCH_NO) Then
                    tblSub.Clear()
                    setSQL(db, , Enum_SQLID.SQLID_MTI_WARD_CHK3_CHK5)
                    db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO")
                    db.setParamDa("@CH_NO")
                    db.setValDa("@PATIENT_NO", sPATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                    db.setValDa("@CH_NO", CInt(sCH_NO), False)

                    db.execQueryDa(tblSub)

                    For Each rowSub As DataRow In tblSub.Rows
                        sWARD_StartDt_Nest = rowSub("WARD_START_DT").ToString

                        Select Case Me.strENV0005
                            '終了日=開始日であること。
                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndDt
                                ' Exact mode: a previous end on day 10 passes only with a next
                                ' start on day 10. An ENV0005 value matching neither case never
                                ' flags.
                                If Not String.IsNullOrEmpty(sWARD_StartDt_Nest) AndAlso _
                                   Not String.IsNullOrEmpty(sWARD_EndDt) Then
                                    '***病棟開始日が一つ前の病棟トレースの終了日と異なる場合、エラー
                                    If Not DateTime.Parse(sWARD_StartDt_Nest) = DateTime.Parse(sWARD_EndDt) Then
                                        cntFlg = True

                                    End If
                                End If

                                '終了日は開始日と比べて-1日～0日の期間であること。
                            Case datEnv.Enum_ENV0005.ToEndDtIsCHEndLastDt
                                If Not String.IsNullOrEmpty(sWARD_StartDt_Nest) AndAlso _
                                   Not String.IsNullOrEmpty(sWARD_EndDt) Then
                                    ' The day before the ward start. Example: a start on day 11
                                    ' gives day 10, so a previous end on day 11 or day 10 passes
                                    ' and day 9 is flagged.
                                    Dim chkWardEndDt As String = DateTime.Parse(sWARD_StartDt_Nest).AddDays(-1)
                                    '***病棟開始日が一つ前の病棟トレースの終了日+1と異なる場合、エラー
                                    If Not DateTime.Parse(sWARD_StartDt_Nest) = DateTime.Parse(sWARD_EndDt) AndAlso _
                                       Not DateTime.Parse(chkWardEndDt) = DateTime.Parse(sWARD_EndDt) Then
                                        cntFlg = True

                                    End If
                                End If
                        End Select

                        If cntFlg = True Then
                            ' The stay is written once, and the walk stops at the first mismatch.
                            Call InsMTW_CHK_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sCH_NO, sBYOREKI_NO, Nothing, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sCH_ENDDT, Nothing, Nothing)
                            Exit For
                        End If

                        ' Kept for the next ward only after the test, as in GetMTI_WARD_CHK3.
                        sWARD_EndDt = rowSub("WARD_END_DT").ToString
                    Next
                End If
            Next

        Catch ex As Exception
            Throw
        Finally
            If Not tblBase Is Nothing Then tblBase.Dispose()
            If Not tblSub Is Nothing Then tblSub.Dispose()
            tblBase = Nothing
            tblSub = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' SQL文作成
    ''' </summary>
    ''' <param name="db">clsDBオブジェクト</param>
    ''' <param name="sql">SQL</param>
    ''' <param name="prcId">SQL分岐ID</param>
    Private Sub setSQL(ByRef db As clsDB, Optional ByRef sql As String = Nothing, Optional ByVal prcId As Integer = 0)

        ' Builds the statement for prcId on db and binds its fixed parameters. SELECT texts read
        ' row by row go through the Da methods, while INSERT texts go through
        ' setSQL/setParam/setVal and are run by execNonQuery in the caller. No caller here passes
        ' the optional sql argument, so it only serves as a local buffer.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSQL", CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")   'Ver.3.3.0 2015.11.16

        Dim strWhere As String = Nothing
        Try

            ' Where句作成
            If Not pCliSearch.getSearch(pForm) Then
                ' When the search conditions cannot be taken from the screen, the method returns
                ' without setting any statement. This check runs on every call, including texts
                ' that carry no search fragment.
                Return
            End If

            Select Case prcId

                ' Stays whose start code maps to a row of MTM_HSP_CNL with the bound fixed code,
                ' since the INNER JOIN removes all others. The search fragment fills {0} with
                ' condFlg True.
                Case Enum_SQLID.SQLID_MTI_CH_CHK1_SUB1
                    'SQLID_MTI_CH_CHK1_SUB1
                    setSubSql(db, _
                            " SELECT " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		MTI_CH.START_DT, " & _
                            "		MTI_CH.END_DT, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD " & _
                            "	FROM " & _
                            "		MTI_HSP " & _
                            "			LEFT JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "			LEFT JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTM_HSP_CNL " & _
                            "			ON " & _
                            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
                            "				AND " & _
                            "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " & _
                            "	{0}", _
                            True)
                    ' @FIXED_CD is bound as STRING with the value 1 in all four SUB queries. Only
                    ' stays whose joined code row carries that fixed code come through.
                    db.setParamDa("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' This text has no {0}, so no search condition applies. @PATIENT_NO,
                ' @HSP_HISTORY_NO and @CH_NO are bound by GetMTI_CH_CHK1 after this returns. Only
                ' earlier stays whose end code has the fixed code are returned, nearest first.
                Case Enum_SQLID.SQLID_MTI_CH_CHK1_SUB2
                    'SQLID_MTI_CH_CHK1_SUB2
                    sql = " SELECT " & _
                            "		MTI_CH.START_DT, " & _
                            "		MTI_CH.END_DT " & _
                            "	FROM " & _
                            "		MTI_CH " & _
                            "			INNER JOIN " & _
                            "				MTM_OUT_HSP_CNL " & _
                            "			ON " & _
                            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
                            "				AND " & _
                            "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " & _
                            "	WHERE " & _
                            "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
                            "		AND " & _
                            "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                            "		AND " & _
                            "		MTI_CH.CH_NO < @CH_NO "
                    sql = sql & " ORDER BY " & _
                            "		MTI_CH.CH_NO DESC "


                    ' Set directly rather than through setSubSql, because the text carries no
                    ' search fragment.
                    db.setSQLDa(sql, False)

                    ' The SQL text is printed only while a debugger is attached.
                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If
                    db.setParamDa("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' Same shape as CH_CHK1_SUB1 but filtered on the end code through MTM_OUT_HSP_CNL,
                ' so it lists stays whose end code has the fixed code.
                Case Enum_SQLID.SQLID_MTI_CH_CHK2_SUB1
                    'SQLID_MTI_CH_CHK2_SUB1
                    setSubSql(db, _
                            " SELECT " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		MTI_CH.START_DT, " & _
                            "		MTI_CH.END_DT, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD " & _
                            "	FROM " & _
                            "		MTI_HSP " & _
                            "			LEFT JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "			LEFT JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTM_OUT_HSP_CNL " & _
                            "			ON " & _
                            "				MTI_CH.END_CNL_CD = MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD " & _
                            "				AND " & _
                            "				MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD " & _
                            "	{0}", _
                            True)
                    db.setParamDa("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' Later stays of the same admission whose start code has the fixed code, ordered
                ' by CH_NO ascending so the nearest later stay comes first.
                Case Enum_SQLID.SQLID_MTI_CH_CHK2_SUB2
                    'SQLID_MTI_CH_CHK2_SUB2
                    sql = " SELECT " & _
                            "		MTI_CH.START_DT, " & _
                            "		MTI_CH.END_DT " & _
                            "	FROM " & _
                            "		MTI_CH " & _
                            "			INNER JOIN " & _
                            "				MTM_HSP_CNL " & _
                            "			ON " & _
                            "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
                            "				AND " & _
                            "				MTM_HSP_CNL.FIXED_CD = @FIXED_CD " & _
                            "	WHERE " & _
                            "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
                            "		AND " & _
                            "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                            "		AND " & _
                            "		MTI_CH.CH_NO > @CH_NO "
                    sql = sql & " ORDER BY " & _
                            "		MTI_CH.CH_NO "

                    db.setSQLDa(sql, False)

                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If
                    db.setParamDa("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setValDa("@FIXED_CD", 1)

                ' Single INSERT…SELECT of stays that start before the admission date. No column
                ' list is given, so the SELECT list must follow the column order of
                ' MTW_CHK_OBJECT: host, patient, admission, stay, name, record number, code,
                ' department, doctor, stay end, status, registrant, user and time.
                Case Enum_SQLID.SQLID_MTI_CH_CHK3
                    'SQLID_MTI_CH_CHK3
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "@HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_CH " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "	WHERE " & _
                            "		MTI_CH.START_DT < MTI_HSP.HSP_DT " & _
                            "		{0}", _
                            False)
                    ' Host, user and timestamp are bound after setSubSqlIns has set the text and
                    ' the search parameters, using the non-Da methods that pair with execNonQuery.
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)


                ' Stays ending after the discharge date. A NULL date on either side makes the SQL
                ' comparison unknown, so such stays are not listed.
                Case Enum_SQLID.SQLID_MTI_CH_CHK4
                    'SQLID_MTI_CH_CHK4
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "@HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_CH " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "	WHERE " & _
                            "		MTI_CH.END_DT > MTI_HSP.OUT_HSP_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)


                ' ENV0067 selects the bound, either the stay start or the admission date. If it
                ' matches neither value, sql is still Nothing when it reaches setSubSqlIns.
                Case Enum_SQLID.SQLID_MTI_OPE_CHK1
                    'SQLID_MTI_OPE_CHK1
                    If Me.strENV0067 = datEnv.Enum_ENV0067.PostOpeCheckAfterOperationEndDt Then
                        ' DISTINCT collapses several operations of the same stay into one row,
                        ' because only stay-level columns are selected.
                        sql = " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "DISTINCT @HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CH " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_OPE " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CH.CH_NO = MTI_OPE.CH_NO "

                        ' An operation is flagged only when it falls more than one day before the
                        ' stay start. Example: a start on day 10 gives day 9, so an operation on
                        ' day 9 passes and one on day 8 is flagged.
                        sql = sql & " WHERE " & _
                            "		DATEADD(dd, -1, MTI_CH.START_DT) > MTI_OPE.OPE_DT " & _
                            "		{0}"
                    ElseIf Me.strENV0067 = datEnv.Enum_ENV0067.PostOpeCheckInHospitalDt Then
                        sql = " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "DISTINCT @HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CH " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_OPE " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CH.CH_NO = MTI_OPE.CH_NO "

                        ' Same one-day allowance, measured from the admission date instead.
                        sql = sql & "	 WHERE " & _
                            "		DATEADD(dd, -1, MTI_HSP.HSP_DT) > MTI_OPE.OPE_DT " & _
                            "		{0}"
                    End If

                    ' condFlg takes its default of False here.
                    setSubSqlIns(db, sql)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Compares the operation end with the stay end or with the discharge date, as
                ' chosen by ENV0067.
                Case Enum_SQLID.SQLID_MTI_OPE_CHK2
                    'SQLID_MTI_OPE_CHK2
                    If Me.strENV0067 = datEnv.Enum_ENV0067.PostOpeCheckAfterOperationEndDt Then
                        sql = " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "DISTINCT @HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CH " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_OPE " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CH.CH_NO = MTI_OPE.CH_NO "

                        ' Flags an operation that ends after the stay ends. Ending on the same day
                        ' passes.
                        sql = sql & " WHERE " & _
                                "		MTI_CH.END_DT < MTI_OPE.END_DT " & _
                                "		{0}"
                    ElseIf Me.strENV0067 = datEnv.Enum_ENV0067.PostOpeCheckInHospitalDt Then
                        sql = " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "DISTINCT @HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CH " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_OPE " & _
                                "			ON " & _
                                "				MTI_CH.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CH.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CH.CH_NO = MTI_OPE.CH_NO "

                        ' Same test against the discharge date. A NULL on either side is not
                        ' listed.
                        sql = sql & " WHERE " & _
                                    "		MTI_HSP.OUT_HSP_DT < MTI_OPE.END_DT " & _
                                    "		{0}"

                    End If

                    setSubSqlIns(db, sql)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Has no search fragment and no host binding, because it only reads the operations
                ' of one stay. The LEFT JOIN plus IS NOT NULL on FIXED_CD2 drops operations whose
                ' kind has no matching code row or no FIXED_CD2.
                Case Enum_SQLID.SQLID_MTI_OPE_CHK3_CHK4
                    'SQLID_MTI_OPE_CHK3_CHK4

                    sql = " SELECT " & _
                            "		MTI_OPE.OPE_DT, " & _
                            "		MTI_OPE.END_DT, " & _
                            "		MTI_OPE.PRE_OPE_DAYS, " & _
                            "		MTI_OPE.AFTER_OPE_DAYS " & _
                            "	FROM " & _
                            "		MTI_OPE " & _
                            "			LEFT JOIN " & _
                            "				MTM_OPE_DIV " & _
                            "			ON " & _
                            "				MTI_OPE.OPE_DIV = MTM_OPE_DIV.OPE_DIV_CD " & _
                            "	WHERE " & _
                            "		MTI_OPE.PATIENT_NO = @PATIENT_NO" & _
                            "		AND " & _
                            "		MTI_OPE.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                            "		AND " & _
                            "		MTI_OPE.CH_NO = @CH_NO" & _
                            "		AND " & _
                            "		MTM_OPE_DIV.FIXED_CD2 IS NOT NULL "

                    db.setSQLDa(sql, False)

                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If

                ' Wards that start before their stay starts. DISTINCT keeps one row per stay.
                Case Enum_SQLID.SQLID_MTI_WARD_CHK1
                    'SQLID_MTI_WARD_CHK1
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "DISTINCT @HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_WARD " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "				AND " & _
                            "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                            "	 WHERE " & _
                            "		MTI_WARD.WARD_START_DT < MTI_CH.START_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)


                ' Wards that end after their stay ends.
                Case Enum_SQLID.SQLID_MTI_WARD_CHK2
                    'SQLID_MTI_WARD_CHK2
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "DISTINCT @HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_WARD " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "				AND " & _
                            "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                            "	 WHERE " & _
                            "		MTI_WARD.WARD_END_DT > MTI_CH.END_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Ordered by WARD_SERIAL_NO, because both ward walks compare each ward with the
                ' previous row.
                Case Enum_SQLID.SQLID_MTI_WARD_CHK3_CHK5
                    'SQLID_MTI_WARD_CHK3_CHK5
                    sql = " SELECT " & _
                            "		MTI_WARD.WARD_START_DT, " & _
                            "		MTI_WARD.WARD_END_DT " & _
                            "	FROM " & _
                            "		MTI_WARD " & _
                            "	WHERE " & _
                            "		MTI_WARD.PATIENT_NO = @PATIENT_NO" & _
                            "		AND " & _
                            "		MTI_WARD.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                            "		AND " & _
                            "		MTI_WARD.CH_NO = @CH_NO" & _
                            "	ORDER BY MTI_WARD.WARD_SERIAL_NO "

                    db.setSQLDa(sql, False)

                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If

                ' Wards whose own start is later than their own end.
                Case Enum_SQLID.SQLID_MTI_WARD_CHK4
                    'SQLID_MTI_WARD_CHK4
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "DISTINCT @HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_WARD " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "				AND " & _
                            "				MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                            "	 WHERE " & _
                            "		MTI_WARD.WARD_START_DT > MTI_WARD.WARD_END_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Emergency entries whose entering date is before the stay start.
                Case Enum_SQLID.SQLID_MTI_EMERGENCY_CHK1
                    'SQLID_MTI_EMERGENCY_CHK1
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "DISTINCT @HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	FROM " & _
                            "		MTI_EMERGENCY " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "				AND " & _
                            "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                            "	 WHERE " & _
                            "		MTI_EMERGENCY.ENTERING_DT < MTI_CH.START_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Emergency entries whose leaving date is after the stay end.
                Case Enum_SQLID.SQLID_MTI_EMERGENCY_CHK2
                    'SQLID_MTI_EMERGENCY_CHK2
                    setSubSqlIns(db, _
                            " INSERT INTO " & _
                            "		MTW_CHK_OBJECT " & _
                            " SELECT " & _
                            "DISTINCT @HOST_NM, " & _
                            "		MTI_HSP.PATIENT_NO, " & _
                            "		MTI_HSP.HSP_HISTORY_NO, " & _
                            "		MTI_CH.CH_NO, " & _
                            "		XTI_BASICINFO.PATIENT_NM, " & _
                            "		MTI_HSP.BYOREKI_NO, " & _
                            "		NULL, " & _
                            "		MTI_HSP.DEPT_CD, " & _
                            "		MTI_HSP.DOCTOR_CD, " & _
                            "		MTI_CH.END_DT, " & _
                            "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                            "	 FROM " & _
                            "		MTI_EMERGENCY " & _
                            "			INNER JOIN " & _
                            "				MTI_HSP " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                            "				AND " & _
                            "				MTI_EMERGENCY.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                            "			INNER JOIN " & _
                            "				XTI_BASICINFO " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                            "			INNER JOIN " & _
                            "				MTI_CH " & _
                            "			ON " & _
                            "				MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                            "				AND  " & _
                            "			MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                            "				AND " & _
                            "				MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                            "	 WHERE " & _
                            "		MTI_EMERGENCY.LEAVING_DT > MTI_CH.END_DT " & _
                            "		{0}", _
                            False)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' ENV0071 chooses either the stay start or the admission date as the lower bound
                ' for CB_DT. These CB inserts have no DISTINCT, so a stay with several failing CB
                ' rows is written once per CB row.
                Case Enum_SQLID.SQLID_MTI_CB_CHK1
                    'SQLID_MTI_CB_CHK1
                    If Me.strENV0071 = datEnv.Enum_ENV0071.CheckCBDtIsNotStartCH Then
                        setSubSqlIns(db, _
                                " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "@HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CB " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_CH " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                "	WHERE " & _
                                "		MTI_CB.CB_DT < MTI_CH.START_DT " & _
                                "		{0}", _
                                False)

                    ElseIf Me.strENV0071 = datEnv.Enum_ENV0071.CheckCBDtIsNotStartHsp Then
                        setSubSqlIns(db, _
                                " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "@HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CB " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_CH " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                "	WHERE " & _
                                "		MTI_CB.CB_DT < MTI_HSP.HSP_DT " & _
                                "		{0}", _
                                False)
                    End If
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Upper bound for CB_DT: after the stay end or after discharge, as chosen by
                ' ENV0071.
                Case Enum_SQLID.SQLID_MTI_CB_CHK2
                    'SQLID_MTI_CB_CHK2
                    If Me.strENV0071 = datEnv.Enum_ENV0071.CheckCBDtIsNotStartCH Then
                        setSubSqlIns(db, _
                                " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "@HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CB " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_CH " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                "	WHERE " & _
                                "		MTI_CB.CB_DT > MTI_CH.END_DT " & _
                                "		{0}", _
                                False)
                    ElseIf Me.strENV0071 = datEnv.Enum_ENV0071.CheckCBDtIsNotStartHsp Then
                        setSubSqlIns(db, _
                                " INSERT INTO " & _
                                "		MTW_CHK_OBJECT " & _
                                " SELECT " & _
                                "@HOST_NM, " & _
                                "		MTI_HSP.PATIENT_NO, " & _
                                "		MTI_HSP.HSP_HISTORY_NO, " & _
                                "		MTI_CH.CH_NO, " & _
                                "		XTI_BASICINFO.PATIENT_NM, " & _
                                "		MTI_HSP.BYOREKI_NO, " & _
                                "		NULL, " & _
                                "		MTI_HSP.DEPT_CD, " & _
                                "		MTI_HSP.DOCTOR_CD, " & _
                                "		MTI_CH.END_DT, " & _
                                "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                "	FROM " & _
                                "		MTI_CB " & _
                                "			INNER JOIN " & _
                                "				MTI_HSP " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                "			INNER JOIN " & _
                                "				XTI_BASICINFO " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                "			INNER JOIN " & _
                                "				MTI_CH " & _
                                "			ON " & _
                                "				MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                "				AND " & _
                                "				MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                "				AND " & _
                                "				MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                                "	WHERE " & _
                                "		MTI_CB.CB_DT > MTI_HSP.OUT_HSP_DT " & _
                                "		{0}", _
                                False)
                    End If
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

                ' Outer list for the row-by-row operation and ward checks. Both joins are LEFT, so
                ' an admission without a stay still yields one row with an empty CH_NO, and a
                ' missing patient record leaves PATIENT_NM empty.
                Case Enum_SQLID.SQLID_GET_BASE
                    setSubSql(db, _
                              " SELECT " & _
                              "		MTI_HSP.PATIENT_NO, " & _
                              "		XTI_BASICINFO.PATIENT_NM, " & _
                              "		MTI_HSP.HSP_HISTORY_NO, " & _
                              "		MTI_CH.CH_NO, " & _
                              "		MTI_HSP.HSP_DT, " & _
                              "		MTI_HSP.OUT_HSP_DT, " & _
                              "		MTI_CH.START_DT, " & _
                              "		MTI_CH.END_DT, " & _
                              "		MTI_HSP.BYOREKI_NO, " & _
                              "		MTI_HSP.DEPT_CD, " & _
                              "		MTI_HSP.DOCTOR_CD " & _
                              "	FROM " & _
                              "		MTI_HSP " & _
                              "			LEFT JOIN " & _
                              "				XTI_BASICINFO " & _
                              "			ON " & _
                              "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                              "			LEFT JOIN " & _
                              "				MTI_CH " & _
                              "			ON " & _
                              "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                              "				AND " & _
                              "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                              "	{0}", _
                              False)

                ' Counted per host, by the same key that exeWorkDel deletes by.
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_OBJECT
                    'SQL作成：『TW_チェック対象一覧』抽出用
                    sql = " SELECT " & _
                                  "		COUNT(*) AS COUNTER " & _
                                  "	FROM " & _
                                  "		MTW_CHK_OBJECT " & _
                                  " WHERE " & _
                                  "		HOST_NM = @HOST_NM"
                    db.setSQLDa(sql, False)

                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If


                ' Values are given in table column order without a column list. The parameter
                ' names match those bound in InsMTW_CHK_OBJECT.
                Case Enum_SQLID.SQLID_INS_MTW_CHK_OBJECT
                    'SQL作成：『TW_チェック対象一覧』登録用
                    sql = " INSERT " & _
                    "	INTO " & _
                    "		MTW_CHK_OBJECT " & _
                    "	VALUES ( @HOST_NM, @PATIENT_NO, @HSP_HISTORY_NO, @CH_NO, @PATIENT_NM, " & _
                    "@BYOREKI_NO, @CODE, @DEPT_CD, @DOCTOR_CD, @END_DT, @RECORD_MNGSTATUS_CD , @REG_PERSON_CD, " & _
                    "@LASTUPDUSER_CD, @LASTUPD_DT) "
                    ' Uses the non-Da setSQL, because the insert is run with execNonQuery.
                    db.setSQL(sql, False)

                    If System.Diagnostics.Debugger.IsAttached Then
                        Debug.Print(sql)
                    End If

            End Select

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' SQL分岐処理
    ''' </summary>
    ''' <param name="db">clsDBオブジェクト</param>
    ''' <param name="sql">SQL</param>
    ''' <param name="condFlg">条件文フラグ</param>
    Private Sub setSubSql(ByRef db As clsDB, _
                        ByVal sql As String, _
                        Optional ByVal condFlg As Boolean = False)

        ' Fills the {0} placeholder of a SELECT with the WHERE fragment from pCliSearch, sets the
        ' text through setSQLDa and then binds the fragment's own parameters. Any other brace
        ' added to such a text must be doubled, since String.Format treats braces as placeholders.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSubSql", CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")   'Ver.3.3.0 2015.11.16

        Dim strSubSet As String = Nothing
        Try

            ' Where句作成
            strSubSet = pCliSearch.getSqlWhere(pTblCd, condFlg)

            ' The text is set before the parameters. Callers add their own parameters, such as
            ' @FIXED_CD, after this returns.
            db.setSQLDa(String.Format(sql, strSubSet), False)

            If System.Diagnostics.Debugger.IsAttached Then
                Debug.Print(String.Format(sql, strSubSet))
            End If

            '***メイン******************************************************
            pCliSearch.setDbParamDa(db, pTblCd)

        Catch ex As Exception
            Throw
        Finally
            strSubSet = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' SQL分岐処理
    ''' </summary>
    ''' <param name="db">clsDBオブジェクト</param>
    ''' <param name="sql">SQL</param>
    ''' <param name="condFlg">条件文フラグ</param>
    Private Sub setSubSqlIns(ByRef db As clsDB, _
                        ByVal sql As String, _
                        Optional ByVal condFlg As Boolean = False)

        ' Insert counterpart of setSubSql. It uses the same fragment but sets it with setSQL and
        ' binds it with setDbParam, so it pairs with execNonQuery. It logs under the name
        ' setSubSql.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSubSql", CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")   'Ver.3.3.0 2015.11.16

        Dim strSubSet As String = Nothing
        Try

            ' Where句作成
            strSubSet = pCliSearch.getSqlWhere(pTblCd, condFlg)

            ' The formatted text replaces {0} with the fragment, which may be empty when
            ' pCliSearch returns no condition.
            db.setSQL(String.Format(sql, strSubSet), False)

            If System.Diagnostics.Debugger.IsAttached Then
                Debug.Print(String.Format(sql, strSubSet))
            End If

            '***メイン******************************************************
            pCliSearch.setDbParam(db, pTblCd)

        Catch ex As Exception
            Throw
        Finally
            strSubSet = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' 『TW_チェック対象一覧』テーブルへ帳票出力用データ格納
    ''' </summary>
    ''' <param name="sCODE">コード(2:術前、4:術後)</param>
    ''' <param name="sREG_PERSON_CD">登録者(MTI_CHK_CATEGORY.REG_PERSON_CD)</param>
    Private Sub InsMTW_CHK_OBJECT(ByRef db As clsDB, _
                                     ByVal sPATIENT_NO As String, _
                                     ByVal iHSP_HISTORY_NO As Integer, _
                                     ByVal iCH_NO As Integer, _
                                     ByVal sBYOREKI_NO As String, _
                                     ByVal sCODE As String, _
                                     ByVal sPATIENT_NM As String, _
                                     ByVal sDEPT_CD As String, _
                                     ByVal sDOCTOR_CD As String, _
                                     ByVal sEND_DT As String, _
                                     ByVal sRECORD_MNGSTATUS_CD As String, _
                                     ByVal sREG_PERSON_CD As String)

        ' Writes one flagged stay into MTW_CHK_OBJECT with this host's name, the login user and
        ' the current time. Every caller here passes Nothing for code, record status and
        ' registrant, so those columns stay empty. Callers that hold CH_NO as text rely on
        ' implicit conversion to the Integer parameter.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "InsMTW_CHK_OBJECT", CST_LOG_PRODUCT, CST_LOG_CLASS, "『TW_チェック対象一覧』テーブルへ帳票出力用データ格納 Start")   'Ver.3.3.0 2015.11.16

        Try

            ' setSQL reads the screen search conditions again on each call, even though this
            ' statement uses none of them.
            setSQL(db, , Enum_SQLID.SQLID_INS_MTW_CHK_OBJECT)
            ' All parameters are declared before any value is set. Every name must match a
            ' placeholder in the INS statement.
            db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)   '患者番号 
            db.setParam("@HSP_HISTORY_NO")
            db.setParam("@CH_NO")
            db.setParam("@BYOREKI_NO", XCM.clsDB.Enum_dbType.STRING)  '@BYOREKI_NO 
            db.setParam("@PATIENT_NM", XCM.clsDB.Enum_dbType.STRING)  '漢字氏名
            db.setParam("@DEPT_CD", XCM.clsDB.Enum_dbType.STRING)  '診療科コード
            db.setParam("@DOCTOR_CD", XCM.clsDB.Enum_dbType.STRING)  '主治医コード
            db.setParam("@END_DT", XCM.clsDB.Enum_dbType.DATE)  '科歴終了日
            db.setParam("@CODE", XCM.clsDB.Enum_dbType.STRING)  'コード(2：術前、4：術後)
            db.setParam("@RECORD_MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING)  'カルテ管理状態コード
            db.setParam("@REG_PERSON_CD", XCM.clsDB.Enum_dbType.STRING)  '登録者
            db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)

            db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
            db.setVal("@PATIENT_NO", sPATIENT_NO)
            ' False is passed for both numeric keys, as in every other numeric binding in this
            ' class.
            db.setVal("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
            db.setVal("@CH_NO", iCH_NO, False)
            db.setVal("@BYOREKI_NO", sBYOREKI_NO)
            db.setVal("@PATIENT_NM", sPATIENT_NM)
            db.setVal("@DEPT_CD", sDEPT_CD)
            db.setVal("@DOCTOR_CD", sDOCTOR_CD)
            ' sEND_DT is text bound to a DATE parameter. It is an empty string when the source
            ' END_DT was NULL.
            db.setVal("@END_DT", sEND_DT)
            db.setVal("@CODE", sCODE)
            db.setVal("@RECORD_MNGSTATUS_CD", sRECORD_MNGSTATUS_CD)
            db.setVal("@REG_PERSON_CD", sREG_PERSON_CD)
            db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", Date.Now)

            '***メイン******************************************************
            db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' ヘッダ情報編集
    ''' </summary>
    Protected Function getHeaderData() As datHeader

        ' Builds the header row written by exeHeaderIns. The report id is this class's name, the
        ' title and subtitle come from the split pTitle, STR2 carries pCondition and STR3 the
        ' ENV0001 setting.
        logEx(XCM.clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "getHeaderData", CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダ情報編集 START")   'Ver.3.3.0 2015.11.16

        Dim header As datHeader = Nothing
        Try
            header = New datHeader()
            With header
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = Me.pTitle
                .STR1 = Me.pSubTitle
                .STR2 = Me.pCondition
                .STR3 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0001)
            End With
            ' The return value is taken before Finally runs, so setting header to Nothing there
            ' does not affect what the caller receives.
            Return header
        Catch ex As Exception
            Throw
        Finally
            header = Nothing
        End Try
    End Function


#End Region

End Class
