' Builds a report listing admission-history records that fail one selected consistency check, then
' previews or prints it. exeReport clears this host's rows in the work table MTW_CHK_HSP_OBJECT
' and the report header, then calls exeReportPre, which picks a check from pPattern. Some checks
' fill the work table with a single INSERT…SELECT through GetPrtDat; others read records and
' compare dates in code, inserting each flagged history through InsMTW_CHK_HSP_OBJECT. exeReport
' then counts the host's work rows, shows a message and stops on zero, and otherwise writes the
' header and prints. setSQL builds every statement and first asks pCliSearch for the current
' search conditions, which setSubSql and setSubSqlIns place into the {0} slot.
Imports XCM   'clsComFunc.vb,clsFinderControl.vb,CmnProperty.vb,clsLog.vb,clsSysMst.vb,clsApp.vb,frmMain.vb
Imports XSP   'clsCom.vb,clsFinderSearchLike.vb,clsPrint.vb,frmFinder.vb,frmPrint.vb,frmPrintPreview.vb


''' <summary>
''' Each instance serves one report run. The constructor stores the caller's form, preview flag,
''' title, condition text, search object, table key and pattern, and exeReport is the only entry
''' point. State is held in fields because setSQL, setSubSql and getHeaderData all read them and
''' take no arguments for it.
''' </summary>
Public Class MAX030R010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "宣言部"

    '********************************************************************************
    'プロパティ
    '********************************************************************************
    Const CST_LOG_PRODUCT As String = "診療情報管理"                                '使用するログのProduct名称
    ''' <summary>
    ''' Both log constants go to every logEx call in the class, together with the assembly, class
    ''' and method names, so all debug lines from one run can be grouped.
    ''' </summary>
    Const CST_LOG_CLASS As String = "論理チェック印刷（入退院対象一覧）"                 '使用するログのClass名称

    'パターン
    Const sBTN_PTN_1_1 As String = "btn006MAX030F010"
    ''' <summary>
    ''' exeReportPre compares pPattern with the button-name constants here and just above, and each
    ''' match runs exactly one check. A pattern that matches none makes exeReportPre return False,
    ''' and exeReport then returns False without printing or showing a message.
    ''' </summary>
    Const sBTN_PTN_1_2 As String = "btn009MAX030F010"
    Const sBTN_PTN_1_3 As String = "btn012MAX030F010"
    Const sBTN_PTN_1_4 As String = "btn015MAX030F010"
    Const sBTN_PTN_1_5 As String = "btn018MAX030F010"
    Const sBTN_PTN_1_6 As String = "btn021MAX030F010"
    Const sBTN_PTN_1_7 As String = "btn024MAX030F010"
    Const sBTN_PTN_2_1 As String = "btn029MAX030F010"

    ''' <summary>
    ''' Gives its Name as half of the print-setting lookup key, shows the no-data message, and is
    ''' passed to pCliSearch.getSearch and to clsReportFunc.
    ''' </summary>
    Private pForm As frmBase = Nothing          'フォーム
    ''' <summary>
    ''' Passed to clsReportFunc as its preview flag. The field comment says it is False for Excel
    ''' output.
    ''' </summary>
    Private pPrint As Boolean = Nothing         '帳票プレビューの有無（EXCELはFalse）
    ''' <summary>
    ''' Must contain at least one comma when exeReport runs, because exeReport splits it and reads
    ''' the second part as the subtitle. exeReport then overwrites this field with the first part
    ''' only.
    ''' </summary>
    Private pTitle As String = Nothing          'タイトル
    Private pSubTitle As String = Nothing       '副題
    ''' <summary>
    ''' Copied unchanged into header field STR2 by getHeaderData. No query reads it.
    ''' </summary>
    Private pCondition As String = Nothing      '検索条件
    ''' <summary>
    ''' Compared by exeReportPre with the button-name constants to choose the check. It is compared
    ''' as a string, so it must match a constant exactly.
    ''' </summary>
    Private pPattern As String = Nothing        'パターン
    ''' <summary>
    ''' setSQL calls getSearch on it before building any statement, and setSubSql and setSubSqlIns
    ''' take their WHERE text and search parameters from it.
    ''' </summary>
    Private pCliSearch As clsSearch             '検索条件
    ''' <summary>
    ''' Key passed to getSqlWhere and to setDbParam/setDbParamDa, which choose the search columns
    ''' and parameters for the filtered statements.
    ''' </summary>
    Private pTblCd As String = Nothing          'テーブル指定値

    '********************************************************************************
    '特有変数
    '********************************************************************************
    Private strENV0005 As String                'ENV=5

#End Region

#Region "Disposeメソッド"

    ''' <summary>
    ''' Drops the references held in the fields only when disposing is True. A False call does
    ''' nothing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            pForm = Nothing
            pPrint = Nothing
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = 0
        End If
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ（フォーム・プロパティを使用する為、必要）
    ''' </summary>
    Public Sub New(ByVal pForm As frmBase, ByVal pPrint As Boolean, ByVal pTitle As String, ByVal pCondition As String, ByRef pCliSearch As XSP.clsSearch, ByVal pTblCd As String, ByVal pPattern As String)
        ' Only stores the arguments; nothing is checked or queried until exeReport. A null form or
        ' search object therefore surfaces later, as an exception at pForm.Name in exeReport or at
        ' pCliSearch.getSearch in setSQL.
        Me.pForm = pForm
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        Me.pPattern = pPattern
    End Sub
#End Region

#Region "帳票出力メソッド"
    ''' <summary>
    ''' 【詳細仕様】
    ''' 　帳票出力の大本となる処理
    ''' 　引数のENUMは呼び出し元のボタンを判別するために使用する。
    ''' 　①
    ''' 　②
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function exeReport() As Boolean
        ' Returns True only when AcPrint succeeds. It returns False when no print setting exists,
        ' when the pattern is unknown, when the work table has no rows for this host (after
        ' showing E0004), or when printing fails. Any exception passes to the caller unchanged,
        ' after Finally has released the local helpers.
        logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReport", _
              CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力処理 Start")
        Dim objXTMPRINTSETTINGAC As XSP.clsXTM_PRINTSETTING_ACCESS
        Dim objComs As XSP.clsCom
        Dim iRec As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing

        Dim sPath As String = Nothing
        Dim bResult As Boolean = False

        Try
            Dim sTitleArray() As String        'タイトル分割データ配列
            objXTMPRINTSETTINGAC = New clsXTM_PRINTSETTING_ACCESS
            objComs = New XSP.clsCom

            'ENV設定
            strENV0005 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0005)

            ' Title and subtitle arrive joined by a comma. For "List,Sub", pTitle becomes "List"
            ' and pSubTitle "Sub", and any part after a second comma is dropped. With no comma,
            ' Split returns one element and reading index 1 throws IndexOutOfRangeException.
            ' strENV0005, loaded just above, is read only by GetMTI_HSP_CHK7, so it has to be set
            ' before exeReportPre runs.
            sTitleArray = Split(pTitle, ",")
            pTitle = sTitleArray(0)         'タイトル
            pSubTitle = sTitleArray(1)      '副題

            ' The print setting is looked up by form name and class name. If none exists, the
            ' method returns False before touching the database, so neither a report nor a message
            ' appears.
            iRec = objXTMPRINTSETTINGAC.getAccessSettingOneRec(pForm.Name, Me.GetType.Name)
            If iRec Is Nothing Then
                Return False
            End If
            ' The report file path comes from FILE_NM in the setting, and REPORT_NM and
            ' NUMBERPRINTED from the same record are used further on.
            sPath = objComs.setReportPath(iRec.FILE_NM)
            ' Both Using blocks dispose their objects on every path, including the early Returns
            ' inside them.
            Using objRepo As New XSP.clsReportFunc(pForm, sPath, iRec.REPORT_NM, pPrint)
                ' The connection is scoped to data preparation only. It is disposed before AcPrint
                ' runs, so printing reads data that was already written.
                Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    ' Clears the previous header for this report ID and this host's old work rows
                    ' before any check runs. Without this, rows from an earlier run would be
                    ' counted and printed again. The report ID is the class name, the same value
                    ' getHeaderData writes as PRT_ID.
                    objRepo.exeHeaderDel(db, Me.GetType.Name, True)
                    objRepo.exeWorkDel(db, _
                                       " DELETE " & _
                                       "	FROM " & _
                                       "		MTW_CHK_HSP_OBJECT " & _
                                       " WHERE " & _
                                       "		HOST_NM = @HOST_NM", "@HOST_NM", True)

                    ' exeReportPre returns False only for an unrecognised pattern. The checks
                    ' themselves report errors by throwing, not through this result.
                    If Not exeReportPre(db) Then
                        Return False
                    End If

                    'ココでワークに件数がない場合、対象データなし
                    If GetPrtDatCnt(db) = 0 Then
                        ' Reached when the host's work rows count to zero, whether because nothing
                        ' failed the check or because the check inserted nothing. bResult is still
                        ' False here, so the caller sees False after the message.
                        pForm.showMsg("E0004", Nothing, Nothing)
                        Return bResult
                    End If

                    ' The header is written only once data is known to exist, so an empty run
                    ' leaves no header row behind.
                    objRepo.exeHeaderIns(db, getHeaderData, True)
                End Using

                '組まれた帳票情報をもとにプレビュー表示、印刷を行う
                If objRepo.AcPrint(iRec.NUMBERPRINTED) = False Then
                    ' The result depends only on AcPrint's Boolean outcome; the work rows and
                    ' header stay in the tables either way.
                    bResult = False
                Else
                    bResult = True
                End If
            End Using

            Return bResult
        Catch ex As Exception
            ' A plain Throw keeps the original stack trace. The Finally block still runs before
            ' the exception leaves the method.
            Throw
        Finally
            objXTMPRINTSETTINGAC = Nothing
            iRec = Nothing
            objComs = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 【詳細仕様】
    '''  ケース0
    '''  　テンポラリデータ作成の為のプロシージャ  
    '''  ①
    '''  ②
    '''  ③
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function exeReportPre(ByRef db As XCM.clsDB) As Boolean

        ' Dispatches on pPattern. Patterns 1_3 to 1_6 and 2_1 fill the work table with one
        ' statement through GetPrtDat, while 1_1, 1_2 and 1_7 compare dates in code and insert
        ' rows one by one. Any recognised pattern returns True even when nothing was inserted,
        ' because GetPrtDatCnt in exeReport decides whether there is anything to print.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReportPre", _
                CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ準備処理 Start")

        Try

            ' String comparison against the button-name constants; only one branch runs per call.
            Select Case pPattern
                Case sBTN_PTN_1_1   '⑥ MTI_HSP.入院日 < 前のMTI_HSP.退院日
                    Call GetMTI_HSP_CHK1(db)
                Case sBTN_PTN_1_2   '⑥ MTI_HSP.退院日 > 後のMTI_HSP.入院日
                    Call GetMTI_HSP_CHK2(db)
                Case sBTN_PTN_1_3   '⑥ 全てのMTI_HSPの退院日 > 全てのMTI_CHの開始日
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK3)
                Case sBTN_PTN_1_4   '⑥ ★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.退院患者条件コード≠“Null”
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK4)
                Case sBTN_PTN_1_5   '⑥ ★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.主な診断_主な診断群コード≠“Null”
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK5)
                Case sBTN_PTN_1_6   '⑥ ★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.手術_手術・処置コード≠“Null”
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK6)
                Case sBTN_PTN_1_7   '⑥ 1.入退院歴内の科歴の前後関係に問題があるもの
                    Call GetMTI_HSP_CHK7(db)
                Case sBTN_PTN_2_1   '⑥ `MTI_HSP.退院日≠MTI_DEATH.死亡日時 ,  `MTI_HSP.アウトカムコード=“40"
                    Call GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK1)
                ' Unknown patterns write nothing and return False, and exeReport then returns
                ' False with no message.
                Case Else
                    Return False
            End Select

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    '2015/11/25 標準EX暫定対応
    ''' <summary>
    ''' 【詳細仕様】
    ''' 　帳票出力用データが存在するか判定
    ''' 　①
    ''' 　②
    ''' </summary>
    ''' <param name="db">インスタンス</param>
    ''' <returns>0：存在しない　0以外：存在する</returns>
    ''' <remarks></remarks>
    Private Function GetPrtDatCnt(ByRef db As XCM.clsDB) As Integer
        ' Counts this host's rows in the work table. COUNT(*) always yields one row, so the loop
        ' reads COUNTER once and exits. The initial 0 is returned only if no row comes back at
        ' all.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDatCnt", _
                CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ件数の確認 Start")
        Dim Ret As Integer = 0

        Try
            Using dt As New DataTable
                ' The sql argument is omitted, so setSQL keeps the statement text to itself and
                ' only loads it into db. The host-name parameter is bound here afterwards.
                Call setSQL(db, , Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT)
                db.setParamDa("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                db.setValDa("@HOST_NM", clsConst.CST_HOST_NM)
                db.execQueryDa(dt)
                For Each row As DataRow In dt.Rows
                    ' COUNTER is converted implicitly to Integer, and Exit For guards against
                    ' reading more than the first row.
                    Ret = row("COUNTER")
                    Exit For
                Next
            End Using

            Return Ret
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Used for checks that finish in a single statement. setSQL builds an INSERT…SELECT through
    ''' setSubSqlIns and binds its parameters, and execNonQuery writes the qualifying histories
    ''' straight into the work table. The row count from execNonQuery is not used; exeReport counts
    ''' the rows afterwards.
    ''' </summary>
    Private Sub GetPrtDat(ByRef db As XCM.clsDB, ByVal tbltyp As Enum_SQLID)
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDat", _
                CST_LOG_PRODUCT, CST_LOG_CLASS, "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")
        Try

            Call setSQL(db, , tbltyp)
            db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　① MTI_HSP.入院日 < 前のMTI_HSP.退院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetMTI_HSP_CHK1(ByRef db As XCM.clsDB)
        ' For each history from the filtered base query, fetches the same patient's earlier
        ' histories in descending HSP_HISTORY_NO order and checks only the first of them, the one
        ' just before. A history is flagged when its HSP_DT is earlier than that previous
        ' OUT_HSP_DT. Example: admitted on day 10 while the previous stay ended on day 12 is
        ' flagged; day 12 against day 12 is not.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_HSP_CHK1", _
             CST_LOG_PRODUCT, CST_LOG_CLASS, "入院日が前の退院日よりも過去日のチェック Start")

        Dim dt1 As DataTable = Nothing
        Dim dt2 As DataTable = Nothing

        Dim iHSP_HISTORY_NO As Integer
        Dim sBYOREKI_NO As String
        Dim sPATIENT_NO As String
        Dim sPATIENT_NM As String
        Dim sDEPT_CD As String
        Dim sDOCTOR_CD As String
        Dim sOUT_HSP_DT As String
        Dim sHSP_DT As String

        Try
            ' The tables are created inside Try so the Finally block can dispose whichever of them
            ' exist.
            dt1 = New DataTable
            dt2 = New DataTable

            ' The base query is filtered by the current search conditions. The per-history query
            ' built in the loop is not.
            Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_BASE)

            db.execQueryDa(dt1)

            For Each row1 As DataRow In dt1.Rows
                sPATIENT_NO = row1.Item("PATIENT_NO").ToString
                ' Converted implicitly to Integer because it is bound as an INTEGER parameter
                ' below.
                iHSP_HISTORY_NO = row1.Item("HSP_HISTORY_NO")
                ' A null HSP_DT becomes an empty string through ToString, which makes the
                ' comparison below skip this history.
                sHSP_DT = row1.Item("HSP_DT").ToString

                ' Reset for every history so that values from a previously flagged history cannot
                ' reach the insert for this one.
                sOUT_HSP_DT = Nothing
                sBYOREKI_NO = Nothing
                sPATIENT_NM = Nothing
                sDEPT_CD = Nothing
                sDOCTOR_CD = Nothing

                ' One DataTable is reused for every history, so it is cleared before each fill.
                dt2.Clear()
                ' setSQL runs again for every history, which also calls pCliSearch.getSearch each
                ' time, before the two parameters are bound to the new statement.
                Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_CHK1)
                db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                db.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                db.setValDa("@PATIENT_NO", sPATIENT_NO)
                db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                db.execQueryDa(dt2)
                For Each row2 As DataRow In dt2.Rows
                    sOUT_HSP_DT = row2.Item("OUT_HSP_DT").ToString

                    '2015/12/16 仮　免責
                    If Not String.IsNullOrEmpty(sHSP_DT) AndAlso Not String.IsNullOrEmpty(sOUT_HSP_DT) AndAlso DateTime.Parse(sHSP_DT) < DateTime.Parse(sOUT_HSP_DT) Then
                        ' Reached only when both dates are present and the current admission
                        ' precedes the previous discharge. Report columns come from the current
                        ' history, but the OUT_HSP_DT stored is the previous stay's discharge
                        ' date, so the list shows the date the admission conflicts with.
                        sBYOREKI_NO = row1.Item("BYOREKI_NO").ToString
                        sPATIENT_NM = row1.Item("PATIENT_NM").ToString
                        sDEPT_CD = row1.Item("DEPT_CD").ToString
                        sDOCTOR_CD = row1.Item("DOCTOR_CD").ToString
                        Call InsMTW_CHK_HSP_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sBYOREKI_NO, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sOUT_HSP_DT, Nothing, Nothing, Nothing)
                    End If
                    ' Only the first row is compared, which is the nearest earlier history. A
                    ' patient's first history returns no rows, so it is never checked.
                    Exit For
                Next

            Next

        Catch ex As Exception
            Throw
        Finally
            ' Disposal runs whether the loop finished or threw, and fields are not touched here.
            If dt1 IsNot Nothing Then dt1.Dispose()
            If dt2 IsNot Nothing Then dt2.Dispose()

            dt1 = Nothing
            dt2 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　① MTI_HSP.退院日 > 後のMTI_HSP.入院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetMTI_HSP_CHK2(ByRef db As XCM.clsDB)
        ' Mirror of GetMTI_HSP_CHK1 looking forward. For each filtered history, fetches the
        ' patient's later histories in ascending order and compares only the next one. A history
        ' is flagged when its own OUT_HSP_DT is after that next HSP_DT.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_HSP_CHK2", _
             CST_LOG_PRODUCT, CST_LOG_CLASS, "退院日が次の入院日よりも未来日のチェック Start")

        Dim dt1 As DataTable = Nothing
        Dim dt2 As DataTable = Nothing

        Dim iHSP_HISTORY_NO As Integer
        Dim sBYOREKI_NO As String
        Dim sPATIENT_NO As String
        Dim sPATIENT_NM As String
        Dim sDEPT_CD As String
        Dim sDOCTOR_CD As String
        Dim sHSP_DT As String
        Dim sOUT_HSP_DT As String

        Try
            dt1 = New DataTable
            dt2 = New DataTable

            Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_BASE)

            db.execQueryDa(dt1)

            For Each row1 As DataRow In dt1.Rows
                sPATIENT_NO = row1.Item("PATIENT_NO").ToString
                iHSP_HISTORY_NO = row1.Item("HSP_HISTORY_NO")

                sHSP_DT = Nothing
                ' Taken from the current history and kept for the insert, so this check stores the
                ' flagged stay's own discharge date. GetMTI_HSP_CHK1 stores the neighbouring
                ' stay's date instead.
                sOUT_HSP_DT = row1.Item("OUT_HSP_DT").ToString
                sBYOREKI_NO = Nothing
                sPATIENT_NM = Nothing
                sDEPT_CD = Nothing
                sDOCTOR_CD = Nothing

                ' Cleared and refilled for each history, since one DataTable serves the whole
                ' loop.
                dt2.Clear()

                ' Rebuilt per history with @HSP_HISTORY_NO as the lower bound, so only later
                ' histories come back.
                Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_CHK2)
                db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                db.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                db.setValDa("@PATIENT_NO", sPATIENT_NO)
                db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                db.execQueryDa(dt2)
                For Each row2 As DataRow In dt2.Rows
                    sHSP_DT = row2.Item("HSP_DT").ToString

                    ' Example: discharged on day 20 while the next stay began on day 18, so this
                    ' history is flagged. Discharge on day 18 with the next admission on day 18 is
                    ' not flagged, because the test is strictly greater. An empty date on either
                    ' side skips the comparison.
                    If Not String.IsNullOrEmpty(sOUT_HSP_DT) AndAlso Not String.IsNullOrEmpty(sHSP_DT) AndAlso DateTime.Parse(sOUT_HSP_DT) > DateTime.Parse(sHSP_DT) Then
                        ' Remaining report columns come from the current history row.
                        sBYOREKI_NO = row1.Item("BYOREKI_NO").ToString
                        sPATIENT_NM = row1.Item("PATIENT_NM").ToString
                        sDEPT_CD = row1.Item("DEPT_CD").ToString
                        sDOCTOR_CD = row1.Item("DOCTOR_CD").ToString
                        Call InsMTW_CHK_HSP_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sBYOREKI_NO, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sOUT_HSP_DT, Nothing, Nothing, Nothing)
                    End If
                    ' Only the nearest later history is compared. A patient's latest history has
                    ' none, so it is never flagged here.
                    Exit For
                Next
            Next

        Catch ex As Exception
            Throw
        Finally
            If dt1 IsNot Nothing Then dt1.Dispose()
            If dt2 IsNot Nothing Then dt2.Dispose()

            dt1 = Nothing
            dt2 = Nothing
        End Try
    End Sub

    '2015/12/25 ロジック修正★対象には含めない
    ''' <summary>
    ''' 【詳細仕様】
    ''' 　2015/12/08 仕様変更：待機入院の場合は引き継ぎ扱いとする
    ''' 　① 1.入退院歴内の科歴の前後関係に問題があるもの
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetMTI_HSP_CHK7(ByRef db As XCM.clsDB)
        ' For each filtered history, reads its MTI_CH rows in CH_NO order and compares each row's
        ' START_DT with the END_DT of the row before it. The rule used depends on strENV0005. The
        ' first break flags the history, inserts one work row and stops checking that history. Any
        ' strENV0005 value other than "0" or "1" flags nothing.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetMTI_HSP_CHK7", _
             CST_LOG_PRODUCT, CST_LOG_CLASS, "入退院歴内の科歴の前後関係チェック Start")

        Dim dt1 As DataTable = Nothing
        Dim dt2 As DataTable = Nothing

        Dim iHSP_HISTORY_NO As Integer
        Dim sBYOREKI_NO As String
        Dim sPATIENT_NO As String
        Dim sPATIENT_NM As String
        Dim sDEPT_CD As String
        Dim sDOCTOR_CD As String
        Dim sCH_STARTDT As String
        Dim sPrevCH_ENDDT As String
        Dim sWork As String
        Dim sOUT_HSP_DT As String

        Try
            dt1 = New DataTable
            dt2 = New DataTable

            Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB1)
            db.execQueryDa(dt1)

            For Each row1 As DataRow In dt1.Rows
                sPATIENT_NO = row1("PATIENT_NO")
                iHSP_HISTORY_NO = row1("HSP_HISTORY_NO")

                sOUT_HSP_DT = Nothing
                sBYOREKI_NO = Nothing
                sPATIENT_NM = Nothing
                sDEPT_CD = Nothing
                sDOCTOR_CD = Nothing
                sCH_STARTDT = Nothing
                ' The previous end date is reset for each history, so the first ward row of one
                ' history is never compared with the last row of another.
                sPrevCH_ENDDT = Nothing

                dt2.Clear()
                Call setSQL(db, , Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB2)
                db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                db.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                db.setParamDa("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                db.setValDa("@PATIENT_NO", sPATIENT_NO)
                db.setValDa("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
                ' Fills the subquery that drops ward rows whose START_CNL_CD appears in
                ' MTM_HSP_CNL with FIXED_CD 9. The same literal excludes codes in the CHK3
                ' statement.
                db.setValDa("@FIXED_CD", 9)
                db.execQueryDa(dt2)

                For Each row2 As DataRow In dt2.Rows
                    ' Declared with an initialiser inside the loop, so it starts as False for
                    ' every ward row.
                    Dim bSet As Boolean = False
                    ' sCH_STARTDT holds the current row's START_DT and sPrevCH_ENDDT the
                    ' previous row's END_DT. On the first row sPrevCH_ENDDT is still Nothing,
                    ' so the first ward row is never flagged.
                    sCH_STARTDT = row2("START_DT").ToString
                    ' strENV0005 was loaded at the start of exeReport and selects how strict the
                    ' continuity rule is.
                    Select Case strENV0005
                        Case "0"
                            ' Mode "0" needs each start to equal the previous end exactly. With
                            ' the previous end on day 12, a start on day 12 passes and day 13 or
                            ' day 11 is flagged. The values are compared as full DateTime values,
                            ' so a time-of-day difference also counts.
                            If Not String.IsNullOrEmpty(sCH_STARTDT) AndAlso Not String.IsNullOrEmpty(sPrevCH_ENDDT) AndAlso DateTime.Parse(sCH_STARTDT) <> DateTime.Parse(sPrevCH_ENDDT) Then
                                '開始≠終了(順なので・・・)
                                bSet = True
                            End If
                        Case "1"
                            If Not String.IsNullOrEmpty(sCH_STARTDT) AndAlso Not String.IsNullOrEmpty(sPrevCH_ENDDT) Then
                                ' Mode "1" accepts a start equal to the previous end or exactly
                                ' one day after it. With the previous end on day 12, starts on day
                                ' 12 and day 13 pass, while day 14 (a gap) and day 11 (an overlap)
                                ' are flagged.
                                Dim tmpDt As DateTime = DateTime.Parse(sCH_STARTDT)
                                ' The DateTime from AddDays is converted implicitly to text here
                                ' and parsed back below, so it depends on the current culture's
                                ' date format round-tripping.
                                sWork = tmpDt.AddDays(-1)
                                If DateTime.Parse(sCH_STARTDT) = DateTime.Parse(sPrevCH_ENDDT) OrElse DateTime.Parse(sWork) = DateTime.Parse(sPrevCH_ENDDT) Then
                                    '直前・直後・待機入院は対象外★
                                Else
                                    ' Any other relation between the two dates, including an
                                    ' overlap, marks this history.
                                    bSet = True
                                End If
                            Else
                                '次データなし(手前は次がＯＫもしくは対象外が確定済)
                            End If
                        ' With an unrecognised setting, bSet stays False for every row, so this
                        ' check writes nothing.
                        Case Else
                            '対象外
                    End Select

                    ' Values for the insert come from the history row, and the discharge date
                    ' stored is that history's own OUT_HSP_DT. Exit For limits each history to at
                    ' most one work row.
                    If bSet Then
                        sOUT_HSP_DT = row1("OUT_HSP_DT").ToString
                        sBYOREKI_NO = row1("BYOREKI_NO").ToString
                        sPATIENT_NM = row1("PATIENT_NM").ToString
                        sDEPT_CD = row1("DEPT_CD").ToString
                        sDOCTOR_CD = row1("DOCTOR_CD").ToString
                        Call InsMTW_CHK_HSP_OBJECT(db, sPATIENT_NO, iHSP_HISTORY_NO, sBYOREKI_NO, sPATIENT_NM, sDEPT_CD, sDOCTOR_CD, sOUT_HSP_DT, Nothing, Nothing, Nothing)
                        Exit For
                    End If

                    ' Saved after the check so the next row compares against this row's end. An
                    ' empty END_DT here makes the next row's comparison skip, and the comparison
                    ' resumes one row later.
                    sPrevCH_ENDDT = row2("END_DT").ToString
                Next

            Next

        Catch ex As Exception
            Throw
        Finally
            If dt1 IsNot Nothing Then dt1.Dispose()
            If dt2 IsNot Nothing Then dt2.Dispose()

            dt1 = Nothing
            dt2 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　各テーブル単位で処理するSQLとパラメーターを設定する。
    ''' 　プロシージャ名でなく、SQL種類IDを使用すること！
    ''' 　PRIMARY KEYとなる場合は、必ず追加する事！
    ''' 　引数のENUMPrintSqlIdを利用してSQL文を判定すること。
    ''' 　②
    ''' 　②
    ''' 　②
    ''' </summary>
    ''' <param name="db">DBインスタンス</param>
    ''' <param name="prcId">定数ENUM</param>
    ''' <remarks></remarks>
    Private Sub setSQL(ByRef db As XCM.clsDB, Optional ByRef sql As String = Nothing, Optional ByVal prcId As Integer = 0)
        ' Loads one statement into db for the given prcId. Filtered SELECTs go through setSubSql,
        ' INSERT…SELECTs through setSubSqlIns (both fill {0} with the search WHERE), and fixed
        ' statements are set directly for the caller to bind afterwards. The optional sql argument
        ' is used only as working text, since no caller passes it. prcId 0 or an unlisted value
        ' sets no statement.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSQL", _
               CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")
        Try
            Dim WhereStr As String = Nothing

            'Finderボタンが押下されている場合、
            '検索条件を取得する
            If pCliSearch.getSearch(pForm) = False Then
                ' When getSearch returns False, the method returns without setting any statement
                ' and without raising an error. The callers do not test for this and go on to bind
                ' and execute.
                Exit Sub
            End If
            'ココにデータ抽出用SQLを定義する
            Select Case prcId                                           '処理ID判定
                ' LEFT JOIN keeps histories that have no XTI_BASICINFO row, and their PATIENT_NM
                ' comes back null. The {0} slot receives the search WHERE, and True is the condFlg
                ' given to getSqlWhere.
                Case Enum_SQLID.SQLID_MTI_HSP_BASE
                    Call setSubSql(db, _
                        " SELECT " & _
                        "		MTI_HSP.PATIENT_NO, " & _
                        "		XTI_BASICINFO.PATIENT_NM, " & _
                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                        "		MTI_HSP.HSP_DT, " & _
                        "		MTI_HSP.OUT_HSP_DT, " & _
                        "		MTI_HSP.BYOREKI_NO, " & _
                        "		MTI_HSP.DEPT_CD, " & _
                        "		MTI_HSP.DOCTOR_CD " & _
                        "	FROM " & _
                        "		MTI_HSP " & _
                        "			LEFT JOIN " & _
                        "				XTI_BASICINFO " & _
                        "			ON " & _
                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO  {0}", True)
                ' Selects the patient's earlier histories. The DESC order below makes the first
                ' row the one just before the current history, which is the only row
                ' GetMTI_HSP_CHK1 reads.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK1
                    sql = _
                        " SELECT " & _
                        "		MTI_HSP.PATIENT_NO, " & _
                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                        "		MTI_HSP.HSP_DT, " & _
                        "		MTI_HSP.OUT_HSP_DT " & _
                        "	FROM " & _
                        "		MTI_HSP " & _
                        "	WHERE " & _
                        "		MTI_HSP.PATIENT_NO = @PATIENT_NO " & _
                        "    AND " & _
                        "		MTI_HSP.HSP_HISTORY_NO < @HSP_HISTORY_NO"
                    sql = sql & _
                        " ORDER BY " & _
                        "		MTI_HSP.PATIENT_NO, " & _
                        "		MTI_HSP.HSP_HISTORY_NO DESC "
                    ' The Da variants (setSQLDa, setParamDa, setValDa) pair with execQueryDa for
                    ' queries read into a DataTable. The plain setSQL, setParam and setVal pair
                    ' with execNonQuery, and the class keeps to this pairing.
                    db.setSQLDa(sql, False)
                    ' The statement text is printed only while a debugger is attached, so normal
                    ' runs produce no output.
                    If Debugger.IsAttached Then Debug.Print(sql)
                ' Selects the patient's later histories in ascending order, so the first row is
                ' the next history, which is the only row GetMTI_HSP_CHK2 reads.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK2
                    sql = _
                        " SELECT " & _
                        "		MTI_HSP.PATIENT_NO, " & _
                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                        "		MTI_HSP.HSP_DT, " & _
                        "		MTI_HSP.OUT_HSP_DT " & _
                        "	FROM " & _
                        "		MTI_HSP " & _
                        "	WHERE " & _
                        "		MTI_HSP.PATIENT_NO = @PATIENT_NO " & _
                        "    AND " & _
                        "		MTI_HSP.HSP_HISTORY_NO > @HSP_HISTORY_NO"
                    sql = sql & _
                        " ORDER BY " & _
                        "		MTI_HSP.PATIENT_NO, " & _
                        "		MTI_HSP.HSP_HISTORY_NO "
                    db.setSQLDa(sql, False)
                    If Debugger.IsAttached Then Debug.Print(sql)
                ' Inserts without a column list, so the SELECT must supply all thirteen work-table
                ' columns in table order; the three NULLs fill CODE, RECORD_MNGSTATUS_CD and
                ' REG_PERSON_CD. Ward rows are kept when their END_OUTCOME_CD maps to FIXED_CD 3
                ' and their START_CNL_CD maps to a FIXED_CD other than 9. ISNULL lets a null
                ' FIXED_CD count as not 9. HAVING COUNT(*) > 1 keeps histories with two or more
                ' such ward rows.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK3
                    Call setSubSqlIns(db, _
                                   " INSERT INTO " & _
                                        "		MTW_CHK_HSP_OBJECT " & _
                                        "	SELECT @HOST_NM, " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT, " & _
                                        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                        "	 FROM " & _
                                        "		MTI_HSP " & _
                                        "			INNER JOIN " & _
                                        "				XTI_BASICINFO " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                        "			INNER JOIN " & _
                                        "				MTI_CH " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                        "				AND " & _
                                        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                        "			INNER JOIN " & _
                                        "				MTM_OUT_HSP_OUTCOME " & _
                                        "			ON " & _
                                        "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                        "				AND " & _
                                        "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD_A" & _
                                        "			INNER JOIN " & _
                                        "				MTM_HSP_CNL " & _
                                        "			ON " & _
                                        "				MTI_CH.START_CNL_CD = MTM_HSP_CNL.HSP_CNL_CD " & _
                                        "				AND " & _
                                        "				ISNULL(MTM_HSP_CNL.FIXED_CD, '') <> @FIXED_CD_B {0}" & _
                                        "	GROUP BY " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT " & _
                                        "	HAVING " & _
                                        "		COUNT(*) > 1 " _
                                        , True)
                    ' These parameters are added after setSubSqlIns has installed the statement
                    ' and the search parameters, so both sets apply to the same execution.
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@FIXED_CD_A", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@FIXED_CD_B", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    ' Two literal codes for the two FIXED_CD filters, passed to parameters
                    ' declared as STRING.
                    db.setVal("@FIXED_CD_A", 3)
                    db.setVal("@FIXED_CD_B", 9)
                    ' Every row inserted in one run carries the same login ID and a timestamp
                    ' taken at statement build time.
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                ' The parenthesised join links ward rows to MTI_DISEASE rows on patient, history
                ' and CH_NO, keeping only disease rows whose HSP_CHANCE_DISEASE_FLG equals the
                ' bound value. HAVING COUNT(*) > 1 then keeps histories with more than one
                ' matching disease row across all their ward rows. One matching row is not enough.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK4
                    Call setSubSqlIns(db, _
                                   " INSERT INTO " & _
                                        "		MTW_CHK_HSP_OBJECT " & _
                                        "	SELECT @HOST_NM, " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT, " & _
                                        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                        "	FROM " & _
                                        "		MTI_HSP " & _
                                        "			INNER JOIN " & _
                                        "				XTI_BASICINFO " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                        "			INNER JOIN " & _
                                        "				(MTI_CH " & _
                                        "					INNER JOIN " & _
                                        "						MTI_DISEASE " & _
                                        "					ON " & _
                                        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                                        "						AND " & _
                                        "						MTI_DISEASE.HSP_CHANCE_DISEASE_FLG = @HSP_CHANCE_DISEASE_FLG) " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                        "				AND " & _
                                        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                        " {0}" & _
                                        "	GROUP BY " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT " & _
                                        "	HAVING " & _
                                        "		COUNT(*) > 1 " _
                                        , True)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@HSP_CHANCE_DISEASE_FLG", XCM.clsDB.Enum_dbType.INTEGER)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    ' The flag value -1 is bound as an INTEGER, unlike the string-typed FIXED_CD
                    ' parameters.
                    db.setVal("@HSP_CHANCE_DISEASE_FLG", -1)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                ' Same shape as the CHK4 statement, but it matches on DISEASE_MED_RES_FLG1, and
                ' again only histories with more than one matching disease row qualify.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK5
                    Call setSubSqlIns(db, _
                                   " INSERT INTO " & _
                                        "		MTW_CHK_HSP_OBJECT " & _
                                        "	SELECT @HOST_NM, " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT, " & _
                                        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                        "	FROM " & _
                                        "		MTI_HSP " & _
                                        "			INNER JOIN " & _
                                        "				XTI_BASICINFO " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                        "			INNER JOIN " & _
                                        "				(MTI_CH " & _
                                        "					INNER JOIN " & _
                                        "						MTI_DISEASE " & _
                                        "					ON " & _
                                        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                                        "						AND " & _
                                        "						MTI_DISEASE.DISEASE_MED_RES_FLG1 = @DISEASE_MED_RES_FLG1) " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                        "				AND " & _
                                        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                        " {0}" & _
                                        "	GROUP BY " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT " & _
                                        "	HAVING " & _
                                        "		COUNT(*) > 1 " _
                                        , True)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@DISEASE_MED_RES_FLG1", XCM.clsDB.Enum_dbType.INTEGER)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@DISEASE_MED_RES_FLG1", -1)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                ' Same shape again, matching on DISEASE_MED_RES_FLG2. Of the three disease checks,
                ' only the flag column and parameter differ.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK6
                    Call setSubSqlIns(db, _
                                   " INSERT INTO " & _
                                        "		MTW_CHK_HSP_OBJECT " & _
                                        "	SELECT @HOST_NM, " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT, " & _
                                        "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                        "	FROM " & _
                                        "		MTI_HSP " & _
                                        "			INNER JOIN " & _
                                        "				XTI_BASICINFO " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                        "			INNER JOIN " & _
                                        "				(MTI_CH " & _
                                        "					INNER JOIN " & _
                                        "						MTI_DISEASE " & _
                                        "					ON " & _
                                        "						MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " & _
                                        "						AND " & _
                                        "						MTI_CH.CH_NO = MTI_DISEASE.CH_NO " & _
                                        "						AND " & _
                                        "						MTI_DISEASE.DISEASE_MED_RES_FLG2 = @DISEASE_MED_RES_FLG2) " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                        "				AND " & _
                                        "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                        " {0}" & _
                                        "	GROUP BY " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT " & _
                                        "	HAVING " & _
                                        "		COUNT(*) > 1 " _
                                        , True)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@DISEASE_MED_RES_FLG2", XCM.clsDB.Enum_dbType.INTEGER)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@DISEASE_MED_RES_FLG2", -1)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                ' Same history list as the base query minus HSP_DT, filtered by the search
                ' conditions. LEFT JOIN keeps histories with no basic-info row.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB1
                    Call setSubSql(db, _
                                  " SELECT " & _
                                        "		MTI_HSP.PATIENT_NO, " & _
                                        "		MTI_HSP.HSP_HISTORY_NO, " & _
                                        "		MTI_HSP.BYOREKI_NO, " & _
                                        "		XTI_BASICINFO.PATIENT_NM, " & _
                                        "		MTI_HSP.DEPT_CD, " & _
                                        "		MTI_HSP.DOCTOR_CD, " & _
                                        "		MTI_HSP.OUT_HSP_DT " & _
                                        "	FROM " & _
                                        "		MTI_HSP " & _
                                        "			LEFT JOIN " & _
                                        "				XTI_BASICINFO " & _
                                        "			ON " & _
                                        "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                        "	{0}" _
                                        , True)
                ' Reads one history's ward rows in CH_NO order with no search filter, since the
                ' history itself was already filtered. Rows with a null START_CNL_CD also drop
                ' out, because NOT IN gives unknown for null.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB2
                    sql = "SELECT START_DT,END_DT" & _
                          "	 FROM MTI_CH" & _
                          "	WHERE PATIENT_NO = @PATIENT_NO" & _
                          "	  AND HSP_HISTORY_NO = @HSP_HISTORY_NO " & _
                          "  AND START_CNL_CD NOT IN ( SELECT HSP_CNL_CD FROM MTM_HSP_CNL WHERE FIXED_CD = @FIXED_CD)" & _
                          "	ORDER BY CH_NO"
                    db.setSQLDa(sql, False)
                    If Debugger.IsAttached Then Debug.Print(sql)

                ' Selects histories whose discharge outcome maps to FIXED_CD 3 and whose
                ' OUT_HSP_DT differs from a death record's DEATH_DT. DISTINCT is needed because
                ' the MTI_CH join repeats each history once per ward row. A null on either side of
                ' <> drops the row, and a patient with several death rows can match on any of
                ' them.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK1
                    Call setSubSqlIns(db, _
                                      " INSERT INTO " & _
                                           "		MTW_CHK_HSP_OBJECT " & _
                                           "	SELECT " & _
                                           "		DISTINCT @HOST_NM, " & _
                                           "		MTI_HSP.PATIENT_NO, " & _
                                           "		MTI_HSP.HSP_HISTORY_NO, " & _
                                           "		MTI_HSP.BYOREKI_NO, " & _
                                           "		XTI_BASICINFO.PATIENT_NM, " & _
                                           "		MTI_HSP.DEPT_CD, " & _
                                           "		MTI_HSP.DOCTOR_CD, " & _
                                           "		MTI_HSP.OUT_HSP_DT, " & _
                                           "		NULL, NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                           "	FROM " & _
                                           "		MTI_HSP " & _
                                           "			INNER JOIN " & _
                                           "				XTI_BASICINFO " & _
                                           "			ON " & _
                                           "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                           "			INNER JOIN " & _
                                           "				MTI_CH " & _
                                           "			ON " & _
                                           "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                           "				AND " & _
                                           "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                           "			INNER JOIN " & _
                                           "				MTM_OUT_HSP_OUTCOME " & _
                                           "			ON " & _
                                           "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                           "				AND " & _
                                           "				MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD " & _
                                           "			INNER JOIN " & _
                                           "				MTI_DEATH " & _
                                           "			ON " & _
                                           "				MTI_HSP.PATIENT_NO = MTI_DEATH.PATIENT_NO " & _
                                           "				AND " & _
                                           "				MTI_HSP.OUT_HSP_DT <> MTI_DEATH.DEATH_DT " & _
                                           "	{0}", True)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@FIXED_CD", 3)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                ' Used by GetPrtDatCnt. It filters on the same HOST_NM the inserts write, so other
                ' hosts' rows are ignored.
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT
                    '①チェック入退院対象一覧ワーク・テーブルで件数がない場合、レポート出力はスキップ
                    sql = _
                        " SELECT " & _
                        "		COUNT(*) AS COUNTER " & _
                        "	FROM " & _
                        "		MTW_CHK_HSP_OBJECT  WHERE " & _
                        "		HOST_NM = @HOST_NM"
                    db.setSQLDa(sql, False)
                    If Debugger.IsAttached Then Debug.Print(sql)
                ' The VALUES list is positional, so the parameter order must follow the work
                ' table's column order, the same order the INSERT…SELECT statements produce.
                Case Enum_SQLID.SQLID_INS_MTW_CHK_HSP_OBJECT
                    sql = _
                        " INSERT " & _
                        "	INTO " & _
                        "		MTW_CHK_HSP_OBJECT " & _
                        "	VALUES ( @HOST_NM, @PATIENT_NO, @HSP_HISTORY_NO, @BYOREKI_NO, @PATIENT_NM, @DEPT_CD, @DOCTOR_CD, @OUT_HSP_DT, @CODE, @RECORD_MNGSTATUS_CD , @REG_PERSON_CD, @LASTUPDUSER_CD, @LASTUPD_DT) "
                    ' Uses the plain setSQL because InsMTW_CHK_HSP_OBJECT binds with
                    ' setParam/setVal and runs execNonQuery.
                    db.setSQL(sql, False)
                    If Debugger.IsAttached Then Debug.Print(sql)
            End Select

            '変数へのパラメータ紐づけは、基本使用しない
            '利用する時は、発行したSQLを必ず
            'デバッグエンジン吐き出させること。
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　サブSQL作成処理
    ''' 　①検索系
    ''' 　②検索系2
    ''' 　③
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="sql"></param>
    ''' <param name="condFlg"></param>
    ''' <remarks></remarks>
    Private Sub setSubSql(ByRef db As XCM.clsDB, ByVal sql As String, Optional ByVal condFlg As Boolean = False)
        ' Asks pCliSearch for WHERE text and formats it into {0}. If getSqlWhere returns Nothing,
        ' String.Format inserts an empty string and the query runs unfiltered. The search
        ' parameters are bound after the statement is set, so the caller can still add its own.
        ' The statement text must contain no other braces, or String.Format would throw.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSubSql", _
                              CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")
        Dim whereStr As String = Nothing
        Try
            'Finderボタンが押下されている場合、
            '検索条件を取得する
            whereStr = pCliSearch.getSqlWhere(pTblCd, condFlg)
            ' Formatted a second time for the debug print, giving the same text that was executed.
            db.setSQLDa(String.Format(sql, whereStr), False)
            If Debugger.IsAttached Then Debug.Print(String.Format(sql, whereStr))

            ' Binds the parameters that the WHERE text from getSqlWhere refers to.
            pCliSearch.setDbParamDa(db, pTblCd)

        Catch ex As Exception
            Throw
        Finally
            whereStr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　サブSQL作成処理
    ''' 　①検索系
    ''' 　②検索系2
    ''' 　③
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="sql"></param>
    ''' <param name="condFlg"></param>
    ''' <remarks></remarks>
    Private Sub setSubSqlIns(ByRef db As XCM.clsDB, ByVal sql As String, Optional ByVal condFlg As Boolean = False)
        ' Non-query counterpart of setSubSql, used for the INSERT…SELECT checks: same WHERE
        ' substitution, but setSQL and setDbParam for the execNonQuery path. Its log line names
        ' setSubSql.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "setSubSql", _
                              CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")
        Dim whereStr As String = Nothing
        Try
            'Finderボタンが押下されている場合、
            '検索条件を取得する
            whereStr = pCliSearch.getSqlWhere(pTblCd, condFlg)
            ' The statement is set before the caller adds its own parameters, which setSQL does
            ' right after this returns.
            db.setSQL(String.Format(sql, whereStr), False)
            If Debugger.IsAttached Then Debug.Print(String.Format(sql, whereStr))

            ' Search parameters go through the non-Da binder to match the statement set just
            ' above.
            pCliSearch.setDbParam(db, pTblCd)

        Catch ex As Exception
            Throw
        Finally
            whereStr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　帳票出力用データ格納処理【一覧記載】
    ''' 　データの物件数分、ループさせてデータを追加する。（最重要）
    ''' 　２つ目以降で項目データがない場合、
    ''' 　データの突き合わせは、物件番号（医療）と印刷ログの「返却対象媒体」をキーとして行うこと
    ''' </summary>
    ''' <param name="db">DBインスタンス</param>
    ''' <remarks></remarks>
    Private Sub InsMTW_CHK_HSP_OBJECT(ByRef db As XCM.clsDB, ByVal sPATIENT_NO As String, ByVal iHSP_HISTORY_NO As Integer, _
                                      ByVal sBYOREKI_NO As String, ByVal sPATIENT_NM As String, ByVal sDEPT_CD As String, _
                                      ByVal sDOCTOR_CD As String, ByVal sOUT_HSP_DT As String, ByVal sCODE As String, _
                                      ByVal sRECORD_MNGSTATUS_CD As String, ByVal sREG_PERSON_CD As String)
        ' Writes one row per flagged history found by the date-comparison checks. Every caller in
        ' this class passes Nothing for CODE, RECORD_MNGSTATUS_CD and REG_PERSON_CD. setSQL loads
        ' the INSERT first, and all thirteen parameters are declared and then filled in VALUES
        ' order before execution.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "InsMTW_CHK_HSP_OBJECT", _
            CST_LOG_PRODUCT, CST_LOG_CLASS, "『TW_チェック入退院対象一覧』テーブルへ帳票出力用データ格納 Start")
        Try

            ' setSQL also runs the getSearch gate on every insert, not only when building the
            ' queries.
            Call setSQL(db, , Enum_SQLID.SQLID_INS_MTW_CHK_HSP_OBJECT)

            db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
            db.setParam("@BYOREKI_NO", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NM", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@DEPT_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@DOCTOR_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@OUT_HSP_DT", XCM.clsDB.Enum_dbType.DATE)
            db.setParam("@CODE", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@RECORD_MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@REG_PERSON_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
            ' The host-name constant keys every work row, matching the delete in exeReport and the
            ' count in GetPrtDatCnt.
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)                                     'PC名設定
            db.setVal("@PATIENT_NO", sPATIENT_NO)
            db.setVal("@HSP_HISTORY_NO", iHSP_HISTORY_NO, False)
            db.setVal("@BYOREKI_NO", sBYOREKI_NO)
            db.setVal("@PATIENT_NM", sPATIENT_NM)
            db.setVal("@DEPT_CD", sDEPT_CD)
            db.setVal("@DOCTOR_CD", sDOCTOR_CD)
            ' A date held as text is bound to a DATE-typed parameter; the date-comparison checks
            ' only reach here after parsing it successfully.
            db.setVal("@OUT_HSP_DT", sOUT_HSP_DT)
            db.setVal("@CODE", sCODE)
            db.setVal("@RECORD_MNGSTATUS_CD", sRECORD_MNGSTATUS_CD)
            db.setVal("@REG_PERSON_CD", sREG_PERSON_CD)
            ' The update columns are stamped at insert time with the login ID and the current
            ' clock.
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", DateTime.Now)
            db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 【詳細仕様】
    ''' 　帳票出力にはヘッダー情報編集処理が必要
    ''' 　なるべく単体で使用できるように作成！
    ''' </summary>
    ''' <getHeader>ヘッダ出力処理</getHeader>
    ''' <remarks></remarks>
    Protected Function getHeaderData() As datHeader
        ' Builds the report header from fields set earlier. PRT_ID is the class name, matching the
        ' header delete in exeReport. Title and subtitle are the parts split in exeReport, so
        ' calling this before that split leaves STR1 empty. The local is set to Nothing in Finally
        ' after the Return value is taken, so the caller still gets the object.
        XCM.clsSysMst.logEx(clsSysMst.logLevel.logDBG, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "getHeaderData", _
                 CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダ情報編集 START")
        Dim objHeader As datHeader

        ''******************************************************
        ''帳票タイトル設定
        ''******************************************************
        Try
            objHeader = New datHeader
            With objHeader
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = pTitle
                .STR1 = pSubTitle
                .STR2 = pCondition
                ' The ENV0001 value is read when the header is built, so it reflects the moment of
                ' output.
                .STR3 = XCM.clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0001)   '印刷日時
            End With

            Return objHeader

        Catch ex As Exception
            Throw
        Finally
            objHeader = Nothing
        End Try
    End Function

#End Region

#Region "列挙体"
    ''' <summary>
    ''' Values start at 1 and rise by one in declaration order. prcId's default of 0 in setSQL
    ''' therefore matches no case and sets no statement.
    ''' </summary>
    Private Enum Enum_SQLID
        SQLID_MTI_HSP_BASE = 1         '基本
        SQLID_MTI_HSP_CHK1             'MTI_HSP.入院日 < 前のMTI_HSP.退院日
        SQLID_MTI_HSP_CHK2             'MTI_HSP.退院日 > 後のMTI_HSP.入院日
        SQLID_MTI_HSP_CHK3             '全てのMTI_HSPの退院日 > 全てのMTI_CHの開始日
        SQLID_MTI_HSP_CHK4             '★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.退院患者条件コード≠“Null”
        SQLID_MTI_HSP_CHK5             '★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.主な診断_主な診断群コード≠“Null”
        SQLID_MTI_HSP_CHK6             '★入院ステータス = “入院中”{MTI_HSP.入院患者条件コード ≠ “待時”}なのにも拘らず、MTI_HSP.手術_手術・処置コード≠“Null”
        SQLID_MTI_HSP_CHK7_SUB1        '1.入退院歴内の科歴の前後関係に問題があるもの・・・基本
        SQLID_MTI_HSP_CHK7_SUB2        '1.入退院歴内の科歴の前後関係に問題があるもの・・・
        SQLID_MTI_DEATH_CHK1           '`MTI_HSP.退院日≠MTI_DEATH.死亡日時 ,  `MTI_HSP.アウトカムコード=“40"
        ''' <summary>
        ''' These two IDs belong to no check pattern. GetPrtDatCnt uses the SELECT, and
        ''' InsMTW_CHK_HSP_OBJECT uses the INSERT for every row flagged in code.
        ''' </summary>
        SQLID_SEL_MTW_CHK_HSP_OBJECT   '帳票出力の場合、ココにケースを流用する事。（ヘッダ除く）
        SQLID_INS_MTW_CHK_HSP_OBJECT   '帳票出力の場合、ココにケースを流用する事。（ヘッダ除く）

    End Enum

#End Region

End Class
