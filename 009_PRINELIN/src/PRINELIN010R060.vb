' Prints a received-items list for the rows selected in the form's grid. exeReport gathers the
' selection and print data through clsPRINELIN010F010, builds the report header, and then fills
' the work table LTW_RCVLIST_WORK. It writes one row per data row inside a transaction, then hands
' printing or preview to clsReportFunc. setParm reads the class fields that exeReport fills
' (dtMngItem, dtMngItemAdd, their column sets and strCndInfo), so it only works after exeReport
' has set them. The strParm list built in the constructor drives both the parameter names of the
' INSERT and the source column for each value.
Option Strict On
Option Explicit On

Imports XCM
Imports XSP
Imports XSP.clsReportFunc
Imports XCM.clsDB
Imports XCM.clsSysMst
Imports XSP.clsCom


Public Class PRINELIN010R060
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

#Region "メンバー変数"
    ''' <summary>
    ''' The owning form, used for logging, the grid, the name-printing radio button, the form name
    ''' for print-setting lookup and the user ID.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing '画面フォーム

    Private strCndInfo As clsPRINELIN010F010.UpdInfo
    ''' <summary>
    ''' Row data from GetPrintData: the main table and an additional table that setParm reads at the
    ''' same row index.
    ''' </summary>
    Private dtMngItem, dtMngItemAdd As DataTable
    ''' <summary>
    ''' Column names held by each table; setParm checks the first set to decide which table supplies
    ''' a column.
    ''' </summary>
    Private hsColMngItem, hsColMngItemAdd As Generic.HashSet(Of String)
    ''' <summary>
    ''' One entry per INSERT parameter, giving the target parameter name, the source column (or
    ''' Nothing) and the DB type.
    ''' </summary>
    Private strParm As clsPRINELIN010F010.RptPrmInfo()
    Private Const LEDGERSHEET_TITLE As String = "受領一覧"

#End Region

#Region "Dispose"
    '**************************************************************
    '* Dispose
    '**************************************************************
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Disposes both DataTables and drops the references; the shared fields stay set between
        ' exeReport calls until this runs.
        If disposing Then
            pFrm = Nothing
            strCndInfo = Nothing

            If Not dtMngItem Is Nothing Then
                dtMngItem.Dispose()
            End If
            dtMngItem = Nothing

            If Not dtMngItemAdd Is Nothing Then
                dtMngItemAdd.Dispose()
            End If
            dtMngItemAdd = Nothing

            hsColMngItem = Nothing
            hsColMngItemAdd = Nothing

        End If
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        Finalize()
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "New"
    '**************************************************************
    '* New
    '**************************************************************
    Public Sub New(ByVal pForm As PRINELIN010F010)
        ' Each entry with a source column is copied from the row data by setParm. The four entries
        ' with Nothing (@HOST_NM, @PRT_ID, @LASTUPDUSER_CD, @LASTUPD_DT) are filled by name with
        ' fixed values instead. The parameter names must match the VALUES list of the INSERT in
        ' exeReport.
        pFrm = pForm

        strParm = {New clsPRINELIN010F010.RptPrmInfo("@HOST_NM", Nothing, clsDB.Enum_dbType.STRING),
                   New clsPRINELIN010F010.RptPrmInfo("@PRT_ID", Nothing, clsDB.Enum_dbType.STRING),
                   New clsPRINELIN010F010.RptPrmInfo("@SORTKEY1", "SORTKEY1", clsDB.Enum_dbType.INTEGER),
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
                   New clsPRINELIN010F010.RptPrmInfo("@USER_NM", "USER_NM", clsDB.Enum_dbType.STRING),
                   New clsPRINELIN010F010.RptPrmInfo("@LASTUPDUSER_CD", Nothing, clsDB.Enum_dbType.STRING),
                   New clsPRINELIN010F010.RptPrmInfo("@LASTUPD_DT", Nothing, clsDB.Enum_dbType.DATE)}
    End Sub
#End Region

#Region "exeReport"
    '**************************************************************
    '* Report出力
    '**************************************************************
    Public Function exeReport(ByVal pValuePrint As Boolean) As Boolean
        ' Returns False when nothing is selected, when no print setting is found or when AcPrint
        ' fails, and True after printing. Any exception is rethrown to the caller.
        pFrm.log(clsSysMst.logLevel.logNML, "exeReport", "印刷・プレビュー処理（更新一覧） Start")

        Dim strReportPath As String = Nothing
        Dim datAcs As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim headData As XSP.datHeader = Nothing
        Dim accData As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim frmCom As XSP.clsCom = Nothing
        Dim cliPRINELIN010F010 As clsPRINELIN010F010 = Nothing
        Dim selInfo As ArrayList = Nothing
        Dim selMltInfo As ArrayList = Nothing

        Try
            datAcs = New XSP.clsXTM_PRINTSETTING_ACCESS
            frmCom = New XSP.clsCom
            cliPRINELIN010F010 = New clsPRINELIN010F010(pFrm)

            Dim dgv As DataGridView = pFrm.dgv420PRINELIN010F010
            Dim blnSelUpd As Boolean = True
            ' The name radio button, passed to GetPrintData: with 有り checked, patient names are
            ' printed unmasked. This is separate from pValuePrint, which goes to clsReportFunc.
            Dim blnNamePut As Boolean = pFrm.rdo486PRINELIN010F010.Checked
            ' RcvSin is passed to GetPrintParm, and getHeaderData then reads UpdValues_RcvSin from
            ' the result.
            Dim enmType As clsPRINELIN010F010.Enum_GetParmType = clsPRINELIN010F010.Enum_GetParmType.RcvSin

            ' A Nothing result means no usable selection, so the method stops before touching the
            ' database or the report.
            selMltInfo = cliPRINELIN010F010.GetSelectedInfo(dgv, True)

            If selMltInfo Is Nothing Then Return False

            ' The selection list holds the row count at index 0, the set of management item codes
            ' at 1 and the WHERE clause for the selected rows at 2. A non-numeric count makes CInt
            ' throw.
            Dim intSelCnt As Integer = CInt(selMltInfo(0).ToString)
            Dim hsMngItemCd As Generic.HashSet(Of String) = CType(selMltInfo(1), Generic.HashSet(Of String))
            Dim strWhere As String = selMltInfo(2).ToString

            ' strWhere from the selection step limits the print data to the selected rows.
            selInfo = cliPRINELIN010F010.GetPrintData(dgv, blnSelUpd, blnNamePut, strWhere, Nothing)
            ' The result list holds the main table at index 0, its column set at 1, the additional
            ' table at 2 and its column set at 3. These are stored in fields because setParm reads
            ' them per row.
            dtMngItem = CType(selInfo(0), DataTable)
            hsColMngItem = CType(selInfo(1), Generic.HashSet(Of String))
            dtMngItemAdd = CType(selInfo(2), DataTable)
            hsColMngItemAdd = CType(selInfo(3), Generic.HashSet(Of String))
            ' The selected row count and the management item codes go into the condition info that
            ' drives the header.
            strCndInfo = cliPRINELIN010F010.GetPrintParm(enmType, hsMngItemCd, intSelCnt)

            'ヘッダーデータセット
            headData = getHeaderData(strCndInfo)

            ' The print setting is keyed by this form's name and the header's print ID. It
            ' supplies the report file, the report name and the number of copies.
            accData = datAcs.getAccessSettingOneRec(pFrm.Name, headData.PRT_ID)
            If accData Is Nothing Then
                Return False
            End If

            ' The report file name from the setting is resolved to a path for clsReportFunc.
            strReportPath = frmCom.setReportPath(accData.FILE_NM)
            ' Both the connection and the report function are disposed on every exit path,
            ' including the early Return False after printing and rethrown errors.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                Using rptFnc As New clsReportFunc(pFrm, strReportPath, accData.REPORT_NM,
                                                     pValuePrint)
                    With db
                        '-------------------------
                        'ワークテーブルのデータ削除
                        '-------------------------
                        'ワークテーブルのデータを削除する
                        cliPRINELIN010F010.DelWorkTbl()

                        ' The header row is inserted after the work table is cleared and before
                        ' the transaction opens, so a later rollback does not remove it.
                        rptFnc.exeHeaderIns(db, headData, True)

                        '------------------------
                        'MDB登録
                        '------------------------
                        Try
                            'トランザクション開始
                            .ctlTran(0, False)

                            ' One INSERT per row of dtMngItem. dtMngItemAdd must have at least as
                            ' many rows, since setParm indexes it with the same i.
                            For i As Integer = 0 To dtMngItem.Rows.Count - 1
                                .setSQL("INSERT INTO LTW_RCVLIST_WORK(" &
                                        "HOST_NM ,PRT_ID ,SORTKEY1 ,MNGITEM_CD ,MNGITEM_NM ,MNGITEM_RNM ,BYOREKI_NO ,PATIENT_NO ,PATIENT_NM ,PATIENT_KNM ,GENDER_NM ,DIV1_NM ,DIV1_RNM ,DIV2_NM ,DIV2_RNM ,DATE1 ,DATE2 ,DOC_STAFF_NM ,FIRSTRECEIVING_DT ,LASTRECEIVING_DT ,RECIPIENT_NM ,MNGSTATUS_NM ,MNGSTATUS_RNM ,KEEPLCT_NM ,KEEPLCT_RNM ,VOLUMEKEY_NM ,MNGITEMCMB1_NM ,MNGITEMCMB1_RNM ,MNGITEMCMB2_NM ,MNGITEMCMB2_RNM ,MNGITEMTEXT1 ,MNGITEMTEXT2 ,MNGITEMCHK1_NM ,MNGITEMCHK2_NM ,MNGITEMCHK3_NM ,MNGITEMCHK4_NM ,REMARKS ,USER_NM ,LASTUPDUSER_CD ,LASTUPD_DT " &
                                        " )VALUES(" &
                                        "@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@BYOREKI_NO,@PATIENT_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_NM,@DIV1_NM,@DIV1_RNM,@DIV2_NM,@DIV2_RNM,@DATE1,@DATE2,@DOC_STAFF_NM,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_NM,@MNGSTATUS_NM,@MNGSTATUS_RNM,@KEEPLCT_NM,@KEEPLCT_RNM,@VOLUMEKEY_NM,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1_NM,@MNGITEMCHK2_NM,@MNGITEMCHK3_NM,@MNGITEMCHK4_NM,@REMARKS,@USER_NM,@LASTUPDUSER_CD,@LASTUPD_DT" &
                                        ")", False
                                )

                                '更新値のパラメータセット
                                setParm(db, i)

                                ' Each row's parameters are set just before execution, so every
                                ' INSERT runs with that row's values.
                                .execNonQuery(False)
                            Next

                            'トランザクション終了
                            .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        Catch ex As Exception
                            ' Rolls back only if a transaction is active, then rethrows so
                            ' exeReport reports failure by exception rather than by False.
                            If .statTran Then .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Throw
                        End Try
                    End With

                    '-----------------------
                    '帳票出力処理
                    '-----------------------
                    '帳票出力
                    If Not rptFnc.AcPrint(accData.NUMBERPRINTED) Then
                        ' Returning here still runs the Using disposals and the Finally block.
                        Return False
                    End If

                End Using 'rptFnc

            End Using
        Catch
            Throw
        Finally
            ' Only locals are cleared here; the field tables stay until Dispose.
            strReportPath = Nothing
            datAcs = Nothing
            accData = Nothing
            headData = Nothing
            frmCom = Nothing
            cliPRINELIN010F010 = Nothing
            selInfo = Nothing
            selMltInfo = Nothing
        End Try

        Return True
    End Function
#End Region

#Region "getHeaderData"
    '**************************************************************
    '* ヘッダーデータ取得
    '**************************************************************
    Private Function getHeaderData(ByVal strCondInfo As clsPRINELIN010F010.UpdInfo) As XSP.datHeader
        ' Copies the condition info into the generic header slots. In STR1 to STR26 each odd slot
        ' holds a caption and the next even slot holds its value (for example STR1 caption, STR2
        ' value). STR27 to STR32 hold values only, and STR33 to STR35 hold kana captions.
        pFrm.log(clsSysMst.logLevel.logNML, "getHeaderData", "ヘッダーデータ取得 Start")
        Dim header As XSP.datHeader = Nothing

        Try
            header = New XSP.datHeader
            With header
                '==============================
                '改ページの単位
                '==============================
                .HOST_NM = clsConst.CST_HOST_NM                     'ホスト名
                ' The same print ID is used to find the print setting and to fill @PRT_ID in every
                ' work row, which ties the rows to this header.
                .PRT_ID = strCondInfo.PrtId_Report                  'プリントID

                .TITLE_NM = LEDGERSHEET_TITLE                       '帳票名

                '==============================
                'ヘッダーレイアウト1行目
                '==============================
                .DPM_NM = strCondInfo.Dpm_Nm                                '診療科

                '==============================
                'ヘッダーレイアウト2行目
                '==============================

                .STR1 = strCondInfo.MngItemInfo.BYOREKITITLE                '病歴番号見出し
                .STR2 = strCondInfo.UpdValues_RcvSin.ByorekiNo              '病歴番号
                .STR3 = strCondInfo.MngItemInfo.DATE1TITLE                  '選択年月日1見出し
                .STR4 = strCondInfo.UpdValues_RcvSin.Date1                  '選択年月日1
                .STR5 = strCondInfo.MngItemInfo.DATE2TITLE                  '選択年月日2見出し
                .STR6 = strCondInfo.UpdValues_RcvSin.Date2                  '選択年月日2
                .STR7 = strCondInfo.DoctorTitle                             '担当医見出し
                .STR8 = strCondInfo.UpdValues_RcvSin.DoctorNm               '担当医

                .STR9 = strCondInfo.MngItemInfo.MNGITEMCMB1TITLE            '選択項目見出し1見出し
                .STR10 = strCondInfo.UpdValues_RcvSin.Cmb1Nm                '選択項目見出し1
                .STR11 = strCondInfo.MngItemInfo.MNGITEMCMB2TITLE           '選択項目見出し2見出し
                .STR12 = strCondInfo.UpdValues_RcvSin.Cmb2Nm                '選択項目見出し2
                .STR13 = strCondInfo.MngItemInfo.MNGITEMTEXT1TITLE          '入力項目1見出し
                .STR14 = strCondInfo.UpdValues_RcvSin.Txt1Nm                '入力項目1
                .STR15 = strCondInfo.MngItemInfo.MNGITEMTEXT2TITLE          '入力項目2見出し
                .STR16 = strCondInfo.UpdValues_RcvSin.Txt2Nm                '入力項目2
                .STR17 = strCondInfo.MngItemInfo.MNGITEMCHK1TITLE           'チェック項目見出し1
                .STR18 = strCondInfo.UpdValues_RcvSin.Chk1Nm                'チェック項目1
                .STR19 = strCondInfo.MngItemInfo.MNGITEMCHK2TITLE           'チェック項目見出し2
                .STR20 = strCondInfo.UpdValues_RcvSin.Chk2Nm                'チェック項目2
                .STR21 = strCondInfo.MngItemInfo.MNGITEMCHK3TITLE           'チェック項目見出し3
                .STR22 = strCondInfo.UpdValues_RcvSin.Chk3Nm                'チェック項目3
                .STR23 = strCondInfo.MngItemInfo.MNGITEMCHK4TITLE           'チェック項目見出し4
                .STR24 = strCondInfo.UpdValues_RcvSin.Chk4Nm                'チェック項目4
                .STR25 = strCondInfo.MngItemInfo.MNGITEMTEXT3TITLE          '入力項目3見出し
                .STR26 = strCondInfo.UpdValues_RcvSin.Txt3Nm                '入力項目3
                .STR27 = strCondInfo.UpdValues_RcvSin.MngStatus_Nm          '管理ステータス
                .STR28 = strCondInfo.UpdValues_RcvSin.KeepLct_Nm            '保管場所
                .STR29 = strCondInfo.UpdValues_RcvSin.FirstReceiving_Dt     '初回受領日時
                .STR30 = strCondInfo.UpdValues_RcvSin.LastReceiving_Dt      '最終受領日時
                .STR31 = strCondInfo.UpdValues_RcvSin.RecipientDiv_Rnm      '受領先属性
                .STR32 = strCondInfo.UpdValues_RcvSin.Recipient_Nm          '受領先
                '付帯項目フリガナ見出し
                .STR33 = strCondInfo.MngItemInfo.DIV1TITLE_RNM              '付帯項目見出し1
                ' STR35 takes the management item kana name directly, with no caption slot paired
                ' with it.
                .STR34 = strCondInfo.MngItemInfo.DIV2TITLE_RNM              '付帯項目見出し2
                .STR35 = strCondInfo.MngItemInfo.MNGITEM_RNM

                ' The header stores the update time as a string from CStr(Now()), while setParm
                ' passes Now() as a Date for @LASTUPD_DT.
                .LASTUPDUSER_CD = pFrm._userID                              '最終更新者
                .LASTUPD_DT = CStr(Now())                                   '最終更新日時
            End With

            ' The Return value is taken before Finally runs, so clearing header there does not
            ' affect what the caller receives.
            Return header

        Catch
            Throw
        Finally
            header = Nothing
        End Try
    End Function
#End Region

#Region "setParm クラス変数の値をパラメタに設定する"
    ''' <summary>
    ''' クラス変数の値をパラメタに設定する
    ''' </summary>
    ''' <param name="db">DBオブジェクト</param>
    ''' <param name="iRow">カレント行</param>
    ''' <remarks></remarks>
    Private Sub setParm(ByVal db As XCM.clsDB, iRow As Integer)

        ' This logs once per inserted row, because exeReport calls setParm inside its row loop.
        pFrm.log(clsSysMst.logLevel.logNML, "setParm", "MDB登録パラメータセット Start")
        Dim drMngItem As DataRow = Nothing
        Dim strNull As String = Nothing

        Try
            ' The parameters are set in strParm order; each entry either copies from a row or
            ' takes a fixed value.
            For Each prmInfo As clsPRINELIN010F010.RptPrmInfo In strParm
                With db
                    ' A non-empty source column means the value comes from the row data; otherwise
                    ' the parameter name selects a fixed value below.
                    If Not String.IsNullOrEmpty(prmInfo.ColNm_From) Then
                        ' Columns not in the main table's set are read from the additional table
                        ' at the same index. A column in neither table makes the row lookup throw.
                        If hsColMngItem.Contains(prmInfo.ColNm_From) Then
                            drMngItem = dtMngItem.Rows(iRow)
                        Else
                            drMngItem = dtMngItemAdd.Rows(iRow)
                        End If
                        .setParam(prmInfo.PrmNm_To, prmInfo.DbType)
                        ' DBNull becomes a null value for every type, so nulls bypass the
                        ' conversions below.
                        If DBNull.Value.Equals(drMngItem(prmInfo.ColNm_From)) Then
                            .setVal(prmInfo.PrmNm_To, strNull)
                        Else
                            Select Case prmInfo.DbType
                                ' An INTEGER source that is empty is stored as null; otherwise its
                                ' text goes through CInt, which throws on non-numeric text.
                                Case clsDB.Enum_dbType.INTEGER
                                    If String.IsNullOrEmpty(drMngItem(prmInfo.ColNm_From).ToString) Then
                                        .setVal(prmInfo.PrmNm_To, strNull)
                                    Else
                                        .setVal(prmInfo.PrmNm_To, CInt(drMngItem(prmInfo.ColNm_From).ToString), False)
                                    End If
                                Case clsDB.Enum_dbType.DATE
                                    If String.IsNullOrEmpty(drMngItem(prmInfo.ColNm_From).ToString) Then
                                        .setVal(prmInfo.PrmNm_To, strNull)
                                    Else
                                        ' A DATE source is parsed with CDate and re-sent as
                                        ' yyyy/MM/dd text, which drops any time part. Empty text
                                        ' gives null, and unparsable text throws.
                                        .setVal(prmInfo.PrmNm_To, CDate(drMngItem(prmInfo.ColNm_From).ToString).ToString("yyyy/MM/dd"))
                                    End If
                                Case Else
                                    ' All other types are sent as the value's text.
                                    .setVal(prmInfo.PrmNm_To, drMngItem(prmInfo.ColNm_From).ToString)
                            End Select
                        End If
                    Else
                        ' These cases match the four strParm entries built with no source column.
                        Select Case prmInfo.PrmNm_To
                            Case "@HOST_NM"
                                .setParam(prmInfo.PrmNm_To, prmInfo.DbType)
                                .setVal(prmInfo.PrmNm_To, clsConst.CST_HOST_NM) 'ホスト名

                            Case "@PRT_ID"
                                .setParam(prmInfo.PrmNm_To, prmInfo.DbType)
                                .setVal(prmInfo.PrmNm_To, strCndInfo.PrtId_Report)  'プリントID

                            Case "@LASTUPDUSER_CD"
                                .setParam(prmInfo.PrmNm_To, prmInfo.DbType)
                                .setVal(prmInfo.PrmNm_To, pFrm._userID)             '最終更新者

                            Case "@LASTUPD_DT"
                                .setParam(prmInfo.PrmNm_To, prmInfo.DbType)
                                .setVal(prmInfo.PrmNm_To, Now())                    '最終更新日時

                            ' An entry with no source column and an unlisted name gets no
                            ' parameter set at all.
                            Case Else

                        End Select

                    End If
                End With
            Next

        Catch
            Throw
        Finally
            drMngItem = Nothing
        End Try

    End Sub
#End Region

End Class
