Imports XSP
Imports XCM

''' <summary>
''' Prints or previews the returned-records list for form PRINELIN010F010. The selected grid rows are
''' copied into LTW_BACKLIST_WORK under one header, and the report then reads that work data. The
''' tables and column sets are held as fields between the exeReport call and setParm.
''' </summary>
Public Class PRINELIN010R040
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable
    '------------------------------------------------------------------------------------------------------------------------
    '   戻り値  ：TRUE  = 処理成功
    '           ：False = 処理失敗
    '   機能    ：印刷・プレビュー処理（帳票：返却一覧）
    '------------------------------------------------------------------------------------------------------------------------
    Private pFrm As PRINELIN010F010 = Nothing                                                'PRINELIN010F010フォーム
    Private strCndInfo As clsPRINELIN010F010.UpdInfo                                         '帳票制御文字列
    ''' <summary>
    ''' Item records taken from position 0 of the GetPrintData result. Its row count decides how
    ''' many rows the insert loop writes, so the other three tables are indexed by the same row
    ''' number.
    ''' </summary>
    Private dtMngItem As DataTable                                                      '管理項目データテーブル
    ''' <summary>
    ''' Extra item columns taken from position 2 of the GetPrintData result. setParm reads from it
    ''' whenever an item column name is not in hsColMngItem.
    ''' </summary>
    Private dtMngItemAdd As DataTable                                                   '管理項目追加データテーブル
    ''' <summary>
    ''' Lending records taken from position 4 of the GetPrintData result. setParm reads from it for
    ''' lending entries whose column name is in hsColLend.
    ''' </summary>
    Private dtLend As DataTable                                                         '貸出データテーブル
    ''' <summary>
    ''' Extra lending columns taken from position 6 of the GetPrintData result. setParm falls back
    ''' to it for lending entries whose column name is not in hsColLend.
    ''' </summary>
    Private dtLendAdd As DataTable                                                      '貸出追加データテーブル
    ''' <summary>
    ''' Column names from position 1 of the GetPrintData result. setParm only checks membership in
    ''' it to decide which item table a value comes from.
    ''' </summary>
    Private hsColMngItem As HashSet(Of String)                                          '管理項目のカラム名ハッシュセット
    ''' <summary>
    ''' Filled from position 3 of the GetPrintData result and cleared on Dispose. setParm never
    ''' reads it, because the add table is used as the fallback without checking this set.
    ''' </summary>
    Private hsColMngItemAdd As HashSet(Of String)                                       '管理項目追加のカラム名ハッシュセット
    ''' <summary>
    ''' Column names from position 5 of the GetPrintData result. Membership picks dtLend over
    ''' dtLendAdd for lending entries.
    ''' </summary>
    Private hsColLend As HashSet(Of String)                                             '貸出のカラム名ハッシュセット
    ''' <summary>
    ''' Filled from position 7 of the GetPrintData result and cleared on Dispose. Like
    ''' hsColMngItemAdd, setParm never consults it.
    ''' </summary>
    Private hsColLendAdd As HashSet(Of String)                                          '貸出追加のカラム名ハッシュセット
    Private strParm() As clsPRINELIN010F010.RptPrmInfo = {                                   '帳票パラメータ情報
        New clsPRINELIN010F010.RptPrmInfo("@HOST_NM", Nothing, clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@PRT_ID", Nothing, clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@SORTKEY1", "SORTKEY1", clsDB.Enum_dbType.INTEGER),
        New clsPRINELIN010F010.RptPrmInfo("@SLIP_CD", "SLIP_CD", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_CD", "MNGITEM_CD", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_NM", "MNGITEM_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_RNM", "MNGITEM_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@BYOREKI_NO", "BYOREKI_NO", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NO", "PATIENT_NO", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NM", "PATIENT_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_KNM", "PATIENT_KNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@GENDER_NM", "GENDER_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@DIV1_NM", "DIV1_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@DIV1_RNM", "DIV1_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@DIV2_NM", "DIV2_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@DIV2_RNM", "DIV2_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@DATE1", "DATE1", clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@DATE2", "DATE2", clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@DOC_STAFF_NM", "DOC_STAFF_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@FIRSTRECEIVING_DT", "FIRSTRECEIVING_DT", clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@LASTRECEIVING_DT", "LASTRECEIVING_DT", clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@RECIPIENT_NM", "RECIPIENT_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_NM", "MNGSTATUS_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_RNM", "MNGSTATUS_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_NM", "KEEPLCT_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_RNM", "KEEPLCT_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@VOLUMEKEY_NM", "VOLUMEKEY_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_NM", "MNGITEMCMB1_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_RNM", "MNGITEMCMB1_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_NM", "MNGITEMCMB2_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_RNM", "MNGITEMCMB2_RNM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT1", "MNGITEMTEXT1", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT2", "MNGITEMTEXT2", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK1_NM", "MNGITEMCHK1_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK2_NM", "MNGITEMCHK2_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK3_NM", "MNGITEMCHK3_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK4_NM", "MNGITEMCHK4_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@REMARKS", "REMARKS", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@LENDAIM_NM", "LENDAIM_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDAIM_RNM", "LENDAIM_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LCT_NM", "LCT_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LCT_RNM", "LCT_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@ISSUE_DT", "ISSUE_DT", clsDB.Enum_dbType.DATE,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@EXPECTBACK_DT", "EXPECTBACK_DT", clsDB.Enum_dbType.DATE,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@URGEDBACK_DT", "URGEDBACK_DT", clsDB.Enum_dbType.DATE,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@BACK_DT", "BACK_DT", clsDB.Enum_dbType.DATE,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@STD_BOR_STAFFDIV_NM", "STD_BOR_STAFFDIV_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@STD_BOR_STAFFDIV_RNM", "STD_BOR_STAFFDIV_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@BORROWER_NM", "BORROWER_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@STD_TAK_STAFFDIV_NM", "STD_TAK_STAFFDIV_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@STD_TAK_STAFFDIV_RNM", "STD_TAK_STAFFDIV_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@TAKER_NM", "TAKER_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@ST_LDC_STAFF_NM", "ST_LDC_STAFF_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@PERSONOFBACK_NM", "PERSONOFBACK_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@BACKCLERK_NM", "BACKCLERK_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LDCMB1_CMBCNT_NM", "LDCMB1_CMBCNT_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LDCMB1_CMBCNT_RNM", "LDCMB1_CMBCNT_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LDCMB2_CMBCNT_NM", "LDCMB2_CMBCNT_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LDCMB2_CMBCNT_RNM", "LDCMB2_CMBCNT_RNM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDTEXT1", "LENDTEXT1", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDTEXT2", "LENDTEXT2", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDCHK1_NM", "LENDCHK1_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDCHK2_NM", "LENDCHK2_NM", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@LENDINFO_REMARKS", "LENDINFO_REMARKS", clsDB.Enum_dbType.STRING,
                                     clsPRINELIN010F010.Enum_SetTblType.Lend),
        New clsPRINELIN010F010.RptPrmInfo("@USER_NM", "USER_NM", clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@LASTUPDUSER_CD", Nothing, clsDB.Enum_dbType.STRING),
        New clsPRINELIN010F010.RptPrmInfo("@LASTUPD_DT", Nothing, clsDB.Enum_dbType.DATE)
        }
    ''' <summary>
    ''' getHeaderData copies this constant into the header's TITLE_NM. It is the only title this
    ''' class ever writes.
    ''' </summary>
    Private Const LEDGERSHEET_TITLE As String =                                         '帳票タイトル
        "返却一覧"


    ''' <summary>
    ''' デストラクタ
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose passes True, so the tables and column sets are released only on
        ' that path. A call with False leaves every field as it is.
        If disposing Then
            '格納先フォームのクリア
            Me.pFrm = Nothing
            'メンバ変数の初期化
            Me.strCndInfo = Nothing
            ' These tables come from GetPrintData in exeReport, so after Dispose the instance must
            ' not be used for another report.
            If Me.dtMngItem IsNot Nothing Then
                ' The table is disposed only when exeReport got as far as loading it. A Dispose
                ' before any report, or after an early return from GetSelectedInfo, finds Nothing
                ' here.
                Me.dtMngItem.Dispose()
            End If
            ' Setting the field to Nothing after disposal means a second Dispose call passes the
            ' IsNot Nothing check and does not touch a table that is already disposed.
            Me.dtMngItem = Nothing
            ' The same check-dispose-clear pattern repeats for the other three tables, in the same
            ' order as their positions in the GetPrintData result.
            If Me.dtMngItemAdd IsNot Nothing Then
                Me.dtMngItemAdd.Dispose()
            End If
            Me.dtMngItemAdd = Nothing
            If Me.dtLend IsNot Nothing Then
                Me.dtLend.Dispose()
            End If
            Me.dtLend = Nothing
            If Me.dtLendAdd IsNot Nothing Then
                Me.dtLendAdd.Dispose()
            End If
            Me.dtLendAdd = Nothing
            ' The column name sets hold only strings and have no Dispose method, so they are just
            ' dropped.
            Me.hsColMngItem = Nothing
            Me.hsColMngItemAdd = Nothing
            Me.hsColLend = Nothing
            Me.hsColLendAdd = Nothing
        End If
    End Sub

    ''' <summary>
    ''' デストラクタ処理
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' The managed tables are released first, through the shared cleanup path with disposing
        ' set to True.
        Dispose(True)
        MyBase.Finalize()
        ' This stops the runtime from queueing this instance for finalization after the explicit
        ' cleanup above has already run.
        GC.SuppressFinalize(Me)
    End Sub

#Region "ClassSinglton"
    ''' <summary>
    ''' Only the owning form is stored here. All data is loaded on each exeReport call.
    ''' </summary>
    Sub New(ByVal pForm As PRINELIN010F010)
        ' Every later step relies on this form: logging, the grid and radio button, its Name for
        ' the printer lookup, and _userID. Passing Nothing makes the first log call in exeReport
        ' throw before its Try block is entered.
        Me.pFrm = pForm
    End Sub

#End Region
#Region "Public動作メソッド"
    ''' <summary>
    ''' 印刷・プレビュー処理
    ''' </summary>
    ''' <param name="pValuePrint">[IN]プレビューか印刷か</param>
    ''' <returns>Boolean:成否（True:成功、False:失敗）</returns>
    Public Function exeReport(ByVal pValuePrint As Boolean) As Boolean
        ' This call sits outside the Try, so a failure here leaves the method without running the
        ' Finally block below.
        Call Me.pFrm.log(XCM.clsSysMst.logLevel.logDBG, "exeReport", "印刷・プレビュー処理（返却一覧） Start")

        ' These locals are declared before the Try so that the Finally block can clear them on
        ' every exit path.
        Dim strReportPath As String = Nothing           '帳票パス
        Dim db As clsDB = Nothing                       'DBオブジェクト
        Dim datXPS_PRINTSETTING_Access As clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim datXPS_PRINTSETTING_OneRec As datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim datHeader As datHeader = Nothing                            'ヘッダーデータ
        Dim Com As clsCom = Nothing                                     'Comクラスのインスタンス
        Dim clsF010 As clsPRINELIN010F010 = Nothing                          'フォームクラスのインスタンス
        Dim strSelData As ArrayList = Nothing                           '選択行データ
        Dim ReportData As ArrayList = Nothing                           '帳票データ
#Region "帳票作成処理"
        ' Any exception from the steps below passes through the Catch that rethrows it, so callers
        ' see exceptions rather than a False return. False is returned only for the three checked
        ' conditions.
        Try
            '---------------------------------------------------------------------------------------------------------------
            '変数定義
            '---------------------------------------------------------------------------------------------------------------
            Dim blnSelUpd As Boolean            '更新対象印刷フラグ
            ' The checked state of this radio button is read once and passed to GetPrintData,
            ' which decides how it affects the returned data.
            Dim blnNamePut As Boolean           '患者氏名印字フラグ
            ' Both GetSelectedInfo and GetPrintData receive this same grid, so they see one
            ' selection.
            Dim dgvSelected As DataGridView     '選択データグリッドビュー
            ' Passed to GetPrintParm together with hsMngItemCds.
            Dim intSelCnt As Integer            '選択件数
            Dim hsMngItemCds As HashSet(Of String)  '対象の管理項目コードハッシュセット
            Dim strWhere As String                  '一覧DB検索用Where文
            Dim strWhereLend As String              '貸出DB検索用Where文
            ' Row index shared by the insert loop and setParm. It picks the same row in all four
            ' tables on each pass.
            Dim intRow As Integer                   '行数


            '---------------------------------------------------------------------------------------------------------------
            '初期処理
            '---------------------------------------------------------------------------------------------------------------
            '印刷設定＆共通クラス＆実行中フォームのインスタンス作成
            datXPS_PRINTSETTING_Access = New clsXTM_PRINTSETTING_ACCESS
            ' Used only to turn the printer setting's FILE_NM into the full report path.
            Com = New clsCom
            ' A helper bound to the same form. It supplies the selected rows, the print data and
            ' the control strings, and it clears the work table before new rows are written.
            clsF010 = New clsPRINELIN010F010(Me.pFrm)
            With Me.pFrm
                ' The same grid is used for both the selection and the print data, so a change to
                ' the selection between the two calls would change what is printed.
                dgvSelected = Me.pFrm.dgv178PRINELIN010F010
                '更新対象印刷フラグ取得
                blnSelUpd = True
                '患者氏名印字フラグ取得
                blnNamePut = .rdo198PRINELIN010F010.Checked
            End With
            '選択行データを格納する
            strSelData = clsF010.GetSelectedInfo(dgvSelected, True)
            ' Nothing from GetSelectedInfo ends the method before any table is read or written.
            If strSelData Is Nothing Then : Return False : End If
            ' strSelData is positional: the row count at 0, the management item code set at 1,
            ' the WHERE clause for the item records at 2 and the one for the lending records at 3.
            ' CInt throws if item 0 is not numeric.
            intSelCnt = CInt(strSelData(0).ToString)
            ' DirectCast throws InvalidCastException if position 1 does not hold a HashSet(Of
            ' String). This set is only passed on to GetPrintParm.
            hsMngItemCds = DirectCast(strSelData(1), HashSet(Of String))
            ' Passed only to GetPrintData, together with the lending clause from position 3.
            strWhere = strSelData(2).ToString
            strWhereLend = strSelData(3).ToString
            '帳票データを格納する
            ReportData = clsF010.GetPrintData(dgvSelected, _
                                              blnSelUpd, _
                                              blnNamePut, _
                                              strWhere, _
                                              strWhereLend)
            '各項目にReportData(配列)を格納する
            dtMngItem = DirectCast(ReportData(0), DataTable)
            ' ReportData alternates a table and its column name set: each table at an even
            ' position is followed by its columns at the next odd position. For example, position
            ' 4 gives dtLend and position 5 gives hsColLend.
            hsColMngItem = DirectCast(ReportData(1), HashSet(Of String))
            dtMngItemAdd = DirectCast(ReportData(2), DataTable)
            hsColMngItemAdd = DirectCast(ReportData(3), HashSet(Of String))
            ' The lending pair at positions 4 and 5 and the lending-add pair at positions 6 and 7
            ' serve the entries marked Lend in strParm.
            dtLend = DirectCast(ReportData(4), DataTable)
            hsColLend = DirectCast(ReportData(5), HashSet(Of String))
            dtLendAdd = DirectCast(ReportData(6), DataTable)
            hsColLendAdd = DirectCast(ReportData(7), HashSet(Of String))
            '制御文字列取得
            strCndInfo = clsF010.GetPrintParm(clsPRINELIN010F010.Enum_GetParmType.Back, hsMngItemCds, intSelCnt)

            'ヘッダー部データの取得
            datHeader = getHeaderData(strCndInfo)
            'データ有の場合、帳票出力機能よりA4横版のプリンタ設定を取得する
            datXPS_PRINTSETTING_OneRec = datXPS_PRINTSETTING_Access.getAccessSettingOneRec(Me.pFrm.Name, datHeader.PRT_ID)
            ' With no printer setting the method returns before any database work.
            If datXPS_PRINTSETTING_OneRec Is Nothing Then : Return False : End If
            'フルパス取得
            strReportPath = Com.setReportPath(datXPS_PRINTSETTING_OneRec.FILE_NM)

            '---------------------------------------------------------------------------------------------------------------
            'Reportインスタンス生成～終了処理
            '---------------------------------------------------------------------------------------------------------------
            db = New clsDB(clsSysMst.ctlConfigData, False)
            '書込実行
            Using db

                '書式定義体定義
                Using report As New clsReportFunc(Me.pFrm, strReportPath, datXPS_PRINTSETTING_OneRec.REPORT_NM, pValuePrint)
                    'ヘッダー部書き込み＆帳票受付パラメータ更新
                    With db
                        '現在Printデータを削除する
                        Call clsF010.DelWorkTbl()
                        ' DelWorkTbl runs first, so the previous work data is cleared before the
                        ' new header and rows go in. It works through clsF010, not through db. The
                        ' header is written before the transaction below is opened, so it is not
                        ' part of the detail batch.
                        report.exeHeaderIns(db, datHeader, True)
                        ' All detail rows are inserted inside one transaction on db. On any
                        ' exception the transaction is ended only if statTran() still reports it
                        ' open, and the exception is then passed on to the caller.
                        Try
                            ' The transaction opens before the first INSERT, so all detail rows
                            ' for this report are committed together.
                            .ctlTran(0, False)
                            '帳票出力用ワークテーブルに書き込み
                            For intRow = 0 To Me.dtMngItem.Rows.Count - 1 Step 1
                                ' The column list and the VALUES list pair up by position. Each
                                ' placeholder name must also equal a PrmNm_To in strParm, because
                                ' setParm declares and fills parameters by those names. The
                                ' statement text is set again on every pass before that row's
                                ' values are bound.
                                db.setSQL("INSERT INTO LTW_BACKLIST_WORK(" & _
                                        "HOST_NM ," & _
                                        "PRT_ID ," & _
                                        "SORTKEY1 ," & _
                                        "SLIP_CD ," & _
                                        "MNGITEM_CD ," & _
                                        "MNGITEM_NM ," & _
                                        "MNGITEM_RNM ," & _
                                        "BYOREKI_NO ," & _
                                        "PATIENT_NO ," & _
                                        "PATIENT_NM ," & _
                                        "PATIENT_KNM ," & _
                                        "GENDER_NM ," & _
                                        "DIV1_NM ," & _
                                        "DIV1_RNM ," & _
                                        "DIV2_NM ," & _
                                        "DIV2_RNM ," & _
                                        "DATE1 ," & _
                                        "DATE2 ," & _
                                        "DOC_STAFF_NM ," & _
                                        "FIRSTRECEIVING_DT ," & _
                                        "LASTRECEIVING_DT ," & _
                                        "RECIPIENT_NM ," & _
                                        "MNGSTATUS_NM ," & _
                                        "MNGSTATUS_RNM ," & _
                                        "KEEPLCT_NM ," & _
                                        "KEEPLCT_RNM ," & _
                                        "VOLUMEKEY_NM ," & _
                                        "MNGITEMCMB1_NM ," & _
                                        "MNGITEMCMB1_RNM ," & _
                                        "MNGITEMCMB2_NM ," & _
                                        "MNGITEMCMB2_RNM ," & _
                                        "MNGITEMTEXT1 ," & _
                                        "MNGITEMTEXT2 ," & _
                                        "MNGITEMCHK1_NM ," & _
                                        "MNGITEMCHK2_NM ," & _
                                        "MNGITEMCHK3_NM ," & _
                                        "MNGITEMCHK4_NM ," & _
                                        "REMARKS ," & _
                                        "LENDAIM_NM ," & _
                                        "LENDAIM_RNM ," & _
                                        "LCT_NM ," & _
                                        "LCT_RNM ," & _
                                        "ISSUE_DT ," & _
                                        "EXPECTBACK_DT ," & _
                                        "URGEDBACK_DT ," & _
                                        "BACK_DT ," & _
                                        "STD_BOR_STAFFDIV_NM ," & _
                                        "STD_BOR_STAFFDIV_RNM ," & _
                                        "BORROWER_NM ," & _
                                        "STD_TAK_STAFFDIV_NM ," & _
                                        "STD_TAK_STAFFDIV_RNM ," & _
                                        "TAKER_NM ," & _
                                        "ST_LDC_STAFF_NM ," & _
                                        "PERSONOFBACK_NM ," & _
                                        "BACKCLERK_NM ," & _
                                        "LDCMB1_CMBCNT_NM ," & _
                                        "LDCMB1_CMBCNT_RNM ," & _
                                        "LDCMB2_CMBCNT_NM ," & _
                                        "LDCMB2_CMBCNT_RNM ," & _
                                        "LENDTEXT1 ," & _
                                        "LENDTEXT2 ," & _
                                        "LENDCHK1_NM ," & _
                                        "LENDCHK2_NM ," & _
                                        "LENDINFO_REMARKS ," & _
                                        "USER_NM ," & _
                                        "LASTUPDUSER_CD ," & _
                                        "LASTUPD_DT " & _
                                    " )VALUES(" & _
                                        "@HOST_NM," & _
                                        "@PRT_ID," & _
                                        "@SORTKEY1," & _
                                        "@SLIP_CD," & _
                                        "@MNGITEM_CD," & _
                                        "@MNGITEM_NM," & _
                                        "@MNGITEM_RNM," & _
                                        "@BYOREKI_NO," & _
                                        "@PATIENT_NO," & _
                                        "@PATIENT_NM," & _
                                        "@PATIENT_KNM," & _
                                        "@GENDER_NM," & _
                                        "@DIV1_NM," & _
                                        "@DIV1_RNM," & _
                                        "@DIV2_NM," & _
                                        "@DIV2_RNM," & _
                                        "@DATE1," & _
                                        "@DATE2," & _
                                        "@DOC_STAFF_NM," & _
                                        "@FIRSTRECEIVING_DT," & _
                                        "@LASTRECEIVING_DT," & _
                                        "@RECIPIENT_NM," & _
                                        "@MNGSTATUS_NM," & _
                                        "@MNGSTATUS_RNM," & _
                                        "@KEEPLCT_NM," & _
                                        "@KEEPLCT_RNM," & _
                                        "@VOLUMEKEY_NM," & _
                                        "@MNGITEMCMB1_NM," & _
                                        "@MNGITEMCMB1_RNM," & _
                                        "@MNGITEMCMB2_NM," & _
                                        "@MNGITEMCMB2_RNM," & _
                                        "@MNGITEMTEXT1," & _
                                        "@MNGITEMTEXT2," & _
                                        "@MNGITEMCHK1_NM," & _
                                        "@MNGITEMCHK2_NM," & _
                                        "@MNGITEMCHK3_NM," & _
                                        "@MNGITEMCHK4_NM," & _
                                        "@REMARKS," & _
                                        "@LENDAIM_NM," & _
                                        "@LENDAIM_RNM," & _
                                        "@LCT_NM," & _
                                        "@LCT_RNM," & _
                                        "@ISSUE_DT," & _
                                        "@EXPECTBACK_DT," & _
                                        "@URGEDBACK_DT," & _
                                        "@BACK_DT," & _
                                        "@STD_BOR_STAFFDIV_NM," & _
                                        "@STD_BOR_STAFFDIV_RNM," & _
                                        "@BORROWER_NM," & _
                                        "@STD_TAK_STAFFDIV_NM," & _
                                        "@STD_TAK_STAFFDIV_RNM," & _
                                        "@TAKER_NM," & _
                                        "@ST_LDC_STAFF_NM," & _
                                        "@PERSONOFBACK_NM," & _
                                        "@BACKCLERK_NM," & _
                                        "@LDCMB1_CMBCNT_NM," & _
                                        "@LDCMB1_CMBCNT_RNM," & _
                                        "@LDCMB2_CMBCNT_NM," & _
                                        "@LDCMB2_CMBCNT_RNM," & _
                                        "@LENDTEXT1," & _
                                        "@LENDTEXT2," & _
                                        "@LENDCHK1_NM," & _
                                        "@LENDCHK2_NM," & _
                                        "@LENDINFO_REMARKS," & _
                                        "@USER_NM," & _
                                        "@LASTUPDUSER_CD," & _
                                        "@LASTUPD_DT" & _
                                    ")", False)
                                ' Each pass of the loop binds one row. setParm reads row intRow
                                ' from all four tables, so dtMngItemAdd, dtLend and dtLendAdd must
                                ' hold at least as many rows as dtMngItem, in the same order. A
                                ' shorter table makes Rows(iRow) throw, and the whole batch is
                                ' rolled back.
                                Call setParm(db, intRow)
                                ' Runs one INSERT for the current row. When dtMngItem has zero
                                ' rows the loop body never runs, and the transaction commits with
                                ' no detail rows after the header.
                                .execNonQuery(False)
                            Next
                            ' Reached only after every row was inserted without an exception, so a
                            ' partial batch is never committed here.
                            .ctlTran(1, False)
                        Catch ex As Exception
                            ' statTran guards the next call so that a failure raised before the
                            ' transaction was opened does not try to end a transaction that does
                            ' not exist.
                            If db.statTran() Then
                                ' Argument 2 ends the open transaction on the failure path.
                                ' Argument 0 opens it and argument 1 closes it after success.
                                db.ctlTran(2, False)
                            End If
                            '呼び出し元に例外を渡す
                            Throw
                        End Try
                    End With

#Region "帳票の最終処理(プレビュー表示／印刷)"
                    ' The work table is already committed at this point. A False from AcPrint
                    ' returns False without undoing those writes. Leaving through Return still
                    ' disposes report and db through the enclosing Using blocks.
                    If Not report.AcPrint(datXPS_PRINTSETTING_OneRec.NUMBERPRINTED) Then : Return False : End If
#End Region
                End Using
            End Using
#End Region
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace. The Finally block still runs before the
            ' exception leaves.
            Throw
        Finally
            ' These assignments only drop local references and dispose nothing. They run on every
            ' exit, including the early Return False paths and rethrown exceptions.
            strReportPath = Nothing                         '帳票パス
            datXPS_PRINTSETTING_Access = Nothing            'プリント設定データアクセスクラス
            datXPS_PRINTSETTING_OneRec = Nothing            'プリント設定データ1レコード
            datHeader = Nothing                             'ヘッダークラス
            Com = Nothing                                   'Comクラスのインスタンス
            clsF010 = Nothing                               'フォームクラスのインスタンス
            ReportData = Nothing
            strSelData = Nothing
        End Try

        ' Reached only when all three checks passed and AcPrint returned True. Every other path
        ' has either returned False or thrown.
        Return True
    End Function

#End Region

#Region "Private動作メソッド"
    ''' <summary>
    ''' ヘッダーデータを取得する
    ''' </summary>
    ''' <param name="strCondInfo">[IN ]UpdInfo</param>
    ''' <returns>datHeader型のインスタンス</returns>
    Private Function getHeaderData(ByVal strCondInfo As clsPRINELIN010F010.UpdInfo) As datHeader
        ' Logged once per exeReport call, because the header is built only once per report.
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "getHeaderData", "ヘッダーデータ取得 Start")
        Dim datHead As datHeader = Nothing

        Try
            ' A new header object is built on each call, so nothing is carried over from an
            ' earlier report.
            datHead = New datHeader()

            With datHead
                'ヘッダ情報セット
                .HOST_NM = clsConst.CST_HOST_NM                                 'ホスト名称設定
                ' The same PrtId_Report that setParm writes into @PRT_ID for each row, and
                ' exeReport also uses it to look up the printer setting.
                .PRT_ID = strCondInfo.PrtId_Report                              'プリントID
                .TITLE_NM = LEDGERSHEET_TITLE                                   'タイトル帳票名
                ' The department name is copied through as is, with no check for empty.
                .DPM_NM = strCondInfo.Dpm_Nm                                    '診療科名称
                ' The STRn slots are positional. Swapping two assignments swaps the values written
                ' into those header fields.
                .STR1 = strCondInfo.UpdValues_Back.Back_Dt                      '返却日
                ' STR1 to STR5 all come from UpdValues_Back, which matches the Back type that
                ' exeReport passes to GetPrintParm.
                .STR2 = strCondInfo.UpdValues_Back.PersonOfBackDiv_Rnm          '返却者所属略称
                .STR3 = strCondInfo.UpdValues_Back.PersonOfBack_Nm              '返却者名称
                .STR4 = strCondInfo.UpdValues_Back.BackClerkDiv_Rnm             '返却取扱者所属略称
                .STR5 = strCondInfo.UpdValues_Back.BackClerk_Nm                 '返却取扱者名称
                ' STR6 to STR9 and STR11 are read from MngItemInfo, while STR10 comes directly
                ' from strCondInfo.
                .STR6 = strCondInfo.MngItemInfo.DIV1TITLE_RNM                   '区分1
                .STR7 = strCondInfo.MngItemInfo.DIV2TITLE_RNM                   '区分2
                .STR8 = strCondInfo.MngItemInfo.DATE1TITLE_RNM                  '日付1
                .STR9 = strCondInfo.MngItemInfo.DATE2TITLE_RNM                  '日付2
                .STR10 = strCondInfo.DoctorTitle                                '依頼診療科
                .STR11 = strCondInfo.MngItemInfo.BYOREKITITLE_RNM               '病歴番号

                ' The same user ID that setParm binds into @LASTUPDUSER_CD on every detail row.
                .LASTUPDUSER_CD = pFrm._userID                                  '最終更新者
                ' This is the time the header is built, not the time of the row inserts.
                .LASTUPD_DT = Now                                               '最終更新日時
            End With

            ' The caller uses this header twice: PRT_ID for the printer lookup, and the whole
            ' object for exeHeaderIns.
            Return datHead
        Catch ex As Exception
            ' Rethrows with the original stack trace, so exeReport's Try sees the same exception.
            Throw
        Finally
            ' This does not affect the caller. The returned reference was already taken when
            ' Return ran, before Finally.
            datHead = Nothing
        End Try
    End Function

    ''' <summary>
    ''' パラメータセット
    ''' </summary>
    ''' <param name="db">DBオブジェクト</param>
    ''' <param name="iRow">データ取得行</param>
    Private Sub setParm(ByVal db As clsDB, iRow As Integer)
        ' This runs once per detail row, so the number of debug log lines grows with the row count
        ' of dtMngItem.
        pFrm.log(XCM.clsSysMst.logLevel.logDBG, "setParm", "MDB登録パラメータセット Start")
        ' Holds the row picked for the current entry. It is reassigned for each entry that has a
        ' source column.
        Dim dr As DataRow = Nothing
        ' Never assigned, so it stays Nothing. It is passed to setVal wherever the source value is
        ' DBNull or empty text.
        Dim strNull As String = Nothing

        Try
            ' Every entry is bound for every row, in the order of strParm.
            For Each udtParam As clsPRINELIN010F010.RptPrmInfo In Me.strParm
                ' The block mixes calls through the With (.setParam) and through db directly. Both
                ' reach the same object.
                With db
                    ' Entries with a source column are read from the row. The others, such as the
                    ' host name, print ID, user and time, are filled in the Select below.
                    If Not String.IsNullOrEmpty(udtParam.ColNm_From) Then
                        '取得するテーブルが管理項目か貸出かを判別する
                        If udtParam.SetTblType = clsPRINELIN010F010.Enum_SetTblType.MngItem Then
                            '管理項目テーブルの場合
                            '列コードが含まれるデータテーブルを指定する
                            If hsColMngItem.Contains(udtParam.ColNm_From) Then
                                ' Worked case: for the @MNGITEM_NM entry, if hsColMngItem contains
                                ' "MNGITEM_NM", row iRow of dtMngItem supplies the value. If it
                                ' does not, the else branch takes row iRow of dtMngItemAdd
                                ' instead.
                                dr = Me.dtMngItem.Rows(iRow)
                            Else
                                ' The add table is used without checking that it has the column.
                                ' If neither item table has it, reading dr by that name throws
                                ' ArgumentException, and the batch fails.
                                dr = Me.dtMngItemAdd.Rows(iRow)
                            End If
                        Else
                            '貸出テーブルの場合
                            '列コードが含まれるデータテーブルを指定する
                            If hsColLend.Contains(udtParam.ColNm_From) Then
                                ' The same choice as for item columns, but made between the two
                                ' lending tables using hsColLend.
                                dr = Me.dtLend.Rows(iRow)
                            Else
                                ' The fallback again assumes dtLendAdd has the column and at least
                                ' iRow + 1 rows.
                                dr = Me.dtLendAdd.Rows(iRow)
                            End If
                        End If
                        ' The parameter is declared with its type before either branch, so the
                        ' DBNull path and the value path both bind a declared parameter.
                        db.setParam(udtParam.PrmNm_To, udtParam.DbType)
                        'データテーブル列がNullだった場合
                        If IsDBNull(dr(udtParam.ColNm_From)) Then
                            ' A DBNull value becomes Nothing, whatever the entry's declared type
                            ' is.
                            db.setVal(udtParam.PrmNm_To, strNull)
                        Else
                            ' The branch depends only on the declared DbType in strParm, not on
                            ' the column's type in the DataTable.
                            Select Case udtParam.DbType
                                ' Only @SORTKEY1 reaches this case. Non-empty text that is not
                                ' numeric makes CInt throw, and that exception ends the whole
                                ' batch through exeReport's Catch.
                                Case clsDB.Enum_dbType.INTEGER
                                    '論理名で正の情報が取得されている場合
                                    If String.IsNullOrEmpty(dr(udtParam.ColNm_From).ToString) Then
                                        ' Empty text is treated like DBNull and sent as Nothing,
                                        ' instead of being passed to CInt, which would throw on
                                        ' it.
                                        db.setVal(udtParam.PrmNm_To, strNull)
                                    Else
                                        ' The value goes through its text form. CInt rounds a
                                        ' decimal text such as "2.5" to 2, using rounding to the
                                        ' nearest even number.
                                        db.setVal(udtParam.PrmNm_To, CInt(dr(udtParam.ColNm_From).ToString), False)
                                    End If

                                ' CDate parses the text using the current culture. Non-empty text
                                ' that does not parse as a date throws InvalidCastException, and
                                ' the batch fails.
                                Case clsDB.Enum_dbType.DATE
                                    '値の存在チェック
                                    If String.IsNullOrEmpty(dr(udtParam.ColNm_From).ToString) Then
                                        ' An empty string is sent as Nothing, so a blank date
                                        ' column stays null in the work table.
                                        db.setVal(udtParam.PrmNm_To, strNull)
                                    Else
                                        ' Dates are sent as text with the time part dropped. A
                                        ' value holding a date and a time of day reaches the work
                                        ' table as the date alone.
                                        db.setVal(udtParam.PrmNm_To, CDate(dr(udtParam.ColNm_From).ToString).ToString("yyyy/MM/dd"))
                                    End If

                                ' Every type other than INTEGER and DATE lands here. The value is
                                ' sent as the column's ToString text, so non-string column types
                                ' are formatted by the current culture.
                                Case Else
                                    '文字列として設定
                                    db.setVal(udtParam.PrmNm_To, dr(udtParam.ColNm_From).ToString)

                            End Select
                        End If
                    Else
                        '値の設定
                        Select Case udtParam.PrmNm_To
                            ' The same constant that getHeaderData puts into the header's HOST_NM.
                            Case "@HOST_NM"
                                .setParam(udtParam.PrmNm_To, udtParam.DbType)
                                ' This value is the same on every row of every report.
                                .setVal(udtParam.PrmNm_To, clsConst.CST_HOST_NM)

                            ' PRT_ID, like HOST_NM, is set for every row, so each row of this
                            ' batch carries the same pair.
                            Case "@PRT_ID"
                                .setParam(udtParam.PrmNm_To, udtParam.DbType)
                                ' HOST_NM and PRT_ID take the same values as the header written by
                                ' exeHeaderIns, so the detail rows share those keys with their
                                ' header. strCndInfo must be set by GetPrintParm before setParm
                                ' runs.
                                .setVal(udtParam.PrmNm_To, strCndInfo.PrtId_Report)

                            ' The same user ID as in the header's LASTUPDUSER_CD, read from the
                            ' form on each row.
                            Case "@LASTUPDUSER_CD"
                                .setParam(udtParam.PrmNm_To, udtParam.DbType)
                                .setVal(udtParam.PrmNm_To, pFrm._userID)

                            ' This is the only entry with no source column whose value changes
                            ' from row to row.
                            Case "@LASTUPD_DT"
                                .setParam(udtParam.PrmNm_To, udtParam.DbType)
                                ' Now is read again for every row, so LASTUPD_DT can differ
                                ' between rows and from the header's timestamp.
                                .setVal(udtParam.PrmNm_To, Now)

                            ' An entry with no source column but an unlisted name never gets
                            ' setParam here. If such an entry is added to strParm, it needs its
                            ' own Case here, or its INSERT placeholder has no value.
                            Case Else

                        End Select
                    End If
                End With
            Next
        Catch ex As Exception
            ' The exception reaches the Catch around the insert loop in exeReport, which ends the
            ' transaction and rethrows it.
            Throw
        Finally
            ' Clears only the local reference. The row itself still belongs to its table, and
            ' Dispose releases that table.
            dr = Nothing
        End Try
    End Sub
#End Region
End Class
