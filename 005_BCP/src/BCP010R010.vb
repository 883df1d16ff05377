' Prints or previews barcode labels for lending records at patient, admission-history or
' clinical-department-history level. The caller picks a constructor: one takes a grid plus
' blank-row and copy counts, and the others name a single history by its key numbers. exeReport
' looks up the print setting for the calling form and this class, then clears and refills the
' report header and the BTW_PRINT_TABLE work table through clsDB. It then hands the report to
' clsReportFunc to print. setWorkData writes blank rows first and then one work row per label
' copy, taking data rows from the grid's checked rows or from getData's query, and setParm builds
' each row's barcode text from environment settings.
Imports XCM
Imports XSP

''' <summary>
''' バーコードラベル印刷クラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class BCP010R010
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ' 呼び出し元フォーム
    Private _pValueFrm As frmBase = Nothing
    ' 印刷・プレビュー区分
    Private _pValuePrint As Boolean
    ' 貸出単位（患者/入院/診療科履歴）
    Private _pValueType As clsConst.Enum_LendUnit = 0
    ' データグリッド
    Private _pValueDgv As New DataGridView

    ' 空白行数
    Private _pValueKuhaku As Integer = 0
    ' 部数
    Private _pValueBusu As Integer = 0

    ' 貸出単位　患者履歴時用 患者№
    Private _pValuePatirntNo As String = Nothing
    ' 貸出単位　入院履歴時用 入院履歴№
    Private _pValueHspHistryNo As Integer = 0
    ' 貸出単位　診療科履歴時用 診療科№
    Private _pValueCliHistryNo As Integer = 0

    ' ログ用
    Private Const CST_LOG_PRODUCT As String = ""
    ''' <summary>
    ''' Passed with CST_LOG_PRODUCT on every logEx call in this class, so each method's START entry
    ''' carries the same class label.
    ''' </summary>
    Private Const CST_LOG_CLASS As String = "バーコードラベル（Report）"
    '各機能コード
    Private Const CST_BC_CAR As String = "a"             'バーコード開始文字
    ' バーコードに設定する値（IDへの置き換え用）
    Private Const CST_BARCODE_PATIENT_NO As String = "I" 'バーコードに置換する位置「I」の設定（患者番号）
    ''' <summary>
    ''' Format character read from the Env_BCFormat setting in setParm; each K appends the row's
    ''' DEPT_CD unchanged. Characters other than I, K and D are skipped.
    ''' </summary>
    Private Const CST_BARCODE_DEPT_CD As String = "K"    'バーコードに置換する位置「K」の設定（診療科コード）
    ''' <summary>
    ''' Each D in the format appends a date with its slashes removed; whether it is the start or the
    ''' end date depends on Env_DateType matching N or T below.
    ''' </summary>
    Private Const CST_BARCODE_DATE As String = "D"       'バーコードに置換する位置「D」の設定（日付）
    ''' <summary>
    ''' When Env_DateType equals N, setParm uses HSP_DT for admission rows and START_DT for
    ''' department-history rows.
    ''' </summary>
    Private Const CST_START_DT_FLG As String = "N"       '入院日
    ''' <summary>
    ''' When Env_DateType equals T, setParm uses OUT_HSP_DT for admission rows and END_DT for
    ''' department-history rows. Any other setting value adds no date at all.
    ''' </summary>
    Private Const CST_END_DT_FLG As String = "T"         '退院日


    ''' <summary>
    ''' Only drops the references and counters held by this instance. The form and grid handed in by
    ''' the caller are set to Nothing here but not disposed, so they stay owned by the caller.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            _pValueFrm = Nothing
            _pValuePrint = Nothing
            _pValueType = Nothing
            _pValueDgv = Nothing
            _pValueKuhaku = 0
            _pValueBusu = 0
            _pValuePatirntNo = Nothing
            _pValueHspHistryNo = Nothing
            _pValueCliHistryNo = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs the field clearing, calls the base Finalize, and then suppresses finalization so the
    ''' runtime does not finalize this object again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        Call MyBase.Finalize()
        Call GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' 選択貸出(履歴)分バーコードラベル印刷処理用コンストラクタ
    ''' </summary>
    ''' <param name="pForm">  呼び出し元Form     </param>
    ''' <param name="pValuePrint">  印刷・プレビューフラグ     </param>
    ''' <param name="pShowType">  貸出(履歴)単位     </param>
    ''' <param name="pData">  データグリッド </param>
    ''' <param name="pKuhaku">  空白行数 </param>
    ''' <param name="pBusu">  印刷部数 </param>
    ''' <remarks>
    ''' 　選択行(患者・入院・診療科いずれかの件数)に対して、選択部数分の
    ''' 　バーコードラベル印刷しするコンストラクタ。
    ''' </remarks>
    Public Sub New(ByVal pForm As Form, ByVal pValuePrint As Boolean, ByVal pShowType As clsConst.Enum_LendUnit, ByVal pData As DataGridView, ByVal pKuhaku As Integer, ByVal pBusu As Integer)
        ' Grid constructor: because _pValueDgv is non-Nothing, setWorkData takes its data rows
        ' from the grid's checked rows and never calls getData. The patient and history numbers
        ' keep their field defaults and are not used on this path.
        _pValueFrm = pForm
        _pValuePrint = pValuePrint
        _pValueType = pShowType
        _pValueDgv = pData
        _pValueKuhaku = pKuhaku
        _pValueBusu = pBusu
    End Sub

    ''' <summary>
    ''' 指定履歴分バーコードラベル印刷処理用コンストラクタ
    ''' </summary>
    ''' <param name="pForm">呼び出し元フォーム</param>
    ''' <param name="pValuePrint">印刷・プレビュー区分</param>
    ''' <param name="pPatirntNo">患者№</param>
    ''' <remarks>
    ''' 　対象患者履歴に対して、バーコードラベル印刷しする
    ''' 　コンストラクタ。
    ''' </remarks>
    Public Sub New(ByVal pForm As Form, ByVal pValuePrint As Boolean, ByVal pPatirntNo As String)
        ' Patient-history constructor: the grid is left as Nothing, so setWorkData queries the
        ' rows through getData using only the patient number. Blank rows are fixed at 0 and copies
        ' at 1, giving one label per fetched row.
        _pValueFrm = pForm
        _pValuePrint = pValuePrint
        ' 患者№設定
        _pValuePatirntNo = pPatirntNo
        ' 入院履歴№設定
        _pValueHspHistryNo = 0
        ' 診療科履歴№設定
        _pValueCliHistryNo = 0

        ' 貸出単位　患者履歴
        _pValueType = clsConst.Enum_LendUnit.pat
        ' 空白行数
        _pValueKuhaku = 0
        ' 部数
        _pValueBusu = 1
        ' データグリッド
        _pValueDgv = Nothing
    End Sub

    ''' <summary>
    ''' 指定履歴分バーコードラベル印刷処理用コンストラクタ
    ''' </summary>
    ''' <param name="pForm">呼び出し元フォーム</param>
    ''' <param name="pValuePrint">印刷・プレビュー区分</param>
    ''' <param name="pPatirntNo">患者№</param>
    ''' <param name="pHspHistryNo">入院履歴№</param>
    ''' <remarks>
    ''' 　対象入院履歴に対して、バーコードラベル印刷しする
    ''' 　コンストラクタ。
    ''' </remarks>
    Public Sub New(ByVal pForm As Form, ByVal pValuePrint As Boolean, ByVal pPatirntNo As String, ByVal pHspHistryNo As Integer)
        ' Admission-history constructor: getData filters on the patient number and the admission
        ' history number. The department history number stays 0 and is not read on this path.
        _pValueFrm = pForm
        _pValuePrint = pValuePrint
        ' 患者№設定
        _pValuePatirntNo = pPatirntNo
        ' 入院履歴№設定
        _pValueHspHistryNo = pHspHistryNo
        ' 診療科履歴№設定
        _pValueCliHistryNo = 0

        ' 貸出単位　入院履歴
        _pValueType = clsConst.Enum_LendUnit.hsp
        ' 空白行数
        _pValueKuhaku = 0
        ' 部数
        _pValueBusu = 1
        ' データグリッド
        _pValueDgv = Nothing
    End Sub

    ''' <summary>
    ''' 指定履歴分バーコードラベル印刷処理用コンストラクタ
    ''' </summary>
    ''' <param name="pForm">呼び出し元フォーム</param>
    ''' <param name="pValuePrint">印刷・プレビュー区分</param>
    ''' <param name="pPatirntNo">患者№</param>
    ''' <param name="pHspHistryNo">入院履歴№</param>
    ''' <param name="pCliHistryNo">診療科履歴№</param>
    ''' <remarks>
    ''' 　対象診療科履歴に対して、バーコードラベル印刷しする
    ''' 　コンストラクタ。
    ''' </remarks>
    Public Sub New(ByVal pForm As Form, ByVal pValuePrint As Boolean, ByVal pPatirntNo As String, ByVal pHspHistryNo As Integer, ByVal pCliHistryNo As Integer)
        ' Department-history constructor: getData filters on all three keys, so normally a single
        ' MTI_CH row yields one label.
        _pValueFrm = pForm
        _pValuePrint = pValuePrint
        ' 患者№設定
        _pValuePatirntNo = pPatirntNo
        ' 入院履歴№設定
        _pValueHspHistryNo = pHspHistryNo
        ' 診療科履歴№設定
        _pValueCliHistryNo = pCliHistryNo
        ' 貸出単位設定
        _pValueType = clsConst.Enum_LendUnit.cli
        ' 空白行数
        _pValueKuhaku = 0
        ' 部数
        _pValueBusu = 1
        ' データグリッド
        _pValueDgv = Nothing
    End Sub

    ''' <summary>
    ''' バーコードラベルレポート起動
    ''' </summary>
    ''' <returns>True:成功, fals:失敗</returns>
    ''' <remarks></remarks>
    Public Function exeReport() As Boolean

        ' Every method logs a START entry at normal level under its own name, so the log shows the
        ' call order exeReport, setWorkData, getData (when there is no grid), setSqlParm,
        ' setParm_Space, then setParm once per label copy.
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "exeReport", CST_LOG_PRODUCT, CST_LOG_CLASS, "印刷・プレビュー処理 START")
        Dim xtm_printsetting_access As clsXTM_PRINTSETTING_ACCESS '印刷設定
        Dim comFunc As clsCom
        Dim datXTM_PRINTSETTING_ACCESS_OneRec As datXTM_PRINTSETTING_ACCESS_OneRec
        Dim filePath As String
        Dim cnt As Integer = 1
        ' ワーク用データロウ
        Dim dRow As DataRow = Nothing
        filePath = Nothing
        datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Try
            '印刷設定マスタの取得
            xtm_printsetting_access = New clsXTM_PRINTSETTING_ACCESS
            comFunc = New clsCom
            ' The print setting is keyed by the calling form's Name and this class's name. When no
            ' record is found the method returns False before any work table is touched.
            datXTM_PRINTSETTING_ACCESS_OneRec = xtm_printsetting_access.getAccessSettingOneRec(_pValueFrm.Name, Me.GetType().Name)
            If datXTM_PRINTSETTING_ACCESS_OneRec Is Nothing Then
                Return False
            End If
            'レポートファイルのパスを取得
            filePath = comFunc.setReportPath(datXTM_PRINTSETTING_ACCESS_OneRec.FILE_NM)
            ' The reportFunc scope covers both the work-table refill and the print call, while the
            ' db scope closes first. All inserts are therefore finished and the connection
            ' released before AcPrint runs.
            Using reportFunc As New XSP.clsReportFunc(_pValueFrm, filePath, datXTM_PRINTSETTING_ACCESS_OneRec.REPORT_NM, _pValuePrint)
                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    '宣言した2つのレポートワークテーブルの初期化
                    'ヘッダー削除
                    Call reportFunc.exeHeaderDel(db, Me.GetType().Name, True)
                    'ワーク削除
                    Call reportFunc.exeWorkDel(db, Me.GetType().Name, "DELETE FROM BTW_PRINT_TABLE WHERE (HOST_NM = @HOST_NM) ", "@PRT_ID", "@HOST_NM")
                    'ヘッダー登録
                    Call reportFunc.exeHeaderIns(db, getHeaderData(), True)
                    'ワークテーブル更新
                    If setWorkData(db) = False Then
                        ' In the shown code setWorkData either returns True or rethrows, so this
                        ' early exit is reached only if that changes.
                        Return False
                    End If

                End Using

                '印刷処理
                If reportFunc.AcPrint(datXTM_PRINTSETTING_ACCESS_OneRec.NUMBERPRINTED) = False Then
                    Return False
                End If
            End Using

            Return True
        Catch ex As Exception
            Throw
        Finally
            cnt = 0
            dRow = Nothing
            xtm_printsetting_access = Nothing
            datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
            comFunc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' ヘッダー情報データのセット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getHeaderData() As datHeader
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "getHeaderData", CST_LOG_PRODUCT, CST_LOG_CLASS, "ヘッダーデータ取得 START")
        Try
            ' The header carries only PRT_ID, set to this class's name. This is the same name used
            ' to look up the print setting and to delete the old header.
            Dim xDatHeader As New datHeader
            With xDatHeader
                .PRT_ID = Me.GetType().Name     '機能名称
            End With

            '戻り値の設定
            Return xDatHeader

        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function setWorkData(ByVal db As clsDB) As Boolean

        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "setWorkData", CST_LOG_PRODUCT, CST_LOG_CLASS, "ワークテーブル更新 START")
        Dim xDatHeader As datHeader
        Dim dtData As DataTable
        ' ワーク用データロウ
        Dim dRow As DataRow
        ' MeiNo numbers DSPORDER across both blank and data rows. It starts at 1 and rises by one
        ' per insert, so the order on the sheet follows insert order.
        Dim MeiNo As Integer = 1

        dRow = Nothing
        xDatHeader = Nothing
        dtData = Nothing
        Try
            Dim drData As DataRow
            With db
                '明細データ(MDB)
                If _pValueDgv Is Nothing Then
                    dtData = getData(db)
                End If
                ' One parameterized INSERT is prepared once and executed for every row. Only the
                ' parameter values change between executions.
                .setSQL("INSERT INTO BTW_PRINT_TABLE(HOST_NM,PATIENT_ID_V3,PATIENT_NM,PATIENT_KNM,DEPT_CD,DEPT_NM,GENDER_CD,BYOREKI_NO,HSP_DT,OUT_HSP_DT,REMARKS1,REMARKS2,BARCODE,CHECK_FLG,PATIENT_NO,HSP_HISTORY_NO,CH_NO,WARD_CD,WARD_NM,HSP_CNL_CD,HSP_CNL_NM,OUT_HSP_CNL_CD,OUT_HSP_CNL_NM,OUT_HSP_OUTCOME_CD,OUT_HSP_OUTCOME_NM,RECORD_MNGSTATUS_CD,MNGSTATUS_NM,DSPORDER,LASTUPDUSER_CD ,LASTUPD_DT) " & _
                "VALUES(  @HOST_NM,@PATIENT_ID_V3,@PATIENT_NM,@PATIENT_KNM,@DEPT_CD,@DEPT_NM,@GENDER_CD,@BYOREKI_NO,@HSP_DT,@OUT_HSP_DT,@REMARKS1,@REMARKS2,@BARCODE,@CHECK_FLG,@PATIENT_NO,@HSP_HISTORY_NO,@CH_NO,@WARD_CD,@WARD_NM,@HSP_CNL_CD,@HSP_CNL_NM,@OUT_HSP_CNL_CD,@HOUT_HSP_CNL_NM,@OUT_HSP_OUTCOME_CD,@OUT_HSP_OUTCOME_NM,@RECORD_MNGSTATUS_CD,@MNGSTATUS_NM,@DSPORDER,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                ' Declares all parameter types and then fills the defaults for a blank row, so the
                ' blank-row loop below can execute with only DSPORDER changed.
                setSqlParm(db)

                '空白行の表示
                For i As Integer = 1 To _pValueKuhaku
                    ' Blank rows are written before any data row, so they carry only the defaults
                    ' from setParm_Space plus their DSPORDER. With _pValueKuhaku at 0 or below the
                    ' loop body does not run.
                    .setVal("@DSPORDER", MeiNo)             ' 明細№
                    .execNonQuery(True)                    ' ワークテーブルへの更新
                    MeiNo = MeiNo + 1                      ' 明細№インクリメント
                Next

                If _pValueDgv Is Nothing Then
                    ' Each fetched row is inserted _pValueBusu times in a row. For example, 2
                    ' blank rows, 3 copies and 2 data rows give DSPORDER 1–2 blank, 3–5 for the
                    ' first row and 6–8 for the second, 8 inserts in all.
                    For Each dataRow As DataRow In dtData.Rows
                        For i As Integer = 1 To _pValueBusu
                            setParm(db, dataRow, MeiNo)         '明細データをDBに設定
                            .execNonQuery(True)              'ワークテーブルへの更新
                            MeiNo = MeiNo + 1              ' 明細№インクリメント
                        Next
                    Next
                Else
                    ' Every grid row must be bound to a DataRowView whose table holds SELECTED and
                    ' the columns that setParm reads for the current lending unit, matching the
                    ' columns getData returns.
                    For Each gRow As DataGridViewRow In _pValueDgv.Rows
                        '選択データロウの編集
                        drData = DirectCast(gRow.DataBoundItem, DataRowView).Row

                        ' The row is printed only when SELECTED, compared as text, equals the
                        ' Checked enum value converted to a string. Unchecked rows add no rows and
                        ' use no DSPORDER numbers.
                        If drData.Item("SELECTED").ToString() = CStr(clsConst.Enum_CheckBox_Flg.Checked) Then
                            For i As Integer = 1 To _pValueBusu
                                setParm(db, drData, MeiNo)         '明細データをDBに設定
                                .execNonQuery(True)              'ワークテーブルへの更新
                                MeiNo = MeiNo + 1              ' 明細№インクリメント
                            Next
                        End If
                    Next
                End If
            End With
            ' Reached after all inserts have run; any failed execNonQuery has already thrown out
            ' of the method instead.
            Return True
        Catch ex As Exception
            Throw
        Finally
            ' オブジェクトの破棄
            dtData = Nothing
            xDatHeader = Nothing
        End Try
    End Function

    ''' <summary>
    ''' レポート格納用データの取得
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns>正常時：レポート格納用データ</returns>
    ''' <remarks></remarks>
    Private Function getData(ByVal db As clsDB) As DataTable

        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "getData", CST_LOG_PRODUCT, CST_LOG_CLASS, "データ取得 START")

        'レポート格納用データ
        Dim dtData As DataTable
        Try
            ' The table is filled by execQueryDa below; its columns are whatever the chosen SELECT
            ' returns.
            dtData = New DataTable

            With db

                ' 選択画面の表示内容と列順を併せる
                Select Case _pValueType

                    ' Patient level: the lend item row is matched with HSP_HISTORY_NO and CH_NO
                    ' both 0, which marks the patient-level record. Because of the LEFT JOINs, a
                    ' patient with no such record still returns one row, with an empty status
                    ' name.
                    Case clsConst.Enum_LendUnit.pat

                        'データ詳細の作成
                        .setSQLDa(" SELECT @SELECTED AS SELECTED " & _
                                   "       , XTI_BASICINFO.PATIENT_NO " & _
                                   "       , XTI_BASICINFO.PATIENT_NM " & _
                                   "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM  " & _
                                   " FROM  XTI_BASICINFO " & _
                                   "        LEFT JOIN MTI_LENDITM  " & _
                                   "         ON XTI_BASICINFO.PATIENT_NO        =  MTI_LENDITM.PATIENT_NO  " & _
                                   "        AND                        0        =  MTI_LENDITM.HSP_HISTORY_NO  " & _
                                   "        AND                        0        =  MTI_LENDITM.CH_NO  " & _
                                   "       LEFT JOIN MTM_LENDITEM_MNGSTATUS  " & _
                                   "         ON @LENDITEM_CD          = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " & _
                                   "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " & _
                                   " WHERE XTI_BASICINFO.PATIENT_NO              =@PATIENT_NO " & _
                                   " ORDER BY XTI_BASICINFO.PATIENT_NO", False)

                    ' Admission level: dates come back as text through CONVERT style 111
                    ' (yyyy/mm/dd). This lets setParm test and format them the same way as grid
                    ' values.
                    Case clsConst.Enum_LendUnit.hsp

                        'データ詳細の作成
                        .setSQLDa(" SELECT @SELECTED AS SELECTED " & _
                                  "       , MTI_HSP.PATIENT_NO " & _
                                  "       , MTI_HSP.HSP_HISTORY_NO " & _
                                  "       , MTI_HSP.BYOREKI_NO " & _
                                  "       , XTI_BASICINFO.PATIENT_NM " & _
                                  "       , MTI_HSP.DEPT_CD " & _
                                  "       , MTM_DEPT.DEPT_RNM " & _
                                  "       , MTM_WARD.WARD_RNM " & _
                                  "       , CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT " & _
                                  "       , CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT " & _
                                  "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM  " & _
                                  " FROM MTI_HSP " & _
                                  "       LEFT JOIN XTI_BASICINFO " & _
                                  "         ON MTI_HSP.PATIENT_NO               = XTI_BASICINFO.PATIENT_NO " & _
                                  "       LEFT JOIN MTI_LENDITM " & _
                                  "         ON MTI_HSP.PATIENT_NO               = MTI_LENDITM.PATIENT_NO  " & _
                                  "        AND MTI_HSP.HSP_HISTORY_NO           = MTI_LENDITM.HSP_HISTORY_NO  " & _
                                  "        AND                      0           = MTI_LENDITM.CH_NO  " & _
                                  "       LEFT JOIN MTM_DEPT " & _
                                  "         ON MTI_HSP.DEPT_CD                  = MTM_DEPT.DEPT_CD " & _
                                  "       LEFT JOIN MTM_WARD " & _
                                  "         ON MTI_HSP.WARD_CD                  = MTM_WARD.WARD_CD " & _
                                  "       LEFT JOIN MTM_LENDITEM_MNGSTATUS " & _
                                  "         ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " & _
                                  "        AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " & _
                                  " WHERE MTI_HSP.PATIENT_NO                    =@PATIENT_NO  " & _
                                  "  AND MTI_HSP.HSP_HISTORY_NO                =@HSP_HISTORY_NO " & _
                                  " ORDER BY MTI_HSP.PATIENT_NO        ,  MTI_HSP.HSP_HISTORY_NO DESC", False)
                        ' The history number is bound here because only the admission and
                        ' department cases use the parameter. The patient case never declares it.
                        .setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.STRING)
                        .setValDa("@HSP_HISTORY_NO", _pValueHspHistryNo)

                    ' Department-history level: START_DT and END_DT belong to the department
                    ' history and feed the barcode date. HSP_DT and OUT_HSP_DT come from the
                    ' parent admission and feed the printed date columns.
                    Case clsConst.Enum_LendUnit.cli

                        'データ詳細の作成
                        .setSQLDa(" SELECT @SELECTED AS SELECTED " & _
                                  "       , MTI_CH.PATIENT_NO " & _
                                  "       , MTI_CH.HSP_HISTORY_NO " & _
                                  "       , MTI_CH.CH_NO " & _
                                  "       , MTI_HSP.BYOREKI_NO " & _
                                  "       , XTI_BASICINFO.PATIENT_NM " & _
                                  "       , MTI_CH.DEPT_CD " & _
                                  "       , MTM_DEPT.DEPT_RNM " & _
                                  "       , MTM_WARD.WARD_RNM " & _
                                  "       , MTI_CH.START_DT " & _
                                  "       , MTI_CH.END_DT " & _
                                  "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM " & _
                                  "       , MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M " & _
                                  "       , MTM_WARD_M.WARD_RNM As WARD_RNM_M " & _
                                  "       , CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT " & _
                                  "       , CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT" & _
                                  " " & _
                                  " FROM  MTI_CH" & _
                                  "        LEFT JOIN XTI_BASICINFO " & _
                                  "         ON MTI_CH.PATIENT_NO                = XTI_BASICINFO.PATIENT_NO" & _
                                  "        LEFT JOIN MTI_HSP " & _
                                  "         ON MTI_CH.PATIENT_NO                = MTI_HSP.PATIENT_NO  " & _
                                  "       AND MTI_CH.HSP_HISTORY_NO            = MTI_HSP.HSP_HISTORY_NO" & _
                                  "        LEFT JOIN MTI_LENDITM " & _
                                  "         ON MTI_CH.PATIENT_NO                = MTI_LENDITM.PATIENT_NO  " & _
                                  "       AND MTI_CH.HSP_HISTORY_NO            = MTI_LENDITM.HSP_HISTORY_NO  " & _
                                  "       AND MTI_CH.CH_NO                     = MTI_LENDITM.CH_NO" & _
                                  "        LEFT JOIN MTM_DEPT" & _
                                  "          ON MTI_CH.DEPT_CD                   = MTM_DEPT.DEPT_CD" & _
                                  "        LEFT JOIN MTM_WARD" & _
                                  "          ON MTI_CH.WARD_CD                   = MTM_WARD.WARD_CD" & _
                                  "        LEFT JOIN MTM_LENDITEM_MNGSTATUS" & _
                                  "          ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " & _
                                  "        AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" & _
                                  "        LEFT JOIN MTM_WARD AS MTM_WARD_M " & _
                                  "         ON MTI_HSP.WARD_CD                  = MTM_WARD_M.WARD_CD" & _
                                  "        LEFT JOIN MTM_DEPT AS MTM_DEPT_M " & _
                                  "         ON MTI_HSP.DEPT_CD                  = MTM_DEPT_M.DEPT_CD" & _
                                  " WHERE  MTI_CH.PATIENT_NO                     =@PATIENT_NO" & _
                                  "   AND  MTI_CH.HSP_HISTORY_NO                 =@HSP_HISTORY_NO" & _
                                  "   AND  MTI_CH.CH_NO                          =@CH_NO" & _
                                  " ORDER  BY MTI_CH.PATIENT_NO" & _
                                  "         , MTI_CH.HSP_HISTORY_NO DESC" & _
                                  "         , MTI_CH.CH_NO DESC", False)
                        ' Both history keys are declared only in this case, since only this SELECT
                        ' filters on CH_NO.
                        .setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.STRING)
                        .setParamDa("@CH_NO", clsDB.Enum_dbType.STRING)
                        .setValDa("@HSP_HISTORY_NO", _pValueHspHistryNo)
                        .setValDa("@CH_NO", _pValueCliHistryNo)

                End Select

                ' Parameters shared by all three queries are bound after the Select Case, so each
                ' case only adds its own extra keys.
                .setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)

                .setValDa("@PATIENT_NO", _pValuePatirntNo)

                .setParamDa("@LENDITEM_CD", clsDB.Enum_dbType.STRING)
                ' The lending-item category from XCM picks which management-status names are
                ' joined in, via MTM_LENDITEM_MNGSTATUS.LENDITEM_CD.
                .setValDa("@LENDITEM_CD", XCM.clsConst.Enum_BasicCat.emnLend)

                .setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                ' The constant SELECTED column makes each queried row look like a checked grid
                ' row.
                .setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))

                ' All parameters must be declared and valued before this call, since the query
                ' runs only here.
                .execQueryDa(dtData)

            End With
            'データテーブルの戻り値
            Return dtData

        Catch ex As Exception
            Throw
        Finally
            ' Return has already captured the table before Finally runs, so clearing the local
            ' here does not affect what the caller receives.
            dtData = Nothing
        End Try
    End Function
    ''' <summary>
    ''' SQLへのパラメータデータ型設定
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Private Sub setSqlParm(ByVal db As clsDB)
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "setSqlParm", CST_LOG_PRODUCT, CST_LOG_CLASS, "パラメータデータ型セット START")
        Try
            With db
                ' The names and order follow the INSERT placeholders one to one, including
                ' @HOUT_HSP_CNL_NM as it is spelled in the VALUES list. A name changed in one
                ' place must be changed in the other.
                .setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_ID_V3", clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_NM", clsDB.Enum_dbType.STRING)
                .setParam("@PATIENT_KNM", clsDB.Enum_dbType.STRING)
                .setParam("@DEPT_CD", clsDB.Enum_dbType.STRING)
                .setParam("@DEPT_NM", clsDB.Enum_dbType.STRING)
                .setParam("@GENDER_CD", clsDB.Enum_dbType.STRING)
                .setParam("@BYOREKI_NO", clsDB.Enum_dbType.STRING)
                .setParam("@HSP_DT", clsDB.Enum_dbType.STRING)
                .setParam("@OUT_HSP_DT", clsDB.Enum_dbType.STRING)
                .setParam("@REMARKS1", clsDB.Enum_dbType.STRING)
                .setParam("@REMARKS2", clsDB.Enum_dbType.STRING)
                .setParam("@BARCODE", clsDB.Enum_dbType.STRING)
                .setParam("@CHECK_FLG", clsDB.Enum_dbType.INTEGER)
                .setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                .setParam("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                .setParam("@CH_NO", clsDB.Enum_dbType.INTEGER)
                .setParam("@WARD_CD", clsDB.Enum_dbType.STRING)
                .setParam("@WARD_NM", clsDB.Enum_dbType.STRING)
                .setParam("@HSP_CNL_CD", clsDB.Enum_dbType.STRING)
                .setParam("@HSP_CNL_NM", clsDB.Enum_dbType.STRING)
                .setParam("@OUT_HSP_CNL_CD", clsDB.Enum_dbType.STRING)
                .setParam("@HOUT_HSP_CNL_NM", clsDB.Enum_dbType.STRING)
                .setParam("@OUT_HSP_OUTCOME_CD", clsDB.Enum_dbType.STRING)
                .setParam("@OUT_HSP_OUTCOME_NM", clsDB.Enum_dbType.STRING)
                .setParam("@RECORD_MNGSTATUS_CD", clsDB.Enum_dbType.STRING)
                .setParam("@MNGSTATUS_NM", clsDB.Enum_dbType.STRING)
                .setParam("@DSPORDER", clsDB.Enum_dbType.INTEGER)
                .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
            End With
            ' Runs once per setWorkData call, so values set here, such as LASTUPD_DT, are shared
            ' by every row inserted in that run unless setParm overwrites them.
            setParm_Space(db)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub setParm(ByVal db As clsDB, ByVal pRow As DataRow, ByVal MeiNo As Integer)
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "setParm", CST_LOG_PRODUCT, CST_LOG_CLASS, "MDB登録パラメータセット START")
        Dim wrkPatientID As String = Nothing
        Dim wrkNo As String = Nothing               '患者ID
        Dim wrkFormat As String = Nothing           '編集用フォーマット
        Dim wrkPatientNo As String = Nothing        '患者番号
        Dim i As Integer
        Dim j As Integer
        Dim strTemp As String
        Dim bolTemp As Boolean

        Try
            ' PATIENT_ID_V3 gets the full patient number, while the barcode uses cnvPatientNo's
            ' trimmed form. The two can differ when the number is longer than the configured size.
            wrkPatientNo = pRow("PATIENT_NO").ToString
            With db
                .setVal("@PATIENT_ID_V3", wrkPatientNo)   '患者番号
                .setVal("@PATIENT_NM", pRow("PATIENT_NM").ToString)

                ' Only the parameters set in this method change per row; the others keep the
                ' values from setParm_Space. Because every row in a run takes the same Select Case
                ' branch, the same set is overwritten each time.
                .setVal("@DSPORDER", MeiNo)                 '明細№
                Select Case _pValueType
                    Case clsConst.Enum_LendUnit.pat
                        ' The patient-level barcode ignores Env_BCFormat: it is always the start
                        ' character, the trimmed patient number, then the start character again.
                        ' For example, with size 10, patient number 0000123456 gives a0000123456a.
                        wrkPatientID = CST_BC_CAR & cnvPatientNo(pRow("PATIENT_NO").ToString) & CST_BC_CAR
                        .setVal("@BARCODE", wrkPatientID)            'バーコード
                        .setVal("@CHECK_FLG", clsConst.Enum_CheckBox_Flg.Checked)              'チェックフラグ
                        .setVal("@PATIENT_NO", pRow("PATIENT_NO").ToString)       '患者番号
                        .setVal("@MNGSTATUS_NM", pRow("MNGSTATUS_NM").ToString)   '管理状態名称
                    Case clsConst.Enum_LendUnit.hsp
                        ' DEPT_NM is filled from the short name DEPT_RNM, which is the name column
                        ' both queries return.
                        .setVal("@DEPT_CD", pRow("DEPT_CD").ToString)             '診療科コード
                        .setVal("@DEPT_NM", pRow("DEPT_RNM").ToString)            '診療科名
                        .setVal("@BYOREKI_NO", pRow("BYOREKI_NO").ToString)       '病歴番号
                        ' chkDbDate turns an empty value into Nothing and otherwise reformats it
                        ' as a short date. A non-empty value that is not a date makes CDate throw.
                        .setVal("@HSP_DT", chkDbDate(pRow("HSP_DT").ToString))    '入院日
                        .setVal("@OUT_HSP_DT", chkDbDate(pRow("OUT_HSP_DT").ToString))    '退院日

                        ' The format string is read per row and walked one character at a time.
                        ' For example, with format IK, patient number 0000123456 and department
                        ' 01, the barcode becomes a000012345601a.
                        wrkFormat = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_BCFormat)

                        For i = 0 To wrkFormat.Length() - 1
                            Select Case wrkFormat(i)
                                Case CST_BARCODE_PATIENT_NO
                                    wrkPatientID = wrkPatientID + cnvPatientNo(pRow("PATIENT_NO").ToString)
                                Case CST_BARCODE_DEPT_CD
                                    wrkPatientID = wrkPatientID + pRow("DEPT_CD").ToString
                                Case CST_BARCODE_DATE
                                    strTemp = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_DateType)
                                    Select Case strTemp
                                        Case CST_START_DT_FLG
                                            ' The date is added only when IsDate accepts the
                                            ' value; otherwise the D character contributes nothing
                                            ' and the other characters are still applied.
                                            bolTemp = IsDate(pRow("HSP_DT"))
                                            If bolTemp = True Then
                                                ' The short date has its slashes removed, so with a
                                                ' yyyy/MM/dd culture setting the appended part is
                                                ' yyyyMMdd. The exact digits follow the machine's
                                                ' date format.
                                                wrkPatientID = wrkPatientID + FormatDateTime(CDate(pRow("HSP_DT")), DateFormat.ShortDate).Replace("/", "")
                                            End If
                                        Case CST_END_DT_FLG
                                            bolTemp = IsDate(pRow("OUT_HSP_DT"))
                                            If bolTemp = True Then
                                                wrkPatientID = wrkPatientID + FormatDateTime(CDate(pRow("OUT_HSP_DT")), DateFormat.ShortDate).Replace("/", "")
                                            End If
                                        Case Else
                                    End Select
                                Case Else

                            End Select
                        Next

                        ' The start character wraps the assembled text on both sides, in the same
                        ' way as the patient-level barcode.
                        .setVal("@BARCODE", CST_BC_CAR & wrkPatientID & CST_BC_CAR)            'バーコード
                        .setVal("@CHECK_FLG", clsConst.Enum_CheckBox_Flg.Checked)              'チェックフラグ
                        .setVal("@PATIENT_NO", pRow("PATIENT_NO").ToString)       '患者番号
                        .setVal("@HSP_HISTORY_NO", pRow("HSP_HISTORY_NO").ToString)   '入院履歴№
                        .setVal("@WARD_NM", pRow("WARD_RNM").ToString)       '病棟短縮名称
                        .setVal("@MNGSTATUS_NM", pRow("MNGSTATUS_NM").ToString)   '管理状態名称
                    ' This follows the same steps as the admission branch, but also stores CH_NO
                    ' and takes the barcode date from the department history's own START_DT or
                    ' END_DT.
                    Case clsConst.Enum_LendUnit.cli
                        .setVal("@DEPT_CD", pRow("DEPT_CD").ToString)             '診療科コード
                        .setVal("@DEPT_NM", pRow("DEPT_RNM").ToString)            '診療科名
                        .setVal("@BYOREKI_NO", pRow("BYOREKI_NO").ToString)       '病歴番号
                        .setVal("@HSP_DT", chkDbDate(pRow("HSP_DT").ToString))    '入院日
                        .setVal("@OUT_HSP_DT", chkDbDate(pRow("OUT_HSP_DT").ToString))    '退院日

                        ' The format is read again per row, so a change to Env_BCFormat takes
                        ' effect on the next row written.
                        wrkFormat = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_BCFormat)

                        For j = 0 To wrkFormat.Length() - 1
                            Select Case wrkFormat(j)
                                Case CST_BARCODE_PATIENT_NO
                                    wrkPatientID = wrkPatientID + cnvPatientNo(pRow("PATIENT_NO").ToString)
                                Case CST_BARCODE_DEPT_CD
                                    wrkPatientID = wrkPatientID + pRow("DEPT_CD").ToString
                                Case CST_BARCODE_DATE
                                    strTemp = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_DateType)
                                    Select Case strTemp
                                        Case CST_START_DT_FLG
                                            ' START_DT is returned by the department query without
                                            ' CONVERT, so IsDate and CDate work on the raw column
                                            ' value here.
                                            bolTemp = IsDate(pRow("START_DT"))
                                            If bolTemp = True Then
                                                wrkPatientID = wrkPatientID + FormatDateTime(CDate(pRow("START_DT")), DateFormat.ShortDate).Replace("/", "")
                                            End If
                                        Case CST_END_DT_FLG
                                            bolTemp = IsDate(pRow("END_DT"))
                                            If bolTemp = True Then
                                                wrkPatientID = wrkPatientID + FormatDateTime(CDate(pRow("END_DT")), DateFormat.ShortDate).Replace("/", "")
                                            End If
                                        Case Else
                                    End Select
                                Case Else

                            End Select
                        Next

                        ' The printed date columns still show the admission dates, while the
                        ' barcode uses the department-history date.
                        .setVal("@BARCODE", CST_BC_CAR & wrkPatientID & CST_BC_CAR)  'バーコード
                        .setVal("@CHECK_FLG", clsConst.Enum_CheckBox_Flg.Checked)              'チェックフラグ
                        .setVal("@PATIENT_NO", pRow("PATIENT_NO").ToString)       '患者番号
                        .setVal("@HSP_HISTORY_NO", pRow("HSP_HISTORY_NO").ToString)   '入院履歴№
                        .setVal("@CH_NO", pRow("CH_NO").ToString)                  '診療科履歴№
                        .setVal("@WARD_NM", pRow("WARD_RNM").ToString)       '病棟短縮名称
                        .setVal("@MNGSTATUS_NM", pRow("MNGSTATUS_NM").ToString)   '管理状態名称
                End Select
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub setParm_Space(ByVal db As clsDB)
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "setParm_Space", CST_LOG_PRODUCT, CST_LOG_CLASS, "MDB登録パラメータセット(空白行) START")
        Try
            With db
                ' HOST_NM is the column the work-table delete in exeReport filters on, so every
                ' row inserted here, blank or data, is tied to that host.
                .setVal("@HOST_NM", clsConst.CST_HOST_NM)              'HOST名
                ' These calls give no value argument, so each parameter keeps clsDB's default
                ' until setParm overwrites it. Blank rows keep those defaults in every column
                ' except HOST_NM, DSPORDER and the last-update columns.
                .setVal("@PATIENT_ID_V3")            '患者ID
                .setVal("@PATIENT_NM")               '患者名
                .setVal("@PATIENT_KNM")              '患者名カナ
                .setVal("@DEPT_CD")               '診療科コード
                .setVal("@DEPT_NM")              '診療科名
                .setVal("@GENDER_CD")             '性別コード
                .setVal("@BYOREKI_NO")               '病歴№
                .setVal("@HSP_DT")               '入院日
                .setVal("@OUT_HSP_DT")              '退院日
                .setVal("@REMARKS1")              '備考１
                .setVal("@REMARKS2")              '備考２
                .setVal("@BARCODE")              'バーコード
                .setVal("@CHECK_FLG")             'チェックフラグ
                .setVal("@PATIENT_NO")           '患者番号
                .setVal("@HSP_HISTORY_NO")    '入院履歴№
                .setVal("@CH_NO")             '診療科履歴№
                .setVal("@WARD_CD")          '病棟コード
                .setVal("@WARD_NM")          '病棟名
                .setVal("@HSP_CNL_CD")          '入院経路コード
                .setVal("@HSP_CNL_NM")          '入院経路名
                .setVal("@OUT_HSP_CNL_CD")          '退院経路コード
                .setVal("@HOUT_HSP_CNL_NM")          '退院経路名
                .setVal("@OUT_HSP_OUTCOME_CD")          '退院転帰コード
                .setVal("@OUT_HSP_OUTCOME_NM")          '退院転帰名
                .setVal("@RECORD_MNGSTATUS_CD")          '記録管理状態コード
                .setVal("@MNGSTATUS_NM")          '管理状態名称
                .setVal("@DSPORDER")          '表示順
                ' The login id and Date.Now are captured once here, so all rows of one run share
                ' the same updater and the same timestamp.
                .setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)    '最終更新者コード
                .setVal("@LASTUPD_DT", Date.Now)                'システム日付
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' パラメータ日付チェック
    ''' </summary>
    ''' <param name="wrkDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDbDate(ByVal wrkDate As String) As String
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "chkDbDate", CST_LOG_PRODUCT, CST_LOG_CLASS, "パラメータ日付チェック START")
        Try
            ' An empty or Nothing value is passed back as Nothing, which leaves the date parameter
            ' without a date instead of making CDate fail.
            If String.IsNullOrEmpty(wrkDate) = True Then
                Return Nothing
            Else
                ' The date is re-emitted in the machine's short date format. For example, the text
                ' yyyy/mm/dd from the admission query is parsed and written back in that format.
                Return FormatDateTime(CDate(wrkDate), DateFormat.ShortDate)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 患者番号を変換
    ''' </summary>
    ''' <param name="PatientNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function cnvPatientNo(ByVal PatientNo As String) As String
        Call clsSysMst.logEx(clsSysMst.logLevel.logNML, Me.GetType().Assembly.GetName.Name, Me.GetType().Name, "cnvPatientNo", CST_LOG_PRODUCT, CST_LOG_CLASS, "患者番号を変換 START")
        ' The size defaults to 10 and is overridden only by a numeric Env_PtNoSize in the range
        ' 1–10.
        Dim inscnv As Integer = 10
        Try
            ' An empty or Nothing number is returned as it is, so the barcode then holds no
            ' patient part.
            If String.IsNullOrEmpty(PatientNo) = True Then
                Return PatientNo
            End If

            ' A non-numeric setting leaves the default of 10. A numeric one outside 1–10, such as
            ' 0 or 12, is also forced back to 10 by the Select Case below.
            If IsNumeric(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_PtNoSize)) = True Then
                inscnv = CInt(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.Env_PtNoSize))
                Select Case inscnv
                    Case 1 To 10
                    Case Else
                        inscnv = 10
                End Select
            End If

            ' Numbers no longer than the size are returned unchanged and are never padded.
            If PatientNo.Length <= inscnv Then
                Return PatientNo
            Else
                ' Only the last inscnv characters are kept. For example, size 8 and 0001234567 (10
                ' characters) give Substring(2), which is 01234567.
                Return PatientNo.Substring(PatientNo.Length - inscnv)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
