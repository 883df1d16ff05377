'******************************************************************************
'*                            クラス定義                                     **
'******************************************************************************
Public Class MAX020R030
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    '******************************************************************************
    '*                              定数定義                                     **
    '******************************************************************************
    Private Const CST_LOG_PRODUCT As String = "診療情報管理"
    ''' <summary>
    ''' CST_LOG_PRODUCT and CST_LOG_CLASS are passed into every log call in this class to tag
    ''' entries with the product area and this print function.
    ''' </summary>
    Private Const CST_LOG_CLASS As String = "未入力チェック印刷"

    ''' <summary>
    ''' This is the only button pattern exeReportPre handles. Any other pPattern makes preparation
    ''' return False, and the report stops without a message.
    ''' </summary>
    Private Const sBTN_PTN_1_1 = "btn058MAX020F010"        ' ボタンパターンID

    '******************************************************************************
    '*                             変数定義                                      **
    '******************************************************************************
    Private pForm As XCM.frmBase = Nothing
    ''' <summary>
    ''' Preview flag from the caller, handed unchanged to clsReportFunc when the report object is
    ''' built.
    ''' </summary>
    Private pPrint As Boolean = False
    ''' <summary>
    ''' pTitle and pCondition become TITLE_NM and STR2 of the printed header.
    ''' </summary>
    Private pTitle As String = Nothing
    ''' <summary>
    ''' No line of this class assigns pSubTitle, so the header's STR1 carries its initial Nothing.
    ''' </summary>
    Private pSubTitle As String = Nothing
    Private pCondition As String = Nothing
    ''' <summary>
    ''' Selects the branch in exeReportPre. Dispose resets it to "0", which matches no Case, so a
    ''' disposed instance no longer prepares report data.
    ''' </summary>
    Private pPattern As String = Nothing
    ''' <summary>
    ''' Search helper received from the caller. The INSERT branch of setSQL first loads the form's
    ''' conditions into it, then reads its WHERE fragment and binds its parameters.
    ''' </summary>
    Private pCliSearch As XSP.clsSearch
    ''' <summary>
    ''' The same table code is given to the search helper for the WHERE fragment and for the
    ''' parameter binding, so the fragment and its parameters stay consistent.
    ''' </summary>
    Private pTblCd As String = Nothing
    ''' <summary>
    ''' Unit code read from the lending-item setting in setSQL; it decides which INSERT variant is
    ''' built. Initialised to Nothing, which is the enum's zero value.
    ''' </summary>
    Private eUNIT_CD As XCM.clsConst.Enum_LendUnit = Nothing

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' References are released only when called from Dispose(). pTblCd, pSubTitle and eUNIT_CD
        ' keep their values.
        If disposing Then
            pForm = Nothing
            pPrint = False
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = "0"
        End If
    End Sub
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        MyBase.Finalize()
        ' SuppressFinalize tells the runtime not to run a finalizer for this instance after
        ' explicit disposal.
        GC.SuppressFinalize(Me)
    End Sub

#Region "コンストラクタ"

    '******************************************************************************
    '* process      : コンストラクタ
    '* argument     : pForm   : 呼び出し元FORM
    '*              : pPrint  : プレビューフラグ
    '*              : pTitle  : 印刷Formのタイトル
    '*              : pCondition   : 抽出条件
    '*              : pCliSearch   : 初期検索用クラス
    '*              : pTblCd       : テーブルコード
    '*              : pPattern     : ボタンパターンID
    '* return       : なし
    '******************************************************************************
    Public Sub New(ByVal pForm As XCM.frmBase, ByVal pPrint As Boolean,
                    ByVal pTitle As String, ByVal pCondition As String, ByRef pCliSearch As XSP.clsSearch, ByVal pTblCd As String, ByVal pPattern As String)

        '  印刷準備
        Me.pForm = pForm
        ' Arguments are stored as given with no checks. A Nothing form raises an error only later,
        ' when exeReport reads its name.
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        Me.pPattern = pPattern

    End Sub

#End Region

#Region "帳票出力処理「exeReport」"

    '******************************************************************************
    '* process      : 帳票出力処理を行うメソッド
    '* argument     : なし
    '* return       : 実行結果 [ True:成功 / False:失敗 ]
    '******************************************************************************
    Friend Function exeReport() As Boolean
        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "exeReport", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力処理 Start")
        ' RET stays False on every early exit, so only a successful print returns True.
        Dim RET As Boolean                         ' 処理結果
        Dim clsXTM_PRINTSETTING_ACCESS As XSP.clsXTM_PRINTSETTING_ACCESS
        Dim datXTM_PRINTSETTING_ACCESS_OneRec As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim clsCom As XSP.clsCom
        Dim sReportPath As String = Nothing

        ' Declared Object, so the comparison with 0 below is resolved by late binding at run time.
        Dim datCnt As Object

        ' 初期化
        RET = False                         ' 処理結果
        Try
            '設定ファイルの読み込み
            clsXTM_PRINTSETTING_ACCESS = New XSP.clsXTM_PRINTSETTING_ACCESS
            clsCom = New XSP.clsCom

            ' The print setting is looked up by the calling form's name and this class's name. A
            ' missing record returns False before any database work.
            datXTM_PRINTSETTING_ACCESS_OneRec = clsXTM_PRINTSETTING_ACCESS.getAccessSettingOneRec(Me.pForm.Name, [GetType].Name)

            If datXTM_PRINTSETTING_ACCESS_OneRec Is Nothing Then
                Return False
            End If
            ' FILE_NM from the setting becomes the report path. REPORT_NM and NUMBERPRINTED from
            ' the same record are used to create and print the report.
            sReportPath = clsCom.setReportPath(datXTM_PRINTSETTING_ACCESS_OneRec.FILE_NM)

            ' Both Using blocks dispose their objects on every exit path, including the Return
            ' statements inside them.
            Using clsReportPrint As New XSP.clsReportFunc(Me.pForm, sReportPath,
                                                        datXTM_PRINTSETTING_ACCESS_OneRec.REPORT_NM,
                                                        Me.pPrint)

                Using DB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                    '******************************************************************************
                    '                     前処理（mext クエリ発行用）
                    '******************************************************************************
                    clsReportPrint.exeHeaderDel(DB, [GetType].Name, True)   ' セッションワークのDELETE処理
                    ' Work rows are keyed by host name. Clearing this host's rows first makes the
                    ' count below reflect only the rows inserted by this run on this machine.
                    clsReportPrint.exeWorkDel(DB, " DELETE " & vbTab _
                                                & "FROM " & vbTab & vbTab _
                                                & "MTW_CHK_HSP_OBJECT " _
                                                & " WHERE " & vbTab & vbTab _
                                                & "HOST_NM = @HOST_NM", "@HOST_NM", True)

                    ' exeReportPre inserts the target rows into MTW_CHK_HSP_OBJECT. It returns
                    ' False for an unknown button pattern, which ends the report without showing a
                    ' message.
                    If exeReportPre(DB) = False Then
                        Return False
                    End If
                    ' 帳票データ対象件数が0件の場合、画面に警告を出す
                    datCnt = GetPrtDatCnt(DB)
                    ' With zero rows, message E0004 is shown and RET, still False, is returned.
                    ' Nothing is printed, and no header row is inserted because that step comes
                    ' after this check.
                    If datCnt = 0 Then
                        Me.pForm.showMsg("E0004", New String() {Nothing, Nothing})
                        Return RET
                    End If

                    ' ヘッダー情報の取得
                    clsReportPrint.exeHeaderIns(DB, getHeaderData, True)    ' 見出し情報の設定
                End Using

                ' 帳票の印刷
                If clsReportPrint.AcPrint(datXTM_PRINTSETTING_ACCESS_OneRec.NUMBERPRINTED) = False Then
                    ' AcPrint runs after the database object's Using block has ended and receives
                    ' the copy count NUMBERPRINTED from the print setting. Its False result
                    ' becomes the method's result.
                    RET = False
                Else
                    RET = True
                End If
            End Using

            Return RET

        Catch ex As Exception
            ' Exceptions are rethrown unchanged; the Finally only clears local references.
            Throw
        Finally
            clsXTM_PRINTSETTING_ACCESS = Nothing
            datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
            clsCom = Nothing
        End Try

    End Function

#End Region

#Region "帳票準備処理「exeReportPre」"
    '******************************************************************************
    '* process      : 帳票準備処理を行うメソッド
    '* argument     : db：DBオブジェクト
    '* return       : 実行結果 [ True:成功 / False:失敗 ]
    '******************************************************************************
    Friend Function exeReportPre(ByRef db As XCM.clsDB) As Boolean

        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "exeReportPre", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ準備処理 Start")

        Try

            'ボタンパターンID単位の処理
            Select Case Me.pPattern
                ' Fills the work table through the single-statement path. Only admissions whose
                ' disease-classification count is not exactly one are inserted.
                Case sBTN_PTN_1_1
                    '   件数が1件でないもの
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK19)

                Case Else
                    ' Unknown patterns stop preparation here, including the "0" set by Dispose.
                    Return False    ' 処理を抜ける
            End Select

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "帳票出力用データ件数の確認「GetPrtDatCnt」"
    '******************************************************************************
    '* process      : 帳票出力用データ件数の確認を行うメソッド
    '* argument     : db   : DBオブジェクト
    '* return       : 件数
    '******************************************************************************
    Private Function GetPrtDatCnt(ByRef db As XCM.clsDB) As Integer

        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "GetPrtDatCnt", CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ件数の確認 Start")

        ' The function name doubles as the result variable, so 0 is returned if the query yields
        ' no row.
        GetPrtDatCnt = 0
        Try
            Using dt As New DataTable
                '●対象テーブルSQLの条件取得
                setSQL(db, Nothing, Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT)
                db.setParamDa("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                db.setValDa("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                db.execQueryDa(dt)
                ' Only the first row is read. COUNT(*) returns one row, for example COUNTER = 3
                ' when three work rows exist for this host.
                For Each dr As DataRow In dt.Rows
                    GetPrtDatCnt = dr("COUNTER")
                    Exit For
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "件数の取得（１回のSQL発行で件数が取得できるもの用）「GetPrtDat」"
    '******************************************************************************
    '* process      : 件数の取得（１回のSQL発行で件数が取得できるもの用）を行うメソッド
    '* argument     : db   : DBオブジェクト
    '*              : tbltyp   : テーブル種類
    '* return       : なし
    '******************************************************************************
    Private Sub GetPrtDat(ByRef db As XCM.clsDB, ByVal tbltyp As Enum_SQLID)

        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "GetPrtDat", CST_LOG_PRODUCT, CST_LOG_CLASS, "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")

        Try
            ' setSQL builds the INSERT and binds all its parameters, so execNonQuery can run it
            ' directly. This method writes rows rather than returning a count.
            setSQL(db, Nothing, tbltyp)
            db.execNonQuery()

        Catch ex As Exception
            Throw

        End Try
    End Sub
#End Region

#Region "SQL文作成「setSQL」"
    '******************************************************************************
    '* process      : SQL文作成を行うメソッド
    '* argument     : db       : DBオブジェクト
    '*              : sql      : SQL文
    '*              : prcId    : SQL識別番号
    '* return       :          : なし
    '******************************************************************************
    Private Sub setSQL(ByRef db As XCM.clsDB, ByRef sql As String, Optional ByVal prcId As Integer = Nothing)
        Dim selDt As DataTable = Nothing
        Dim sConditon As String = Nothing
        Dim clsMTM_LENDITEM As XSP.clsMTM_LENDITEM

        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "GetSQL", CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")

        Try
            clsMTM_LENDITEM = New XSP.clsMTM_LENDITEM

            ' Using disposes the lending-item accessor once the unit code has been read.
            Using clsMTM_LENDITEM
                Dim lColor As Color
                Dim dr As DataRow

                ' The disease lending-item setting is read on every call. If it has no row,
                ' eUNIT_CD keeps whatever value it already held.
                selDt = clsMTM_LENDITEM.getLendItemOneRecDa(XCM.clsConst.Enum_Lenditem.DISEASE)

                ' Exit For keeps only the first row's unit code.
                For Each dr In selDt.Rows
                    eUNIT_CD = dr("UNIT_CD")
                    Exit For
                Next
            End Using

            ' SQL文作成
            Select Case prcId

                ' The three unit cases share one subquery. They differ only in {0}, the expression
                ' written to RECORD_MNGSTATUS_CD, and {2}, the join to MTI_LENDITM. The search
                ' conditions have already been loaded from the form, so getSqlWhere and setDbParam
                ' below reflect the current screen input.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK19
                    ' パラメータ設定(検索条件)
                    Me.pCliSearch.getSearch(Me.pForm)
                    Select Case eUNIT_CD
                        Case XCM.clsConst.Enum_LendUnit.pat
                            ' Patient unit: MTI_LENDITM is joined on patient number only, with
                            ' HSP_HISTORY_NO and CH_NO fixed at 0, so every admission of a patient
                            ' takes the status from that patient's single lending row. In the
                            ' subquery, COUNT ignores the NULLs produced by the left joins. An
                            ' admission with no matching classification counts 0 and is kept, one
                            ' with two counts 2 and is kept, and one with exactly one counts 1 and
                            ' is dropped.
                            sql = String.Format( _
                            " INSERT INTO MTW_CHK_HSP_OBJECT( " _
                            & "  HOST_NM " _
                            & ",PATIENT_NO " _
                            & ",HSP_HISTORY_NO " _
                            & ",BYOREKI_NO " _
                            & ",PATIENT_NM " _
                            & ",DEPT_CD " _
                            & ",DOCTOR_CD " _
                            & ",OUT_HSP_DT " _
                            & ",CODE " _
                            & ",RECORD_MNGSTATUS_CD " _
                            & ",REG_PERSON_CD " _
                            & ",LASTUPDUSER_CD " _
                            & ",LASTUPD_DT " _
                            & ") " _
                            & " SELECT " _
                            & " @HOST_NM " _
                            & ",TMP.PATIENT_NO " _
                            & ",TMP.HSP_HISTORY_NO " _
                            & ",TMP.BYOREKI_NO " _
                            & ",TMP.PATIENT_NM " _
                            & ",TMP.DEPT_CD " _
                            & ",TMP.DOCTOR_CD " _
                            & ",TMP.OUT_HSP_DT " _
                            & ",NULL " _
                            & ",{0} " _
                            & ",NULL " _
                            & ",@LASTUPDUSER_CD " _
                            & ",@LASTUPD_DT " _
                            & "FROM ( " _
                            & " SELECT" & vbTab _
                            & "MTI_HSP.PATIENT_NO " _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & ",MTI_HSP.BYOREKI_NO " _
                            & ",XTI_BASICINFO.PATIENT_NM " _
                            & ",MTI_HSP.DEPT_CD " _
                            & ",MTI_HSP.DOCTOR_CD " _
                            & ",MTI_HSP.OUT_HSP_DT " _
                            & "FROM MTI_HSP " _
                            & vbTab & "INNER JOIN XTI_BASICINFO " & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                            & vbTab & "LEFT JOIN MTI_CH" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @MAIN_DPM_FLG" & vbTab & "= MTI_CH.MAIN_DPM_FLG " _
                            & " LEFT JOIN MTI_DISEASE" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO " _
                            & " LEFT JOIN MTM_DISEASE_DIV" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD " _
                            & "WHERE MTI_HSP.PATIENT_NO IS NOT NULL " _
                            & "{1} " _
                            & "GROUP BY" & vbTab _
                            & " MTI_HSP.PATIENT_NO" & vbTab _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & " ,MTI_HSP.BYOREKI_NO " _
                            & " ,XTI_BASICINFO.PATIENT_NM " _
                            & " ,MTI_HSP.DEPT_CD " _
                            & " ,MTI_HSP.DOCTOR_CD " _
                            & " ,MTI_HSP.OUT_HSP_DT " _
                            & "HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 " _
                            & "OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP " _
                            & " {2}",
                            " MTI_LENDITM.RECORD_MNGSTATUS_CD ", Me.pCliSearch.getSqlWhere(Me.pTblCd, False) _
                            , " LEFT JOIN  MTI_LENDITM " & vbTab _
                            & " ON TMP.PATIENT_NO              = MTI_LENDITM.PATIENT_NO " & vbTab _
                            & "AND MTI_LENDITM.HSP_HISTORY_NO  = 0 " & vbTab _
                            & "AND MTI_LENDITM.CH_NO           = 0 "
                            )

                        ' The inner join on XTI_BASICINFO drops admissions without a basic-info
                        ' row. The {1} fragment from the search helper follows directly after the
                        ' IS NOT NULL condition.
                        Case XCM.clsConst.Enum_LendUnit.hsp
                            ' Admission unit: MTI_LENDITM is joined on patient number and
                            ' admission history number with CH_NO at 0, so each admission reads
                            ' its own lending row.
                            sql = String.Format( _
                            " INSERT INTO MTW_CHK_HSP_OBJECT( " _
                            & "  HOST_NM " _
                            & ",PATIENT_NO " _
                            & ",HSP_HISTORY_NO " _
                            & ",BYOREKI_NO " _
                            & ",PATIENT_NM " _
                            & ",DEPT_CD " _
                            & ",DOCTOR_CD " _
                            & ",OUT_HSP_DT " _
                            & ",CODE " _
                            & ",RECORD_MNGSTATUS_CD " _
                            & ",REG_PERSON_CD " _
                            & ",LASTUPDUSER_CD " _
                            & ",LASTUPD_DT " _
                            & ") " _
                            & " SELECT " _
                            & " @HOST_NM " _
                            & ",TMP.PATIENT_NO " _
                            & ",TMP.HSP_HISTORY_NO " _
                            & ",TMP.BYOREKI_NO " _
                            & ",TMP.PATIENT_NM " _
                            & ",TMP.DEPT_CD " _
                            & ",TMP.DOCTOR_CD " _
                            & ",TMP.OUT_HSP_DT " _
                            & ",NULL " _
                            & ",{0} " _
                            & ",NULL " _
                            & ",@LASTUPDUSER_CD " _
                            & ",@LASTUPD_DT " _
                            & "FROM ( " _
                            & " SELECT" & vbTab _
                            & "MTI_HSP.PATIENT_NO " _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & ",MTI_HSP.BYOREKI_NO " _
                            & ",XTI_BASICINFO.PATIENT_NM " _
                            & ",MTI_HSP.DEPT_CD " _
                            & ",MTI_HSP.DOCTOR_CD " _
                            & ",MTI_HSP.OUT_HSP_DT " _
                            & "FROM MTI_HSP " _
                            & vbTab & "INNER JOIN XTI_BASICINFO " & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                            & vbTab & "LEFT JOIN MTI_CH" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @MAIN_DPM_FLG" & vbTab & "= MTI_CH.MAIN_DPM_FLG " _
                            & " LEFT JOIN MTI_DISEASE" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO " _
                            & " LEFT JOIN MTM_DISEASE_DIV" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD " _
                            & "WHERE MTI_HSP.PATIENT_NO IS NOT NULL " _
                            & "{1} " _
                            & "GROUP BY" & vbTab _
                            & " MTI_HSP.PATIENT_NO" & vbTab _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & " ,MTI_HSP.BYOREKI_NO " _
                            & " ,XTI_BASICINFO.PATIENT_NM " _
                            & " ,MTI_HSP.DEPT_CD " _
                            & " ,MTI_HSP.DOCTOR_CD " _
                            & " ,MTI_HSP.OUT_HSP_DT " _
                            & "HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 " _
                            & "OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP " _
                            & " {2}",
                            " MTI_LENDITM.RECORD_MNGSTATUS_CD ", Me.pCliSearch.getSqlWhere(Me.pTblCd, False) _
                            , " LEFT JOIN  MTI_LENDITM " & vbTab _
                            & " ON TMP.PATIENT_NO      = MTI_LENDITM.PATIENT_NO " & vbTab _
                            & "AND TMP.HSP_HISTORY_NO  = MTI_LENDITM.HSP_HISTORY_NO " & vbTab _
                            & "AND MTI_LENDITM.CH_NO   = 0 "
                            )

                        Case XCM.clsConst.Enum_LendUnit.cli
                            ' For this unit, RECORD_MNGSTATUS_CD is written as NULL and
                            ' String.Empty removes the join, so no lending row is read.
                            sql = String.Format( _
                            " INSERT INTO MTW_CHK_HSP_OBJECT( " _
                            & "  HOST_NM " _
                            & ",PATIENT_NO " _
                            & ",HSP_HISTORY_NO " _
                            & ",BYOREKI_NO " _
                            & ",PATIENT_NM " _
                            & ",DEPT_CD " _
                            & ",DOCTOR_CD " _
                            & ",OUT_HSP_DT " _
                            & ",CODE " _
                            & ",RECORD_MNGSTATUS_CD " _
                            & ",REG_PERSON_CD " _
                            & ",LASTUPDUSER_CD " _
                            & ",LASTUPD_DT " _
                            & ") " _
                            & " SELECT " _
                            & " @HOST_NM " _
                            & ",TMP.PATIENT_NO " _
                            & ",TMP.HSP_HISTORY_NO " _
                            & ",TMP.BYOREKI_NO " _
                            & ",TMP.PATIENT_NM " _
                            & ",TMP.DEPT_CD " _
                            & ",TMP.DOCTOR_CD " _
                            & ",TMP.OUT_HSP_DT " _
                            & ",NULL " _
                            & ",{0} " _
                            & ",NULL " _
                            & ",@LASTUPDUSER_CD " _
                            & ",@LASTUPD_DT " _
                            & "FROM ( " _
                            & " SELECT" & vbTab _
                            & "MTI_HSP.PATIENT_NO " _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & ",MTI_HSP.BYOREKI_NO " _
                            & ",XTI_BASICINFO.PATIENT_NM " _
                            & ",MTI_HSP.DEPT_CD " _
                            & ",MTI_HSP.DOCTOR_CD " _
                            & ",MTI_HSP.OUT_HSP_DT " _
                            & "FROM MTI_HSP " _
                            & vbTab & "INNER JOIN XTI_BASICINFO " & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                            & vbTab & "LEFT JOIN MTI_CH" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @MAIN_DPM_FLG" & vbTab & "= MTI_CH.MAIN_DPM_FLG " _
                            & " LEFT JOIN MTI_DISEASE" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO " _
                            & " LEFT JOIN MTM_DISEASE_DIV" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" & vbTab & vbTab & vbTab & vbTab & vbTab _
                            & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD " _
                            & "WHERE MTI_HSP.PATIENT_NO IS NOT NULL " _
                            & "{1} " _
                            & "GROUP BY" & vbTab _
                            & " MTI_HSP.PATIENT_NO" & vbTab _
                            & ",MTI_HSP.HSP_HISTORY_NO " _
                            & " ,MTI_HSP.BYOREKI_NO " _
                            & " ,XTI_BASICINFO.PATIENT_NM " _
                            & " ,MTI_HSP.DEPT_CD " _
                            & " ,MTI_HSP.DOCTOR_CD " _
                            & " ,MTI_HSP.OUT_HSP_DT " _
                            & "HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 " _
                            & "OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP " _
                            & " {2}",
                            " NULL ", Me.pCliSearch.getSqlWhere(Me.pTblCd, False) _
                            , String.Empty
                            )

                    End Select

                    ' The INSERT text is set before any binding. The search-condition parameters
                    ' are bound first, then the five fixed parameters.
                    db.setSQL(sql, False)
                    ' パラメータ設定（検索条件）
                    Me.pCliSearch.setDbParam(db, Me.pTblCd)
                    ' Every parameter declared here appears in the statement text of all three
                    ' INSERT variants.
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setParam("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@MAIN_DPM_FLG", XCM.clsDB.Enum_dbType.STRING)

                    ' パラメータ設定（検索以外）
                    db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                    ' The login ID and current time stamp each inserted row. @HOST_NM above is the
                    ' same key exeReport uses to delete and count the work rows.
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    ' @FIXED_CD = 1 limits the classification master rows that count, and
                    ' @MAIN_DPM_FLG = -1 limits which MTI_CH rows join each admission.
                    db.setVal("@FIXED_CD", 1)
                    db.setVal("@MAIN_DPM_FLG", -1)

                ' Count query used by GetPrtDatCnt. It is set through setSQLDa and leaves binding
                ' @HOST_NM to the caller.
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT
                    sql = " SELECT " & vbTab & vbTab _
                            & "COUNT(*) AS COUNTER " & vbTab _
                            & "FROM " & vbTab & vbTab _
                            & "MTW_CHK_HSP_OBJECT " _
                            & " WHERE " & vbTab & vbTab _
                            & "HOST_NM = @HOST_NM"
                    db.setSQLDa(sql, False)

            End Select

        Catch ex As Exception
            Throw
        Finally
            ' selDt is disposed whether or not the SQL was built. It stays Nothing if reading the
            ' lending item failed before assignment.
            If selDt IsNot Nothing Then
                selDt.Dispose()
            End If
            selDt = Nothing
        End Try
    End Sub

#End Region

#Region "ヘッダ情報編集「getHeaderData」"
    '******************************************************************************
    '* process      : ヘッダ情報編集を行うメソッド
    '* argument     : なし
    '* return       : 変数に設定した内容の一覧
    '******************************************************************************
    Protected Function getHeaderData() As XSP.datHeader
        'ログ出力
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, [GetType].Assembly.GetName().Name, [GetType].Name, "getHeaderData", CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダ情報編集 START")

        Dim datHeader As XSP.datHeader
        Try
            datHeader = New XSP.datHeader

            With datHeader
                ' PRT_ID takes the runtime class name, so the report ID follows this class without
                ' a fixed string.
                .PRT_ID = Me.GetType().Name    '帳票ID
                .TITLE_NM = pTitle    '見出し名①
                .STR1 = pSubTitle    '見出し名②
                .STR2 = pCondition    '見出し名③
                .STR3 = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ENV_HSPNAME)    '院名
            End With

            ' The Finally clears only the local variable. The returned reference has already been
            ' taken, so the caller receives the filled header.
            Return datHeader

        Catch ex As Exception
            Throw
        Finally
            datHeader = Nothing
        End Try

    End Function

#End Region

#Region "IDisposable Support"

    ''' <summary>
    ''' SQLID_SEL_MTW_CHK_HSP_OBJECT has no explicit value, so it follows 19 and equals 20.
    ''' </summary>
    Private Enum Enum_SQLID As Integer
        SQLID_MTI_HSP_CHK19 = 19  '介護保険対応地域包括ケア病棟連携計画書
        SQLID_SEL_MTW_CHK_HSP_OBJECT
    End Enum

#End Region
End Class
