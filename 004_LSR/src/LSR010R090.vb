' Prints or previews a lending list by copying the checked rows of a bound grid into the work
' table LTW_LENDLIST_WORK and handing that table to a report routine. The constructor stores the
' grid, form, title and two flags. exeReport then reads the report settings for this form and
' class, deletes this host's earlier work rows, writes a header, inserts one detail row per
' checked grid row through setParm, and asks the report function to print. setParm depends on two
' parallel arrays built in the constructor. Index i of strParm names an insert parameter, and
' index i of strItem names the grid column that feeds it. Patient names are masked unless name
' output is switched on.
Imports XCM.clsFncCom
Imports XCM.clsSysMst
Imports XCM.clsDB
Imports XCM.clsLogMsg
Imports XCM.frmBase
Imports XCM.clsKengen

Imports XSP.clsReportFunc
Imports XSP.datHeader
Imports XSP.datXTM_PRINTSETTING_ACCESS
Imports XSP.clsXTM_PRINTSETTING_ACCESS
Imports XSP.clsCom


Public NotInheritable Class LSR010R090
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements System.IDisposable

    Public Enum Enum_LSR010R090_Type
        eType_Kasidasi = 1
    End Enum
    '「IDispose」を実装する
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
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
    ''' Runs Dispose(True) to clear the fields. It then suppresses finalization so the runtime does
    ''' not finalize this instance a second time.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        MyBase.Finalize()
        System.GC.SuppressFinalize(Me)
    End Sub


    '**************************************************
    '*クラス内で使用する変数をメンバ変数として定義する
    '**************************************************
    Private pValueFrm As XCM.frmBase = Nothing
    ''' <summary>
    ''' The bound grid whose rows are printed. Each row's DataBoundItem must be a DataRowView whose
    ''' row has a SELECTED column plus every non-empty column named in strItem.
    ''' </summary>
    Private pValueDgv As DataGridView = Nothing
    ''' <summary>
    ''' Copied into the header's TITLE_NM by getHedderData.
    ''' </summary>
    Private pValueTitle As String = Nothing
    ''' <summary>
    ''' Passed unchanged to the XSP.clsReportFunc constructor. This class does not read it
    ''' otherwise.
    ''' </summary>
    Private pValuePrint As Boolean = Nothing
    ''' <summary>
    ''' When False, setParm replaces PATIENT_NM and PATIENT_KNM with fixed asterisk strings, so real
    ''' names never reach the work table.
    ''' </summary>
    Private pValueNamePut As Boolean = Nothing     ' 編集区分('True->名称を出力 ,'false->名称を出力しない)

    ''' <summary>
    ''' Grid column names, indexed in step with strParm. Entry 0 and the last two entries are empty
    ''' because their parameters are filled from the row counter, the login id and the current time,
    ''' not from the row.
    ''' </summary>
    Private strItem() As String
    Private strParm() As String
    Public Sub New(ByVal pDgv As DataGridView, ByVal pForm As XCM.frmBase,
                   ByVal pTitle As String, ByVal pPrint As Boolean, ByVal pNamePut As Boolean)

        ' Some column names differ from their parameter names. For example, index 15 pairs column
        ' MNG_DSPORDER with @MNGITEM_DSPORDER, and column MNGITEMCMB1 pairs with @MNGITEMCMB1_CD.
        ' Only the position links them. Inserting or removing an entry in one array without the
        ' other shifts every later pairing. If strItem is shorter than strParm, setParm fails with
        ' an index error.
        strItem = New String() {"", "PATIENT_NO", "BYOREKI_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD",
            "GENDER_NM", "BIRTH_DT", "FIRSTHSPVST_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT", "PATIENT_REMARKS",
            "MNGITEM_CD", "MNGITEM_NM", "MNGITEM_RNM", "MNG_DSPORDER", "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER",
            "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", "DATE1", "DATE2", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT",
            "RECIPIENT_CD", "RECIPIENT_NM", "RECIPIENT_DSPORDER", "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", "MNGSTATUS_DSPORDER",
            "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", "KEEPLCT_DSPORDER", "DOCTOR_CD", "DOCTOR_NM", "DOCTOR_DSPORDER",
            "MNGITEMCMB1", "MNGCMB1_NM", "MNGCMB1_RNM", "MNGCMB1_DSPORDER", "MNGITEMCMB2", "MNGCMB2_NM", "MNGCMB2_RNM", "MNGCMB2_DSPORDER",
            "MNGITEMTEXT1", "MNGITEMTEXT2", "MNGITEMCHK1", "MNGITEMCHK2", "MNGITEMCHK3", "MNGITEMCHK4", "MNG_REMARKS",
            "SLIP_CD", "LENDAIM_CD", "LENDAIM_NM", "LENDAIM_RNM", "LENDAIM_DSPORDER",
            "LCT_CD", "LCT_NM", "LCT_DSPORDER",
            "ISSUE_DT", "EXPECTBACK_DT", "URGEDBACK_DT", "BACK_DT",
            "BORROWER_DIV_CD", "BORROWER_DIV_NM", "BORROWER_DIV_RNM", "BORROWER_DIV_DSPORDER", "BORROWER_CD", "BORROWER_NM", "BORROWER_DSPORDER",
            "TAKER_DIV_CD", "TAKER_DIV_NM", "TAKER_DIV_RNM", "TAKER_DIV_DSPORDER", "TAKER_CD", "TAKER_NM", "TAKER_DSPORDER",
            "LENDCLERK_CD", "LENDCLERK_NM", "LENDCLERK_DSPORDER", "PERSONOFBACK_CD", "PERSONOFBACK_NM", "PERSONOFBACK_DSPORDER", "BACKCLERK_CD", "BACKCLERK_NM", "BACKCLERK_DSPORDER",
            "LENDCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", "LENDCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER",
            "LENDTEXT1", "LENDTEXT2", "LENDCHK1", "LENDCHK2", "LEND_REMARKS", "", ""}
        ' Every name here must also appear in the INSERT statement in exeReport. setParm sets
        ' exactly these parameters, and exeReport sets @HOST_NM and @PRT_ID separately.
        strParm = New String() {"@SORTKEY1", "@PATIENT_NO", "@BYOREKI_NO", "@PATIENT_NM", "@PATIENT_KNM", "@GENDER_CD",
            "@GENDER_NM", "@BIRTH_DT", "@FIRSTHSPVST_DT", "@LASTHSPVST_DT", "@LASTLEFTHSP_DT", "@PATIENT_REMARKS",
            "@MNGITEM_CD", "@MNGITEM_NM", "@MNGITEM_RNM", "@MNGITEM_DSPORDER", "@DIV1_CD", "@DIV1_NM", "@DIV1_RNM", "@DIV1_DSPORDER",
            "@DIV2_CD", "@DIV2_NM", "@DIV2_RNM", "@DIV2_DSPORDER", "@DATE1", "@DATE2", "@FIRSTRECEIVING_DT", "@LASTRECEIVING_DT",
            "@RECIPIENT_CD", "@RECIPIENT_NM", "@RECIPIENT_DSPORDER", "@MNGSTATUS_CD", "@MNGSTATUS_NM", "@MNGSTATUS_RNM", "@MNGSTATUS_DSPORDER",
            "@KEEPLCT_CD", "@KEEPLCT_NM", "@KEEPLCT_RNM", "@KEEPLCT_DSPORDER", "@DOCTOR_CD", "@DOCTOR_NM", "@DOCTOR_DSPORDER",
            "@MNGITEMCMB1_CD", "@MNGITEMCMB1_NM", "@MNGITEMCMB1_RNM", "@MNGITEMCMB1_DSPORDER", "@MNGITEMCMB2_CD", "@MNGITEMCMB2_NM", "@MNGITEMCMB2_RNM", "@MNGITEMCMB2_DSPORDER",
            "@MNGITEMTEXT1", "@MNGITEMTEXT2", "@MNGITEMCHK1", "@MNGITEMCHK2", "@MNGITEMCHK3", "@MNGITEMCHK4", "@MNGITEM_REMARKS",
            "@SLIP_CD", "@LENDAIM_CD", "@LENDAIM_NM", "@LENDAIM_RNM", "@LENDAIM_DSPORDER",
            "@LCT_CD", "@LCT_NM", "@LCT_DSPORDER",
            "@ISSUE_DT", "@EXPECTBACK_DT", "@URGEDBACK_DT", "@BACK_DT",
            "@BORROWER_DIV_CD", "@BORROWER_DIV_NM", "@BORROWER_DIV_RNM", "@BORROWER_DIV_DSPORDER", "@BORROWER_CD", "@BORROWER_NM", "@BORROWER_DSPORDER",
            "@TAKER_DIV_CD", "@TAKER_DIV_NM", "@TAKER_DIV_RNM", "@TAKER_DIV_DSPORDER", "@TAKER_CD", "@TAKER_NM", "@TAKER_DSPORDER",
            "@LENDCLERK_CD", "@LENDCLERK_NM", "@LENDCLERK_DSPORDER", "@PERSONOFBACK_CD", "@PERSONOFBACK_NM", "@PERSONOFBACK_DSPORDER", "@BACKCLERK_CD", "@BACKCLERK_NM", "@BACKCLERK_DSPORDER",
            "@LENDCMB1_CD", "@LENDCMB1_NM", "@LENDCMB1_RNM", "@LENDCMB1_DSPORDER", "@LENDCMB2_CD", "@LENDCMB2_NM", "@LENDCMB2_RNM", "@LENDCMB2_DSPORDER",
            "@LENDTEXT1", "@LENDTEXT2", "@LENDCHK1", "@LENDCHK2", "@LEND_REMARKS", "@LASTUPDUSER_CD", "@LASTUPD_DT"}

        ' The constructor only stores its arguments. No database or report work happens until
        ' exeReport is called.
        Me.pValueDgv = pDgv
        Me.pValueFrm = pForm
        Me.pValueTitle = pTitle
        Me.pValuePrint = pPrint
        Me.pValueNamePut = pNamePut
    End Sub

    '-----------------------------------------------------------------------
    '機能：一覧をレポートに展開する
    '-----------------------------------------------------------------------
    '引数：なし
    '-----------------------------------------------------------------------
    '戻値：処理結果
    '-----------------------------------------------------------------------
    Public Function exeReport() As Boolean

        '開始ログ出力
        XCM.clsSysMst.logEx(logLevel.logNML, "LSR", Me.GetType.Name, "exeReport",
                            "貸出管理", "貸出一覧（Report）", "印刷・プレビュー処理（貸出一覧） START")

        ' These locals are declared outside the Try so the Finally block can clear them whatever
        ' path exits.
        Dim waSetting As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim waCls As XSP.clsCom = Nothing
        Dim waMdbSettingOneRec As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing

        Dim waHeader As XSP.datHeader = Nothing
        Dim waReportName As String = Nothing
        Dim waRow As DataRow = Nothing
        Dim waList As Integer = 1
        Try
            'XtmPrintSettingの内容をMDB(Access)より取得
            waSetting = New XSP.clsXTM_PRINTSETTING_ACCESS()
            ' getHedderData runs before the settings lookup. A missing setting therefore still
            ' returns False without touching the database.
            waCls = New XSP.clsCom()

            'ヘッダーデータを作成
            waHeader = getHedderData()

            'Printパスの取得
            waMdbSettingOneRec = waSetting.getAccessSettingOneRec(pValueFrm.Name, Me.GetType.Name)
            '設定が取得できない場合
            If waMdbSettingOneRec Is Nothing = True Then
                ' A missing print setting for this form and class pair is reported as False, not
                ' as an exception. In that case the work table is left untouched.
                Return False
            End If

            ' FILE_NM from the setting record is turned into a report path by
            ' clsCom.setReportPath. REPORT_NM and the print flag go to the report function.
            waReportName = waCls.setReportPath(waMdbSettingOneRec.FILE_NM)
            ' The report function is created and disposed around both the database writes and the
            ' print call.
            Using waReportFunction As XSP.clsReportFunc = New XSP.clsReportFunc(pValueFrm, waReportName, waMdbSettingOneRec.REPORT_NM, pValuePrint)
                ' The database connection's Using block closes before AcPrint runs. All work rows
                ' are therefore written through this connection before printing starts.
                Using db = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    'ワークテーブル(印刷用ヘッダー)削除
                    waReportFunction.exeWorkDel(db, Me.GetType.Name,
                                                "DELETE FROM LTW_LENDLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID",
                                                "@PRT_ID", "@HOST_NM")

                    ' The header row is written after the old rows are deleted. It carries the
                    ' same PRT_ID (the class name) that the detail rows use.
                    waReportFunction.exeHeaderIns(db, waHeader, True)

                    With db
                        ' Rows are visited in the grid's current display order. That order becomes
                        ' SORTKEY1 through waList.
                        For Each dtrGridRow As DataGridViewRow In pValueDgv.Rows  '行for
                            'パラメータ設定
                            waRow = CType(dtrGridRow.DataBoundItem, DataRowView).Row
                            ' CStr of the enum yields its numeric value as text, so SELECTED is
                            ' compared as a string. Any other value, including an empty one,
                            ' counts as selected.
                            If waRow("SELECTED").ToString = CStr(XCM.clsConst.Enum_CheckBox_Flg.Non_Checked) Then
                                Continue For
                            End If

                            ' The statement lists 105 columns: HOST_NM and PRT_ID, then the 103
                            ' parameters of strParm in the same order. It is set again for every
                            ' row before that row's parameters are bound.
                            .setSQL("INSERT INTO LTW_LENDLIST_WORK(" &
                                        "HOST_NM,PRT_ID,SORTKEY1,PATIENT_NO,BYOREKI_NO,PATIENT_NM,PATIENT_KNM,GENDER_CD,GENDER_NM,BIRTH_DT,FIRSTHSPVST_DT,LASTHSPVST_DT,LASTLEFTHSP_DT,PATIENT_REMARKS," &
                                        "MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM,MNGITEM_DSPORDER,DIV1_CD,DIV1_NM,DIV1_RNM,DIV1_DSPORDER,DIV2_CD,DIV2_NM,DIV2_RNM,DIV2_DSPORDER,DATE1,DATE2,FIRSTRECEIVING_DT,LASTRECEIVING_DT,RECIPIENT_CD,RECIPIENT_NM,RECIPIENT_DSPORDER," &
                                        "MNGSTATUS_CD,MNGSTATUS_NM,MNGSTATUS_RNM,MNGSTATUS_DSPORDER,KEEPLCT_CD,KEEPLCT_NM,KEEPLCT_RNM,KEEPLCT_DSPORDER,DOCTOR_CD,DOCTOR_NM,DOCTOR_DSPORDER,MNGITEMCMB1_CD,MNGITEMCMB1_NM,MNGITEMCMB1_RNM,MNGITEMCMB1_DSPORDER," &
                                        "MNGITEMCMB2_CD,MNGITEMCMB2_NM,MNGITEMCMB2_RNM,MNGITEMCMB2_DSPORDER,MNGITEMTEXT1,MNGITEMTEXT2,MNGITEMCHK1,MNGITEMCHK2,MNGITEMCHK3,MNGITEMCHK4,MNGITEM_REMARKS,SLIP_CD," &
                                        "LENDAIM_CD,LENDAIM_NM,LENDAIM_RNM,LENDAIM_DSPORDER,LCT_CD,LCT_NM,LCT_DSPORDER,ISSUE_DT,EXPECTBACK_DT,URGEDBACK_DT,BACK_DT,BORROWER_DIV_CD,BORROWER_DIV_NM,BORROWER_DIV_RNM,BORROWER_DIV_DSPORDER,BORROWER_CD,BORROWER_NM,BORROWER_DSPORDER," &
                                        "TAKER_DIV_CD,TAKER_DIV_NM,TAKER_DIV_RNM,TAKER_DIV_DSPORDER,TAKER_CD,TAKER_NM,TAKER_DSPORDER,LENDCLERK_CD,LENDCLERK_NM,LENDCLERK_DSPORDER,PERSONOFBACK_CD,PERSONOFBACK_NM,PERSONOFBACK_DSPORDER,BACKCLERK_CD,BACKCLERK_NM,BACKCLERK_DSPORDER," &
                                        "LENDCMB1_CD,LENDCMB1_NM,LENDCMB1_RNM,LENDCMB1_DSPORDER,LENDCMB2_CD,LENDCMB2_NM,LENDCMB2_RNM,LENDCMB2_DSPORDER,LENDTEXT1,LENDTEXT2,LENDCHK1,LENDCHK2,LEND_REMARKS,LASTUPDUSER_CD,LASTUPD_DT" &
                                       ")VALUES(" &
                                         "@HOST_NM,@PRT_ID,@SORTKEY1,@PATIENT_NO,@BYOREKI_NO,@PATIENT_NM,@PATIENT_KNM,@GENDER_CD,@GENDER_NM,@BIRTH_DT,@FIRSTHSPVST_DT,@LASTHSPVST_DT,@LASTLEFTHSP_DT,@PATIENT_REMARKS," &
                                         "@MNGITEM_CD,@MNGITEM_NM,@MNGITEM_RNM,@MNGITEM_DSPORDER,@DIV1_CD,@DIV1_NM,@DIV1_RNM,@DIV1_DSPORDER,@DIV2_CD,@DIV2_NM,@DIV2_RNM,@DIV2_DSPORDER,@DATE1,@DATE2,@FIRSTRECEIVING_DT,@LASTRECEIVING_DT,@RECIPIENT_CD,@RECIPIENT_NM,@RECIPIENT_DSPORDER," &
                                         "@MNGSTATUS_CD,@MNGSTATUS_NM,@MNGSTATUS_RNM,@MNGSTATUS_DSPORDER,@KEEPLCT_CD,@KEEPLCT_NM,@KEEPLCT_RNM,@KEEPLCT_DSPORDER,@DOCTOR_CD,@DOCTOR_NM,@DOCTOR_DSPORDER,@MNGITEMCMB1_CD,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB1_DSPORDER," &
                                         "@MNGITEMCMB2_CD,@MNGITEMCMB2_NM,@MNGITEMCMB2_RNM,@MNGITEMCMB2_DSPORDER,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1,@MNGITEMCHK2,@MNGITEMCHK3,@MNGITEMCHK4,@MNGITEM_REMARKS,@SLIP_CD," &
                                         "@LENDAIM_CD,@LENDAIM_NM,@LENDAIM_RNM,@LENDAIM_DSPORDER,@LCT_CD,@LCT_NM,@LCT_DSPORDER,@ISSUE_DT,@EXPECTBACK_DT,@URGEDBACK_DT,@BACK_DT,@BORROWER_DIV_CD,@BORROWER_DIV_NM,@BORROWER_DIV_RNM,@BORROWER_DIV_DSPORDER,@BORROWER_CD,@BORROWER_NM,@BORROWER_DSPORDER," &
                                         "@TAKER_DIV_CD,@TAKER_DIV_NM,@TAKER_DIV_RNM,@TAKER_DIV_DSPORDER,@TAKER_CD,@TAKER_NM,@TAKER_DSPORDER,@LENDCLERK_CD,@LENDCLERK_NM,@LENDCLERK_DSPORDER,@PERSONOFBACK_CD,@PERSONOFBACK_NM,@PERSONOFBACK_DSPORDER,@BACKCLERK_CD,@BACKCLERK_NM,@BACKCLERK_DSPORDER," &
                                         "@LENDCMB1_CD,@LENDCMB1_NM,@LENDCMB1_RNM,@LENDCMB1_DSPORDER,@LENDCMB2_CD,@LENDCMB2_NM,@LENDCMB2_RNM,@LENDCMB2_DSPORDER,@LENDTEXT1,@LENDTEXT2,@LENDCHK1,@LENDCHK2,@LEND_REMARKS,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                            ' HOST_NM and PRT_ID are not in strParm, so they are bound here before
                            ' setParm fills the rest. Together they identify the rows that the
                            ' next run's DELETE removes.
                            .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                            .setParam("@PRT_ID", XCM.clsDB.Enum_dbType.STRING)
                            .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)
                            .setVal("@PRT_ID", Me.GetType.Name)
                            ' The current waList value becomes SORTKEY1. For example, with three
                            ' grid rows of which the second is unchecked, the inserted rows get
                            ' SORTKEY1 1 and 2.
                            setParm(db, waRow, waList)

                            .execNonQuery(True)

                            ' The counter advances only after an insert. Skipped rows leave no
                            ' gaps in the detail numbering.
                            waList = waList + 1 '明細№
                        Next dtrGridRow
                    End With

                End Using

                ' NUMBERPRINTED from the setting record is the value handed to AcPrint. A False
                ' result is passed back to the caller as False.
                If waReportFunction.AcPrint(waMdbSettingOneRec.NUMBERPRINTED) = False Then
                    Return False
                End If

            End Using
            Return True    '処理終了
        Catch ex As Exception
            ' Exceptions are rethrown unchanged. The Using blocks still dispose the report
            ' function and the connection on the way out.
            Throw
        Finally
            ' Clears the locals whether the method returns or throws. The return value already
            ' computed is not affected.
            waList = 0
            waRow = Nothing
            waSetting = Nothing
            waMdbSettingOneRec = Nothing

            waHeader = Nothing
            waCls = Nothing
        End Try

    End Function


    '-----------------------------------------------------------------------
    '機能：ワークテーブル(印刷用ヘッダー)にインサートする内容作成
    '-----------------------------------------------------------------------
    '引数：なし
    '-----------------------------------------------------------------------
    '戻値：構造体データHeaderの内容
    '-----------------------------------------------------------------------
    Private Function getHedderData() As XSP.datHeader

        '開始ログ出力
        XCM.clsSysMst.logEx(logLevel.logNML, "LSR", Me.GetType.Name, "getHedderData",
                            "貸出管理", "貸出一覧（Report）", "ヘッダーデータ取得 START")

        ' The header carries only PRT_ID and TITLE_NM. Its other fields keep whatever defaults
        ' XSP.datHeader gives them.
        Dim waHeader As XSP.datHeader = Nothing

        Try

            ' A new header is built on each call, so repeated exeReport calls do not share header
            ' state.
            waHeader = New XSP.datHeader
            With waHeader
                '保存されるレポートの名称
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = Me.pValueTitle
            End With

            Return waHeader
        Catch ex As Exception
            Throw
        End Try

    End Function

    '-----------------------------------------------------------------------
    '機能：ワークテーブル(印刷用明細)にインサートする内容作成
    '-----------------------------------------------------------------------
    '引数：
    'db     -- DBコントローラ
    'pRow   -- 明細行
    'MeiNo  -- 明細№
    '-----------------------------------------------------------------------
    '戻値：なし
    '-----------------------------------------------------------------------
    Private Sub setParm(ByVal db As XCM.clsDB, ByVal pRow As DataRow, ByVal MeiNo As Integer)

        '開始ログ出力
        XCM.clsSysMst.logEx(logLevel.logNML, "LSR", Me.GetType.Name, "setParm",
                            "貸出管理", "貸出一覧（Report）", "MDB登録パラメータセット START")

        ' strNull stays Nothing. It is what setVal receives for an empty integer or date column,
        ' meaning no data.
        Dim strNull As String = Nothing
        ' ddtval is reused by both date branches. Its initial value is always overwritten before
        ' use.
        Dim ddtval As Date = DateAndTime.Now

        Try
            With db
                ' The three Select Case groups must together cover every name in strParm. Any name
                ' not listed in the integer or date groups is bound as a string.
                For i As Integer = 0 To strParm.Length - 1 '値部 || dsporder
                    Select Case strParm(i)
                        ' The check-box columns MNGITEMCHK1 to 4 and LENDCHK1 and 2 are bound as
                        ' integers along with the display orders.
                        Case "@SORTKEY1", "@MNGITEM_DSPORDER", "@DIV1_DSPORDER", "@DIV2_DSPORDER", "@MNGSTATUS_DSPORDER", "@KEEPLCT_DSPORDER",
                             "@DOCTOR_DSPORDER", "@MNGITEMCMB1_DSPORDER", "@MNGITEMCMB2_DSPORDER", "@MNGITEMCHK1", "@MNGITEMCHK2",
                             "@MNGITEMCHK3", "@MNGITEMCHK4", "@RECIPIENT_DSPORDER", "@LENDAIM_DSPORDER", "@LCT_DSPORDER", "@BORROWER_DIV_DSPORDER",
                             "@BORROWER_DSPORDER", "@TAKER_DIV_DSPORDER", "@TAKER_DSPORDER", "@LENDCLERK_DSPORDER", "@PERSONOFBACK_DSPORDER",
                             "@BACKCLERK_DSPORDER", "@LENDCMB1_DSPORDER", "@LENDCMB2_DSPORDER", "@LENDCHK1", "@LENDCHK2"
                            .setParam(strParm(i), XCM.clsDB.Enum_dbType.INTEGER)
                            If "@SORTKEY1" = strParm(i) Then
                                ' SORTKEY1 ignores the row and takes the detail number passed in
                                ' by exeReport.
                                .setVal(strParm(i), MeiNo)
                            Else
                                ' An empty value and DBNull both give an empty string from
                                ' ToString, so both are stored as no data.
                                If String.IsNullOrEmpty(pRow(strItem(i)).ToString) = True Then
                                    .setVal(strParm(i), strNull)  'データ無し
                                Else
                                    ' The value goes through its text form before CInt. A cell
                                    ' holding "7" binds 7. Text that does not convert to an
                                    ' integer raises an exception, which the Catch rethrows and
                                    ' which ends exeReport.
                                    .setVal(strParm(i), CInt(pRow(strItem(i)).ToString), False)
                                End If

                            End If

                        ' The date group covers the row dates plus LASTUPD_DT, which is the only
                        ' one not taken from the grid.
                        Case "@BIRTH_DT", "@FIRSTHSPVST_DT", "@LASTHSPVST_DT", "@LASTLEFTHSP_DT", "@DATE1", "@DATE2", "@FIRSTRECEIVING_DT", "@LASTRECEIVING_DT", "@ISSUE_DT", "@EXPECTBACK_DT", "@URGEDBACK_DT", "@BACK_DT", "@LASTUPD_DT"
                            '日付型フィールドの場合
                            If "@LASTUPD_DT" = strParm(i) Then
                                '登録･改日付の場合
                                .setParam(strParm(i), XCM.clsDB.Enum_dbType.DATE)
                                ' Now is read once per detail row. Rows inserted in the same run
                                ' can therefore carry slightly different update times.
                                ddtval = Now
                                .setVal(strParm(i), ddtval)
                            Else
                                .setParam(strParm(i), XCM.clsDB.Enum_dbType.DATE)
                                If String.IsNullOrEmpty(pRow(strItem(i)).ToString) = True Then
                                    .setVal(strParm(i), strNull)  'データ無し
                                Else
                                    ' The cell must hold a value that converts to Date. Other
                                    ' content raises an exception.
                                    Dim ddt As Date = CType(pRow(strItem(i)), Date)
                                    ' Formatting to "yyyy/MM/dd" and parsing the text back drops
                                    ' the time part. A value at 14:30 binds as midnight of the
                                    ' same day. The parse back depends on the current culture
                                    ' accepting that pattern.
                                    ddtval = CType(ddt.ToString("yyyy/MM/dd"), Date)
                                    .setVal(strParm(i), ddtval)
                                End If
                            End If
                        Case Else '文字列フィールドの場合
                            ' Every remaining parameter is bound as a string, including codes,
                            ' names and remarks.
                            .setParam(strParm(i), XCM.clsDB.Enum_dbType.STRING)
                            Select Case strParm(i)
                                ' The login id comes from XCM.clsSysMst.getLoginId, not from the
                                ' grid row.
                                Case "@LASTUPDUSER_CD"
                                    '登録･変更者
                                    .setVal(strParm(i), XCM.clsSysMst.getLoginId)
                                Case "@PATIENT_NM"
                                    ' With name output on, the real name is copied as text. A
                                    ' DBNull name becomes an empty string, not a null.
                                    If pValueNamePut = True Then
                                        .setVal(strParm(i), pRow(strItem(i)).ToString)
                                    Else
                                        '名前を非表示にする
                                        .setVal(strParm(i), "＊＊　＊＊＊")
                                    End If
                                ' The reading name is masked the same way as PATIENT_NM, but with
                                ' half-width asterisks.
                                Case "@PATIENT_KNM"
                                    If pValueNamePut = True Then
                                        .setVal(strParm(i), pRow(strItem(i)).ToString)
                                    Else
                                        '名前を非表示にする
                                        .setVal(strParm(i), "** ***")
                                    End If
                                ' Every other string column is copied as text. DBNull values
                                ' become empty strings, unlike the integer and date groups, which
                                ' bind no data.
                                Case Else
                                    .setVal(strParm(i), pRow(strItem(i)).ToString)
                            End Select
                    End Select
                Next i
            End With
        Catch ex As Exception
            ' Failures propagate to exeReport, which rethrows them as well, so a bad cell stops
            ' the whole run before printing.
            Throw
        End Try
    End Sub

End Class
