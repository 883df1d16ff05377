' Prints the update list report ("更新一覧") for the grid rows the user has selected on the
' PRINELIN010F010 form. exeReport reads the selected rows, loads two row-aligned data tables and
' their column-name sets into fields, and builds the print conditions and the report header. It
' then clears the work table, registers the header and inserts one LTW_UPDLIST_WORK row per data
' row inside a transaction before handing off to the print routine. setParm fills each row's SQL
' parameters from the strParm map, so the fields must be loaded by exeReport before it runs.
Imports XCM
Imports XSP
Imports XCM.clsSysMst
Imports XCM.clsConst
Imports XSP.clsReportFunc
Imports PRINELIN.clsPRINELIN010F010.RptPrmInfo
Imports X = PRINELIN.clsPRINELIN010F010
Imports XCM.clsDB

''' <summary>
''' PRINELIN010R050 更新一覧帳票取得クラス
''' </summary>
''' <remarks></remarks>
Public Class PRINELIN010R050 : Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

    ''' <summary>
    ''' Written into the header's TITLE_NM by getHeaderData.
    ''' </summary>
    Const LEDGERSHEET_TITLE As String = "更新一覧"

    'フォーム
    Dim pFrm As PRINELIN010F010 = Nothing

    ''' <summary>
    ''' Print conditions built in exeReport; getHeaderData reads them for the header, and setParm
    ''' reads PrtId_Report for each inserted row.
    ''' </summary>
    Dim strCndInfo As X.UpdInfo

    ''' <summary>
    ''' Main print data, unpacked by position from GetPrintData; its row count drives the insert
    ''' loop in exeReport.
    ''' </summary>
    Dim dtMngItem As DataTable
    ''' <summary>
    ''' Extra print data read at the same row index as dtMngItem, so it needs at least as many rows
    ''' whenever a mapped column is not in hsColMngItem.
    ''' </summary>
    Dim dtMngItemAdd As DataTable
    ''' <summary>
    ''' Column names that setParm reads from dtMngItem; every other mapped column is read from
    ''' dtMngItemAdd.
    ''' </summary>
    Dim hsColMngItem As HashSet(Of String)
    Dim hsColMngItemAdd As HashSet(Of String)

    ''' <summary>
    ''' With disposing True, releases the form reference and conditions, disposes both data tables
    ''' and drops the column sets; with False it does nothing.
    ''' </summary>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            '解放処理
            pFrm = Nothing
            Me.strCndInfo = Nothing
            ' The tables are only set once exeReport has reached GetPrintData, so they may still
            ' be Nothing here.
            If dtMngItem IsNot Nothing Then
                dtMngItem.Dispose()
            End If
            dtMngItem = Nothing
            If dtMngItemAdd IsNot Nothing Then
                dtMngItemAdd.Dispose()
            End If
            dtMngItemAdd = Nothing
            hsColMngItem = Nothing
            hsColMngItemAdd = Nothing
        End If
    End Sub

#Region " IDisposable Support "
    ' このコードは、破棄可能パターンを正しく実装できるように Visual Basic によって追加されました。
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        ' Called after the managed cleanup so the runtime skips finalizing this instance.
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal pForm As PRINELIN010F010)

        '********************************************
        '** フィールド初期化
        '********************************************

        'ヘッダ部情報初期化
        pFrm = pForm

    End Sub


    ''' <summary>
    ''' Maps each INSERT parameter to its source column and database type; setParm walks it in
    ''' order. Entries with no source column are filled by setParm from fixed values: host name,
    ''' report ID, user ID and the current time.
    ''' </summary>
    Private strParm() As X.RptPrmInfo = _
     {New X.RptPrmInfo("@HOST_NM") _
      , New X.RptPrmInfo("@PRT_ID") _
      , New X.RptPrmInfo("@SORTKEY1", "SORTKEY1", XCM.clsDB.Enum_dbType.INTEGER) _
      , New X.RptPrmInfo("@MNGITEM_CD", "MNGITEM_CD") _
      , New X.RptPrmInfo("@MNGITEM_NM", "MNGITEM_NM") _
      , New X.RptPrmInfo("@MNGITEM_RNM", "MNGITEM_RNM") _
      , New X.RptPrmInfo("@BYOREKI_NO", "BYOREKI_NO") _
      , New X.RptPrmInfo("@PATIENT_NO", "PATIENT_NO") _
      , New X.RptPrmInfo("@PATIENT_NM", "PATIENT_NM") _
      , New X.RptPrmInfo("@PATIENT_KNM", "PATIENT_KNM") _
      , New X.RptPrmInfo("@GENDER_NM", "GENDER_NM") _
      , New X.RptPrmInfo("@DIV1_NM", "DIV1_NM") _
      , New X.RptPrmInfo("@DIV1_RNM", "DIV1_RNM") _
      , New X.RptPrmInfo("@DIV2_NM", "DIV2_NM") _
      , New X.RptPrmInfo("@DIV2_RNM", "DIV2_RNM") _
      , New X.RptPrmInfo("@DATE1", "DATE1", XCM.clsDB.Enum_dbType.DATE) _
      , New X.RptPrmInfo("@DATE2", "DATE2", XCM.clsDB.Enum_dbType.DATE) _
      , New X.RptPrmInfo("@DOC_STAFF_NM", "DOC_STAFF_NM") _
      , New X.RptPrmInfo("@FIRSTRECEIVING_DT", "FIRSTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE) _
      , New X.RptPrmInfo("@LASTRECEIVING_DT", "LASTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE) _
      , New X.RptPrmInfo("@RECIPIENT_NM", "RECIPIENT_NM") _
      , New X.RptPrmInfo("@MNGSTATUS_NM", "MNGSTATUS_NM") _
      , New X.RptPrmInfo("@MNGSTATUS_RNM", "MNGSTATUS_RNM") _
      , New X.RptPrmInfo("@KEEPLCT_NM", "KEEPLCT_NM") _
      , New X.RptPrmInfo("@KEEPLCT_RNM", "KEEPLCT_RNM") _
      , New X.RptPrmInfo("@VOLUMEKEY_NM", "VOLUMEKEY_NM") _
      , New X.RptPrmInfo("@MNGITEMCMB1_NM", "MNGITEMCMB1_NM") _
      , New X.RptPrmInfo("@MNGITEMCMB1_RNM", "MNGITEMCMB1_RNM") _
      , New X.RptPrmInfo("@MNGITEMCMB2_NM", "MNGITEMCMB2_NM") _
      , New X.RptPrmInfo("@MNGITEMCMB2_RNM", "MNGITEMCMB2_RNM") _
      , New X.RptPrmInfo("@MNGITEMTEXT1", "MNGITEMTEXT1") _
      , New X.RptPrmInfo("@MNGITEMTEXT2", "MNGITEMTEXT2") _
      , New X.RptPrmInfo("@MNGITEMCHK1_NM", "MNGITEMCHK1_NM") _
      , New X.RptPrmInfo("@MNGITEMCHK2_NM", "MNGITEMCHK2_NM") _
      , New X.RptPrmInfo("@MNGITEMCHK3_NM", "MNGITEMCHK3_NM") _
      , New X.RptPrmInfo("@MNGITEMCHK4_NM", "MNGITEMCHK4_NM") _
      , New X.RptPrmInfo("@REMARKS", "REMARKS") _
      , New X.RptPrmInfo("@USER_NM", "USER_NM") _
      , New X.RptPrmInfo("@LASTUPDUSER_CD") _
      , New X.RptPrmInfo("@LASTUPD_DT", Nothing, XCM.clsDB.Enum_dbType.DATE) _
}

    ''' <summary>
    ''' 帳票印刷処理
    ''' </summary>
    ''' <returns>True:印刷処理完了 False:中断</returns>
    ''' <remarks></remarks>
    Public Function exeReport(ByVal pValuePrint As Boolean) As Boolean

        ' Start log for the print or preview run.
        pFrm.log(XCM.clsSysMst.logLevel.logNML, "exeReport", "印刷・プレビュー処理（更新一覧） Start")

        Dim ctlAccSetting As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim datAccSetting As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim datHd As XSP.datHeader = Nothing
        Dim strReportPath As String = Nothing
        Dim clsCom As XSP.clsCom = Nothing
        Dim clsPRINELIN010F010 As clsPRINELIN010F010 = Nothing

        Dim ArySelPrint As ArrayList = Nothing

        Dim aryPrint As ArrayList = Nothing

        Try
            ctlAccSetting = New XSP.clsXTM_PRINTSETTING_ACCESS
            clsCom = New XSP.clsCom

            clsPRINELIN010F010 = New clsPRINELIN010F010(pFrm)

            Dim dgvCndMain As DataGridView = pFrm.dgv220PRINELIN010F010

            ' Always True here, passed to GetPrintData as the selected-update flag.
            Dim blnSelUpd As Boolean = True

            ' Whether names are printed follows the radio button's checked state and is passed to
            ' GetPrintData.
            Dim blnNamePut As Boolean = pFrm.rdo276PRINELIN010F010.Checked

            Dim emGetParmType As clsPRINELIN010F010.Enum_GetParmType = clsPRINELIN010F010.Enum_GetParmType.Upd

            ' Nothing means there is no selection to print, so the method returns False before any
            ' database work.
            ArySelPrint = clsPRINELIN010F010.GetSelectedInfo(dgvCndMain, True)
            If ArySelPrint Is Nothing Then
                Return False
            End If

            ' GetSelectedInfo returns positional items: the row count, the set of management item
            ' codes and the WHERE clause for the selected rows.
            Dim intSelCnt As Integer = ArySelPrint.Item(0).ToString
            Dim hsMngItemCd As HashSet(Of String) = CType(ArySelPrint.Item(1), HashSet(Of String))
            Dim strWhere As String = ArySelPrint.Item(2).ToString

            aryPrint = clsPRINELIN010F010.GetPrintData(dgvCndMain, blnSelUpd, blnNamePut, strWhere, Nothing)

            ' GetPrintData's result is positional: 0 and 2 are the data tables, 1 and 3 their
            ' column-name sets. setParm depends on these four fields being set before the insert
            ' loop.
            dtMngItem = aryPrint(0)
            hsColMngItem = aryPrint(1)
            dtMngItemAdd = aryPrint(2)
            hsColMngItemAdd = aryPrint(3)

            'パラメータ設定
            Me.strCndInfo = clsPRINELIN010F010.GetPrintParm(emGetParmType, hsMngItemCd, intSelCnt)

            ' Built from the conditions just stored; its PRT_ID selects the access setting below.
            datHd = Me.getHeaderData(Me.strCndInfo)

            '帳票アクセス設定情報取得
            datAccSetting = ctlAccSetting.getAccessSettingOneRec(pFrm.Name, datHd.PRT_ID)

            ' With no access setting for this form and report ID, nothing is written or printed
            ' and False is returned.
            If datAccSetting Is Nothing Then
                Return False
            End If

            '帳票パス設定
            strReportPath = clsCom.setReportPath(datAccSetting.FILE_NM)

            '帳票設定アクセスオブジェクト生成 Using Start 2009.06.03
            Using db As New clsDB(XCM.clsSysMst.ctlConfigData), _
            clsRpt As New clsReportFunc(pFrm, strReportPath, datAccSetting.REPORT_NM, pValuePrint)

                ' Order: clear the work table, register the header, then insert the detail rows,
                ' so the report reads only this run's data.
                With db
                    '作業テーブルクリア
                    clsPRINELIN010F010.DelWorkTbl()

                    'ヘッダー登録処理
                    clsRpt.exeHeaderIns(db, datHd)

                    '更新データセット
                    Try
                        ' Only the detail inserts are in this transaction; the work-table clear
                        ' and header insert above run before it starts.
                        .ctlTran(clsDB.Enum_TranCtl.tranStart)

                        ' One INSERT per dtMngItem row. With zero rows nothing is inserted, the
                        ' empty transaction is committed and printing still runs.
                        For iRow As Integer = 0 To dtMngItem.Rows.Count - 1
                            .setSQL("INSERT INTO LTW_UPDLIST_WORK(" & _
                                     "HOST_NM ,PRT_ID ,SORTKEY1 ,MNGITEM_CD ,MNGITEM_NM ,MNGITEM_RNM ,BYOREKI_NO ,PATIENT_NO ,PATIENT_NM ,PATIENT_KNM ,GENDER_NM ,DIV1_NM ,DIV1_RNM ,DIV2_NM " & _
                                     ",DIV2_RNM ,DATE1 ,DATE2 ,DOC_STAFF_NM ,FIRSTRECEIVING_DT ,LASTRECEIVING_DT ,RECIPIENT_NM ,MNGSTATUS_NM ,MNGSTATUS_RNM ,KEEPLCT_NM ,KEEPLCT_RNM " & _
                                     ",VOLUMEKEY_NM ,MNGITEMCMB1_NM ,MNGITEMCMB1_RNM ,MNGITEMCMB2_NM ,MNGITEMCMB2_RNM ,MNGITEMTEXT1 ,MNGITEMTEXT2 ,MNGITEMCHK1_NM ,MNGITEMCHK2_NM " & _
                                     ",MNGITEMCHK3_NM ,MNGITEMCHK4_NM ,REMARKS ,USER_NM ,LASTUPDUSER_CD ,LASTUPD_DT " & _
                                 " )VALUES(" & _
                                    "@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@BYOREKI_NO,@PATIENT_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_NM,@DIV1_NM,@DIV1_RNM,@DIV2_NM" & _
                                    ",@DIV2_RNM,@DATE1,@DATE2,@DOC_STAFF_NM,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_NM,@MNGSTATUS_NM,@MNGSTATUS_RNM,@KEEPLCT_NM,@KEEPLCT_RNM" & _
                                    ",@VOLUMEKEY_NM,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1_NM,@MNGITEMCHK2_NM" & _
                                    ",@MNGITEMCHK3_NM,@MNGITEMCHK4_NM,@REMARKS,@USER_NM,@LASTUPDUSER_CD,@LASTUPD_DT" & _
                                 ")", False)

                            'ストアド実行
                            Call setParm(db, iRow)
                            ' Runs the INSERT once parameters are set for this row; a failure (for
                            ' example a short dtMngItemAdd) falls into the rollback below.
                            .execNonQuery()

                        Next
                        ' Commits all detail rows together once every insert has succeeded.
                        .ctlTran(clsDB.Enum_TranCtl.tranCom)

                    Catch ex As Exception
                        ' Rolls back only if a transaction is open, then rethrows so the error
                        ' reaches the caller of exeReport.
                        If .statTran = True Then
                            Call .ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        End If

                        Throw
                    End Try

                End With


                '印刷処理制御が行われた場合のみ
                If clsRpt.AcPrint(datAccSetting.NUMBERPRINTED) = False Then
                    ' The detail rows are already committed when AcPrint returns False; leaving
                    ' here still disposes db and clsRpt through Using.
                    Return False
                End If

            End Using

        Catch ex As Exception
            ' Errors pass up unchanged; the Finally below clears the local references on every
            ' exit path.
            Throw
        Finally
            strReportPath = Nothing
            ctlAccSetting = Nothing
            datAccSetting = Nothing
            datHd = Nothing
            clsCom = Nothing
            clsPRINELIN010F010 = Nothing
            aryPrint = Nothing
            ArySelPrint = Nothing
        End Try

        ' Reached only after the rows are committed and AcPrint returned True.
        Return True

    End Function

    ''' <summary>
    ''' ヘッダーデータ編集
    ''' </summary>
    ''' <returns>datHeader</returns>
    ''' <remarks></remarks>
    Private Function getHeaderData(ByVal strCondInfo As X.UpdInfo) As XSP.datHeader
        ' Start log for header building.
        pFrm.log(XCM.clsSysMst.logLevel.logNML, "getHeaderData", "ヘッダーデータ取得 Start")

        Dim datHd As XSP.datHeader = Nothing
        Try
            datHd = New XSP.datHeader

            ' In STR1 to STR26, each odd slot holds a label from MngItemInfo and the next even
            ' slot holds its value from UpdValues_Upd; for example, STR3 is the date 1 label and
            ' STR4 its value. STR27 to STR32 hold values only and STR33 to STR35 hold labels only.
            With datHd
                .HOST_NM = CST_HOST_NM
                .PRT_ID = strCondInfo.PrtId_Report                      '帳票ID
                .TITLE_NM = LEDGERSHEET_TITLE                           'タイトル
                .DPM_NM = strCondInfo.Dpm_Nm
                .STR1 = strCondInfo.MngItemInfo.BYOREKITITLE            '病歴番号ラベル
                .STR2 = strCondInfo.UpdValues_Upd.ByorekiNo

                .STR3 = strCondInfo.MngItemInfo.DATE1TITLE              '日付１ラベル
                .STR4 = strCondInfo.UpdValues_Upd.Date1
                .STR5 = strCondInfo.MngItemInfo.DATE2TITLE              '日付２ラベル
                .STR6 = strCondInfo.UpdValues_Upd.Date2

                .STR7 = strCondInfo.DoctorTitle                         '主治医ラベル
                .STR8 = strCondInfo.UpdValues_Upd.DoctorNm

                .STR9 = strCondInfo.MngItemInfo.MNGITEMCMB1TITLE        '管理項目コンボ１ラベル
                .STR10 = strCondInfo.UpdValues_Upd.Cmb1Nm
                .STR11 = strCondInfo.MngItemInfo.MNGITEMCMB2TITLE       '管理項目コンボ２ラベル
                .STR12 = strCondInfo.UpdValues_Upd.Cmb2Nm
                .STR13 = strCondInfo.MngItemInfo.MNGITEMTEXT1TITLE      '管理項目テキスト１ラベル
                .STR14 = strCondInfo.UpdValues_Upd.Txt1Nm
                .STR15 = strCondInfo.MngItemInfo.MNGITEMTEXT2TITLE      '管理項目テキスト２ラベル
                .STR16 = strCondInfo.UpdValues_Upd.Txt2Nm
                .STR17 = strCondInfo.MngItemInfo.MNGITEMCHK1TITLE       '管理項目チェック１ラベル
                .STR18 = strCondInfo.UpdValues_Upd.Chk1Nm
                .STR19 = strCondInfo.MngItemInfo.MNGITEMCHK2TITLE       '管理項目チェック２ラベル
                .STR20 = strCondInfo.UpdValues_Upd.Chk2Nm
                .STR21 = strCondInfo.MngItemInfo.MNGITEMCHK3TITLE       '管理項目チェック３ラベル
                .STR22 = strCondInfo.UpdValues_Upd.Chk3Nm
                .STR23 = strCondInfo.MngItemInfo.MNGITEMCHK4TITLE       '管理項目チェック４ラベル
                .STR24 = strCondInfo.UpdValues_Upd.Chk4Nm
                .STR25 = strCondInfo.MngItemInfo.MNGITEMTEXT3TITLE      '管理項目テキスト３ラベル
                .STR26 = strCondInfo.UpdValues_Upd.Txt3Nm

                .STR27 = strCondInfo.UpdValues_Upd.MngStatus_Nm         '管理ステータス
                .STR28 = strCondInfo.UpdValues_Upd.KeepLct_Nm           '保管場所
                .STR29 = strCondInfo.UpdValues_Upd.FirstReceiving_Dt    '初回受診日
                .STR30 = strCondInfo.UpdValues_Upd.LastReceiving_Dt     '最終受診日
                .STR31 = strCondInfo.UpdValues_Upd.RecipientDiv_Rnm     '受診者区分略称
                .STR32 = strCondInfo.UpdValues_Upd.Recipient_Nm         '受診者名

                .STR33 = strCondInfo.MngItemInfo.DIV1TITLE_RNM          '区分１略称ラベル
                .STR34 = strCondInfo.MngItemInfo.DIV2TITLE_RNM          '区分２略称ラベル
                .STR35 = strCondInfo.MngItemInfo.MNGITEM_RNM            '検索項目略称ラベル

                ' The header records the form's user ID; setParm writes the same ID into every
                ' detail row.
                .LASTUPDUSER_CD = pFrm._userID                          '更新ユーザーID
                ' Taken once for the header; each detail row gets its own Now in setParm, so the
                ' two times can differ slightly.
                .LASTUPD_DT = Now                                       '更新日時
            End With

        Catch ex As Exception
            Throw
        Finally

        End Try

        Return datHd
    End Function


    ''' <summary>
    ''' MDB登録パラメータセット
    ''' </summary>
    ''' <param name="db">DBアクセサー</param>
    ''' <remarks></remarks>
    Private Sub setParm(ByVal db As clsDB, ByVal iRow As Integer)
        ' setParm runs once per inserted row, so this line is logged once for each data row.
        pFrm.log(XCM.clsSysMst.logLevel.logNML, "setParm", "MDB登録パラメータセット Start")
        Dim strNullStr As String = Nothing
        Dim drow As DataRow = Nothing

        Try
            ' Each mapped entry registers its parameter and sets its value before the caller runs
            ' the INSERT.
            For Each strPInfo As X.RptPrmInfo In strParm
                With db

                    ' Entries with a source column take their value from the current data row; the
                    ' others are handled in the Else branch.
                    If Not String.IsNullOrEmpty(strPInfo.ColNm_From) Then
                        ' Picks the table that owns the column, using the same row index in both
                        ' tables.
                        If hsColMngItem.Contains(strPInfo.ColNm_From) Then
                            drow = Me.dtMngItem.Rows(iRow)
                        Else
                            drow = Me.dtMngItemAdd.Rows(iRow)
                        End If

                        .setParam(strPInfo.PrmNm_To, strPInfo.DbType)
                        ' A DBNull cell is written as a null string whatever the parameter type.
                        If IsDBNull(drow(strPInfo.ColNm_From)) Then
                            .setVal(strPInfo.PrmNm_To, strNullStr)

                        Else
                            Select Case strPInfo.DbType
                                ' A non-empty cell is converted through its text; for example,
                                ' "12" becomes the integer 12. An empty string becomes null, and
                                ' text that is not a number throws, which rolls back the whole
                                ' batch.
                                Case XCM.clsDB.Enum_dbType.INTEGER    'INT NOT NULL
                                    If String.IsNullOrEmpty(drow(strPInfo.ColNm_From).ToString) Then
                                        .setVal(strPInfo.PrmNm_To, strNullStr)
                                    Else
                                        .setVal(strPInfo.PrmNm_To, CType(drow(strPInfo.ColNm_From).ToString, Integer))
                                    End If

                                ' A non-empty value is parsed with CDate and written as yyyy/MM/dd
                                ' text, which drops the time part. Empty becomes null, and
                                ' unparsable text throws.
                                Case XCM.clsDB.Enum_dbType.DATE
                                    If String.IsNullOrEmpty(drow(strPInfo.ColNm_From).ToString) Then
                                        .setVal(strPInfo.PrmNm_To, strNullStr)
                                    Else
                                        .setVal(strPInfo.PrmNm_To, CDate(drow(strPInfo.ColNm_From).ToString).ToString("yyyy/MM/dd"))
                                    End If
                                ' Any other type is written as the cell's text unchanged.
                                Case Else
                                    .setVal(strPInfo.PrmNm_To, drow(strPInfo.ColNm_From).ToString)
                            End Select

                        End If

                    Else
                        ' Fills the unmapped entries: host name constant, report ID from the
                        ' conditions, the form's user ID and the current time. Other names fall
                        ' into the empty Case Else and get no parameter.
                        Select Case strPInfo.PrmNm_To
                            Case "@HOST_NM"
                                .setParam(strPInfo.PrmNm_To, strPInfo.DbType)
                                .setVal(strPInfo.PrmNm_To, clsConst.CST_HOST_NM)

                            Case "@PRT_ID"
                                .setParam(strPInfo.PrmNm_To, strPInfo.DbType)
                                .setVal(strPInfo.PrmNm_To, strCndInfo.PrtId_Report)

                            Case "@LASTUPDUSER_CD"
                                .setParam(strPInfo.PrmNm_To, strPInfo.DbType)
                                .setVal(strPInfo.PrmNm_To, pFrm._userID)

                            ' @LASTUPD_DT is declared with Nothing as its column, so it always
                            ' reaches this branch.
                            Case "@LASTUPD_DT"
                                .setParam(strPInfo.PrmNm_To, strPInfo.DbType)
                                .setVal(strPInfo.PrmNm_To, Now)

                            Case Else
                        End Select
                    End If
                End With
            Next
        Catch ex As Exception
            Throw
        Finally
            ' Clears the row reference on every exit, including when an exception is rethrown.
            drow = Nothing
        End Try
    End Sub

End Class
