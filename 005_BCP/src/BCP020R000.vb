' Builds a barcode label report: it loads the print setting for the calling form and the concrete
' report class, fills a per-host work table, and hands off to the report helper to print or
' preview. exeReport drives the whole run. It clears the old header and work rows, inserts a fresh
' header from getHeaderData, and calls setWorkData. setWorkData prepares one INSERT, declares its
' parameters through setSqlParm, and gives them blank defaults through setParm_Space. It then
' inserts the blank rows first and the data rows second, with setParm overwriting the row values.
' Every subclass shares this path, and only its runtime type name keeps the settings and work rows
' apart.
Imports System.Runtime.ConstrainedExecution

Public MustInherit Class BCP020R000
    Inherits CriticalFinalizerObject
    Implements IDisposable
    'Dispose処理済フラグ
    Protected disposed As Boolean = False

    ''' <summary>
    ''' Form whose Name, paired with the runtime class name, selects the print setting row; the form
    ''' is also passed to the report helper.
    ''' </summary>
    Private _pValueFrm As XCM.frmBase = Nothing
    ''' <summary>
    ''' Flag passed unchanged to the report helper's constructor.
    ''' </summary>
    Private _pValuePrint As Boolean
    ''' <summary>
    ''' Replaced by the constructor argument; its rows are read only when exeReport runs, so later
    ''' changes to the grid show up in the report.
    ''' </summary>
    Private _pValueDgv As New DataGridView
    ''' <summary>
    ''' Number of blank label rows inserted ahead of the data; zero or a negative value inserts
    ''' none, because the For loop does not run.
    ''' </summary>
    Private _pValueKuhaku As Integer = 0
    ''' <summary>
    ''' Number of copies inserted for each checked grid row; zero or a negative value means no data
    ''' rows at all.
    ''' </summary>
    Private _pValueBusu As Integer = 0

    ''' <summary>
    ''' The disposed flag makes repeat calls harmless: fields are cleared only on the first call
    ''' with disposing True. Setting Nothing on the Boolean and Integer fields resets them to False
    ''' and 0.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            Try
                If disposing Then
                    '處理
                    _pValueFrm = Nothing
                    _pValuePrint = Nothing
                    _pValueDgv = Nothing
                    _pValueKuhaku = Nothing
                    _pValueBusu = Nothing

                End If
                '非同期用の処理(削除待ち等)があればここで

            Finally
                'リソースの解放
            End Try
        End If
        ' Set after the field cleanup, so a call with disposing False also marks the object as
        ' done.
        Me.disposed = True
    End Sub
    ''' <summary>
    ''' Runs the managed cleanup, then the base Finalize, then suppresses the runtime finalizer for
    ''' this instance.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm">フォーム</param>
    Public Sub New(ByVal pForm As Form _
                   , ByVal pValuePrint As Boolean _
                   , pData As DataGridView _
                   , pKuhaku As Integer _
                   , pBusu As Integer)
        ' Only references are stored here; the grid and form stay owned by the caller.
        _pValueFrm = pForm
        _pValuePrint = pValuePrint
        _pValueDgv = pData
        _pValueKuhaku = pKuhaku
        _pValueBusu = pBusu
    End Sub

    ''' <summary>
    ''' Returns False when no print setting row exists or when AcPrint reports failure; otherwise it
    ''' returns True. Exceptions from any step propagate to the caller. Both Using blocks dispose
    ''' the report helper and the connection on every early return.
    ''' </summary>
    Public Function exeReport() As Boolean

        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "exeReport", "", CST_LOG_CLASS, "印刷・プレビュー処理 START")

        Dim XSP020R000Access As XSP.clsXTM_PRINTSETTING_ACCESS
        Dim comAccess As XSP.clsCom
        Dim wrkReportCount As Integer = 1
        Dim wrkReportPath As String = Nothing
        Dim wrkRow As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing

        Try
            XSP020R000Access = New XSP.clsXTM_PRINTSETTING_ACCESS
            comAccess = New XSP.clsCom
            '帳票セッティングファイルデータセット
            wrkRow = XSP020R000Access.getAccessSettingOneRec(_pValueFrm.Name, Me.GetType.Name)
            ' Without a setting row there is no file or report name to use, so the run stops
            ' before any table is touched.
            If wrkRow Is Nothing Then
                Return False
            End If

            ' The file name from the setting row is turned into the report path the helper opens.
            wrkReportPath = comAccess.setReportPath(wrkRow.FILE_NM)

            Using reportAccess As New XSP.clsReportFunc(_pValueFrm _
                                          , wrkReportPath _
                                          , wrkRow.REPORT_NM _
                                          , _pValuePrint)

                '帳票設定処理
                Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    '作業テーブルデータ更新
                    reportAccess.exeHeaderDel(db, Me.GetType.Name, True)   'ヘッダーテーブル
                    ' The delete is limited to this host's rows. Other machines' pending work rows
                    ' survive, and setParm_Space stamps new rows with the same host name.
                    reportAccess.exeWorkDel(db, Me.GetType.Name _
                                            , "DELETE FROM LTW_PRINT_TABLE WHERE (HOST_NM = @HOST_NM) " _
                                            , "@PRT_ID", "@HOST_NM")
                    ' The header goes in after the deletes, so each run leaves exactly the header
                    ' row built by getHeaderData.
                    reportAccess.exeHeaderIns(db, getHeaderData, True)      'ヘッダーテーブル(ヘッダーデータ登録)
                    ' Work rows use the same connection as the header insert; setWorkData either
                    ' returns True or throws.
                    If Not setWorkData(db) Then
                        Return False
                    End If
                End Using
                '印刷オプション部分
                If reportAccess.AcPrint(wrkRow.NUMBERPRINTED) Then

                Else
                    ' Printing runs only after the db Using block has closed, and its failure is
                    ' reported as False rather than an exception.
                    Return False
                End If
            End Using

            Return True
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace; the Finally still clears the locals.
            Throw
        Finally
            wrkReportCount = 0
            XSP020R000Access = Nothing
            wrkRow = Nothing
            comAccess = Nothing
        End Try
    End Function

    ''' <summary>
    ''' テーブルへ登録するためのヘッダーデータを取得する
    ''' </summary>
    ''' <returns>ヘッダーデータDTO</returns>
    Private Function getHeaderData() As XSP.datHeader
        ' The header carries only PRT_ID, set to the concrete class name, which matches the name
        ' passed to exeHeaderDel and exeWorkDel.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "getHeaderData", "", CST_LOG_CLASS, "ヘッダーデータ取得 START")
        Dim wrkHead As XSP.datHeader
        Try
            wrkHead = New XSP.datHeader
            With wrkHead
                .PRT_ID = Me.GetType.Name
            End With
            Return wrkHead

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テーブルへ登録するためのワークデータを取得する
    ''' </summary>
    Private Function setWorkData(ByVal db As XCM.clsDB) As Boolean

        ' Inserts all work rows with one prepared statement. The blank rows come first, then each
        ' checked grid row repeated once per copy. One counter numbers DSPORDER across both
        ' groups.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "setWorkData", "", CST_LOG_CLASS, "ワークテーブル更新 START")

        ' DSPORDER counter, starting at 1. For example, with 2 blank rows, 3 copies and two
        ' checked rows, the rows are numbered 1–2 (blank), 3–5 (first row) and 6–8 (second row).
        Dim i As Integer = 1
        Dim dtRow As DataRow = Nothing
        Dim wrkRow As XSP.datHeader = Nothing
        Try
            With db
                .setSQL("INSERT INTO LTW_PRINT_TABLE(HOST_NM,PATIENT_NO,BYOREKI_NO,PATIENT_KNM,PATIENT_NM,GENDER_CD,GENDER_NM,BIRTH_DT,MNGITEM_CD,MNGITEM_NM,DIV1_CD,DIV1_NM,DIV2_CD,DIV2_NM,DATE1,DATE2,FIRSTRECEIVING_DT,LASTRECEIVING_DT,RECIPIENT_CD,RECIPIENT_NM,MNGSTATUS_CD,MNGSTATUS_NM,KEEPLCT_CD,KEEPLCT_NM,DOCTOR_CD,DOCTOR_NM,MNGITEMCMB1_CD,MNGITEMCMB1_NM,MNGITEMCMB2_CD,MNGITEMCMB2_NM,MNGITEMTEXT1,MNGITEMTEXT2,MNGITEMCHK1,MNGITEMCHK2,MNGITEMCHK3,MNGITEMCHK4,VOLUMEKEY_NM,MNGITEM_REMARKS,BARCODE,CHECK_FLG,DSPORDER,LASTUPDUSER_CD,LASTUPD_DT) VALUES(  @HOST_NM,@PATIENT_NO,@BYOREKI_NO,@PATIENT_KNM,@PATIENT_NM,@GENDER_CD,@GENDER_NM,@BIRTH_DT,@MNGITEM_CD,@MNGITEM_NM,@DIV1_CD,@DIV1_NM,@DIV2_CD,@DIV2_NM,@DATE1,@DATE2,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_CD,@RECIPIENT_NM,@MNGSTATUS_CD,@MNGSTATUS_NM,@KEEPLCT_CD,@KEEPLCT_NM,@DOCTOR_CD,@DOCTOR_NM,@MNGITEMCMB1_CD,@MNGITEMCMB1_NM,@MNGITEMCMB2_CD,@MNGITEMCMB2_NM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1,@MNGITEMCHK2,@MNGITEMCHK3,@MNGITEMCHK4,@VOLUMEKEY_NM,@MNGITEM_REMARKS,@BARCODE,@CHECK_FLG,@DSPORDER,@LASTUPDUSER_CD,@LASTUPD_DT)", False)

                ' Must follow setSQL and come before any execNonQuery: it declares every
                ' parameter's type and loads the blank-row defaults.
                setSqlParm(db)

                '空白行
                For count As Integer = 1 To _pValueKuhaku
                    ' Blank rows change only DSPORDER and reuse the defaults from setParm_Space.
                    ' They must run before the data loop, because setParm leaves its values in the
                    ' parameters.
                    .setVal("@DSPORDER", i)
                    .execNonQuery(True)

                    i += 1
                Next

                'データ表示部分ループ処理
                For Each wrkDgv As DataGridViewRow In _pValueDgv.Rows
                    ' Requires the grid to be bound to a DataView-backed source: a row whose
                    ' DataBoundItem is not a DataRowView fails here.
                    dtRow = CType(wrkDgv.DataBoundItem, DataRowView).Row

                    ' SELECTED is compared as text against the string form of the Checked enum
                    ' value, so only rows whose stored flag matches that exactly are printed.
                    If dtRow.Item("SELECTED").ToString = CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                        ' Each copy rewrites every data parameter through setParm, differing only
                        ' in the DSPORDER number.
                        For count As Integer = 1 To _pValueBusu
                            setParm(db, dtRow, i)
                            .execNonQuery(True)
                            i += 1
                        Next
                    End If
                Next

            End With
            ' Reached only when all inserts succeed; any failure surfaces as an exception.
            Return True
        Catch ex As Exception
            Throw
        Finally
            wrkRow = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sql実行時のデータ型及びサイズ指定を明示的にセットする
    ''' </summary>
    Private Sub setSqlParm(ByVal db As XCM.clsDB)
        ' Declares the type of every INSERT parameter. The date columns use DATE, and the four
        ' check columns and DSPORDER use INTEGER; the rest use STRING.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "setSqlParm", "", CST_LOG_CLASS, "パラメータデータ型セット START")
        Try
            With db
                .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@BYOREKI_NO", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_KNM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@GENDER_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@GENDER_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@BIRTH_DT", XCM.clsDB.Enum_dbType.DATE)
                .setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEM_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV1_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV1_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DATE1", XCM.clsDB.Enum_dbType.DATE)
                .setParam("@DATE2", XCM.clsDB.Enum_dbType.DATE)
                .setParam("@FIRSTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE)
                .setParam("@LASTRECEIVING_DT", XCM.clsDB.Enum_dbType.DATE)
                .setParam("@RECIPIENT_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@RECIPIENT_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGSTATUS_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGSTATUS_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@KEEPLCT_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@KEEPLCT_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DOCTOR_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DOCTOR_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMCMB1_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMCMB1_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMCMB2_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMCMB2_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMTEXT1", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMTEXT2", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEMCHK1", XCM.clsDB.Enum_dbType.INTEGER)
                .setParam("@MNGITEMCHK2", XCM.clsDB.Enum_dbType.INTEGER)
                .setParam("@MNGITEMCHK3", XCM.clsDB.Enum_dbType.INTEGER)
                .setParam("@MNGITEMCHK4", XCM.clsDB.Enum_dbType.INTEGER)
                .setParam("@VOLUMEKEY_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEM_REMARKS", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@BARCODE", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@CHECK_FLG", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DSPORDER", XCM.clsDB.Enum_dbType.INTEGER)
                .setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)

            End With
            ' Gives every parameter its starting value. setParm never sets HOST_NM, LASTUPDUSER_CD
            ' or LASTUPD_DT, so the values set here carry into every data row as well.
            Call setParm_Space(db)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sqlパラメータに印刷データをセットする
    ''' </summary>
    ''' <param name="db">DBアクセス</param>
    ''' <param name="pRow">印刷データDataRow</param>
    Private Sub setParm(ByVal db As XCM.clsDB, ByVal pRow As DataRow, ByVal MeiNo As Integer)
        ' Fills one work row from a grid DataRow and builds the BARCODE value. The code takes a
        ' slice of the patient number, prefixes or suffixes the management item code per the
        ' THUMB_BARCODE_KBN setting, then appends DIV1 and DIV2.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "setParm", "", CST_LOG_CLASS, "MDB登録パラメータセット START")

        '患者番号関連
        Dim wrkWkPatientNo As String = Nothing, wrkPatientNo As String = Nothing
        ' Defaults to characters 1 through 10 of the patient number whenever the environment range
        ' is missing or rejected.
        Dim wrkPatientNoFrom As Integer = 1, wrkPatientNoTo As Integer = CST_PATIENT_MAXNO

        Try
            wrkWkPatientNo = pRow.Item("PATIENT_NO").ToString
            With db
                .setVal("@DSPORDER", MeiNo)
                .setVal("@PATIENT_NO", pRow.Item("PATIENT_NO").ToString)
                .setVal("@BYOREKI_NO", pRow.Item("BYOREKI_NO").ToString)
                .setVal("@PATIENT_NM", pRow.Item("PATIENT_NM").ToString)
                .setVal("@PATIENT_KNM", pRow.Item("PATIENT_KNM").ToString)
                .setVal("@GENDER_CD", pRow.Item("GENDER_CD").ToString)
                .setVal("@GENDER_NM", pRow.Item("GENDER_NM").ToString)
                ' Date columns go through chkDbDate, so an empty cell becomes Nothing instead of
                ' failing in CDate.
                .setVal("@BIRTH_DT", chkDbDate(pRow.Item("BIRTH_DT").ToString))
                .setVal("@MNGITEM_CD", pRow.Item("MNGITEM_CD").ToString)
                .setVal("@MNGITEM_NM", pRow.Item("MNGITEM_NM").ToString)
                .setVal("@DIV1_CD", pRow.Item("DIV1_CD").ToString)
                .setVal("@DIV1_NM", pRow.Item("DIV1_NM").ToString)
                .setVal("@DIV2_CD", pRow.Item("DIV2_CD").ToString)
                .setVal("@DIV2_NM", pRow.Item("DIV2_NM").ToString)
                .setVal("@DATE1", chkDbDate(pRow.Item("DATE1").ToString))
                .setVal("@DATE2", chkDbDate(pRow.Item("DATE2").ToString))
                .setVal("@FIRSTRECEIVING_DT", chkDbDate(pRow.Item("FIRSTRECEIVING_DT").ToString))
                .setVal("@LASTRECEIVING_DT", chkDbDate(pRow.Item("LASTRECEIVING_DT").ToString))
                .setVal("@RECIPIENT_CD", pRow.Item("RECIPIENT_CD").ToString)
                .setVal("@RECIPIENT_NM", pRow.Item("RECIPIENT_NM").ToString)
                .setVal("@MNGSTATUS_CD", pRow.Item("MNGSTATUS_CD").ToString)
                .setVal("@MNGSTATUS_NM", pRow.Item("MNGSTATUS_NM").ToString)
                .setVal("@KEEPLCT_CD", pRow.Item("KEEPLCT_CD").ToString)
                .setVal("@KEEPLCT_NM", pRow.Item("KEEPLCT_NM").ToString)
                .setVal("@DOCTOR_CD", pRow.Item("DOCTOR_CD").ToString)
                .setVal("@DOCTOR_NM", pRow.Item("DOCTOR_NM").ToString)
                .setVal("@MNGITEMCMB1_CD", pRow.Item("MNGITEMCMB1_CD").ToString)
                .setVal("@MNGITEMCMB1_NM", pRow.Item("MNGITEMCMB1_NM").ToString)
                .setVal("@MNGITEMCMB2_CD", pRow.Item("MNGITEMCMB2_CD").ToString)
                .setVal("@MNGITEMCMB2_NM", pRow.Item("MNGITEMCMB2_NM").ToString)
                .setVal("@MNGITEMTEXT1", pRow.Item("MNGITEMTEXT1").ToString)
                .setVal("@MNGITEMTEXT2", pRow.Item("MNGITEMTEXT2").ToString)
                .setVal("@MNGITEMCHK1", pRow.Item("MNGITEMCHK1").ToString)
                .setVal("@MNGITEMCHK2", pRow.Item("MNGITEMCHK2").ToString)
                .setVal("@MNGITEMCHK3", pRow.Item("MNGITEMCHK3").ToString)
                .setVal("@MNGITEMCHK4", pRow.Item("MNGITEMCHK4").ToString)
                .setVal("@VOLUMEKEY_NM", pRow.Item("VOLUMEKEY_NM").ToString)
                .setVal("@MNGITEM_REMARKS", pRow.Item("MNGITEM_REMARKS").ToString)

                ' Only the three known codes are kept; any other value, including an empty
                ' setting, falls back to the MI layout.
                Dim wrkThumbBarcodeKbn As String = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.THUMB_BARCODE_KBN)
                Select Case wrkThumbBarcodeKbn
                    Case CST_ENV_MI, CST_ENV_IM, CST_ENV_I
                    Case Else
                        wrkThumbBarcodeKbn = CST_ENV_MI

                End Select
                ' Both bounds must be numeric; if either is not, the 1–10 default stays.
                If IsNumeric(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.THUMB_BARCODE_FROM)) AndAlso _
                   IsNumeric(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.THUMB_BARCODE_TO)) Then
                    wrkPatientNoFrom = CInt(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.THUMB_BARCODE_FROM))
                    wrkPatientNoTo = CInt(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.THUMB_BARCODE_TO))

                    ' The range is kept only if FROM <= TO and both lie within 1–10. For example,
                    ' FROM 0 with TO 5, or FROM 4 with TO 12, reverts to 1–10.
                    If wrkPatientNoFrom <= wrkPatientNoTo And wrkPatientNoFrom >= CST_PATIENT_MINNO And wrkPatientNoTo <= CST_PATIENT_MAXNO Then
                    Else
                        wrkPatientNoFrom = CST_PATIENT_MINNO
                        wrkPatientNoTo = CST_PATIENT_MAXNO
                    End If
                End If
                ' FROM and TO are 1-based and inclusive. FROM 3 and TO 8 give the 3rd to 8th
                ' characters; a patient number shorter than TO gives the characters it has.
                wrkPatientNo = Mid(wrkWkPatientNo, wrkPatientNoFrom, wrkPatientNoTo - wrkPatientNoFrom + 1)
                Select Case wrkThumbBarcodeKbn
                    Case CST_ENV_MI
                        wrkPatientNo = pRow.Item("MNGITEM_CD").ToString & wrkPatientNo
                    Case CST_ENV_IM
                        wrkPatientNo = wrkPatientNo & pRow.Item("MNGITEM_CD").ToString
                    Case CST_ENV_I
                        'ENV設定時に対してとくに何もしない
                End Select
                ' Division codes are appended after the item code step. For instance, a non-date
                ' DIV1_CD "X" turns "A1123456" into "A1123456X". Date-flagged codes are first
                ' converted by cnvDivCd.
                If Not String.IsNullOrEmpty(pRow.Item("DIV1_CD").ToString) Then
                    wrkPatientNo = wrkPatientNo & cnvDivCd(pRow.Item("DIV1_CD").ToString, pRow.Item("DIV1TEXT_FLG").ToString)
                End If
                If Not String.IsNullOrEmpty(pRow.Item("DIV2_CD").ToString) Then
                    wrkPatientNo = wrkPatientNo & cnvDivCd(pRow.Item("DIV2_CD").ToString, pRow.Item("DIV2TEXT_FLG").ToString)
                End If
                .setVal("@BARCODE", wrkPatientNo)
                ' Set for every data row. Blank rows keep whatever setParm_Space gave CHECK_FLG,
                ' because they are inserted before any data row.
                .setVal("@CHECK_FLG", -1)
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sqlパラメータに印刷データをセットする（空白行）
    ''' </summary>
    ''' <param name="db">DBアクセス</param>
    Private Sub setParm_Space(ByVal db As XCM.clsDB)
        ' Loads the defaults used for blank rows. Every column except HOST_NM, LASTUPDUSER_CD and
        ' LASTUPD_DT is set through setVal with the name alone.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "setParm_Space", "", CST_LOG_CLASS, "MDB登録パラメータセット(空白行) START")
        Try
            With db

                ' This is the host value that exeReport's DELETE filters on, so the next run on
                ' this host removes these rows.
                .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                .setVal("@PATIENT_NO")
                .setVal("@BYOREKI_NO")
                .setVal("@PATIENT_KNM")
                .setVal("@PATIENT_NM")
                .setVal("@GENDER_CD")
                .setVal("@GENDER_NM")
                .setVal("@BIRTH_DT")
                .setVal("@MNGITEM_CD")
                .setVal("@MNGITEM_NM")
                .setVal("@DIV1_CD")
                .setVal("@DIV1_NM")
                .setVal("@DIV2_CD")
                .setVal("@DIV2_NM")
                .setVal("@DATE1")
                .setVal("@DATE2")
                .setVal("@FIRSTRECEIVING_DT")
                .setVal("@LASTRECEIVING_DT")
                .setVal("@RECIPIENT_CD")
                .setVal("@RECIPIENT_NM")
                .setVal("@MNGSTATUS_CD")
                .setVal("@MNGSTATUS_NM")
                .setVal("@KEEPLCT_CD")
                .setVal("@KEEPLCT_NM")
                .setVal("@DOCTOR_CD")
                .setVal("@DOCTOR_NM")
                .setVal("@MNGITEMCMB1_CD")
                .setVal("@MNGITEMCMB1_NM")
                .setVal("@MNGITEMCMB2_CD")
                .setVal("@MNGITEMCMB2_NM")
                .setVal("@MNGITEMTEXT1")
                .setVal("@MNGITEMTEXT2")
                .setVal("@MNGITEMCHK1")
                .setVal("@MNGITEMCHK2")
                .setVal("@MNGITEMCHK3")
                .setVal("@MNGITEMCHK4")
                .setVal("@VOLUMEKEY_NM")
                .setVal("@MNGITEM_REMARKS")
                .setVal("@BARCODE")
                .setVal("@CHECK_FLG")
                .setVal("@DSPORDER")
                .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                ' The timestamp is taken once, when parameters are prepared, so every row of one
                ' run shares the same LASTUPD_DT.
                .setVal("@LASTUPD_DT", DateTime.Now)

            End With


        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' DBへの登録用に日付を整形する
    ''' </summary>
    ''' <param name="wrkDate">処理中の日付</param>
    ''' <returns>日付文字列</returns>
    Private Function chkDbDate(ByVal wrkDate As String) As String
        ' Null or empty text gives Nothing. Other text is parsed with CDate and reformatted as a
        ' short date under the current culture. Text that cannot be parsed throws, which aborts
        ' the whole report run.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "chkDbDate", "", CST_LOG_CLASS, "パラメータ日付チェック START")
        Try
            '引数の NULL、空文字チェック
            If String.IsNullOrEmpty(wrkDate) Then
                Return Nothing
            End If

            Return FormatDateTime(CDate(wrkDate), DateFormat.ShortDate)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 対象区分コードの日付を表示用に変換する
    ''' </summary>
    ''' <param name="DivCd">処理中の区分コード</param>
    ''' <param name="TextFlg">区分利用フラグ</param>
    ''' <returns>日付文字列</returns>
    Private Function cnvDivCd(ByVal DivCd As String, ByVal TextFlg As String) As String
        ' Only a TextFlg equal to CST_TEXTFLG_DATE triggers conversion; any other flag, including
        ' an empty one, returns the code unchanged.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG _
                          , Me.GetType.Assembly.GetName.Name _
                          , Me.GetType.Name _
                          , "cnvDivCd", "", CST_LOG_CLASS, "区分コード変換 START")
        Try
            If TextFlg = CST_TEXTFLG_DATE Then
                ' The year is followed by a zero-padded month and day, so month 4 and day 5 end in
                ' "0405". A code that is not a valid date throws.
                Return (CDate(DivCd).Year & Format(CDate(DivCd).Month, "00") & Format(CDate(DivCd).Day, "00")).ToString
            Else
                Return DivCd
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region " Constants "
    Private Const CST_LOG_PRODUCT As String = ""
    Private Const CST_LOG_CLASS As String = "バーコードラベル（Report）"
    ''' <summary>
    ''' The DIVnTEXT_FLG value that makes cnvDivCd treat a division code as a date.
    ''' </summary>
    Private Const CST_TEXTFLG_DATE As String = "2"
    Private Const CST_PATIENT_MINNO As Integer = 1
    ''' <summary>
    ''' Together with CST_PATIENT_MINNO, this bounds the 1-based character range sliced from the
    ''' patient number for the barcode.
    ''' </summary>
    Private Const CST_PATIENT_MAXNO As Integer = 10

    ''' <summary>
    ''' 環境設定領域 MI:マスタに従い、連番で印字
    ''' </summary>
    Private Const CST_ENV_MI = "MI"

    ''' <summary>
    ''' 環境設定領域 IM:連番に従い、連番で印字
    ''' </summary>
    Private Const CST_ENV_IM = "IM"

    ''' <summary>
    ''' 環境設定領域 I:連番のみ印字
    ''' </summary>
    Private Const CST_ENV_I = "I"

#End Region

End Class
