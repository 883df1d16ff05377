' Builds and prints a list of hospital admissions whose required items are missing or have no
' match in a master table, with one check for each screen button. exeReport drives the run. It
' loads the print settings and clears this host's header and work-table rows. exeReportPre then
' picks a check from the pressed button ID and fills MTW_CHK_HSP_OBJECT through GetPrtDat, setSQL
' and setSubSql, after which GetPrtDatCnt counts the rows, getHeaderData supplies the header and
' the report is printed. The search object and table code given to the constructor add the extra
' WHERE text and its parameters to each check, and each work-table row carries the host name, so
' deletes, inserts and counts touch only this machine's rows.
Imports XCM
Imports XSP

''' <summary>
''' 入院患者リストパターン1
''' </summary>
''' <remarks></remarks>
Public Class MAX020R010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

    ' ログ出力用
    Private Const CST_LOG_PRODUCT As String = "診療情報管理"
    ''' <summary>
    ''' The product and class labels are passed with the method name to each logEx call here, so
    ''' every debug line from this class carries the same two tags.
    ''' </summary>
    Private Const CST_LOG_CLASS As String = "未入力チェック印刷"

    ' ボタンID
    Private Const sBTN_PTN_1_1 As String = "btn012MAX020F010"
    ''' <summary>
    ''' Button IDs that exeReportPre compares with pPattern. Each constant pairs with the check of
    ''' the same position number, from SQLID_MTI_HSP_CHK1 to CHK18. A value matching none of them
    ''' makes exeReportPre return False, so no work-table rows are inserted for that run.
    ''' </summary>
    Private Const sBTN_PTN_1_2 As String = "btn015MAX020F010"
    Private Const sBTN_PTN_1_3 As String = "btn018MAX020F010"
    Private Const sBTN_PTN_1_4 As String = "btn021MAX020F010"
    Private Const sBTN_PTN_1_5 As String = "btn024MAX020F010"
    Private Const sBTN_PTN_1_6 As String = "btn027MAX020F010"
    Private Const sBTN_PTN_1_7 As String = "btn030MAX020F010"
    Private Const sBTN_PTN_1_8 As String = "btn033MAX020F010"
    Private Const sBTN_PTN_1_9 As String = "btn036MAX020F010"
    Private Const sBTN_PTN_1_10 As String = "btn039MAX020F010"
    Private Const sBTN_PTN_1_11 As String = "btn042MAX020F010"
    Private Const sBTN_PTN_1_12 As String = "btn045MAX020F010"
    Private Const sBTN_PTN_1_13 As String = "btn048MAX020F010"
    Private Const sBTN_PTN_1_14 As String = "btn051MAX020F010"
    Private Const sBTN_PTN_1_15 As String = "btn054MAX020F010"
    ''' <summary>
    ''' From here the numeric part of the IDs no longer rises in steps of three (054, 061, 065,
    ''' 068), but the pairing is still by position: sBTN_PTN_1_16 runs check 16, and so on through
    ''' 18.
    ''' </summary>
    Private Const sBTN_PTN_1_16 As String = "btn061MAX020F010"
    Private Const sBTN_PTN_1_17 As String = "btn065MAX020F010"
    Private Const sBTN_PTN_1_18 As String = "btn068MAX020F010"
    ''' <summary>プレビューフォーム</summary>
    Private pForm As frmBase = Nothing

    ''' <summary>プレビューフォーム</summary>
    Private pPrint As Boolean = False

    ''' <summary>タイトル</summary>
    Private pTitle As String = Nothing

    ''' <summary>サブタイトル</summary>
    Private pSubTitle As String = Nothing

    ''' <summary>条件</summary>
    Private pCondition As String = Nothing

    ''' <summary>条件</summary>
    Private pPattern As String = Nothing

    ''' <summary>条件</summary>
    Private pCliSearch As clsSearch

    ''' <summary>条件</summary>
    Private pTblCd As String = Nothing

    ''' <summary>使用するＳＱＬ文の種類</summary>
    Private Enum Enum_SQLID
        ''' <summary>
        ''' Values 1 to 18 each select one INSERT ... SELECT in setSQL that copies non-conforming
        ''' admissions into MTW_CHK_HSP_OBJECT. setSQL takes the value as an Integer, so these
        ''' numbers are what its Select Case compares, and changing one means changing the matching
        ''' Case in the same way.
        ''' </summary>
        SQLID_MTI_HSP_CHK1 = 1   '★必須入力項目抽出（病歴番号）のSQL文を指定
        SQLID_MTI_HSP_CHK2 = 2   '★必須入力項目抽出（入院時主要診断名）のSQL文を指定
        SQLID_MTI_HSP_CHK3 = 3   '★必須入力項目抽出（退院時主要診断名）のSQL文を指定
        SQLID_MTI_HSP_CHK4 = 4   '★必須入力項目抽出（退院時診断名）のSQL文を指定
        SQLID_MTI_HSP_CHK5 = 5   '★必須入力項目抽出（診療科コード）のSQL文を指定
        SQLID_MTI_HSP_CHK6 = 6   '★必須入力項目抽出（病棟）のSQL文を指定
        SQLID_MTI_HSP_CHK7 = 7   '★必須入力項目抽出（在院日数)のSQL文を指定
        SQLID_MTI_HSP_CHK8 = 8   '★必須入力項目抽出（主治医）のSQL文を指定
        SQLID_MTI_HSP_CHK9 = 9   '★必須入力項目抽出（入院日時）のSQL文を指定
        SQLID_MTI_HSP_CHK10 = 10   '★必須入力項目抽出（予定・緊急入院）のSQL文を指定
        SQLID_MTI_HSP_CHK11 = 11   '★必須入力項目抽出（入院目的）のSQL文を指定
        SQLID_MTI_HSP_CHK12 = 12   '★必須入力項目抽出（入院経路）のSQL文を指定
        SQLID_MTI_HSP_CHK13 = 13   '★必須入力項目抽出（救急車利用のSQL文を指定
        SQLID_MTI_HSP_CHK14 = 14   '★必須入力項目抽出（退院日時）のSQL文を指定
        SQLID_MTI_HSP_CHK15 = 15   '★必須入力項目抽出（退院時転帰）のSQL文を指定
        SQLID_MTI_HSP_CHK16 = 16   '★必須入力項目抽出（入院時疾患）のSQL文を指定
        SQLID_MTI_HSP_CHK17 = 17   '★必須入力項目抽出（薬剤耐性1)のSQL文を指定
        SQLID_MTI_HSP_CHK18 = 18   '★必須入力項目抽出（薬剤耐性2)のSQL文を指定
        SQLID_SEL_MTW_CHK_HSP_OBJECT = 20  '★必須入力項目作業テーブル件数抽出のSQL文を指定
    End Enum
#Region " Dispose"

    ' IDisposable インターフェースの実装の通常のコード
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)

        ' Fields are cleared only on an explicit Dispose; on the finalizer path (disposing False)
        ' no other managed object is touched, because it may already have been collected.
        If disposing Then
            ' フォーム
            Me.pForm = Nothing
            Me.pPrint = False

            ' タイトル
            Me.pTitle = Nothing

            ' 条件
            Me.pCondition = Nothing

            ' Only this object's reference is dropped; the search object came from the caller and
            ' is not disposed here.
            Me.pCliSearch = Nothing

            Me.pPattern = 0
        End If

        ' マネージ リソースが解放されたことを GC に伝えます。
        System.GC.SuppressFinalize(Me)
    End Sub

    ' アンマネージ リソースを解放するデストラクタのコードを追加します。
    Protected Overrides Sub Finalize()
        ' このコードを変更しないでください。このクリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(False)
        ' The finalizer runs the shared cleanup with disposing False, so only the SuppressFinalize
        ' call in Dispose(Boolean) takes effect, and then the base finalizer runs.
        MyBase.Finalize()
    End Sub
    ' Visual Basic によってクラス内に追加された Dispose 可能な実装を正しく実装するために
    ' このコードが追加されました。
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。このクリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        MyBase.Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub

#End Region
    ''' <summary>
    ''' The constructor only stores its arguments; no database, form or report work happens until
    ''' exeReport is called. pCliSearch is declared ByRef, but only the reference it holds is kept
    ''' in the field.
    ''' </summary>
    Sub New(ByVal pForm As frmBase, ByVal pPrint As Boolean, _
                    ByVal pTitle As String, ByVal pCondition As String, ByRef pCliSearch As clsSearch, ByVal pTblCd As String, _
                    ByVal pPattern As String)

        ' フォーム
        Me.pForm = pForm
        ' pPrint is passed unchanged to clsReportFunc in exeReport as its last constructor
        ' argument.
        Me.pPrint = pPrint

        ' タイトル
        Me.pTitle = pTitle

        ' 条件
        Me.pCondition = pCondition

        ' The search object supplies getSearch, getSqlWhere and setDbParam to every check query.
        ' setSQL calls getSearch before choosing any branch, so this field must be set before
        ' exeReport runs.
        Me.pCliSearch = pCliSearch '検索条件

        ' This table code goes to both getSqlWhere and setDbParam in setSubSql on every check,
        ' which decides which condition text and which parameters the search object adds to the
        ' query.
        Me.pTblCd = pTblCd
        ' The pressed button ID; exeReportPre compares it with the sBTN_PTN_1_* constants to
        ' choose the check.
        Me.pPattern = pPattern

    End Sub

    ''' <summary>
    ''' メイン処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function exeReport() As Boolean

        ' Debug entry log. The method name is written as a literal, so it must be updated by hand
        ' if the method is renamed.
        logEx(clsSysMst.logLevel.logDBG, _
              Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
              "exeReport", _
             Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "帳票出力処理 Start")

        Dim [cObj] As clsXTM_PRINTSETTING_ACCESS
        Dim comObj As clsCom
        ' PRINTSETTING stays Nothing unless the settings lookup finds a record; the Finally block
        ' clears it again on every exit.
        Dim PRINTSETTING As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim reportFilePath As String = Nothing
        Dim bRtn As Boolean = False

        ' Exceptions are only rethrown, so any database or print failure reaches the caller. The
        ' Using blocks dispose db and rptFnc on the way out, and Finally then clears the locals.
        Try
            With Me

                [cObj] = New clsXTM_PRINTSETTING_ACCESS
                comObj = New clsCom

                '帳票設定取得
                PRINTSETTING = [cObj].getAccessSettingOneRec(.pForm.Name, Me.GetType().Name)
                ' Settings are looked up by the form's Name together with this class's type name,
                ' so a report must be registered under exactly that pair. Without a row the run
                ' ends here with False and no message, before any table is touched.
                If PRINTSETTING Is Nothing Then
                    '帳票設定情報なし
                    Return False
                End If

                ' setReportPath turns the FILE_NM from the settings row into the report path that
                ' clsReportFunc opens next.
                reportFilePath = comObj.setReportPath(PRINTSETTING.FILE_NM)

                ' rptFnc spans both the data preparation and the printing; it is disposed only
                ' when this outer Using ends, after AcPrint has returned.
                Using rptFnc As New clsReportFunc(.pForm, reportFilePath, PRINTSETTING.REPORT_NM, .pPrint)

                    ' The database object lives only for the preparation steps. It is disposed at
                    ' End Using, before AcPrint runs, so the printing step does not use this
                    ' connection.
                    Using db As New clsDB(clsSysMst.ctlConfigData, False)

                        'ヘッダ情報削除
                        rptFnc.exeHeaderDel(db, Me.GetType.Name, True)

                        '作業テーブル削除（条件指定無し）
                        rptFnc.exeWorkDel(db, _
                                          " DELETE " & _
                                          "	FROM " & _
                                          "		MTW_CHK_HSP_OBJECT " & _
                                          " WHERE " & _
                                          "		HOST_NM = @HOST_NM", _
                                                    "@HOST_NM", True)

                        '帳票出力用データ準備処理
                        If .exeReportPre(db) = False Then
                            ' An unknown button ID ends the run here with False. The header and
                            ' work-table deletes above have already run, and no message is shown
                            ' to the user.
                            Return False
                        End If

                        'データ０件の場合
                        Dim datcnt As Object = .GetPrtDatCnt(db)
                        ' GetPrtDatCnt returns the number of work-table rows for this host. 0
                        ' means no admission failed the chosen check, or none matched the search
                        ' conditions, so message E0004 is shown and nothing is printed.
                        If datcnt = 0 Then
                            .pForm.showMsg("E0004", Nothing, Nothing)
                            ' bRtn is still False at this point, so an empty result returns False
                            ' just as a missing settings row does.
                            Return bRtn
                        End If

                        'ヘッダ情報出力
                        rptFnc.exeHeaderIns(db, .getHeaderData, True)

                    End Using

                    ' AcPrint receives the NUMBERPRINTED value from the settings row, and its
                    ' Boolean result becomes this method's result.
                    If Not rptFnc.AcPrint(PRINTSETTING.NUMBERPRINTED) Then
                        bRtn = False
                    Else
                        bRtn = True
                    End If

                End Using

                ' True only when a settings row existed, the pattern was known, at least one row
                ' was inserted for this host and AcPrint reported success.
                Return bRtn

            End With

        Catch ex As Exception
            ' A bare Throw rethrows the same exception object with its original stack trace; no
            ' logging or wrapping happens here.
            Throw

        Finally
            ' This Finally runs on every exit path, including the early Return False lines and the
            ' rethrow.
            [cObj] = Nothing
            PRINTSETTING = Nothing
            comObj = Nothing

        End Try

    End Function
    ''' <summary>
    ''' 帳票出力用データ準備処理
    ''' </summary>
    ''' <param name="db">ＤＢクラス</param>
    ''' <remarks></remarks>
    Friend Function exeReportPre(ByRef db As clsDB) As Boolean
        ' Debug entry log, labelled with the same product and class tags as the other methods.
        logEx(clsSysMst.logLevel.logDBG, _
               Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
               "exeReportPre", _
              Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "帳票出力用データ準備処理 Start")

        Try
            With Me
                '検索パターン指定
                Select Case .pPattern
                    ' Each Case makes exactly one GetPrtDat call, and so one INSERT ... SELECT
                    ' into the work table. For example, sBTN_PTN_1_5 (btn024MAX020F010) runs check
                    ' 5, which lists admissions whose DEPT_CD has no MTM_DEPT row.
                    Case sBTN_PTN_1_1   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK1) '★必須入力項目抽出（病歴番号）のSQL文を指定

                    Case sBTN_PTN_1_2   '1.入院患者リストボタンクリック

                        ' Check 2 keeps admissions that do not have exactly one MTI_CH row with
                        ' HSP_FLG = -1; setSQL binds the -1.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK2) '★必須入力項目抽出（入院時主要診断名）のSQL文を指定

                    Case sBTN_PTN_1_3   '1.入院患者リストボタンクリック

                        ' Check 3 has the same shape as check 2 but counts MTI_CH rows flagged
                        ' through MAIN_DPM_FLG.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK3) '★必須入力項目抽出（退院時主要診断名）のSQL文を指定

                    Case sBTN_PTN_1_4   '1.入院患者リストボタンクリック

                        ' Check 4 has the same shape again, this time counting MTI_CH rows flagged
                        ' through OUT_HSP_FLG.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK4) '★必須入力項目抽出（退院時診断名）のSQL文を指定

                    Case sBTN_PTN_1_5   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK5) '★必須入力項目抽出（診療科コード）のSQL文を指定

                    Case sBTN_PTN_1_6   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK6) '★必須入力項目抽出（病棟）のSQL文を指定

                    Case sBTN_PTN_1_7   '1.入院患者リストボタンクリック

                        ' Check 7 tests HSP_DAYS directly and joins no master table; a null, zero
                        ' or negative value is listed.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK7) '★必須入力項目抽出（在院日数)のSQL文を指定

                    Case sBTN_PTN_1_8   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK8) '★必須入力項目抽出（主治医）のSQL文を指定

                    Case sBTN_PTN_1_9   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK9) '★必須入力項目抽出（入院日時）のSQL文を指定

                    Case sBTN_PTN_1_10   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK10) '★必須入力項目抽出（予定・緊急入院）のSQL文を指定

                    Case sBTN_PTN_1_11   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK11) '★必須入力項目抽出（入院目的）のSQL文を指定

                    Case sBTN_PTN_1_12   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK12) '★必須入力項目抽出（入院経路）のSQL文を指定

                    Case sBTN_PTN_1_13   '1.入院患者リストボタンクリック

                        ' Check 13 lists admissions whose TAKE_AMBULANCE_CHK is null. Any non-null
                        ' value passes, because no master table is joined.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK13) '★必須入力項目抽出（救急車利用のSQL文を指定

                    Case sBTN_PTN_1_14   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK14) '★必須入力項目抽出（退院日時）のSQL文を指定

                    Case sBTN_PTN_1_15   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK15) '★必須入力項目抽出（退院時転帰）のSQL文を指定

                    Case sBTN_PTN_1_16   '1.入院患者リストボタンクリック

                        ' Checks 16 to 18 use MTI_DISEASE instead of MTI_CH, each with its own
                        ' flag column, but the same not-exactly-one rule.
                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK16) '★必須入力項目抽出（入院時疾患）のSQL文を指定

                    Case sBTN_PTN_1_17   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK17) '★必須入力項目抽出（薬剤耐性1)のSQL文を指定

                    Case sBTN_PTN_1_18   '1.入院患者リストボタンクリック

                        .GetPrtDat(db, Enum_SQLID.SQLID_MTI_HSP_CHK18) '★必須入力項目抽出（薬剤耐性2)のSQL文を指定

                    ' Any other pPattern, including Nothing, lands here. No SQL runs, and
                    ' exeReport stops with False.
                    Case Else

                        Return False

                End Select
            End With

            ' True only says a known pattern ran. Whether it inserted any rows is decided
            ' afterwards by GetPrtDatCnt.
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 帳票出力用データ件数の確認
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPrtDatCnt(ByRef db As clsDB) As Integer
        ' Debug entry log for the count step.
        logEx(clsSysMst.logLevel.logDBG, _
              Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
              "GetPrtDatCnt", _
              Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "帳票出力用データ件数の確認 Start")

        ' Starts at 0, so the method returns 0 if the query yields no rows at all.
        Dim iRtn As Integer = 0
        Try
            With Me

                ' The DataTable is disposed when the Using block ends; the count is copied into
                ' iRtn before that.
                Using dt As New DataTable

                    Dim sSql As String
                    sSql = Nothing

                    Dim rec As DataRow

                    ' setSQL fills sSql, passed ByRef, with the COUNT text and registers it
                    ' through setSQLDa. For this ID setSQL skips its shared parameter block, which
                    ' is why @HOST_NM is bound here.
                    Call .setSQL(db, sSql, Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT) '★必須入力項目作業テーブル件数抽出のSQL文を指定

                    With db
                        ' The Da variants are used here, matching setSQLDa in setSQL. The value is
                        ' the same CST_HOST_NM the INSERTs wrote, so only this host's rows are
                        ' counted.
                        .setParamDa("@HOST_NM", clsDB.Enum_dbType.STRING)

                        .setValDa("@HOST_NM", clsConst.CST_HOST_NM)

                        .execQueryDa(dt)

                        ' COUNT(*) with no GROUP BY returns a single row even when nothing
                        ' matches, so the loop reads COUNTER once and leaves. For example, 12
                        ' inserted rows give 12, and an empty table gives 0.
                        For Each rec In dt.Rows
                            iRtn = rec.Item("COUNTER")
                            Exit For
                        Next

                    End With
                End Using
                ' The count is returned from inside both With blocks, after the DataTable has been
                ' disposed.
                Return iRtn
            End With

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 件数の取得（１回のSQL発行で件数が取得できるもの用）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="tbltyp"></param>
    ''' <remarks></remarks>
    Private Sub GetPrtDat(ByRef db As clsDB, ByVal tbltyp As Enum_SQLID)

        ' Debug entry log; the message text is the same as the summary above.
        logEx(clsSysMst.logLevel.logDBG, _
              Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
              "GetPrtDat", _
              Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "件数の取得（１回のSQL発行で件数が取得できるもの用） Start")

        ' setSQL is given Nothing for the SQL text because the INSERT branches never assign their
        ' sql argument; they set the command on db through setSubSql instead.
        Try

            With Me

                'パラメータは画面で押されたボタンに依って異なる
                Call .setSQL(db, Nothing, tbltyp)

                ' By this point setSQL has placed the INSERT text and all of its parameters on db,
                ' and this single non-query call fills the work table. The affected-row count is
                ' not read; GetPrtDatCnt queries the table separately afterwards.
                db.execNonQuery()

            End With

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' SQL文作成
    ''' </summary>
    ''' <param name="db">データベース</param>
    ''' <param name="sql">SQL文字列</param>
    ''' <param name="prcId">SQLパターン</param>
    ''' <remarks></remarks>
    Private Sub setSQL(ByRef db As clsDB, ByRef sql As String, Optional ByVal prcId As Integer = 0)

        ' Debug entry log, shared in wording with setSubSql.
        logEx(clsSysMst.logLevel.logDBG, _
        Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
        "setSQL", _
       Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "SQL文作成 Start")

        Try
            Dim sJoinSQL As String = Nothing

            ' getSearch is called with the form before any SQL is chosen. When it returns False,
            ' the method leaves at once, and this call sets no command text or parameters on db.
            If pCliSearch.getSearch(pForm) = False Then Exit Sub

            ' prcId is an Integer; each Case compares it with an Enum_SQLID member by numeric
            ' value, so GetPrtDat's enum argument and the Optional default 0 go through the same
            ' comparison. 0 matches no Case.
            Select Case prcId

                ' Check 1 lists admissions with a null BYOREKI_NO. CODE is filled from BYOREKI_NO
                ' as well, so it is always NULL in these rows. The INNER JOIN drops admissions
                ' that have no XTI_BASICINFO row for their PATIENT_NO. The search fragment is
                ' placed after the IS NULL test through {0}.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK1       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（病歴番号）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT " & _
                                   " @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,NULL  " & _
                                   ",NULL  " & _
                                   ",@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "	 WHERE " & _
                                   "		MTI_HSP.BYOREKI_NO IS NULL  {0}", Nothing)
                ' The subquery groups each admission, keyed by PATIENT_NO and HSP_HISTORY_NO,
                ' against the MTI_CH rows whose HSP_FLG equals @HSP_FLG. The LEFT JOIN keeps
                ' admissions with no such row, where COUNT(MTI_CH.PATIENT_NO) is 0. HAVING keeps
                ' counts of 0 or more than 1. For example, 0 flagged rows are listed, 1 is skipped
                ' and 2 are listed. The outer joins fetch the display columns the grouping
                ' dropped, and {0} filters before grouping.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK2       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（入院時主要診断名）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "	(SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_CH" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                                   "					AND @HSP_FLG		= MTI_CH.HSP_FLG" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' Only MTI_CH rows with HSP_FLG = -1 take part in the count. The parameter is
                    ' bound after setSubSql has set the command text on db.
                    db.setParam("@HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@HSP_FLG", -1)

                ' Same structure as check 2. Only the flag column in the LEFT JOIN differs:
                ' MAIN_DPM_FLG compared with @MAIN_DPM_FLG.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK3       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（退院時主要診断名）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "	(SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_CH" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                                   "					AND @MAIN_DPM_FLG	= MTI_CH.MAIN_DPM_FLG" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' -1 is the flag value the join compares with MAIN_DPM_FLG; rows with any
                    ' other value are left out of the count.
                    db.setParam("@MAIN_DPM_FLG", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@MAIN_DPM_FLG", -1)

                ' Same structure as check 2, with OUT_HSP_FLG as the flag column. An admission
                ' with 0 or 2 or more flagged MTI_CH rows is listed.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK4       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（退院時診断名）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "	(SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_CH" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_CH.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_CH.HSP_HISTORY_NO" & _
                                   "					AND @OUT_HSP_FLG	= MTI_CH.OUT_HSP_FLG" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' -1 is the OUT_HSP_FLG value counted by the LEFT JOIN for check 4.
                    db.setParam("@OUT_HSP_FLG", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@OUT_HSP_FLG", -1)

                ' Check 5 uses a LEFT JOIN to MTM_DEPT and keeps the rows where the master side is
                ' NULL. This catches both a null DEPT_CD and a code with no MTM_DEPT row: for
                ' example, a code missing from MTM_DEPT gets no match and is listed. CODE receives
                ' the offending DEPT_CD.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK5       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（診療科コード）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_DEPT " & _
                                   "			ON " & _
                                   "				MTI_HSP.DEPT_CD = MTM_DEPT.DEPT_CD " & _
                                   "	WHERE " & _
                                   "		MTM_DEPT.DEPT_CD IS NULL  {0}", Nothing)

                ' Check 6 follows the check-5 pattern on WARD_CD against MTM_WARD; a null or
                ' unknown ward code is listed and copied into CODE.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK6       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（病棟）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.WARD_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_WARD " & _
                                   "			ON " & _
                                   "				MTI_HSP.WARD_CD = MTM_WARD.WARD_CD " & _
                                   "	WHERE " & _
                                   "		MTM_WARD.WARD_CD IS NULL  {0}", Nothing)

                ' ISNULL(HSP_DAYS, 0) <= 0 treats a null the same as zero. For example, null
                ' becomes 0 and is listed, -1 is listed, and 3 is not. CODE receives the raw
                ' HSP_DAYS value, so it may be null.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK7       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（在院日数)のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.HSP_DAYS, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "	WHERE " & _
                                   "		ISNULL(MTI_HSP.HSP_DAYS, 0) <= 0  {0}", Nothing)
                ' Check 8 matches DOCTOR_CD against XTM_STAFF.STAFF_CD, so a doctor code with no
                ' staff row, or a null code, is listed with that code in CODE.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK8       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（主治医）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				XTM_STAFF " & _
                                   "			ON " & _
                                   "				MTI_HSP.DOCTOR_CD = XTM_STAFF.STAFF_CD " & _
                                   "	WHERE " & _
                                   "		XTM_STAFF.STAFF_CD IS NULL  {0}", Nothing)
                ' Check 9 lists admissions whose HSP_DT is null; CODE is filled from HSP_DT and is
                ' therefore always NULL here.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK9       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（入院日時）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.HSP_DT, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "	WHERE " & _
                                   "		MTI_HSP.HSP_DT IS NULL  {0}", Nothing)
                ' Check 10 follows the master-table pattern on PLAN_EMERGENCY_CD against
                ' MTM_PLAN_EMERGENCY.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK10       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（予定・緊急入院）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.PLAN_EMERGENCY_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_PLAN_EMERGENCY " & _
                                   "			ON " & _
                                   "				MTI_HSP.PLAN_EMERGENCY_CD = MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD " & _
                                   "	WHERE " & _
                                   "		MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD IS NULL  {0}", Nothing)
                ' Check 11 follows the master-table pattern on HSP_AIM_CD against MTM_HSP_AIM.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK11       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（入院目的）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.HSP_AIM_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_HSP_AIM " & _
                                   "			ON " & _
                                   "				MTI_HSP.HSP_AIM_CD = MTM_HSP_AIM.HSP_AIM_CD " & _
                                   "	WHERE " & _
                                   "		MTM_HSP_AIM.HSP_AIM_CD IS NULL  {0}", Nothing)
                ' Check 12 follows the master-table pattern on HSP_FORM_CD against MTM_HSP_FORM.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK12       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（入院経路）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.HSP_FORM_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_HSP_FORM " & _
                                   "			ON " & _
                                   "				MTI_HSP.HSP_FORM_CD = MTM_HSP_FORM.HSP_FORM_CD " & _
                                   "	WHERE " & _
                                   "		MTM_HSP_FORM.HSP_FORM_CD IS NULL  {0}", Nothing)
                ' Check 13 only tests TAKE_AMBULANCE_CHK for null. No master table is involved, so
                ' any stored value counts as entered.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK13       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（救急車利用のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.TAKE_AMBULANCE_CHK, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "	WHERE " & _
                                   "		MTI_HSP.TAKE_AMBULANCE_CHK IS NULL  {0}", Nothing)
                ' Check 14 lists rows with a null OUT_HSP_DT. Both the OUT_HSP_DT and CODE columns
                ' of the work row are therefore NULL.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK14       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（退院日時）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "	WHERE " & _
                                   "		MTI_HSP.OUT_HSP_DT IS NULL  {0}", Nothing)
                ' Check 15 follows the master-table pattern on OUT_HSP_OUTCOME_CD against
                ' MTM_OUT_HSP_OUTCOME.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK15       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（退院時転帰）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   "	SELECT @HOST_NM, " & _
                                   "		MTI_HSP.PATIENT_NO, " & _
                                   "		MTI_HSP.HSP_HISTORY_NO, " & _
                                   "		MTI_HSP.BYOREKI_NO, " & _
                                   "		XTI_BASICINFO.PATIENT_NM, " & _
                                   "		MTI_HSP.DEPT_CD, " & _
                                   "		MTI_HSP.DOCTOR_CD, " & _
                                   "		MTI_HSP.OUT_HSP_DT, " & _
                                   "		MTI_HSP.OUT_HSP_OUTCOME_CD, " & _
                                   "		NULL, NULL, @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                   "	FROM " & _
                                   "		MTI_HSP " & _
                                   "			INNER JOIN " & _
                                   "				XTI_BASICINFO " & _
                                   "			ON " & _
                                   "				MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                   "			LEFT JOIN " & _
                                   "				MTM_OUT_HSP_OUTCOME " & _
                                   "			ON " & _
                                   "				MTI_HSP.OUT_HSP_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " & _
                                   "	WHERE " & _
                                   "		MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NULL  {0}", Nothing)
                ' Same grouping as check 2, but counting MTI_DISEASE rows whose
                ' HSP_CHANCE_DISEASE_FLG equals the bound flag. An admission is listed when it has
                ' no such row or more than one.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK16       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（入院時疾患）のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "(" & _
                                   "	SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_DISEASE" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                                   "					AND @HSP_CHANCE_DISEASE_FLG	= MTI_DISEASE.HSP_CHANCE_DISEASE_FLG" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' -1 is the value the LEFT JOIN compares with HSP_CHANCE_DISEASE_FLG.
                    db.setParam("@HSP_CHANCE_DISEASE_FLG", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@HSP_CHANCE_DISEASE_FLG", -1)

                ' Same MTI_DISEASE grouping as check 16, using DISEASE_MED_RES_FLG1 as the flag
                ' column.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK17       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（薬剤耐性1)のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "(" & _
                                   "	SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_DISEASE" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                                   "					AND @DISEASE_MED_RES_FLG1	= MTI_DISEASE.DISEASE_MED_RES_FLG1" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' -1 is the DISEASE_MED_RES_FLG1 value counted for check 17.
                    db.setParam("@DISEASE_MED_RES_FLG1", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@DISEASE_MED_RES_FLG1", -1)

                ' Same MTI_DISEASE grouping as check 16, using DISEASE_MED_RES_FLG2 as the flag
                ' column.
                Case Enum_SQLID.SQLID_MTI_HSP_CHK18       '1.入院患者リストボタンクリック

                    '★必須入力項目抽出（薬剤耐性2)のSQL文を指定
                    Call setSubSql(db, _
                                   " INSERT INTO " & _
                                   "	MTW_CHK_HSP_OBJECT( " & _
                                   "  HOST_NM" & _
                                   " ,PATIENT_NO" & _
                                   " ,HSP_HISTORY_NO" & _
                                   " ,BYOREKI_NO" & _
                                   " ,PATIENT_NM" & _
                                   " ,DEPT_CD" & _
                                   " ,DOCTOR_CD" & _
                                   " ,OUT_HSP_DT" & _
                                   " ,CODE" & _
                                   " ,RECORD_MNGSTATUS_CD" & _
                                   " ,REG_PERSON_CD" & _
                                   " ,LASTUPDUSER_CD" & _
                                   " ,LASTUPD_DT" & _
                                   ") " & _
                                   " SELECT @HOST_NM" & _
                                   "	,MTI_HSP.PATIENT_NO " & _
                                   "	,MTI_HSP.HSP_HISTORY_NO " & _
                                   "	,MTI_HSP.BYOREKI_NO " & _
                                   "	,XTI_BASICINFO.PATIENT_NM " & _
                                   "	,MTI_HSP.DEPT_CD " & _
                                   "	,MTI_HSP.DOCTOR_CD " & _
                                   "	,MTI_HSP.OUT_HSP_DT " & _
                                   "	,NULL AS CODE " & _
                                   "	,NULL AS RECORD_MNGSTATUS_CD " & _
                                   "	,NULL AS REG_PERSON_CD " & _
                                   " ,@LASTUPDUSER_CD" & _
                                   " ,@LASTUPD_DT" & _
                                   " FROM " & _
                                   "(" & _
                                   "	SELECT" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   "	 FROM MTI_HSP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON MTI_HSP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	 LEFT JOIN MTI_DISEASE" & _
                                   "					 ON MTI_HSP.PATIENT_NO		= MTI_DISEASE.PATIENT_NO" & _
                                   "					AND MTI_HSP.HSP_HISTORY_NO	= MTI_DISEASE.HSP_HISTORY_NO" & _
                                   "					AND @DISEASE_MED_RES_FLG2	= MTI_DISEASE.DISEASE_MED_RES_FLG2" & _
                                   " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" & _
                                   " GROUP BY" & _
                                   "	 MTI_HSP.PATIENT_NO" & _
                                   "	,MTI_HSP.HSP_HISTORY_NO" & _
                                   " HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1) AS TMP " & _
                                   "	INNER JOIN XTI_BASICINFO " & _
                                   "					 ON TMP.PATIENT_NO		= XTI_BASICINFO.PATIENT_NO " & _
                                   "	INNER JOIN MTI_HSP" & _
                                   "					 ON TMP.PATIENT_NO		= MTI_HSP.PATIENT_NO" & _
                                   "					AND TMP.HSP_HISTORY_NO	= MTI_HSP.HSP_HISTORY_NO", Nothing)

                    ' -1 is the DISEASE_MED_RES_FLG2 value counted for check 18.
                    db.setParam("@DISEASE_MED_RES_FLG2", clsDB.Enum_dbType.INTEGER)
                    db.setVal("@DISEASE_MED_RES_FLG2", -1)

                ' The count branch is the only one that assigns the ByRef sql argument, so
                ' GetPrtDatCnt gets the text back. It does not go through setSubSql, so no search
                ' conditions apply; it counts every row this host inserted.
                Case Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT       '1.入院患者リストボタンクリック

                    '★必須入力項目作業テーブル件数抽出のSQL文を指定
                    sql = _
                    " SELECT " & _
                    "		COUNT(*) AS COUNTER " & _
                    "	FROM " & _
                    "		MTW_CHK_HSP_OBJECT " & _
                    " WHERE " & _
                    "		HOST_NM = @HOST_NM"

                    ' The count text is registered through setSQLDa, the data-adapter path that
                    ' GetPrtDatCnt then feeds with setParamDa, setValDa and execQueryDa.
                    Call db.setSQLDa(sql, False)

            End Select

            ' Every INSERT branch uses @HOST_NM, @LASTUPDUSER_CD and @LASTUPD_DT, so they are
            ' bound once here after the branch-specific ones. A prcId outside 1 to 18 and 20
            ' matches no Case but still reaches this block.
            If prcId.Equals(Enum_SQLID.SQLID_SEL_MTW_CHK_HSP_OBJECT) = False Then


                ' The parameters are declared with their types first; the matching setVal calls
                ' below then supply the values under the same names.
                db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                ' The host name written into each row is the key that the work-table delete and
                ' the count query filter on.
                db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                ' Each inserted row records the current login ID as its last updater.
                db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                ' Date.Now is read once and bound as one parameter, so all rows inserted by one
                ' statement share the same LASTUPD_DT.
                db.setVal("@LASTUPD_DT", Date.Now)

            End If

        Catch ex As Exception
            ' Rethrown unchanged, as in the other methods; parameters bound before the failure
            ' stay on db.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' SQL文作成
    ''' </summary>
    ''' <param name="db">データベース</param>
    ''' <param name="sql">SQL文字列</param>
    ''' <param name="addTblCd">条件テーブルコード（省略可）</param>
    ''' <remarks></remarks>
    Private Sub setSubSql(ByRef db As clsDB, ByVal sql As String, Optional ByVal addTblCd As String = Nothing)
        ' Debug entry log; it shares its message with setSQL, so the method-name argument is what
        ' tells the two apart.
        logEx(clsSysMst.logLevel.logDBG, _
             Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
             "setSubSql", _
            Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "SQL文作成 Start")

        ' Holds the combined search condition text that replaces {0} in the statement.
        Dim sWhere As String = Nothing

        Try
            ' The condition text for pTblCd comes from the search object; False is passed on every
            ' call in this class.
            sWhere = pCliSearch.getSqlWhere(pTblCd, False)

            ' Every setSQL branch passes Nothing for addTblCd, so from this class only the pTblCd
            ' condition is applied.
            If addTblCd IsNot Nothing Then
                ' A second fragment is appended directly after the first, with no separator added
                ' here.
                sWhere = sWhere & pCliSearch.getSqlWhere(addTblCd, False)   'ADD 2007.08.11
            End If

            '患者が指定されている場合、対象の患者のみ検索実行
            db.setSQL(String.Format(sql, sWhere), False)

            ' Only when a debugger is attached is the final formatted SQL written to the Debug
            ' output.
            If System.Diagnostics.Debugger.IsAttached Then
                Debug.Print(String.Format(sql, sWhere))
            End If

            ' Parameters for the inserted condition are bound after db.setSQL, using the same
            ' table code passed to getSqlWhere above.
            pCliSearch.setDbParam(db, pTblCd)

            If addTblCd IsNot Nothing Then
                ' Runs only when addTblCd was given, mirroring the second getSqlWhere call so both
                ' fragments get their parameters.
                pCliSearch.setDbParam(db, addTblCd)
            End If

        Catch ex As Exception
            Throw

        Finally
            ' Clearing the local string has no effect on the command text already set on db.
            sWhere = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' ヘッダ情報編集
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function getHeaderData() As datHeader
        ' Debug entry log for the header step.
        logEx(clsSysMst.logLevel.logDBG, _
               Me.GetType.Assembly.GetName.Name, Me.GetType.Name, _
               "getHeaderData", _
              Me.CST_LOG_PRODUCT, Me.CST_LOG_CLASS, "ヘッダ情報編集 START")

        ' Filled once and returned directly to exeReport, which passes it to exeHeaderIns.
        Dim stc As datHeader

        ' Exceptions are rethrown; Finally clears the local on every path.
        Try
            ' ヘッダー情報
            stc = New datHeader

            With stc
                ' PRT_ID is the class's type name, the same key exeReport gives exeHeaderDel, so
                ' the header deleted at the start and the one inserted here match.
                .PRT_ID = Me.GetType.Name '帳票ＩＤ
                ' pTitle and pCondition are copied as the constructor received them, with no
                ' formatting.
                .TITLE_NM = pTitle      'Title

                .STR1 = pSubTitle       'ｻﾌﾞﾀｲﾄﾙ

                ' STR2 carries the condition text the caller passed in, so the printed header
                ' shows it as given.
                .STR2 = pCondition      '条件

                ' STR3 is read from the environment data under the UserRepoPass key, not from any
                ' constructor argument.
                .STR3 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.UserRepoPass)
            End With

            ' Return evaluates stc before Finally runs, so setting the local to Nothing afterwards
            ' does not affect the object the caller receives.
            Return stc

        Catch ex As Exception
            Throw

        Finally
            ' Only the local reference is cleared; the returned datHeader object is untouched.
            stc = Nothing

        End Try

    End Function


End Class
