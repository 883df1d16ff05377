''' <summary>
''' Prints or previews a list of managed items built from the rows ticked in a bound grid. The
''' constructor captures the grid, owning form, title and two flags, and exeReport does the work: it
''' looks up the print setting for this form and class, clears this host's earlier rows from
''' LTW_MNGITEMLIST_WORK, writes a header, inserts one work row per ticked grid row, and then
''' prints. setParm fills the insert's parameters by walking the parallel strParm and strItem arrays
''' index by index. The pValueNamePut flag decides whether patient names are copied or masked.
''' </summary>
Public NotInheritable Class LSR010R070
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    Private pValueFrm As XCM.frmBase = Nothing          '画面
    Private pValueDgv As DataGridView = Nothing         '画面from DataGridView
    Private pValueTitle As String = Nothing             'Fromタイトル
    ''' <summary>
    ''' Passed to the report object's constructor and used there to choose between printing and
    ''' previewing.
    ''' </summary>
    Private pValuePrint As Boolean = Nothing            'プレビューor印刷
    ''' <summary>
    ''' When False, setParm writes fixed asterisk masks instead of the patient name and kana name.
    ''' </summary>
    Private pValueNamePut As Boolean = Nothing          '患者名表示

    ''' <summary>
    ''' インスタンス破棄
    ''' </summary>
    ''' <param name="disposing">デストラクタフラグ</param>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Only clears references and arrays; assigning Nothing to the Boolean fields resets them
        ' to False.
        If disposing Then
            pValueFrm = Nothing
            pValueDgv = Nothing
            pValueTitle = Nothing
            pValuePrint = Nothing
            pValueNamePut = Nothing
            strItem = Nothing
            strParm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' インスタンス破棄
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the field clearing before the base finalizer is called and finalization is
        ' suppressed for this instance.
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal pDgv As System.Windows.Forms.DataGridView, _
                   ByVal pForm As XCM.frmBase, _
                   ByVal pTitle As String, _
                   ByVal pPrint As Boolean, _
                   ByVal pNamePut As Boolean)
        pValueDgv = pDgv
        pValueFrm = pForm
        pValueTitle = pTitle
        pValuePrint = pPrint
        pValueNamePut = pNamePut
    End Sub

    Dim strItem As String() = _
        {"", "PATIENT_NO", "BYOREKI_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM", "BIRTH_DT", _
         "FIRSTHSPVST_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT", "PATIENT_REMARKS", "MNGITEM_CD", "MNGITEM_NM", _
         "MNGITEM_RNM", "MNG_DSPORDER", "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER", "DIV2_CD", "DIV2_NM", _
         "DIV2_RNM", "DIV2_DSPORDER", "DATE1", "DATE2", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", "RECIPIENT_CD", _
         "RECIPIENT_NM", "RECIPIENT_DSPORDER", "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", "MNGSTATUS_DSPORDER", _
         "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", "KEEPLCT_DSPORDER", "DOCTOR_CD", "DOCTOR_NM", "DOCTOR_DSPORDER", _
         "MNGITEMCMB1", "MNGCMB1_NM", "MNGCMB1_RNM", "MNGCMB1_DSPORDER", "MNGITEMCMB2", "MNGCMB2_NM", "MNGCMB2_RNM", _
         "MNGCMB2_DSPORDER", "MNGITEMTEXT1", "MNGITEMTEXT2", "MNGITEMCHK1", "MNGITEMCHK2", "MNGITEMCHK3", "MNGITEMCHK4", _
         "VOLUMEKEY_NM", "MNG_REMARKS", "SLIP_CD", "LENDAIM_CD", "LENDAIM_NM", "LENDAIM_RNM", "LENDAIM_DSPORDER", _
         "LCT_CD", "LCT_NM", "LCT_DSPORDER", "ISSUE_DT", "EXPECTBACK_DT", "URGEDBACK_DT", "BACK_DT", "BORROWER_DIV_CD", _
         "BORROWER_DIV_NM", "BORROWER_DIV_RNM", "BORROWER_DIV_DSPORDER", "BORROWER_CD", "BORROWER_NM", "BORROWER_DSPORDER", _
         "TAKER_DIV_CD", "TAKER_DIV_NM", "TAKER_DIV_RNM", "TAKER_DIV_DSPORDER", "TAKER_CD", "TAKER_NM", "TAKER_DSPORDER", _
         "LENDCLERK_CD", "LENDCLERK_NM", "LENDCLERK_DSPORDER", "PERSONOFBACK_CD", "PERSONOFBACK_NM", "PERSONOFBACK_DSPORDER", _
         "BACKCLERK_CD", "BACKCLERK_NM", "BACKCLERK_DSPORDER", "LENDCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
         "LENDCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", "LENDTEXT1", "LENDTEXT2", "LENDCHK1", _
         "LENDCHK2", "LEND_REMARKS", "", ""}

    ''' <summary>
    ''' Parameter names for the work-table INSERT, in the same order as strItem. setParm loops over
    ''' this array's length, so strItem must be at least as long.
    ''' </summary>
    Dim strParm As String() = _
        {"@SORTKEY1", "@PATIENT_NO", "@BYOREKI_NO", "@PATIENT_NM", "@PATIENT_KNM", "@GENDER_CD", "@GENDER_NM", "@BIRTH_DT", _
         "@FIRSTHSPVST_DT", "@LASTHSPVST_DT", "@LASTLEFTHSP_DT", "@PATIENT_REMARKS", "@MNGITEM_CD", "@MNGITEM_NM", _
         "@MNGITEM_RNM", "@MNGITEM_DSPORDER", "@DIV1_CD", "@DIV1_NM", "@DIV1_RNM", "@DIV1_DSPORDER", "@DIV2_CD", "@DIV2_NM", _
         "@DIV2_RNM", "@DIV2_DSPORDER", "@DATE1", "@DATE2", "@FIRSTRECEIVING_DT", "@LASTRECEIVING_DT", "@RECIPIENT_CD", _
         "@RECIPIENT_NM", "@RECIPIENT_DSPORDER", "@MNGSTATUS_CD", "@MNGSTATUS_NM", "@MNGSTATUS_RNM", "@MNGSTATUS_DSPORDER", _
         "@KEEPLCT_CD", "@KEEPLCT_NM", "@KEEPLCT_RNM", "@KEEPLCT_DSPORDER", "@DOCTOR_CD", "@DOCTOR_NM", "@DOCTOR_DSPORDER", _
         "@MNGITEMCMB1_CD", "@MNGITEMCMB1_NM", "@MNGITEMCMB1_RNM", "@MNGITEMCMB1_DSPORDER", "@MNGITEMCMB2_CD", "@MNGITEMCMB2_NM", "@MNGITEMCMB2_RNM", _
         "@MNGITEMCMB2_DSPORDER", "@MNGITEMTEXT1", "@MNGITEMTEXT2", "@MNGITEMCHK1", "@MNGITEMCHK2", "@MNGITEMCHK3", "@MNGITEMCHK4", _
         "@VOLUMEKEY_NM", "@MNGITEM_REMARKS", "@SLIP_CD", "@LENDAIM_CD", "@LENDAIM_NM", "@LENDAIM_RNM", "@LENDAIM_DSPORDER", _
         "@LCT_CD", "@LCT_NM", "@LCT_DSPORDER", "@ISSUE_DT", "@EXPECTBACK_DT", "@URGEDBACK_DT", "@BACK_DT", "@BORROWER_DIV_CD", _
         "@BORROWER_DIV_NM", "@BORROWER_DIV_RNM", "@BORROWER_DIV_DSPORDER", "@BORROWER_CD", "@BORROWER_NM", "@BORROWER_DSPORDER", _
         "@TAKER_DIV_CD", "@TAKER_DIV_NM", "@TAKER_DIV_RNM", "@TAKER_DIV_DSPORDER", "@TAKER_CD", "@TAKER_NM", "@TAKER_DSPORDER", _
         "@LENDCLERK_CD", "@LENDCLERK_NM", "@LENDCLERK_DSPORDER", "@PERSONOFBACK_CD", "@PERSONOFBACK_NM", "@PERSONOFBACK_DSPORDER", _
         "@BACKCLERK_CD", "@BACKCLERK_NM", "@BACKCLERK_DSPORDER", "@LENDCMB1_CD", "@LENDCMB1_NM", "@LENDCMB1_RNM", "@LENDCMB1_DSPORDER", _
         "@LENDCMB2_CD", "@LENDCMB2_NM", "@LENDCMB2_RNM", "@LENDCMB2_DSPORDER", "@LENDTEXT1", "@LENDTEXT2", "@LENDCHK1", _
         "@LENDCHK2", "@LEND_REMARKS", "@LASTUPDUSER_CD", "@LASTUPD_DT"}

    ''' <summary>
    ''' レポート出力処理
    ''' </summary>
    Public Function exeReport() As Boolean
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logNML, "LSR", Me.GetType.Name, "exeReport", "貸出管理", "管理物一覧（Report）", "印刷・プレビュー処理（管理物一覧） START")

        Dim objPrintSetting As XSP.clsXTM_PRINTSETTING_ACCESS
        Dim objCom As XSP.clsCom
        Dim datPrintSetting As XSP.datXTM_PRINTSETTING_ACCESS_OneRec
        Dim datHeader As XSP.datHeader
        Dim strReportPath As String
        Dim pRow As DataRow
        ' Running number for ticked rows only, starting at 1 and written as SORTKEY1. With rows 1
        ' and 3 ticked, they get 1 and 2.
        Dim intMeiNo As Integer = 1

        pRow = Nothing
        strReportPath = Nothing
        objPrintSetting = Nothing
        datPrintSetting = Nothing
        datHeader = Nothing
        objCom = Nothing

        Try
            objPrintSetting = New XSP.clsXTM_PRINTSETTING_ACCESS
            objCom = New XSP.clsCom
            datHeader = getHedderData()
            ' The setting is keyed by the owning form's name and this class's name. With no
            ' matching record, nothing is deleted or printed and the method returns False.
            datPrintSetting = objPrintSetting.getAccessSettingOneRec(pValueFrm.Name, Me.GetType.Name)
            If datPrintSetting Is Nothing Then Return False

            strReportPath = objCom.setReportPath(datPrintSetting.FILE_NM)

            ' The report object is given the form, resolved file path, report name and
            ' print/preview flag. It stays open until printing finishes.
            Using objReport As New XSP.clsReportFunc(pValueFrm, strReportPath, datPrintSetting.REPORT_NM, pValuePrint)
                Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    ' Clears rows left from an earlier run for the same host and report id, so the
                    ' report shows only this run's rows.
                    objReport.exeWorkDel(db, Me.GetType.Name, "DELETE FROM LTW_MNGITEMLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")
                    ' The header carries this class name as PRT_ID and the caption given to the
                    ' constructor.
                    objReport.exeHeaderIns(db, datHeader, True)

                    With db
                        ' Every row must be bound to a DataRowView whose table has a SELECTED
                        ' column. Rows are visited in the grid's current display order, which
                        ' fixes the SORTKEY1 sequence.
                        For Each dgvRow As DataGridViewRow In pValueDgv.Rows
                            pRow = CType(dgvRow.DataBoundItem, DataRowView).Row
                            ' Unticked rows are skipped without using a number, so the sequence
                            ' has no gaps.
                            If pRow("SELECTED").ToString = CStr(XCM.clsConst.Enum_CheckBox_Flg.Non_Checked) Then
                                Continue For
                            End If

                            ' The column list and VALUES list must match strParm one for one, with
                            ' HOST_NM and PRT_ID added in front; those two are bound here rather
                            ' than in setParm.
                            .setSQL("INSERT INTO LTW_MNGITEMLIST_WORK(HOST_NM,PRT_ID,SORTKEY1,PATIENT_NO,BYOREKI_NO,PATIENT_NM,PATIENT_KNM,GENDER_CD,GENDER_NM,BIRTH_DT,FIRSTHSPVST_DT,LASTHSPVST_DT,LASTLEFTHSP_DT,PATIENT_REMARKS,MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM,MNGITEM_DSPORDER,DIV1_CD,DIV1_NM,DIV1_RNM,DIV1_DSPORDER,DIV2_CD,DIV2_NM,DIV2_RNM,DIV2_DSPORDER,DATE1,DATE2,FIRSTRECEIVING_DT,LASTRECEIVING_DT,RECIPIENT_CD,RECIPIENT_NM,RECIPIENT_DSPORDER,MNGSTATUS_CD,MNGSTATUS_NM,MNGSTATUS_RNM,MNGSTATUS_DSPORDER,KEEPLCT_CD,KEEPLCT_NM,KEEPLCT_RNM,KEEPLCT_DSPORDER,DOCTOR_CD,DOCTOR_NM,DOCTOR_DSPORDER,MNGITEMCMB1_CD,MNGITEMCMB1_NM,MNGITEMCMB1_RNM,MNGITEMCMB1_DSPORDER,MNGITEMCMB2_CD,MNGITEMCMB2_NM,MNGITEMCMB2_RNM,MNGITEMCMB2_DSPORDER,MNGITEMTEXT1,MNGITEMTEXT2,MNGITEMCHK1,MNGITEMCHK2,MNGITEMCHK3,MNGITEMCHK4,VOLUMEKEY_NM,MNGITEM_REMARKS,SLIP_CD,LENDAIM_CD,LENDAIM_NM,LENDAIM_RNM,LENDAIM_DSPORDER,LCT_CD,LCT_NM,LCT_DSPORDER,ISSUE_DT,EXPECTBACK_DT,URGEDBACK_DT,BACK_DT,BORROWER_DIV_CD,BORROWER_DIV_NM,BORROWER_DIV_RNM,BORROWER_DIV_DSPORDER,BORROWER_CD,BORROWER_NM,BORROWER_DSPORDER,TAKER_DIV_CD,TAKER_DIV_NM,TAKER_DIV_RNM,TAKER_DIV_DSPORDER,TAKER_CD,TAKER_NM,TAKER_DSPORDER,LENDCLERK_CD,LENDCLERK_NM,LENDCLERK_DSPORDER,PERSONOFBACK_CD,PERSONOFBACK_NM,PERSONOFBACK_DSPORDER,BACKCLERK_CD,BACKCLERK_NM,BACKCLERK_DSPORDER,LENDCMB1_CD,LENDCMB1_NM,LENDCMB1_RNM,LENDCMB1_DSPORDER,LENDCMB2_CD,LENDCMB2_NM,LENDCMB2_RNM,LENDCMB2_DSPORDER,LENDTEXT1,LENDTEXT2,LENDCHK1,LENDCHK2,LEND_REMARKS,LASTUPDUSER_CD,LASTUPD_DT)VALUES(@HOST_NM,@PRT_ID,@SORTKEY1,@PATIENT_NO,@BYOREKI_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_CD,@GENDER_NM,@BIRTH_DT,@FIRSTHSPVST_DT,@LASTHSPVST_DT,@LASTLEFTHSP_DT,@PATIENT_REMARKS,@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@MNGITEM_DSPORDER,@DIV1_CD,@DIV1_NM,@DIV1_RNM,@DIV1_DSPORDER,@DIV2_CD,@DIV2_NM,@DIV2_RNM,@DIV2_DSPORDER,@DATE1,@DATE2,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_CD,@RECIPIENT_NM,@RECIPIENT_DSPORDER,@MNGSTATUS_CD,@MNGSTATUS_NM,@MNGSTATUS_RNM,@MNGSTATUS_DSPORDER,@KEEPLCT_CD,@KEEPLCT_NM,@KEEPLCT_RNM,@KEEPLCT_DSPORDER,@DOCTOR_CD,@DOCTOR_NM,@DOCTOR_DSPORDER,@MNGITEMCMB1_CD,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB1_DSPORDER,@MNGITEMCMB2_CD,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMCMB2_DSPORDER,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1,@MNGITEMCHK2,@MNGITEMCHK3,@MNGITEMCHK4,@VOLUMEKEY_NM,@MNGITEM_REMARKS,@SLIP_CD,@LENDAIM_CD,@LENDAIM_NM,@LENDAIM_RNM,@LENDAIM_DSPORDER,@LCT_CD,@LCT_NM,@LCT_DSPORDER,@ISSUE_DT,@EXPECTBACK_DT,@URGEDBACK_DT,@BACK_DT,@BORROWER_DIV_CD,@BORROWER_DIV_NM,@BORROWER_DIV_RNM,@BORROWER_DIV_DSPORDER,@BORROWER_CD,@BORROWER_NM,@BORROWER_DSPORDER,@TAKER_DIV_CD,@TAKER_DIV_NM,@TAKER_DIV_RNM,@TAKER_DIV_DSPORDER,@TAKER_CD,@TAKER_NM,@TAKER_DSPORDER,@LENDCLERK_CD,@LENDCLERK_NM,@LENDCLERK_DSPORDER,@PERSONOFBACK_CD,@PERSONOFBACK_NM,@PERSONOFBACK_DSPORDER,@BACKCLERK_CD,@BACKCLERK_NM,@BACKCLERK_DSPORDER,@LENDCMB1_CD,@LENDCMB1_NM,@LENDCMB1_RNM,@LENDCMB1_DSPORDER,@LENDCMB2_CD,@LENDCMB2_NM,@LENDCMB2_RNM,@LENDCMB2_DSPORDER,@LENDTEXT1,@LENDTEXT2,@LENDCHK1,@LENDCHK2,@LEND_REMARKS,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                            .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                            .setParam("@PRT_ID", XCM.clsDB.Enum_dbType.STRING)
                            .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                            ' Together with HOST_NM, this class name scopes the rows to this host
                            ' and report, matching the earlier DELETE.
                            .setVal("@PRT_ID", Me.GetType.Name)
                            ' Binds every remaining parameter from the DataRow; must run after
                            ' setSQL and before execNonQuery for each row.
                            setParm(db, pRow, intMeiNo)
                            .execNonQuery()
                            intMeiNo += 1
                        Next
                    End With
                End Using

                ' Runs after the database object is disposed, so every insert for this run has
                ' already executed. A False result from printing is passed back as False.
                If Not objReport.AcPrint(datPrintSetting.NUMBERPRINTED) Then Return False
            End Using

            Return True

        Catch ex As Exception
            ' Exceptions are rethrown unchanged; only the Finally block's reference clearing is
            ' added.
            Throw
        Finally
            intMeiNo = 0
            pRow = Nothing
            objPrintSetting = Nothing
            datPrintSetting = Nothing
            datHeader = Nothing
            objCom = Nothing
        End Try
    End Function

    ''' <summary>
    ''' ヘッダーデータ取得 
    ''' </summary>
    Private Function getHedderData() As XSP.datHeader
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logNML, "LSR", Me.GetType.Name, "getHedderData", "貸出管理", "管理物一覧（Report）", "ヘッダーデータ取得 START")

        Dim datHeader As XSP.datHeader = Nothing

        Try
            ' Only PRT_ID and TITLE_NM are set; any other header fields stay at their defaults.
            datHeader = New XSP.datHeader
            With datHeader
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = pValueTitle
            End With
            Return datHeader

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' MDB登録パラメータセット
    ''' </summary>
    Private Sub setParm(ByVal db As XCM.clsDB, ByVal pRow As DataRow, ByVal MeiNo As Integer)
        ' Called once per inserted row and rebinds every parameter in strParm on each call.
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logNML, "LSR", Me.GetType.Name, "setParm", "貸出管理", "管理物一覧（Report）", "MDB登録パラメータセット START")

        Dim dtValue As DateTime
        ' A String set to Nothing, passed to setVal whenever a numeric or date source value is
        ' empty.
        Dim strNull As String = Nothing
        dtValue = Now
        Dim i As Integer

        Try
            With db
                ' The name in strParm(i) picks one of three branches: integer, date, or string.
                ' The Select sends every name to exactly one of them.
                For i = 0 To strParm.Length - 1
                    Select Case strParm(i)
                        Case "@SORTKEY1", "@MNGITEM_DSPORDER", "@DIV1_DSPORDER", "@DIV2_DSPORDER", "@MNGSTATUS_DSPORDER", _
                             "@KEEPLCT_DSPORDER", "@DOCTOR_DSPORDER", "@MNGITEMCMB1_DSPORDER", "@MNGITEMCMB2_DSPORDER", _
                             "@MNGITEMCHK1", "@MNGITEMCHK2", "@MNGITEMCHK3", "@MNGITEMCHK4", "@RECIPIENT_DSPORDER", _
                             "@LENDAIM_DSPORDER", "@LCT_DSPORDER", "@BORROWER_DIV_DSPORDER", "@BORROWER_DSPORDER", _
                             "@TAKER_DIV_DSPORDER", "@TAKER_DSPORDER", "@LENDCLERK_DSPORDER", "@PERSONOFBACK_DSPORDER", _
                             "@BACKCLERK_DSPORDER", "@LENDCMB1_DSPORDER", "@LENDCMB2_DSPORDER", "@LENDCHK1", "@LENDCHK2"
                            .setParam(strParm(i), XCM.clsDB.Enum_dbType.INTEGER)
                            ' SORTKEY1 takes the running number from exeReport instead of a row
                            ' value, which is why strItem(0) is empty.
                            If "@SORTKEY1" = strParm(i) Then
                                .setVal(strParm(i), MeiNo)
                            Else
                                ' DBNull.ToString gives an empty string, so DBNull and empty text
                                ' both go to the null branch.
                                If String.IsNullOrEmpty(pRow(strItem(i)).ToString) Then
                                    .setVal(strParm(i), strNull)
                                Else
                                    ' Text that is not numeric makes CInt throw, and the Catch
                                    ' rethrows it, stopping exeReport partway through the inserts.
                                    .setVal(strParm(i), CInt(pRow(strItem(i)).ToString), False)
                                End If
                            End If

                        Case "@BIRTH_DT", "@FIRSTHSPVST_DT", "@LASTHSPVST_DT", "@LASTLEFTHSP_DT", "@DATE1", "@DATE2", _
                             "@FIRSTRECEIVING_DT", "@LASTRECEIVING_DT", "@ISSUE_DT", "@EXPECTBACK_DT", "@URGEDBACK_DT", _
                             "@BACK_DT", "@LASTUPD_DT"
                            ' LASTUPD_DT is stamped with the current time on each call, so rows
                            ' inserted in one run can differ slightly.
                            If "@LASTUPD_DT" = strParm(i) Then
                                .setParam(strParm(i), XCM.clsDB.Enum_dbType.DATE)
                                dtValue = Now
                                .setVal(strParm(i), dtValue)
                            Else
                                .setParam(strParm(i), XCM.clsDB.Enum_dbType.DATE)
                                If String.IsNullOrEmpty(pRow(strItem(i)).ToString) Then
                                    .setVal(strParm(i), strNull)
                                Else
                                    Dim dtWork As DateTime
                                    ' Formatting to yyyy/MM/dd and parsing back drops the time of
                                    ' day. A value at 15:30 becomes midnight of the same day.
                                    dtWork = CDate(pRow(strItem(i)))
                                    dtValue = CDate(dtWork.ToString("yyyy/MM/dd"))
                                    .setVal(strParm(i), dtValue)
                                End If
                            End If

                        Case Else
                            ' Every name not listed in the two branches above, including codes,
                            ' names, text fields and remarks, is bound as a string.
                            .setParam(strParm(i), XCM.clsDB.Enum_dbType.STRING)
                            Select Case strParm(i)
                                Case "@LASTUPDUSER_CD"
                                    ' The user id comes from the current login, not from the grid
                                    ' row.
                                    .setVal(strParm(i), XCM.clsSysMst.getLoginId())
                                Case "@PATIENT_NM"
                                    If pValueNamePut Then
                                        .setVal(strParm(i), pRow(strItem(i)).ToString)
                                    Else
                                        ' Full-width asterisks mask the name; the kana name below
                                        ' uses a half-width mask.
                                        .setVal(strParm(i), "＊＊　＊＊＊")
                                    End If
                                Case "@PATIENT_KNM"
                                    If pValueNamePut Then
                                        .setVal(strParm(i), pRow(strItem(i)).ToString)
                                    Else
                                        .setVal(strParm(i), "** ***")
                                    End If
                                Case Else
                                    ' Values are copied as text, so a DBNull column is written as
                                    ' an empty string, not as null.
                                    .setVal(strParm(i), pRow(strItem(i)).ToString)
                            End Select
                    End Select
                Next
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
