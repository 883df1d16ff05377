' Prints the detail registration list report by copying the rows selected in the form's grid into
' the LTW_ADDLIST_WORK table and then running the report over that table. exeReport drives the
' run: it gets the selection and print data from clsPRINELIN010F010, stores the two result tables
' and their column-name sets in fields, builds the header, clears the work table and inserts the
' header, then inserts one work row per data row inside a transaction before printing. setParm
' reads those fields, so it only works after exeReport has filled them for the current run.
' Dispose releases the two DataTables and clears the other fields.
Option Strict On

Imports System.Runtime.ConstrainedExecution
Imports XCM
Imports XSP

''' <summary>
''' Holds one print run's data in fields between exeReport and setParm, so an instance is meant for
''' one run at a time.
''' </summary>
Public Class PRINELIN010R010
    Inherits CriticalFinalizerObject
    Implements IDisposable
    ''' <summary>
    ''' The owning form, which supplies the grid, the name-output radio button, the user ID, the
    ''' form name used to look up print settings, and logging.
    ''' </summary>
    Private pFrm As PRINELIN010F010 = Nothing

    ''' <summary>
    ''' Print conditions from GetPrintParm; setParm reads its PrtId_Report for every inserted row,
    ''' so it must be set before the insert loop.
    ''' </summary>
    Private strCndInfo As clsPRINELIN010F010.UpdInfo

    ''' <summary>
    ''' The two tables returned by GetPrintData; setParm reads row iRow from each, so rows are
    ''' matched by position across both tables.
    ''' </summary>
    Private dtMngItem As DataTable
    Private dtMngItemAdd As DataTable

    ''' <summary>
    ''' Column names present in dtMngItem and in dtMngItemAdd; setParm uses only hsColMngItem to
    ''' choose which table a column is read from.
    ''' </summary>
    Private hsColMngItem As HashSet(Of String)
    Private hsColMngItemAdd As HashSet(Of String)
    ''' <summary>
    ''' Maps each SQL parameter of the INSERT to a source column and a DB type, in the same order as
    ''' the INSERT column list; entries with a Nothing column are filled by setParm from fixed
    ''' values instead of the data rows.
    ''' </summary>
    Private strParm() As clsPRINELIN010F010.RptPrmInfo = { _
           New clsPRINELIN010F010.RptPrmInfo("@HOST_NM", Nothing, clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@PRT_ID", Nothing, clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@SORTKEY1", "SORTKEY1", clsDB.Enum_dbType.INTEGER) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_CD", "MNGITEM_CD", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_NM", "MNGITEM_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEM_RNM", "MNGITEM_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@BYOREKI_NO", "BYOREKI_NO", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NO", "PATIENT_NO", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@PATIENT_NM", "PATIENT_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@PATIENT_KNM", "PATIENT_KNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@GENDER_NM", "GENDER_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV1_NM", "DIV1_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV1_RNM", "DIV1_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV2_NM", "DIV2_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV2_RNM", "DIV2_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DATE1", "DATE1", clsDB.Enum_dbType.DATE) _
           , New clsPRINELIN010F010.RptPrmInfo("@DATE2", "DATE2", clsDB.Enum_dbType.DATE) _
           , New clsPRINELIN010F010.RptPrmInfo("@DOC_STAFF_NM", "DOC_STAFF_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@FIRSTRECEIVING_DT", "FIRSTRECEIVING_DT", clsDB.Enum_dbType.DATE) _
           , New clsPRINELIN010F010.RptPrmInfo("@LASTRECEIVING_DT", "LASTRECEIVING_DT", clsDB.Enum_dbType.DATE) _
           , New clsPRINELIN010F010.RptPrmInfo("@RECIPIENT_NM", "RECIPIENT_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_NM", "MNGSTATUS_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGSTATUS_RNM", "MNGSTATUS_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_NM", "KEEPLCT_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@KEEPLCT_RNM", "KEEPLCT_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@VOLUMEKEY_NM", "VOLUMEKEY_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_NM", "MNGITEMCMB1_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1_RNM", "MNGITEMCMB1_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_NM", "MNGITEMCMB2_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2_RNM", "MNGITEMCMB2_RNM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT1", "MNGITEMTEXT1", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT2", "MNGITEMTEXT2", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK1_NM", "MNGITEMCHK1_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK2_NM", "MNGITEMCHK2_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK3_NM", "MNGITEMCHK3_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK4_NM", "MNGITEMCHK4_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@REMARKS", "REMARKS", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@USER_NM", "USER_NM", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@UPDMODE", "UPDMODE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV1TITLE", "DIV1TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DIV2TITLE", "DIV2TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@BYOREKITITLE", "BYOREKITITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DATE1TITLE", "DATE1TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DATE2TITLE", "DATE2TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@DOCTORTITLE", "DOCTORTITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB1TITLE", "MNGITEMCMB1TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCMB2TITLE", "MNGITEMCMB2TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT1TITLE", "MNGITEMTEXT1TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT2TITLE", "MNGITEMTEXT2TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK1TITLE", "MNGITEMCHK1TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK2TITLE", "MNGITEMCHK2TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK3TITLE", "MNGITEMCHK3TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMCHK4TITLE", "MNGITEMCHK4TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@MNGITEMTEXT3TITLE", "MNGITEMTEXT3TITLE", clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@LASTUPDUSER_CD", Nothing, clsDB.Enum_dbType.STRING) _
           , New clsPRINELIN010F010.RptPrmInfo("@LASTUPD_DT", Nothing, clsDB.Enum_dbType.DATE) _
        }

    ''' <summary> シート名定義 </summary>
    Private Const LEDGERSHEET_TITLE As String = "明細登録一覧"

    #Region "IDisposable Support"

    ''' <summary>
    ''' オブジェクト破棄
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks></remarks>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only the explicit path releases anything; with disposing False nothing is done.
        If disposing Then
            Me.pFrm = Nothing

            Me.strCndInfo = Nothing

            'DataTableのDispose
            If Not dtMngItem Is Nothing Then dtMngItem.Dispose()
            dtMngItem = Nothing
            If Not dtMngItemAdd Is Nothing Then dtMngItemAdd.Dispose()
            dtMngItemAdd = Nothing


            hsColMngItem = Nothing
            hsColMngItemAdd = Nothing
        End If
    End Sub

    ''' <summary>
    ''' オブジェクトの明示的な破棄可能処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases the tables and clears the references, then suppresses finalization because
        ' cleanup has already run.
        Me.Dispose(True)

        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
    #End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pForm As PRINELIN010F010)
        ' Only stores the form; no data is loaded until exeReport runs.
        Me.pFrm = pForm
    End Sub

    ''' <summary>
    ''' (明細登録一覧)印刷実行
    ''' </summary>
    ''' <param name="pValuePrint">Viewを小さくするためのパラメータを増やさず、直接Viewへ処理をするための値</param>
    ''' <returns> 帳票印刷処理成功／失敗</returns>
    ''' <remarks>データ取得・ワークテーブル作成・帳票印刷実行</remarks>
    Public Function exeReport(ByVal pValuePrint As Boolean) As Boolean
        ' Returns False when nothing is selected, when no print setting exists for this form and
        ' printer ID, or when AcPrint fails; any exception is rethrown after a rollback of the row
        ' inserts if a transaction is open.
        pFrm.log(clsSysMst.logLevel.logDBG, "exeReport", "印刷・プレビュー処理（明細登録一覧） Start")

        Dim sPrtPath As String = Nothing
        Dim acSetting As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim datSetting As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim datHeader As XSP.datHeader = Nothing
        Dim com As XSP.clsCom = Nothing
        Dim cliPRINELIN010F010 As clsPRINELIN010F010 = Nothing
        Dim ParamInfo As ArrayList = Nothing
        Dim retArray As ArrayList = Nothing

        Try
            'インスタンス生成
            acSetting = New XSP.clsXTM_PRINTSETTING_ACCESS
            com = New XSP.clsCom
            cliPRINELIN010F010 = New clsPRINELIN010F010(pFrm)

            'パラメータ設定
            Dim dgvMngItem As DataGridView = pFrm.dgv063PRINELIN010F010
            ' Always False here and passed to GetPrintData, while the name-output flag comes from
            ' the radio button's state.
            Dim blnSelUpd As Boolean = False
            Dim blnNamePut As Boolean = pFrm.rdo074PRINELIN010F010.Checked

            '印刷用パラメータ情報を取得する
            Dim fncType As clsPRINELIN010F010.Enum_GetParmType
            fncType = clsPRINELIN010F010.Enum_GetParmType.AddMeisai

            'プレビュー行選択データ情報を取得
            ParamInfo = cliPRINELIN010F010.GetSelectedInfo(dgvMngItem, True)

            ' A Nothing result means no usable selection, so the run stops before any database
            ' work; otherwise the list holds the selected count, the set of item codes and a WHERE
            ' string, in that order.
            If ParamInfo Is Nothing Then Return (False)

            'データ取得
            Dim intSelCnt As Integer = CInt(ParamInfo(0).ToString)
            Dim hsMngItemCd As HashSet(Of String) = CType(ParamInfo(1), HashSet(Of String))
            Dim strWhere As String = ParamInfo(2).ToString
            ' Returns a four-item list: the main table, its column-name set, the added table and
            ' its column-name set, unpacked by index below.
            retArray = cliPRINELIN010F010.GetPrintData(dgvMngItem, blnSelUpd, blnNamePut, strWhere, Nothing)

            dtMngItem = CType(retArray(0), DataTable)
            hsColMngItem = CType(retArray(1), HashSet(Of String))
            dtMngItemAdd = CType(retArray(2), DataTable)
            hsColMngItemAdd = CType(retArray(3), HashSet(Of String))

            ' Built from the item codes and selected count; the header and every work row take
            ' their printer ID from this result.
            strCndInfo = cliPRINELIN010F010.GetPrintParm(fncType, hsMngItemCd, intSelCnt)

            'ヘッダ名称取得
            datHeader = getHeaderData(strCndInfo)

            ''基本データ取得
            datSetting = acSetting.getAccessSettingOneRec(pFrm.Name, datHeader.PRT_ID)
            ' The printer ID from the header is part of the lookup key, so the header must be
            ' built before this call.
            If datSetting Is Nothing Then Return False

            sPrtPath = com.setReportPath(datSetting.FILE_NM)

            ' Both Using blocks dispose the report object and connection on every exit, including
            ' the early Return False after printing.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                Using rpt As New XSP.clsReportFunc(pFrm, sPrtPath, datSetting.REPORT_NM, pValuePrint)
                    With db
                        ' The old work rows are deleted and the header inserted before the
                        ' transaction starts, so a later rollback undoes only the detail inserts.
                        cliPRINELIN010F010.DelWorkTbl()
                        rpt.exeHeaderIns(db, datHeader, True)

                        '明細帳票印刷用データ作成
                        Try
                            ' All detail inserts share one transaction, so the work table either
                            ' receives every row or, on failure, none of them.
                            .ctlTran(0, False)
                            ' Loops over dtMngItem only; an empty table still commits and prints a
                            ' report with the header alone.
                            For iRow As Integer = 0 To dtMngItem.Rows.Count - 1
                                .setSQL("INSERT INTO LTW_ADDLIST_WORK(HOST_NM ,PRT_ID ,SORTKEY1 ,MNGITEM_CD ,MNGITEM_NM ,MNGITEM_RNM ,BYOREKI_NO ,PATIENT_NO ,PATIENT_NM ,PATIENT_KNM ,GENDER_NM ,DIV1_NM ,DIV1_RNM ,DIV2_NM ,DIV2_RNM ,DATE1 ,DATE2 ,DOC_STAFF_NM ,FIRSTRECEIVING_DT ,LASTRECEIVING_DT ,RECIPIENT_NM ,MNGSTATUS_NM ,MNGSTATUS_RNM ,KEEPLCT_NM ,KEEPLCT_RNM ,VOLUMEKEY_NM ,MNGITEMCMB1_NM ,MNGITEMCMB1_RNM ,MNGITEMCMB2_NM ,MNGITEMCMB2_RNM ,MNGITEMTEXT1 ,MNGITEMTEXT2 ,MNGITEMCHK1_NM ,MNGITEMCHK2_NM ,MNGITEMCHK3_NM ,MNGITEMCHK4_NM ,REMARKS ,USER_NM ,UPDMODE ,DIV1TITLE ,DIV2TITLE ,BYOREKITITLE ,DATE1TITLE ,DATE2TITLE ,DOCTORTITLE ,MNGITEMCMB1TITLE ,MNGITEMCMB2TITLE ,MNGITEMTEXT1TITLE ,MNGITEMTEXT2TITLE ,MNGITEMCHK1TITLE ,MNGITEMCHK2TITLE ,MNGITEMCHK3TITLE ,MNGITEMCHK4TITLE ,MNGITEMTEXT3TITLE ,LASTUPDUSER_CD ,LASTUPD_DT  )VALUES(@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@BYOREKI_NO,@PATIENT_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_NM,@DIV1_NM,@DIV1_RNM,@DIV2_NM,@DIV2_RNM,@DATE1,@DATE2,@DOC_STAFF_NM,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_NM,@MNGSTATUS_NM,@MNGSTATUS_RNM,@KEEPLCT_NM,@KEEPLCT_RNM,@VOLUMEKEY_NM,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1_NM,@MNGITEMCHK2_NM,@MNGITEMCHK3_NM,@MNGITEMCHK4_NM,@REMARKS,@USER_NM,@UPDMODE,@DIV1TITLE,@DIV2TITLE,@BYOREKITITLE,@DATE1TITLE,@DATE2TITLE,@DOCTORTITLE,@MNGITEMCMB1TITLE,@MNGITEMCMB2TITLE,@MNGITEMTEXT1TITLE,@MNGITEMTEXT2TITLE,@MNGITEMCHK1TITLE,@MNGITEMCHK2TITLE,@MNGITEMCHK3TITLE,@MNGITEMCHK4TITLE,@MNGITEMTEXT3TITLE,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                                setParm(db, iRow)
                                .execNonQuery(False)
                            Next
                            ' Committed before AcPrint, so the report reads the finished work
                            ' rows.
                            .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        Catch ex As Exception
                            ' statTran is checked first so that a rollback is attempted only while
                            ' a transaction is still active.
                            If db.statTran() Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Throw
                        End Try
                    End With

                    ' The number of copies comes from the print setting record found above.
                    If Not rpt.AcPrint(datSetting.NUMBERPRINTED) Then Return False
                End Using
            End Using

            ' Reached only after the inserts are committed and printing succeeded.
            Return (True)
        Catch ex As Exception
            Throw
        Finally
            sPrtPath = Nothing
            acSetting = Nothing
            datSetting = Nothing
            datHeader = Nothing
            com = Nothing
            cliPRINELIN010F010 = Nothing
            retArray = Nothing
            ParamInfo = Nothing
        End Try
    End Function

    ''' <summary>
    ''' ヘッダー情報取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getHeaderData(ByVal strCondInfo As clsPRINELIN010F010.UpdInfo) As XSP.datHeader
        ' Fills the header from the host-name constant, the printer ID and department name of the
        ' print conditions, the fixed sheet title and the form's user ID.
        pFrm.log(clsSysMst.logLevel.logDBG, "getHeaderData", "ヘッダーデータ取得 Start")
        Dim datHeader As XSP.datHeader = Nothing
        Try
            datHeader = New XSP.datHeader
            With datHeader
                .HOST_NM = clsConst.CST_HOST_NM
                .PRT_ID = strCondInfo.PrtId_Report
                .TITLE_NM = LEDGERSHEET_TITLE
                .DPM_NM = strCondInfo.Dpm_Nm
                .LASTUPDUSER_CD = pFrm._userID
                ' Stored as the current time converted with CStr, so its text follows the current
                ' culture's format.
                .LASTUPD_DT = CStr(Now())
            End With
            ' The return value is taken before Finally clears the local variable, so the caller
            ' still receives the header.
            Return datHeader
        Catch ex As Exception
            Throw
        Finally
            datHeader = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 値セット
    ''' </summary>
    ''' <param name="db">DB操作クラス</param>
    ''' <param name="iRow">対象行数</param>
    ''' <remarks></remarks>
    Private Sub setParm(ByVal db As clsDB, ByVal iRow As Integer)
        ' Sets every parameter of the INSERT for row iRow in strParm order, drawing column values
        ' from whichever table holds the column and using fixed values for the entries without a
        ' source column.
        pFrm.log(clsSysMst.logLevel.logDBG, "setParm", "MDB登録パラメータセット Start")
        Dim dateTemp As Date
        Dim strNull As String = Nothing
        Dim row As DataRow = Nothing
        Try
            For Each p As clsPRINELIN010F010.RptPrmInfo In strParm
                With db
                    ' A source column name marks a value read from a data row; an empty or Nothing
                    ' name falls through to the fixed-value cases.
                    If String.IsNullOrEmpty(p.ColNm_From) = False Then
                        '仕掛け中・今回　データテーブル判定
                        '仕掛中か、今回分のデータテーブルをセット
                        If hsColMngItem.Contains(p.ColNm_From) Then
                            ' Columns not in hsColMngItem are assumed to be in dtMngItemAdd, and
                            ' the same index iRow is used, so that table needs at least as many
                            ' rows as dtMngItem.
                            row = dtMngItem.Rows(iRow)
                        Else
                            row = dtMngItemAdd.Rows(iRow)
                        End If

                        ' The parameter is declared before any value is set, including when the
                        ' value turns out to be NULL.
                        .setParam(p.PrmNm_To, p.DbType)

                        ' strNull is never assigned, so a DBNull source value, and an empty
                        ' numeric or date value below, are all written as NULL.
                        If IsDBNull(row.Item(p.ColNm_From)) Then
                            .setVal(p.PrmNm_To, strNull)
                            Continue For
                        End If

                        ' Every value is converted through its string form; for example a SORTKEY1
                        ' cell holding 12 becomes "12" and then the integer 12.
                        Select Case CInt(p.DbType)
                            Case clsDB.Enum_dbType.INTEGER
                                If String.IsNullOrEmpty(row.Item(p.ColNm_From).ToString) Then
                                    .setVal(p.PrmNm_To, strNull)
                                Else
                                    ' CInt throws on text that is not numeric, and the exception
                                    ' rolls back the whole insert run in exeReport.
                                    .setVal(p.PrmNm_To, CInt(row.Item(p.ColNm_From).ToString), False)
                                End If

                            Case clsDB.Enum_dbType.DATE
                                If String.IsNullOrEmpty(row.Item(p.ColNm_From).ToString) Then
                                    .setVal(p.PrmNm_To, strNull)
                                Else
                                    ' The value is parsed with CDate and written as a yyyy/MM/dd
                                    ' string, so any time of day is dropped.
                                    dateTemp = CDate(row.Item(p.ColNm_From).ToString)
                                    .setVal(p.PrmNm_To, dateTemp.ToString("yyyy/MM/dd"))
                                End If
                            ' Text columns and the title columns are written as their string form,
                            ' so an empty cell stays an empty string rather than NULL.
                            Case Else
                                '文字列型など
                                .setVal(p.PrmNm_To, row.Item(p.ColNm_From).ToString)
                        End Select
                    Else
                        ' Exactly four entries in strParm have no source column, and each has its
                        ' own case here, so every INSERT parameter receives a value.
                        Select Case p.PrmNm_To
                            Case "@HOST_NM"
                                .setParam(p.PrmNm_To, p.DbType)
                                .setVal(p.PrmNm_To, clsConst.CST_HOST_NM)
                            Case "@PRT_ID"
                                .setParam(p.PrmNm_To, p.DbType)
                                .setVal(p.PrmNm_To, strCndInfo.PrtId_Report)
                            Case "@LASTUPDUSER_CD"
                                .setParam(p.PrmNm_To, p.DbType)
                                .setVal(p.PrmNm_To, pFrm._userID)

                            Case "@LASTUPD_DT"
                                .setParam(p.PrmNm_To, p.DbType)
                                .setVal(p.PrmNm_To, Now)
                            ' No other parameter name reaches this branch with the current
                            ' strParm, so nothing is set here.
                            Case Else
                        End Select
                    End If
                End With
            Next
        Catch ex As Exception
            Throw
        Finally
            row = Nothing
        End Try
    End Sub
End Class 'PRINELIN010R010
