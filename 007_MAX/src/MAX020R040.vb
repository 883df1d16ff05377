' Produces a printed or previewed report of medical charts that, after grouping, have either no
' linked disease division with fixed code 1 or more than one such division. exeReport drives the
' run: it loads the template settings for the calling form, clears this host's header and
' MTW_CHK_OBJECT work rows, and has exeReportPre fill the work table through GetPrtDat and setSQL.
' It then counts the rows with GetPrtDatCnt, inserts a header built by getHeaderData and hands
' printing to the report helper. Every step reads the fields set by the constructor, so the object
' must be constructed with the form, search object, table code and pattern before exeReport runs.
' Work rows are written and counted under the host name constant.
Imports XCM
Imports XSP
''' <summary>
''' Holds the form, search object and print options for one report run; Dispose drops the form,
''' search and condition references.
''' </summary>
Public Class MAX020R040
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable
    '***********************************************************
    '* クラス       ： MAX020R040下請印刷
    '* 
    '* 機能概要     ： 
    '* 
    '* 備考         ： 
    '*-----------------------------------------------------------
    '*機能：下請印刷処理
    '*バージョン管理
    '*
    ' Version         Date            Comment
    ' 01.00        2020/05/07       新規作成
    ' 01.01        2020/11/05       2020/11/3 YJ-82 記録種類対応
    '***********************************************************
    '**********定数定義**************
    Private Const CST_LOG_PRODUCT As String = "診療情報管理"
    Private Const CST_LOG_CLASS As String = "未入力チェック印刷"
    ''' <summary>
    ''' The pattern value that pPattern must equal for exeReportPre to build data; any other value
    ''' makes exeReportPre return False, so nothing is printed.
    ''' </summary>
    Private Const sBTN_PTN_1_1 As String = "btn132MAX020F010"

    '***********************************************************
    '**********属性の定義**************
    Private pForm As frmBase = Nothing
    ''' <summary>
    ''' Passed unchanged to the report helper together with the form, template path and report name.
    ''' </summary>
    Private pPrint As Boolean = Nothing
    Private pTitle As String = Nothing
    Private pSubTitle As String = Nothing
    ''' <summary>
    ''' Printed in the header as STR2 by getHeaderData.
    ''' </summary>
    Private pCondition As String = Nothing
    Private pPattern As String = Nothing
    ''' <summary>
    ''' Supplies both the WHERE fragment placed into the INSERT query and the parameters that
    ''' fragment needs.
    ''' </summary>
    Private pCliSearch As XSP.clsSearch
    ''' <summary>
    ''' Table code handed to the search object's getSqlWhere and setDbParam, so both see the same
    ''' table.
    ''' </summary>
    Private pTblCd As String = Nothing
    ''' <summary>
    ''' Set in setSQL from the first lend-item row for MTI_CH; it chooses how MTI_LENDITM is joined.
    ''' If no row comes back, it keeps its earlier value.
    ''' </summary>
    Private eUNIT_CD As XCM.clsConst.Enum_LendUnit = Nothing

    ''' <summary>
    ''' setSQL takes these values as prcId and switches on them.
    ''' </summary>
    Private Enum Enum_SQLID
        SQLID_SEL_MTW_CHK_CH_OBJECT = 20
        SQLID_MTI_CH_CHK15 = 15
    End Enum

#Region "Dispose"
    ''' <summary>リソースを適切に破棄</summary>
    ''' <param name="disposing">
    ''' TRUE:リソースを解放。FALSE:Finalizerにより解放
    ''' TRUEの時、マネージオブジェクトとアンマネージオブジェクト両方を解放
    ''' FALSEの時、アンマネージオブジェクトのみを解放
    ''' </param>
    ''' <remarks></remarks>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        ' Only the managed references held by this object are cleared; nothing here is released
        ' when disposing is False.
        If disposing Then
            'Dispose処理
            pForm = Nothing
            pPrint = Nothing
            pTitle = Nothing
            pCondition = Nothing
            pCliSearch = Nothing
            pPattern = "0"
        End If
    End Sub
    ''' <summary>リソースの開放</summary>
    ''' <remarks>利用者がリソース開放の際に呼び出すメソッド</remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        '// 上記Dispose(disposing As Boolean)をコール
        Dispose(True)

        MyBase.Finalize()

        '// GCに対しデストラクタ(ファイナライザ)の呼び出しを抑止するように要求
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' The search object arrives ByRef, but only the reference is stored, so later calls act on the
    ''' caller's instance.
    ''' </summary>
    Public Sub New(ByVal pForm As XCM.frmBase, ByVal pPrint As Boolean, ByVal pTitle As String,
                    ByVal pCondition As String, ByRef pCliSearch As XSP.clsSearch, ByVal pTblCd As String,
                    ByVal pPattern As String)
        Me.pForm = pForm
        Me.pPrint = pPrint
        Me.pTitle = pTitle
        Me.pCondition = pCondition
        Me.pCliSearch = pCliSearch
        Me.pTblCd = pTblCd
        Me.pPattern = pPattern
    End Sub


    ''' <summary>
    ''' 機能：帳票出力処理
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Friend Function exeReport() As Boolean
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReport",
                CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力処理 Start")
        Dim pDao As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim pDatTph As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim pCom As XSP.clsCom = Nothing

        Try
            pDao = New XSP.clsXTM_PRINTSETTING_ACCESS
            pCom = New XSP.clsCom
            '帳票テンプレートパス
            pDatTph = pDao.getAccessSettingOneRec(Me.pForm.Name, Me.GetType.Name)
            ' With no template settings for this form and class name, the function returns its
            ' default False before the database is touched.
            If pDatTph Is Nothing Then
                Exit Function
            End If

            ' The template path from FILE_NM and the report name both come from the settings row
            ' read above.
            Dim fpath As String = pCom.setReportPath(pDatTph.FILE_NM)
            '帳票クラス
            Using clsRF As New XSP.clsReportFunc(pForm, fpath, pDatTph.REPORT_NM, pPrint)

                ' One connection serves the header delete, the work delete, the fill, the count
                ' and the header insert; it is disposed before AcPrint runs.
                Using db As New clsDB(clsSysMst.ctlConfigData, False)

                    'ヘッダテーブル削除
                    clsRF.exeHeaderDel(db, Me.GetType.Name, True)

                    '帳票用ワーク削除
                    clsRF.exeWorkDel(db, " DELETE " &
                                       "	FROM " &
                                       "		MTW_CHK_OBJECT " &
                                       " WHERE " &
                                       "		HOST_NM = @HOST_NM", "@HOST_NM", True)

                    'ワーク出力用データ
                    If Not Me.exeReportPre(db) Then
                        ' Reached for an unknown pattern: returns False and leaves the
                        ' just-cleared tables empty.
                        Exit Function
                    End If

                    '帳票出力データが１件もなかった場合、メッセージ表示後、処理を抜ける
                    Dim lngCntRtn As Object = Me.GetPrtDatCnt(db)
                    ' Example: no chart matches the search, so the count is 0, message E0004 is
                    ' shown and the function returns its still-unset value False; no header is
                    ' inserted and AcPrint is never called.
                    If lngCntRtn = 0 Then
                        pForm.showMsg("E0004", New String(1) {})
                        Return exeReport
                    End If

                    'ヘッダデータ登録
                    clsRF.exeHeaderIns(db, getHeaderData(), True)

                End Using

                '印刷あるいはプレビュー有りの場合
                If Not clsRF.AcPrint(pDatTph.NUMBERPRINTED) Then
                    ' The result of AcPrint, given the NUMBERPRINTED value from the settings row,
                    ' becomes the result of the whole run.
                    Return False
                Else
                    Return True
                End If
            End Using

        Catch ex As Exception
            ' Exceptions go to the caller unchanged; the Finally block still drops the local
            ' references.
            Throw
        Finally
            pDao = Nothing
            pDatTph = Nothing
            pCom = Nothing
        End Try

    End Function
    ''' <summary>
    ''' 機能：帳票出力用データ準備処理
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Friend Function exeReportPre(ByRef db As XCM.clsDB) As Boolean
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "exeReportPre",
                CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ準備処理 Start")
        Try

            '処理毎用データ取得
            Select Case pPattern
                ' Only this pattern builds data; it runs the INSERT identified by
                ' SQLID_MTI_CH_CHK15.
                Case sBTN_PTN_1_1
                    '1_1 病名なし、2以上のレコード
                    Me.GetPrtDat(db, Enum_SQLID.SQLID_MTI_CH_CHK15)
                Case Else
                    Return False
            End Select

            ' True means the INSERT ran, even if it added no rows; exeReport finds an empty result
            ' through the count that follows.
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 機能：取得データ件数の確認処理
    ''' </summary>
    ''' <returns>レコード件数</returns>
    Private Function GetPrtDatCnt(ByRef db As XCM.clsDB) As Integer
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDatCnt",
                CST_LOG_PRODUCT, CST_LOG_CLASS, "帳票出力用データ件数の確認 Start")
        ' Column alias defined by the COUNT(*) query in setSQL.
        Const CST_COUNTER_NM As String = "COUNTER"
        Dim lngRtnCnt As Integer = 0
        Try

            Using dt As New DataTable
                ' With this ID, setSQL only registers the query text through setSQLDa, so the host
                ' parameter is added here with the matching Da methods.
                Me.setSQL(db, Nothing, Enum_SQLID.SQLID_SEL_MTW_CHK_CH_OBJECT)
                '開発ガイド上、共通変数は指定されないためパラメータでセットする
                db.setParamDa("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                db.setValDa("@HOST_NM", clsConst.CST_HOST_NM)
                db.execQueryDa(dt)
                ' COUNT(*) gives one row, so only the first row is read; if no row came back, the
                ' result stays 0.
                For Each dro As DataRow In dt.Rows
                    lngRtnCnt = CInt(dro(CST_COUNTER_NM))
                    Exit For
                Next
            End Using

            Return lngRtnCnt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 機能：件数取得処理
    ''' </summary>
    ''' <param name="db">db</param>
    ''' <param name="tbltyp">SQL ID</param>
    ''' <remarks></remarks>
    Private Sub GetPrtDat(ByRef db As XCM.clsDB, ByVal tbltyp As Enum_SQLID)
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetPrtDat",
                CST_LOG_PRODUCT, CST_LOG_CLASS, "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")
        Try

            ' Nothing is passed for the SQL text; setSQL builds the statement and registers it,
            ' together with its parameters, on db itself.
            Call Me.setSQL(db, Nothing, tbltyp)

            ' Runs the INSERT ... SELECT, which copies the matching charts into MTW_CHK_OBJECT
            ' under this host name.
            db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 機能：SQL文字列作成処理
    ''' </summary>
    ''' <param name="sql">SQL文字列</param>
    Private Sub setSQL(ByRef db As XCM.clsDB, ByRef sql As String, Optional ByVal prcId As Integer = 0)
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "GetSQL",
                CST_LOG_PRODUCT, CST_LOG_CLASS, "SQL文作成 Start")
        ' Holds the lend-item lookup result so the Finally block can dispose it on every path.
        Dim dt As DataTable = Nothing
        Try
            ' Counts this host's work rows; GetPrtDatCnt uses it to decide whether there is
            ' anything to print.
            Const CST_SQL_BUILD As String = " SELECT " &
                                            "		COUNT(*) AS COUNTER " &
                                            "	FROM " &
                                            "		MTW_CHK_OBJECT " &
                                            " WHERE " &
                                            "		HOST_NM = @HOST_NM"
            ' {0} receives the search WHERE fragment and {1} the MTI_LENDITM join. The inner query
            ' groups disease rows per chart and keeps a chart when COUNT of matched division codes
            ' is 0 or more than 1. COUNT skips the NULLs that unmatched LEFT JOINs give. Example:
            ' a chart with two diseases whose divisions both carry fixed code 1 counts 2 and is
            ' kept; with exactly one it counts 1 and is dropped. CODE is always NULL, and
            ' RECORD_MNGSTATUS_CD is NULL when no lend row joins.
            Const CST_SQL_INSERT As String = " INSERT INTO MTW_CHK_OBJECT( " &
                                        " HOST_NM " &
                                        ",PATIENT_NO " &
                                        ",HSP_HISTORY_NO " &
                                        ",CH_NO " &
                                        ",PATIENT_NM " &
                                        ",BYOREKI_NO " &
                                        ",CODE " &
                                        ",DEPT_CD " &
                                        ",DOCTOR_CD " &
                                        ",END_DT " &
                                        ",RECORD_MNGSTATUS_CD " &
                                        ",REG_PERSON_CD " &
                                        ",LASTUPDUSER_CD " &
                                        ",LASTUPD_DT " &
                                        ") " &
                                        "	SELECT @HOST_NM, " &
                                        "		TMP.PATIENT_NO, " &
                                        "		TMP.HSP_HISTORY_NO, " &
                                        "		TMP.CH_NO, " &
                                        "		TMP.PATIENT_NM, " &
                                        "		TMP.BYOREKI_NO, " &
                                        "		NULL, " &
                                        "		TMP.DEPT_CD, " &
                                        "		TMP.DOCTOR_CD, " &
                                        "		TMP.END_DT, " &
                                        "		MTI_LENDITM.RECORD_MNGSTATUS_CD, " &
                                        "		TMP.REG_PERSON_CD, " &
                                        "@LASTUPDUSER_CD, " &
                                        "@LASTUPD_DT " &
                                        "FROM ( " &
                                        "	SELECT " &
                                        "		MTI_CH.PATIENT_NO, " &
                                        "		MTI_CH.HSP_HISTORY_NO, " &
                                        "		MTI_CH.CH_NO, " &
                                        "		XTI_BASICINFO.PATIENT_NM, " &
                                        "		MTI_CH.BYOREKI_NO, " &
                                        "		NULL AS CODE, " &
                                        "		MTI_CH.DEPT_CD, " &
                                        "		MTI_CH.DOCTOR_CD, " &
                                        "		MTI_CH.END_DT, " &
                                        "		MTI_CH.REG_PERSON_CD " &
                                        "	 FROM MTI_CH " &
                                        "	    INNER JOIN XTI_BASICINFO " &
                                        "					 ON MTI_CH.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " &
                                        "	    INNER JOIN MTI_HSP	" &
                                        "				 ON MTI_CH.PATIENT_NO		= MTI_HSP.PATIENT_NO" &
                                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO" &
                                        "	    LEFT JOIN MTI_DISEASE	" &
                                        "				 ON MTI_CH.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" &
                                        "					AND MTI_CH.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" &
                                        "					AND MTI_CH.CH_NO			= MTI_DISEASE.CH_NO" &
                                        "	    LEFT JOIN MTM_DISEASE_DIV	" &
                                        "				 ON MTI_DISEASE.DISEASE_DIV	= MTM_DISEASE_DIV.DISEASE_DIV_CD" &
                                        "					AND @FIXED_CD		= MTM_DISEASE_DIV.FIXED_CD " &
                                        " WHERE MTI_CH.PATIENT_NO IS NOT NULL " &
                                        " {0} " &
                                        " GROUP BY" &
                                        "	     MTI_CH.PATIENT_NO" &
                                        "	    ,MTI_CH.HSP_HISTORY_NO" &
                                        "	    ,MTI_CH.CH_NO" &
                                        "     ,XTI_BASICINFO.PATIENT_NM" &
                                        "     ,MTI_CH.BYOREKI_NO" &
                                        "		,MTI_CH.DEPT_CD " &
                                        "		,MTI_CH.DOCTOR_CD " &
                                        "		,MTI_CH.END_DT " &
                                        "		,MTI_CH.REG_PERSON_CD " &
                                        "  HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 " &
                                        "OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1) AS TMP " &
                                        " {1}"
            Dim strSelect2 As String = Nothing
            ' This lookup runs on every setSQL call, including the count query, although only the
            ' INSERT branch uses the unit.
            Using pDao As New XSP.clsMTM_LENDITEM
                Dim colLnd As System.Drawing.Color = Nothing
                dt = pDao.getLendItemOneRecDa(clsConst.Enum_Lenditem.MTI_CH)
                For Each dr As DataRow In dt.Rows
                    eUNIT_CD = dr.Item("UNIT_CD")
                    Exit For
                Next
            End Using
            ' prcId values outside these two cases build nothing and set no SQL on db.
            Select Case prcId
                Case Enum_SQLID.SQLID_MTI_CH_CHK15
                    ' Called before getSqlWhere and setDbParam, so both work from the search state
                    ' read from the form.
                    Call pCliSearch.getSearch(pForm)
                    Select Case eUNIT_CD
                        ' Patient unit: lend rows are matched by patient only, at HSP_HISTORY_NO 0
                        ' and CH_NO 0. Example: a chart for patient P, admission 3, chart 2 takes
                        ' the status of P's row with 0/0.
                        Case clsConst.Enum_LendUnit.pat
                            sql = String.Format(CST_SQL_INSERT,
                                pCliSearch.getSqlWhere(pTblCd, False),
                                "			LEFT JOIN " &
                                "				MTI_LENDITM " &
                                "			ON " &
                                "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " &
                                "				AND " &
                                "				MTI_LENDITM.HSP_HISTORY_NO = 0 " &
                                "				AND " &
                                "				MTI_LENDITM.CH_NO = 0 ")
                        ' Admission unit: matched on patient and admission, with CH_NO fixed at 0.
                        Case clsConst.Enum_LendUnit.hsp
                            sql = String.Format(CST_SQL_INSERT,
                                pCliSearch.getSqlWhere(pTblCd, False),
                                "			LEFT JOIN " &
                                "				MTI_LENDITM " &
                                "			ON " &
                                "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " &
                                "				AND " &
                                "				TMP.HSP_HISTORY_NO = MTI_LENDITM.HSP_HISTORY_NO " &
                                "				AND " &
                                "				MTI_LENDITM.CH_NO = 0 ")
                        ' Chart unit: matched on patient, admission and chart number.
                        Case clsConst.Enum_LendUnit.cli
                            sql = String.Format(CST_SQL_INSERT,
                                pCliSearch.getSqlWhere(pTblCd, False),
                                "			LEFT JOIN " &
                                "				MTI_LENDITM " &
                                "			ON " &
                                "				TMP.PATIENT_NO = MTI_LENDITM.PATIENT_NO " &
                                "				AND " &
                                "				TMP.HSP_HISTORY_NO = MTI_LENDITM.HSP_HISTORY_NO " &
                                "				AND " &
                                "				TMP.CH_NO = MTI_LENDITM.CH_NO ")
                    End Select
                    ' The search object's parameters are registered after the SQL text is set and
                    ' before this method's own four parameters.
                    db.setSQL(sql, False)
                    pCliSearch.setDbParam(db, pTblCd)
                    db.setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    db.setParam("@FIXED_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    ' One timestamp for the whole statement, so every row inserted in this run
                    ' gets the same LASTUPD_DT.
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    ' Value 1 restricts the division join in the subquery, so only divisions with
                    ' fixed code 1 are counted by HAVING.
                    db.setVal("@FIXED_CD", 1)
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_CH_OBJECT
                    sql = CST_SQL_BUILD
                    ' Registered with the Da variant, which pairs with setParamDa, setValDa and
                    ' execQueryDa in GetPrtDatCnt.
                    db.setSQLDa(sql, False)
            End Select
            Return
        Catch ex As Exception
            Throw
        Finally
            ' The lend-item table is disposed whether the method ends normally or by an exception.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 機能：ヘッダー部用に出力項目明細をセットする
    ''' </summary>
    ''' <returns>ヘッダー部情報</returns>
    Protected Function getHeaderData() As XSP.datHeader
        clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType.Assembly.GetName.Name, Me.GetType.Name, "getHeaderData",
               CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダ情報編集 START")
        Dim rtnData As XSP.datHeader = Nothing
        Try
            rtnData = New XSP.datHeader
            With rtnData
                ' The class name is used as the print ID, the same key used for the template
                ' lookup and the header delete in exeReport.
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = pTitle
                ' pSubTitle is not set by the constructor, so STR1 carries whatever value the
                ' field holds.
                .STR1 = pSubTitle
                .STR2 = pCondition
                ' STR3 takes the hospital code from the environment settings.
                .STR3 = clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.HOSPITALCODE)
            End With
            Return rtnData
        Catch ex As Exception
            Throw
        Finally
            ' Clearing the local here does not change the result, because the Return value was
            ' already evaluated.
            rtnData = Nothing
        End Try
    End Function

End Class
