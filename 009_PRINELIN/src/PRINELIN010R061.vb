' Prints or previews a list report for the rows selected in the calling form's grid. exeReport
' gets a selection summary, print data tables and header conditions from a helper built on that
' form, then builds a header record and looks up output settings by form name and report ID. It
' then clears the work tables, writes the header, and inserts one work-table row per data row
' inside a single transaction before handing off to the report function. setParm binds every entry
' of the parameter table for one row, reading each column from the current-item table or the
' additional-item table. The tables and column sets are kept in fields between the two methods, so
' setParm only works after exeReport has loaded them.
Imports System.Data.SqlClient
Imports XCM
Imports XCM.clsSysMst
Imports XSP.clsReportFunc
Imports XSP.clsCom

''' <summary>
''' 帳票出力 更新一覧 クラス
''' </summary>
''' <remarks>更新_一覧.rdlcに紐づけられる</remarks>
Public Class PRINELIN010R061
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

    ''' <summary>
    ''' Supplies logging, the grid, the name-output radio button, the user ID, and the form Name
    ''' that keys the print settings.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing            '呼び出し元フォーム
    Private strCndInfo As clsPRINELIN010F010.UpdInfo     '更新条件
    ''' <summary>
    ''' Its row count drives the insert loop, so each of its rows becomes exactly one work-table
    ''' row.
    ''' </summary>
    Private dtMngItem As DataTable                  '管理項目の列を取得した一覧単位dataTable
    ''' <summary>
    ''' Indexed with the same row number as dtMngItem, so both tables must hold matching rows in the
    ''' same order.
    ''' </summary>
    Private dtMngItemAdd As DataTable               '追加項目データ
    ''' <summary>
    ''' Decides which table setParm reads a column from: any source column not in this set is read
    ''' from dtMngItemAdd.
    ''' </summary>
    Private hsColMngItem As HashSet(Of String)      '現在の管理項目情報の列名
    Private hsColMngItemAdd As HashSet(Of String)   '旧管理項目情報の列名
    '帳票パラメータ情報
    Private strParm() As clsPRINELIN010F010.RptPrmInfo = {
        New clsPRINELIN010F010.RptPrmInfo("@HOST_NM", Nothing),
        New clsPRINELIN010F010.RptPrmInfo("@PRT_ID", Nothing),
        New clsPRINELIN010F010.RptPrmInfo("@SORTKEY1", "SORTKEY1", XCM.clsDB.Enum_dbType.INTEGER),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_CD", "MNGITEM_CD"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_NM", "MNGITEM_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_RNM", "MNGITEM_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@BYOREKI_NO", "BYOREKI_NO"),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NO", "PATIENT_NO"),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NM", "PATIENT_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@PATIENT_KNM", "PATIENT_KNM"),
        New clsPRINELIN010F010.RptPrmInfo("@GENDER_NM", "GENDER_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@DIV1_NM", "DIV1_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@DIV1_RNM", "DIV1_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@DIV2_NM", "DIV2_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@DIV2_RNM", "DIV2_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@DATE1", "DATE1", XCM.clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@DATE2", "DATE2", XCM.clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@DOC_STAFF_NM", "DOC_STAFF_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@FIRSTRECEIVING_DT", "FIRSTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@LASTRECEIVING_DT", "LASTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE),
        New clsPRINELIN010F010.RptPrmInfo("@RECIPIENT_NM", "RECIPIENT_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_NM", "MNGSTATUS_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_RNM", "MNGSTATUS_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_NM", "KEEPLCT_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_RNM", "KEEPLCT_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@VOLUMEKEY_NM", "VOLUMEKEY_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_NM", "MNGITEMCMB1_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_RNM", "MNGITEMCMB1_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_NM", "MNGITEMCMB2_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_RNM", "MNGITEMCMB2_RNM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT1", "MNGITEMTEXT1"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT2", "MNGITEMTEXT2"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK1_NM", "MNGITEMCHK1_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK2_NM", "MNGITEMCHK2_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK3_NM", "MNGITEMCHK3_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK4_NM", "MNGITEMCHK4_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@REMARKS", "REMARKS"),
        New clsPRINELIN010F010.RptPrmInfo("@USER_NM", "USER_NM"),
        New clsPRINELIN010F010.RptPrmInfo("@LASTUPDUSER_CD", Nothing),
        New clsPRINELIN010F010.RptPrmInfo("@LASTUPD_DT", Nothing, XCM.clsDB.Enum_dbType.DATE)}
    ''' <summary>
    ''' Written into the header TITLE_NM by getHeaderData.
    ''' </summary>
    Private Const LEDGERSHEET_TITLE As String = "受領一覧"

    ''' <summary>
    ''' リソースの解放
    ''' </summary>
    ''' <param name="disposing">True:マネージリソースを解放する</param>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only the managed cleanup path does work; a call with False leaves every field untouched.
        If disposing Then
            pFrm = Nothing
            strCndInfo = Nothing
            ' The tables obtained from GetPrintData are disposed here, so nothing else should keep
            ' using them after this object is disposed.
            If Not dtMngItem Is Nothing Then dtMngItem.Dispose()
            dtMngItem = Nothing
            If Not dtMngItemAdd Is Nothing Then dtMngItemAdd.Dispose()
            dtMngItemAdd = Nothing
            hsColMngItem = Nothing
            hsColMngItemAdd = Nothing
        End If
    End Sub

    ''' <summary>
    ''' リソースの解放
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        ' Stops the finalizer from running for this instance after cleanup has already been done.
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm">呼び出し元フォーム</param>
    Public Sub New(ByVal pForm As PRINELIN010F010)
        ' Every method dereferences pFrm, so passing Nothing makes the first log call throw.
        pFrm = pForm
    End Sub

    ''' <summary>
    ''' 定型帳票へのデータセット
    ''' </summary>
    ''' <param name="pValuePrint">True:プレビュー, False:印刷</param>
    ''' <returns>成否</returns>
    ''' <remarks>Print：印刷契機でのデータセット、Preview：プレビュー画面へのデータセットを行います</remarks>
    Public Function exeReport(ByVal pValuePrint As Boolean) As Boolean
        pFrm.log(logLevel.logDBG, "exeReport", "印刷・プレビュー処理（更新一覧） Start")
        Dim strReportPath As String = Nothing
        Dim accSetting As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim datSetting As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing  '帳票出力設定データ
        Dim datHead As XSP.datHeader = Nothing                             '帳票出力ヘッダークラス
        Dim clsCom As XSP.clsCom = Nothing
        Dim localPrintF010 As clsPRINELIN010F010 = Nothing
        Dim rtn As ArrayList = Nothing
        Dim param As ArrayList = Nothing

        Try
            accSetting = New XSP.clsXTM_PRINTSETTING_ACCESS
            clsCom = New XSP.clsCom
            ' The helper is built on the same form, so the selection, print data and conditions
            ' all come from that form's current state.
            localPrintF010 = New clsPRINELIN010F010(pFrm)
            Dim localdgv As DataGridView = pFrm.dgv420PRINELIN010F010

            '更新対象印刷フラグ
            Dim blnSelUpd As Boolean = True

            ' Whether names are output is read from the radio button and passed on to
            ' GetPrintData.
            Dim blnNamePut As Boolean = pFrm.rdo486PRINELIN010F010.Checked
            ' The RcvMult type tells GetPrintParm which parameter set to build; getHeaderData
            ' reads the UpdValues_RcvMult values that come with it.
            Dim _enmType As clsPRINELIN010F010.Enum_GetParmType = clsPRINELIN010F010.Enum_GetParmType.RcvMult
            'パラメータ作成
            rtn = localPrintF010.GetSelectedInfo(localdgv, True)
            ' Nothing means no usable selection, so the method returns False before any data or
            ' database work.
            If rtn Is Nothing Then
                Return False
            End If
            ' rtn holds, in order, the row count as integer text, the set of management item
            ' codes, and the WHERE clause for the selected rows. A non-integer first entry makes
            ' CInt throw.
            Dim intSelCnt As Integer = CInt(rtn(0).ToString)
            Dim hsMngItemCd As HashSet(Of String) = CType(rtn(1), HashSet(Of String))
            Dim strWhere As String = rtn(2).ToString

            '現在の管理項目、過去の管理項目を考慮した一覧取得
            param = localPrintF010.GetPrintData(localdgv, blnSelUpd, blnNamePut, strWhere, Nothing)
            ' param holds four entries in fixed order: the current-item table, its column names,
            ' the additional-item table and its column names.
            dtMngItem = CType(param(0), DataTable)
            hsColMngItem = CType(param(1), HashSet(Of String))
            dtMngItemAdd = CType(param(2), DataTable)
            hsColMngItemAdd = CType(param(3), HashSet(Of String))

            ' The conditions are built from the selected item codes and the row count, and feed
            ' both the header and setParm.
            strCndInfo = localPrintF010.GetPrintParm(_enmType, hsMngItemCd, intSelCnt)

            '帳票出力に使用する各種データを取得する
            datHead = getHeaderData(strCndInfo)                                      'ヘッダークラス取得
            ' The settings are looked up by form Name and the report ID from the header. When none
            ' are found the method returns False, and nothing has been written yet.
            datSetting = accSetting.getAccessSettingOneRec(pFrm.Name, datHead.PRT_ID)    '帳票出力設定データを取得
            If datSetting Is Nothing Then
                Return False
            End If

            'OUT_FILE_NMの最終設定を行う
            strReportPath = clsCom.setReportPath(datSetting.FILE_NM)                    '定型実行用に出力ファイルのフルパスを作成

            '定型帳票ファイルへのセットを行う
            Using _db As New XCM.clsDB(ctlConfigData, False)   '本体用データベース定義
                ' pValuePrint is passed straight through, so the report function chooses between
                ' preview and print.
                Using _Rpt As New XSP.clsReportFunc(pFrm, strReportPath, datSetting.REPORT_NM, pValuePrint)
                    With _db
                        ' The work tables are cleared before the header insert so rows from an
                        ' earlier run do not mix with this run.
                        localPrintF010.DelWorkTbl()
                        '帳票ヘッダーデータ出力
                        _Rpt.exeHeaderIns(_db, datHead, True)
                        '帳票帳票出力テーブルへのデータ追加
                        Try
                            ' The transaction covers only the detail inserts. The header insert
                            ' just before it runs outside this try block.
                            .ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                            For i As Integer = 0 To dtMngItem.Rows.Count - 1
                                ' The same statement runs for each row and only the bound values
                                ' change. Its column and parameter names must match the names in
                                ' strParm.
                                .setSQL("INSERT INTO LTW_RCVLIST_WORK(HOST_NM ,PRT_ID ,SORTKEY1 ,MNGITEM_CD ,MNGITEM_NM ,MNGITEM_RNM ,BYOREKI_NO ,PATIENT_NO ,PATIENT_NM ,PATIENT_KNM ,GENDER_NM ,DIV1_NM ,DIV1_RNM ,DIV2_NM ,DIV2_RNM ,DATE1 ,DATE2 ,DOC_STAFF_NM ,FIRSTRECEIVING_DT ,LASTRECEIVING_DT ,RECIPIENT_NM ,MNGSTATUS_NM ,MNGSTATUS_RNM ,KEEPLCT_NM ,KEEPLCT_RNM ,VOLUMEKEY_NM ,MNGITEMCMB1_NM ,MNGITEMCMB1_RNM ,MNGITEMCMB2_NM ,MNGITEMCMB2_RNM ,MNGITEMTEXT1 ,MNGITEMTEXT2 ,MNGITEMCHK1_NM ,MNGITEMCHK2_NM ,MNGITEMCHK3_NM ,MNGITEMCHK4_NM ,REMARKS ,USER_NM ,LASTUPDUSER_CD ,LASTUPD_DT  )VALUES(@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@BYOREKI_NO,@PATIENT_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_NM,@DIV1_NM,@DIV1_RNM,@DIV2_NM,@DIV2_RNM,@DATE1,@DATE2,@DOC_STAFF_NM,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_NM,@MNGSTATUS_NM,@MNGSTATUS_RNM,@KEEPLCT_NM,@KEEPLCT_RNM,@VOLUMEKEY_NM,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1_NM,@MNGITEMCHK2_NM,@MNGITEMCHK3_NM,@MNGITEMCHK4_NM,@REMARKS,@USER_NM,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                                setParm(_db, i)
                                .execNonQuery(False)
                            Next
                            .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        Catch ex As Exception
                            ' A rollback is attempted only when a transaction is open. The rethrow
                            ' then skips AcPrint, and the error reaches the caller.
                            If .statTran Then
                                .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            End If
                            Throw
                        End Try
                    End With
                    'ここで定型帳票項目セット系の処理を行います
                    If Not _Rpt.AcPrint(datSetting.NUMBERPRINTED) Then '帳票出力処理
                        Return False
                    End If
                End Using
            End Using

        Catch ex As Exception
            ' Errors are rethrown unchanged; the Finally block only clears local references.
            Throw

        Finally
            strReportPath = Nothing
            accSetting = Nothing
            datSetting = Nothing
            datHead = Nothing
            clsCom = Nothing
            localPrintF010 = Nothing
            param = Nothing
            rtn = Nothing
        End Try
        ' Reached only when the settings were found, every insert committed and AcPrint succeeded.
        Return True
    End Function


    ''' <summary>
    ''' ヘッダーデータの取得を行う
    ''' </summary>
    ''' <returns>datHeader    :ヘッダーデータクラス</returns>
    Private Function getHeaderData(ByVal strCondInfo As clsPRINELIN010F010.UpdInfo) As XSP.datHeader

        ' Builds the header purely from the condition info, the host constant, the title constant
        ' and the form's user ID. It does no database access.
        pFrm.log(logLevel.logDBG, "getHeaderData", "ヘッダーデータ取得 Start")
        Dim retHead As XSP.datHeader = Nothing

        Try
            retHead = New XSP.datHeader
            With retHead
                .HOST_NM = XCM.clsConst.CST_HOST_NM  'ホスト名
                .PRT_ID = strCondInfo.PrtId_Report
                .TITLE_NM = LEDGERSHEET_TITLE 'タイトル
                .DPM_NM = strCondInfo.Dpm_Nm
                .STR1 = strCondInfo.MngItemInfo.BYOREKITITLE
                .STR3 = strCondInfo.MngItemInfo.DATE1TITLE '履歴日
                .STR7 = strCondInfo.DoctorTitle '主治医
                ' STR30 to STR32 carry the receiving date, the recipient division short name and
                ' the recipient name from the RcvMult update values.
                .STR30 = strCondInfo.UpdValues_RcvMult.Receiving_Dt
                .STR31 = strCondInfo.UpdValues_RcvMult.RecipientDiv_Rnm
                .STR32 = strCondInfo.UpdValues_RcvMult.Recipient_Nm
                .STR33 = strCondInfo.MngItemInfo.DIV1TITLE_RNM
                .STR34 = strCondInfo.MngItemInfo.DIV2TITLE_RNM
                .STR35 = strCondInfo.MngItemInfo.MNGITEM_RNM
                .LASTUPDUSER_CD = pFrm._userID '最終更新者コード
                ' The timestamp is taken at header build time, before any detail row gets its own
                ' timestamp in setParm.
                .LASTUPD_DT = Now() '最終更新日時
            End With
            Return retHead

        Catch ex As Exception
            Throw
        Finally
            ' The return value has already been taken by this point, so clearing the local does
            ' not affect the caller.
            retHead = Nothing
        End Try
    End Function

    ''' <summary>
    ''' MDB登録パラメータのセット
    ''' </summary>
    Private Sub setParm(ByVal db As XCM.clsDB, ByVal iRow As Integer)
        ' Called once per data row, so this debug log line repeats for each inserted row.
        pFrm.log(logLevel.logDBG, "setParm", "MDB登録パラメータセット Start")
        Dim drw As DataRow = Nothing
        Dim strNull As String = Nothing

        Try
            ' Entries with a source column name are read from the row data. Entries without one
            ' (host, report ID, updater, update time) are filled from constants, the conditions,
            ' the form and the clock.
            For Each _para As clsPRINELIN010F010.RptPrmInfo In strParm
                With db
                    If Not String.IsNullOrEmpty(_para.ColNm_From) Then
                        '対象のrowを算出
                        If hsColMngItem.Contains(_para.ColNm_From) Then
                            drw = dtMngItem.Rows(iRow)
                        Else
                            drw = dtMngItemAdd.Rows(iRow)
                        End If
                        ' Each parameter is declared with its type before its value is set, and
                        ' this happens again for every row.
                        Call .setParam(_para.PrmNm_To, _para.DbType)
                        If IsDBNull(drw(_para.ColNm_From)) Then
                            ' strNull is never assigned, so a DBNull column always sets the parameter
                            ' to NULL.
                            Call .setVal(_para.PrmNm_To, strNull)
                        Else
                            Select Case _para.DbType
                                Case clsDB.Enum_dbType.INTEGER       'パラメータの型が数値型の時
                                    ' Text that is empty after conversion is also sent as NULL
                                    ' instead of being converted.
                                    If String.IsNullOrEmpty(drw(_para.ColNm_From).ToString) = True Then 'データがない時
                                        Call .setVal(_para.PrmNm_To, strNull)
                                    Else
                                        ' Text such as "3" becomes the integer 3; text that is not
                                        ' numeric makes CInt throw, which rolls back the whole
                                        ' insert loop.
                                        Call .setVal(_para.PrmNm_To, CInt(drw(_para.ColNm_From).ToString), False)  '数値型のときのセット(Null非許容[digit = 0]の場合)
                                    End If
                                Case clsDB.Enum_dbType.DATE     'パラメータの型がDateTimeの時
                                    If String.IsNullOrEmpty(drw(_para.ColNm_From).ToString) = True Then 'データがない時
                                        Call .setVal(_para.PrmNm_To, strNull)
                                    Else
                                        ' The value is parsed as a date and sent as year/month/day
                                        ' text with slashes, so any time part is dropped.
                                        Call .setVal(_para.PrmNm_To, CDate(drw(_para.ColNm_From).ToString).ToString("yyyy/MM/dd"))   '日付時計のときのセット
                                    End If
                                Case Else                                   'パラメータの型が文字列型のとき
                                    ' Every other column type is sent as its string form without
                                    ' any conversion.
                                    Call .setVal(_para.PrmNm_To, drw(_para.ColNm_From).ToString)
                            End Select
                        End If
                    Else
                        'それ以外の項目(印刷者など)は、ここにセットする処理を記載します
                        Select Case _para.PrmNm_To
                            ' The host name comes from the same constant used in the header, so
                            ' detail rows and header share one host key.
                            Case "@HOST_NM"         'ホスト名
                                Call .setParam(_para.PrmNm_To, _para.DbType)
                                Call .setVal(_para.PrmNm_To, clsConst.CST_HOST_NM)
                            Case "@PRT_ID"          '帳票ID
                                Call .setParam(_para.PrmNm_To, _para.DbType)
                                ' The report ID is the same one used in the header and the
                                ' settings lookup.
                                Call .setVal(_para.PrmNm_To, strCndInfo.PrtId_Report)
                            Case "@LASTUPDUSER_CD"  '最終更新者ID
                                Call .setParam(_para.PrmNm_To, _para.DbType)
                                Call .setVal(_para.PrmNm_To, pFrm._userID)
                            Case "@LASTUPD_DT"      '最終更新日時
                                Call .setParam(_para.PrmNm_To, _para.DbType)
                                ' Now is read again for each row, so timestamps can differ
                                ' slightly between rows and from the header.
                                Call .setVal(_para.PrmNm_To, Now)
                            Case Else
                                '上記以外の場合
                        End Select
                    End If
                End With
            Next

        Catch ex As Exception
            Throw
        Finally
            ' Clears only the local row reference; the tables themselves stay in the fields.
            drw = Nothing
        End Try
    End Sub
End Class
