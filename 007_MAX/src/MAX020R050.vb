' Builds and prints a report of charts that fail one of eight death-confirmation checks, each
' check chosen by a screen button name. exeReport first clears this machine's rows from the
' MTW_CHK_DEATH_OBJECT work table and the report header work. It then calls exeReportPre, which
' maps pPattern to one check id, and GetPrtDat runs that check's INSERT ... SELECT as built by
' setSQL and setSubSql. setSubSql splices the screen's search conditions from pCliSearch into the
' query. GetPrtDatCnt then counts this host's work rows. The header from getHeaderData is written
' and the report printed only when that count is above zero; otherwise a message is shown and
' False is returned.
Imports System.Data.SqlClient
Imports System.Runtime.ConstrainedExecution

''' <summary>
''' Keeps the form, search object, captions and button pattern from the constructor for the whole
''' run; pPattern is assigned only in the constructor, so one instance always runs the same check.
''' </summary>
Public Class MAX020R050
    Inherits CriticalFinalizerObject
    Implements IDisposable

#Region " IDisposable Support "
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only managed references are dropped, and only on an explicit Dispose; with disposing
        ' False nothing is done.
        If disposing Then
            pForm = Nothing
            pPrint = Nothing
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = Nothing
        End If
    End Sub

    ' Visual Basic によって追加された、正しく破棄可能なパターンを実装するためのコード。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the held references first, then tells the runtime that finalization is not needed
        ' for this instance.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "定数"
    ''' <summary>
    ''' These two labels are passed to every logEx call in the class as its product and class names
    ''' in the debug log.
    ''' </summary>
    Private Const CST_LOG_PRODUCT As String = "診療情報管理"
    Private Const CST_LOG_CLASS As String = "未入力チェック印刷"

    '画面項目名---------------------------------------
    Private Const sBTN_PTN_1_1 As String = "btn332MAX020F010"
    ''' <summary>
    ''' The eight button names below are what exeReportPre compares pPattern with; 1_1 through 1_8
    ''' select SQLID_MTI_DEATH_CHK1 through CHK8 in that order.
    ''' </summary>
    Private Const sBTN_PTN_1_2 As String = "btn335MAX020F010"
    Private Const sBTN_PTN_1_3 As String = "btn338MAX020F010"
    Private Const sBTN_PTN_1_4 As String = "btn341MAX020F010"
    Private Const sBTN_PTN_1_5 As String = "btn344MAX020F010"
    Private Const sBTN_PTN_1_6 As String = "btn347MAX020F010"
    Private Const sBTN_PTN_1_7 As String = "btn350MAX020F010"
    Private Const sBTN_PTN_1_8 As String = "btn360MAX020F010"

#End Region

#Region "enum"


    ''' <summary>
    ''' SQL用ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_SQLID
        ''' <summary>
        ''' Ids 1 to 8 each name one INSERT that fills MTW_CHK_DEATH_OBJECT. Id 10 names the COUNT
        ''' query over that table, which setSQL builds through the data-adapter calls and without
        ''' the common parameters.
        ''' </summary>
        SQLID_MTI_DEATH_CHK1 = 1             'カルテステータス確眼が出力日時点のもの
        SQLID_MTI_DEATH_CHK2 = 2             '死亡フラグが
        SQLID_MTI_DEATH_CHK3 = 3             '死亡日時が
        SQLID_MTI_DEATH_CHK4 = 4             '死亡時刻が
        SQLID_MTI_DEATH_CHK5 = 5             '死亡区分が
        SQLID_MTI_DEATH_CHK6 = 6             '解剖チェックが
        SQLID_MTI_DEATH_CHK7 = 7             '死因診断区分が
        SQLID_MTI_DEATH_CHK8 = 8             '剖検診断書番号
        SQLID_SEL_MTW_CHK_DEATH_OBJECT = 10  '(全て)未入力一時テーブル件数取得
    End Enum
#End Region


#Region "初期処理・設定取得"

    '共通変数

    Private pForm As XCM.frmBase = Nothing
    ''' <summary>
    ''' Passed unchanged to clsReportFunc when the report object is created in exeReport.
    ''' </summary>
    Private pPrint As Boolean = Nothing
    Private pTitle As String = Nothing
    Private pSubTitle As String = Nothing
    Private pCondition As String = Nothing
    Private pPattern As String = Nothing
    ''' <summary>
    ''' Supplies the search check made in setSQL and the WHERE fragment, with its parameters, that
    ''' setSubSql splices into each check query.
    ''' </summary>
    Private pCliSearch As XSP.clsSearch
    ''' <summary>
    ''' Table code handed to getSqlWhere and setDbParam, so the search conditions are produced for
    ''' that table.
    ''' </summary>
    Private pTblCd As String = Nothing
    Private eUNIT_CD As XCM.clsConst.Enum_LendUnit = Nothing

    ''' <summary>
    ''' Only stores its arguments; nothing is read until exeReport. The parameters share the fields'
    ''' names, so Me. is what makes each line assign the field. pCliSearch is ByRef, but only the
    ''' object reference held at this moment is kept.
    ''' </summary>
    Public Sub New(ByVal pForm As XCM.frmBase,
                   ByVal pPrint As Boolean,
                   ByVal pTitle As String,
                   ByVal pCondition As String,
                   ByRef pCliSearch As XSP.clsSearch,
                   ByVal pTblCd As String,
                   ByVal pPattern As String
                   )

        '初期処理

        Me.pForm = pForm
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        ' Must equal one of the sBTN_PTN_1_x names, otherwise exeReportPre returns False and no
        ' report is produced.
        Me.pPattern = pPattern 'ボタンデータ識別子

    End Sub

#End Region

    ''' <summary>
    ''' 帳票印刷
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>未入力出力制御(印刷)</remarks>
    Friend Function exeReport() As Boolean

        Const sFncNm As String = "exeReport"
        Dim cMGR As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim cCOM As XSP.clsCom = Nothing
        Dim datMGRKey As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim path As String = Nothing
        ' Starts False, so every early exit, including the zero-count path, reports failure unless
        ' AcPrint succeeds.
        Dim rtn As Boolean = False

        ' Debug-level entry log; each method in the class opens with the same call, changing only
        ' sFncNm and the message.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                            Me.GetType.Assembly.GetName.Name,
                            Me.GetType.Name,
                            sFncNm,
                            CST_LOG_PRODUCT,
                            CST_LOG_CLASS,
                            "帳票出力処理 Start"
                            )

        ' Print settings are looked up by the calling form's name and this class's name. The class
        ' name is also the key given to exeHeaderDel and the PRT_ID written by getHeaderData, so
        ' all three stay in step.
        Try

            'クラス
            cMGR = New XSP.clsXTM_PRINTSETTING_ACCESS()
            cCOM = New XSP.clsCom

            '印刷パターン取得
            datMGRKey = cMGR.getAccessSettingOneRec(pForm.Name, Me.GetType.Name)
            ' Without a settings row there is no report file or report name to use, so the run
            ' stops before any work table is touched.
            If datMGRKey Is Nothing Then
                Return False
            End If

            'コントロール
            path = cCOM.setReportPath(datMGRKey.FILE_NM)

            ' The report object and the connection are both in Using blocks, so a Return inside
            ' them, such as the zero-count exit, still disposes both.
            Using CR As New XSP.clsReportFunc(pForm, path, datMGRKey.REPORT_NM, pPrint)
#Region "印刷処理"
                With CR
                    ' The order inside this block matters: the old header and this host's old work
                    ' rows are deleted first, so the count taken after exeReportPre covers only
                    ' rows inserted in this run. This connection ends before AcPrint is called.
                    Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                        '前処理 ヘッダワーク・汎用テーブルWORKタイプの削除
                        .exeHeaderDel(db, Me.GetType.Name, True)

                        '汎用テーブルWORKタイプの削除
                        .exeWorkDel(db, " DELETE 	FROM 		MTW_CHK_DEATH_OBJECT  WHERE 		HOST_NM = @HOST_NM", "@HOST_NM", True)

                        '帳票出力用データ作成
                        If exeReportPre(db) = False Then
                            ' exeReportPre returns False only for an unmatched pPattern; the run
                            ' then ends with no message shown.
                            Return False
                        End If

                        '出力対象の数を確認
                        Dim CalcCnt = GetPrtDatCnt(db)

                        ' CalcCnt is the COUNT(*) of this host's work rows; zero means no chart in
                        ' the searched set met the chosen check, and the user gets message E0004.
                        If CalcCnt = 0 Then
                            'MSG006	対象データが存在しません。	
                            pForm.showMsg("E0004", Nothing, Nothing)
                            ' rtn is still False here, so the caller cannot tell this case from a
                            ' failure; no header is written and nothing is printed.
                            Return rtn
                        End If

                        'ヘッダ情報セット
                        .exeHeaderIns(db, getHeaderData(), True)

                    End Using

                    '印刷処理
                    If .AcPrint(datMGRKey.NUMBERPRINTED) = False Then
                        ' The result of AcPrint, called with the configured NUMBERPRINTED value,
                        ' becomes the function's result.
                        rtn = False
                    Else : rtn = True
                    End If

                End With
#End Region
            End Using

            Return rtn


        Catch ex As Exception
            ' Rethrown unchanged to the caller; the Finally below still runs.
            Throw

        Finally
            ' These clearings run on every exit path, including the early Returns inside the Using
            ' blocks.
            cMGR = Nothing
            datMGRKey = Nothing
            cCOM = Nothing

        End Try
    End Function

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <returns></returns>
    '''<remarks>各出力制御パターンの指定により必要なデータを設定する</remarks>
    Friend Function exeReportPre(ByRef db As XCM.clsDB) As Boolean

        Const sFncNm As String = "exeReportPre"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                            Me.GetType.Assembly.GetName.Name,
                            Me.GetType.Name,
                            sFncNm,
                            CST_LOG_PRODUCT,
                            CST_LOG_CLASS,
                            "帳票出力用データ準備処理 Start"
                            )

        Try

            ' Each button name maps to exactly one check and only one GetPrtDat call is made per
            ' run, so the work table holds rows from that single check.
            Select Case pPattern

                Case sBTN_PTN_1_1       '癌登録：死亡確認情報チェック
                    '死亡確認情報扱いかつ、カルテステータスが"確定"のデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK1)
                Case sBTN_PTN_1_2       '癌登録：死亡確認情報チェック
                    '死亡フラグがnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK2)
                Case sBTN_PTN_1_3       '癌登録：死亡確認情報チェック
                    '死亡日時がnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK3)
                Case sBTN_PTN_1_4       '癌登録：死亡確認情報チェック
                    '死亡時刻がnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK4)
                Case sBTN_PTN_1_5       '癌登録：死亡確認情報チェック
                    '死亡区分がnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK5)
                Case sBTN_PTN_1_6       '癌登録：死亡確認情報チェック
                    '解剖チェックがnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK6)
                Case sBTN_PTN_1_7       '癌登録：死亡確認情報チェック
                    '死因診断区分がnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK7)
                Case sBTN_PTN_1_8       '癌登録：死亡確認情報チェック
                    '剖検診断書番号がnullのデータを取得
                    GetPrtDat(db, Enum_SQLID.SQLID_MTI_DEATH_CHK8)

                ' Exit Function here returns the Boolean default, False, which exeReport turns
                ' into a silent stop.
                Case Else '該当ボタンなし(ないはず…)
                    Exit Function

            End Select

            ' True only means the chosen INSERT was issued; how many rows it added is found
            ' afterwards by GetPrtDatCnt.
            Return True

        Catch ex As Exception
            Throw

        Finally

        End Try

    End Function

    ''' <summary>
    ''' 帳票出力用データの件数を確認するメソッド
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPrtDatCnt(ByRef db As XCM.clsDB) As Integer

        Const sFncNm As String = "GetPrtDatCnt"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                            Me.GetType.Assembly.GetName.Name,
                            Me.GetType.Name,
                            sFncNm,
                            CST_LOG_PRODUCT,
                            CST_LOG_CLASS,
                            "帳票出力用データ件数の確認 Start"
                            )

        ' Stays 0 if the query returns no row at all.
        Dim Cnt As Integer = 0

        Try

            ' setSQL puts the count statement on db through setSQLDa. @HOST_NM is added here with
            ' the data-adapter calls because setSQL skips its common parameters for this id.
            Using dt As New DataTable

                'SQL文の生成
                setSQL(db, Nothing, Enum_SQLID.SQLID_SEL_MTW_CHK_DEATH_OBJECT)
                db.setParamDa("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                db.setValDa("@HOST_NM", XCM.clsConst.CST_HOST_NM)

                ' Fills dt with the single-column COUNT result.
                db.execQueryDa(dt)


                ' COUNT(*) without GROUP BY yields exactly one row, so the first row's COUNTER is
                ' read and the loop exits; the Object value is converted to Integer on assignment.
                For Each dr As DataRow In dt.Rows
                    Cnt = dr.Item("COUNTER")
                    Exit For
                Next

            End Using

            '件数を返す
            Return Cnt


        Catch ex As Exception
            Throw

        Finally

        End Try

    End Function

    ''' <summary>
    ''' 件数を取得
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <remarks>内部処理SQL実行（1発SQLがない時用）</remarks>
    Private Sub GetPrtDat(ByRef db As XCM.clsDB, ByVal tbltyp As Enum_SQLID)

        Const sFncNm As String = "GetPrtDat"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                            Me.GetType.Assembly.GetName.Name,
                            Me.GetType.Name,
                            sFncNm,
                            CST_LOG_PRODUCT,
                            CST_LOG_CLASS,
                            "件数の取得（１回のSQL発行で件数が取得できるもの用） Start"
                            )

        ' Runs one check query: setSQL places the INSERT ... SELECT and all its parameters on db,
        ' and execNonQuery executes it, adding rows to MTW_CHK_DEATH_OBJECT.
        Try

            'SQL文の生成
            setSQL(db, Nothing, tbltyp)

            ' The affected-row count is not kept; exeReport reads the number of rows back through
            ' GetPrtDatCnt.
            db.execNonQuery()

        Catch ex As Exception
            Throw

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' SQL設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSQL(ByRef db As XCM.clsDB, ByRef sql As String, Optional ByVal prcId As Integer = Nothing)

        Const sFncNm As String = "GetSQL"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                                Me.GetType.Assembly.GetName.Name,
                                Me.GetType.Name,
                                sFncNm,
                                CST_LOG_PRODUCT,
                                CST_LOG_CLASS,
                                "SQL文作成 Start"
                                )

        Dim subSql As String = Nothing


        Try


            ' Checked first for every id; when getSearch returns False the method returns before
            ' any statement or parameter is set on db by this call.
            If pCliSearch.getSearch(pForm) = False Then
                Exit Sub
            End If


            ' prcId is an Integer, so the Enum_SQLID values are matched by their numbers, 1 to 8
            ' and 10.
            Select Case prcId

                ' TMP is the chart set all eight checks share. Each MTI_CH row is joined to its
                ' MTI_HSP stay, the patient name in XTI_BASICINFO and the MTM_OUT_HSP_OUTCOME row
                ' for END_OUTCOME_CD, and is kept when that outcome's FIXED_CD equals @FIXED_CD.
                ' The search fragment lands at {0}. Here TMP2 lists MTI_DISEASE rows whose
                ' division has FIXED_CD @FIXED_CD_EX. The LEFT JOIN with TMP2.PATIENT_NO IS NULL
                ' keeps only charts that have no such row for the same patient, stay and chart
                ' number, and CODE is written as NULL.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK1
                    '死亡確認情報扱いかつ、カルテステータスが"確定"のデータを取得
                    setSubSql(db, " INSERT INTO 	MTW_CHK_DEATH_OBJECT( " &
                            "  HOST_NM ," &
                            "PATIENT_NO ," &
                            "PATIENT_NM ," &
                            "CODE ," &
                            "LASTUPDUSER_CD ," &
                            "LASTUPD_DT) " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "		( SELECT " &
                            "			 PATIENT_NO" &
                            "			,HSP_HISTORY_NO" &
                            "			,CH_NO" &
                            "		FROM MTI_DISEASE " &
                            "		LEFT JOIN " &
                            "			MTM_DISEASE_DIV " &
                            "		ON " &
                            "			MTI_DISEASE.DISEASE_DIV = MTM_DISEASE_DIV.DISEASE_DIV_CD " &
                            "		WHERE " &
                            "			MTM_DISEASE_DIV.FIXED_CD = @FIXED_CD_EX" &
                            "		) AS TMP2 ON " &
                            "				TMP.PATIENT_NO		= TMP2.PATIENT_NO" &
                            "			AND TMP.HSP_HISTORY_NO	= TMP2.HSP_HISTORY_NO" &
                            "			AND TMP.CH_NO			= TMP2.CH_NO" &
                            "	WHERE " &
                            "		TMP2.PATIENT_NO IS NULL ")
                    ' Check-specific value; @FIXED_CD and the host, user and time parameters are
                    ' added after the Select.
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)

                ' From here on, the INSERT has no column list, so the six selected values must
                ' line up with MTW_CHK_DEATH_OBJECT's columns in their defined order. TMP2 is the
                ' patients with an MTI_DEATH row whose death-location master row has FIXED_CD
                ' @FIXED_CD_EX. It is joined on patient number only, and a chart is kept when its
                ' patient has no such row. A patient with two qualifying charts is inserted twice.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK2
                    '死亡フラグがnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "	(SELECT MTI_DEATH.PATIENT_NO " &
                            "	FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " &
                            "	) AS TMP2 ON " &
                            "	TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "	WHERE " &
                            "		TMP2.PATIENT_NO IS NULL ")
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)

                ' Unlike CHK2, the filter is on TMP2.DEATH_DT rather than on the join key. A chart
                ' is therefore kept either when its patient has no qualifying death row, since the
                ' LEFT JOIN gives NULL, or when the row exists with DEATH_DT NULL. Example:
                ' patient A has a dated row and is dropped; patient B has a row with no date and
                ' patient C has no row, and both are inserted.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK3
                    '死亡日時がnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "	(SELECT MTI_DEATH.PATIENT_NO" &
                            "				,MTI_DEATH.DEATH_DT " &
                            "	FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " &
                            "	) AS TMP2 ON " &
                            "	TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "	WHERE " &
                            "		TMP2.DEATH_DT IS NULL ")
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)

                ' Same shape as CHK3, tested on DEATH_TIME; a patient with no qualifying death row
                ' is reported as well.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK4
                    '死亡時刻がnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "	(SELECT MTI_DEATH.PATIENT_NO" &
                            "				,MTI_DEATH.DEATH_TIME " &
                            "	FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " &
                            "	) AS TMP2 ON " &
                            "	TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "	WHERE " &
                            "		TMP2.DEATH_TIME IS NULL ")
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)

                ' The death row's DEATH_DIV is also LEFT JOINed to MTM_DEATH_DIV, and the test is
                ' on the master's DEATH_DIV_CD. A chart is kept when the patient has no qualifying
                ' death row, when DEATH_DIV is NULL, or when DEATH_DIV holds a code absent from
                ' MTM_DEATH_DIV. TMP2.DEATH_DIV is copied into CODE, so in the last case the
                ' unmatched code itself is stored.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK5
                    '死亡区分がnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		TMP2.DEATH_DIV, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "	(SELECT MTI_DEATH.PATIENT_NO" &
                            "				,MTI_DEATH.DEATH_DIV " &
                            "	FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " &
                            "	) AS TMP2 ON " &
                            "	TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "		LEFT JOIN " &
                            "			MTM_DEATH_DIV " &
                            "		ON " &
                            "			TMP2.DEATH_DIV = MTM_DEATH_DIV.DEATH_DIV_CD " &
                            "	WHERE " &
                            "		MTM_DEATH_DIV.DEATH_DIV_CD IS NULL ")
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)


                ' Same shape as CHK3, tested on AUTOPSY_CHK, with TMP2.AUTOPSY_CHK selected into
                ' the CODE column.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK6
                    '解剖チェックがnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		TMP2.AUTOPSY_CHK, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "	LEFT JOIN " &
                            "	(SELECT MTI_DEATH.PATIENT_NO" &
                            "				,MTI_DEATH.AUTOPSY_CHK " &
                            "	FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX " &
                            "	) AS TMP2 ON " &
                            "	TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "	WHERE " &
                            "		TMP2.AUTOPSY_CHK IS NULL ")
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)

                ' This check reads MTI_DISEASE instead of MTI_DEATH. It is LEFT JOINed on patient,
                ' stay and chart number, with the flag test inside the ON clause, and charts with
                ' no joined row are kept. Keeping the flag test in ON is what makes this an
                ' absence check: in WHERE it would contradict PATIENT_NO IS NULL, and no row would
                ' be inserted.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK7
                    '死因診断区分がnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "		LEFT JOIN " &
                            "			MTI_DISEASE " &
                            "		ON " &
                            "			TMP.PATIENT_NO = MTI_DISEASE.PATIENT_NO " &
                            "			AND " &
                            "			TMP.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " &
                            "			AND " &
                            "			TMP.CH_NO = MTI_DISEASE.CH_NO " &
                            "			AND " &
                            "			(MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" &
                            "			OR " &
                            "			MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG) " &
                            "	WHERE " &
                            "		MTI_DISEASE.PATIENT_NO IS NULL ")
                    ' A chart passes when any of its disease rows has DEATH_DISEASE_FLG or
                    ' DEATH_CAUSE_FLG equal to the bound value, -1 for both; this check binds no
                    ' @FIXED_CD_EX.
                    db.setParam("@DEATH_DISEASE_FLG", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@DEATH_CAUSE_FLG", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@DEATH_DISEASE_FLG", -1)
                    db.setVal("@DEATH_CAUSE_FLG", -1)

                ' Unlike the other checks, this one uses an INNER JOIN. Only charts whose patient
                ' has a death row at a FIXED_CD_EX location with AUTOPSY_CHK equal to @AUTOPSY_CHK
                ' are candidates, and of those, the ones with AUTOPSY_NO NULL are inserted. A
                ' patient with no such death row is never reported by this check.
                Case Enum_SQLID.SQLID_MTI_DEATH_CHK8
                    '剖検診断書番号がnullのデータを取得
                    setSubSql(db, " INSERT INTO 		MTW_CHK_DEATH_OBJECT " &
                            "	SELECT @HOST_NM, " &
                            "		TMP.PATIENT_NO, " &
                            "		TMP.PATIENT_NM, " &
                            "		NULL, @LASTUPDUSER_CD, @LASTUPD_DT	FROM " &
                            "		(SELECT " &
                            "			MTI_CH.PATIENT_NO, " &
                            "			MTI_CH.HSP_HISTORY_NO, " &
                            "			MTI_CH.CH_NO, " &
                            "			XTI_BASICINFO.PATIENT_NM " &
                            "		 FROM " &
                            "			MTI_CH " &
                            "			INNER JOIN " &
                            "				MTI_HSP " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                            "				AND " &
                            "				MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                            "			INNER JOIN " &
                            "				XTI_BASICINFO " &
                            "			ON " &
                            "				MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " &
                            "			INNER JOIN " &
                            "				MTM_OUT_HSP_OUTCOME " &
                            "			ON " &
                            "				MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " &
                            "		WHERE " &
                            "			MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" &
                            "			{0} " &
                            "		) AS TMP " &
                            "		INNER JOIN  " &
                            "	(SELECT MTI_DEATH.PATIENT_NO" &
                            "				,MTI_DEATH.AUTOPSY_NO " &
                            "	 FROM MTI_DEATH " &
                            "		LEFT JOIN MTM_DEATH_LCT ON " &
                            "		MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " &
                            "	 WHERE MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" &
                            "			AND " &
                            "			MTI_DEATH.AUTOPSY_CHK = @AUTOPSY_CHK " &
                            "	) AS TMP2 ON" &
                            "		TMP.PATIENT_NO = TMP2.PATIENT_NO" &
                            "	WHERE " &
                            "		TMP2.AUTOPSY_NO IS NULL ")
                    ' Both extra parameters are bound to 1.
                    db.setParam("@FIXED_CD_EX", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@AUTOPSY_CHK", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@FIXED_CD_EX", 1)
                    db.setVal("@AUTOPSY_CHK", 1)


                    '汎用テーブルWORKタイプの読込
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_DEATH_OBJECT

                    '汎用テーブルWORKタイプの条件
                    sql = " SELECT " &
                        "		COUNT(*) AS COUNTER " &
                        "	FROM " &
                        "		MTW_CHK_DEATH_OBJECT " &
                        " WHERE " &
                        "		HOST_NM = @HOST_NM"

                    ' This id bypasses setSubSql, so no search fragment or search parameters are
                    ' added, and the count covers every row this host inserted.
                    db.setSQLDa(sql, False)


            End Select

            '全ての出力に共通引数セット
            If prcId.Equals(Enum_SQLID.SQLID_SEL_MTW_CHK_DEATH_OBJECT) = False Then
                '引数に共通引数セット
                db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                ' Each insert id gets these four parameters. @HOST_NM stamps rows with this
                ' machine's CST_HOST_NM, which is what exeReport's delete and GetPrtDatCnt filter
                ' on. The login id and current time fill the update columns, and @FIXED_CD feeds
                ' the outcome filter inside TMP.
                db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                db.setParam("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                '共通引数へ値のセット
                db.setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId())
                db.setVal("@LASTUPD_DT", DateTime.Now)
                ' Bound to 3 for all eight checks, so TMP always selects charts by the same
                ' outcome code.
                db.setVal("@FIXED_CD", 3)
            End If

        Catch ex As Exception
            ' Rethrown through GetPrtDat or GetPrtDatCnt to exeReport.
            Throw

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' 抽出用SQL追加を行う
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="sql"></param>
    ''' <remarks></remarks>
    Private Sub setSubSql(ByRef db As XCM.clsDB, ByVal sql As String, Optional ByVal addTblCd As String = Nothing)

        Const sFncNm As String = "setSubSql"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                                Me.GetType.Assembly.GetName.Name,
                                Me.GetType.Name,
                                sFncNm,
                                CST_LOG_PRODUCT,
                                CST_LOG_CLASS,
                                "SQL文作成 Start"
                                )

        Dim subSql As String = Nothing

        Try

            ' The WHERE fragment for pTblCd comes from the current search conditions. It is placed
            ' verbatim at {0}, directly after the FIXED_CD condition inside TMP, so it narrows the
            ' charts before any check is applied.
            subSql = pCliSearch.getSqlWhere(pTblCd, False)

            '2014/01/29 追加 ------------------------------------------------------------- START
            If addTblCd IsNot Nothing Then
                ' When addTblCd is given, that table's fragment is appended after the first, and
                ' its parameters are added further down in the same order.
                subSql += pCliSearch.getSqlWhere(addTblCd, False)
            End If
            '2014/01/29 追加 ------------------------------------------------------------- END

            db.setSQL(String.Format(sql, subSql), False)

            ' String.Format treats {0} as its only placeholder, and the check queries contain no
            ' other braces. The formatted text goes to the debug output only while a debugger is
            ' attached.
            If System.Diagnostics.Debugger.IsAttached Then
                Debug.Print(String.Format(sql, subSql))
            End If

            ' Search parameters are added after the statement has been set; setSQL then adds the
            ' check's own parameters and the common ones.
            pCliSearch.setDbParam(db, pTblCd)

            '2014/01/29 追加 ------------------------------------------------------------- START
            '追加SQLがある場合コードで渡す
            If addTblCd IsNot Nothing Then
                pCliSearch.setDbParam(db, addTblCd)
            End If
            '2014/01/29 追加 ------------------------------------------------------------- END
        Catch ex As Exception
            Throw

        Finally
            ' Clearing the local does not affect the statement already handed to db.
            subSql = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' ヘッダー情報セット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function getHeaderData() As XSP.datHeader

        Const sFncNm As String = "getHeaderData"

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG,
                                    Me.GetType.Assembly.GetName.Name,
                                    Me.GetType.Name,
                                    sFncNm,
                                    CST_LOG_PRODUCT,
                                    CST_LOG_CLASS,
                                    "ヘッダ情報編集 START"
                                    )

        Dim ret As New XSP.datHeader

        Try

            With ret                        '項目	        名称
                ' The class name matches the key exeReport passes to exeHeaderDel and
                ' getAccessSettingOneRec.
                .PRT_ID = Me.GetType.Name   '帳票ID
                .TITLE_NM = pTitle          'タイトル文言
                .STR1 = pSubTitle           'サブタイトル文言
                .STR2 = pCondition          '抽出条件文言
            End With

            Return ret

        Catch ex As Exception
            Throw

        Finally
            ' Return ret has already taken the reference, so clearing the local in Finally does
            ' not change what the caller receives.
            ret = Nothing

        End Try
    End Function
End Class
