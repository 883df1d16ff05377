''' <summary>
''' Builds a printed or previewed list from the rows ticked in a data grid. The constructor stores
''' the grid, the calling form, the title, the print flag and the name-visibility flag, and Dispose
''' clears them, so exeReport must run between the two. exeReport looks up print settings keyed by
''' the form name and this class name. It then clears this host's rows from LTW_BASICLIST_WORK,
''' inserts a header from getHedderData and copies each ticked row into the work table through
''' setParm. Finally it hands printing to AcPrint, and patient names are masked unless the name flag
''' is True.
''' </summary>
Public NotInheritable Class LSR010R050
    Inherits System.Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''' <summary>
    ''' フォーム
    ''' </summary>
    Private pValueFrm As XCM.frmBase = Nothing

    ''' <summary>
    ''' データグリッド
    ''' </summary>
    Private pValueDgv As DataGridView = Nothing

    ''' <summary>
    ''' タイトル文字列
    ''' </summary>
    Private pValueTitle As String = Nothing

    ''' <summary>
    ''' 印刷フラグ
    ''' </summary>
    Private pValuePrint As Boolean = False

    ''' <summary>
    ''' 照会フラグ
    ''' </summary>
    Private pValueNamePut As Boolean = False


#Region "列挙"
    '印刷定数
#Region "印刷制御"
    ''' <summary>
    ''' 印刷フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Print_FLG As Integer = 1 '印刷フラグ = True
#End Region

    ''' <summary>
    ''' 処理分類
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_LSR010R090_Type
        ''' <summary>貸出患者一覧</summary>
        eType_Kasidasi = 1
    End Enum
#End Region

    ''' <summary>
    ''' リソース解放
    ''' </summary>
    ''' <param name="disposing">disposing 解放指令フラグ(True:Dispose,False:ファイナライザ)</param>
    ''' <remarks>必要なら破棄する(継承先で項目追加した場合、override)</remarks>
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' Fields are cleared only when disposing is True; a call with False does nothing.
        If (disposing) Then
            '当クラスのアンマネージリソースの解放
            pValueFrm = Nothing
            pValueDgv = Nothing
            pValueTitle = Nothing
            pValuePrint = False
            pValueNamePut = False
        End If

    End Sub
    ''' <summary>Disposeインターフェイス実装</summary>
    ''' <remarks>IDisposableの実装</remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' After this call the grid, form and title references are Nothing, so exeReport can no
        ' longer read pValueFrm.Name or pValueDgv.Rows.
        Dispose(True)
        MyBase.Finalize()
        ' コレクションのスコープを外すことで、許可する

        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>初期処理</summary>
    ''' <param name="pDgv">データグリッドビュー</param>
    ''' <param name="pForm">処理呼出し元Form</param>
    ''' <param name="pPrint">印刷時=True</param>
    ''' <remarks>初期値格納</remarks>
    Public Sub New(ByVal pDgv As DataGridView, ByVal pForm As XCM.frmBase, ByVal pTitle As String, ByVal pPrint As Boolean, ByVal pNamePut As Boolean)
        'メンバー変数初期化
        pValueFrm = Nothing
        pValueDgv = Nothing
        pValueTitle = Nothing
        pValuePrint = False
        pValueNamePut = False

        ' Arguments are stored as given, without checks. A Nothing grid or form is only noticed
        ' when exeReport reads it. The title becomes the header's TITLE_NM, and pNamePut decides
        ' whether setParm copies real names.
        pValueDgv = pDgv
        pValueFrm = pForm
        pValueTitle = pTitle
        pValuePrint = pPrint
        pValueNamePut = pNamePut

    End Sub

    ''' <summary>
    ''' 帳票印刷実行
    ''' </summary>
    Public Function exeReport() As Boolean
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, "LSR", Me.GetType.Name, "exeReport", "貸出管理", "基本一覧（Report）", "印刷・プレビュー処理（基本一覧） START")
        Dim mAccess As XSP.clsXTM_PRINTSETTING_ACCESS = Nothing
        Dim mCom As XSP.clsCom
        Dim mRecset As XSP.datXTM_PRINTSETTING_ACCESS_OneRec = Nothing
        Dim mHeaderUnit As XSP.datHeader = Nothing
        Dim pReportSubject As String = Nothing
        Dim pRow As DataRow = Nothing 'レコード
        ' The key starts at 1 and grows only when a row is inserted, so ticked rows get
        ' consecutive keys in grid order. For example, grid rows A (ticked), B (not ticked) and C
        ' (ticked) give A=1 and C=2.
        Dim pSortkey As Integer = 1 'ソートキー

        Try
            mAccess = New XSP.clsXTM_PRINTSETTING_ACCESS
            mCom = New XSP.clsCom
            mHeaderUnit = getHedderData()  'ヘッダーデータ
            ' Settings are keyed by the calling form's Name and this type's name. When no record
            ' is found, the method returns False before any database work, so the work table is
            ' left as it was.
            mRecset = mAccess.getAccessSettingOneRec(pValueFrm.Name, Me.GetType.Name) '帳票レポート情報取得

            If mRecset Is Nothing Then
                Return False
            End If

            '帳票パスの設定
            pReportSubject = mCom.setReportPath(mRecset.FILE_NM)
            '帳票タイトル()
            Using pReport As New XSP.clsReportFunc(pValueFrm, pReportSubject, mRecset.REPORT_NM, pValuePrint)

                'ワークテーブル DB接続
                Using mDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                    '２）　帳票ワーク（LTW_BASICLIST_WORK）を削除する
                    pReport.exeWorkDel(mDB, Me.GetType.Name, "DELETE FROM LTW_BASICLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")

                    '３）　帳票ワーク（LTW_BASICLIST_WORK）にヘッダーレコードを追加する

                    '「ヘダー」レコード追加
                    pReport.exeHeaderIns(mDB, mHeaderUnit, True)

                    ' Detail rows are inserted on the same connection after the earlier delete and
                    ' header insert. The delete is limited to this HOST_NM and PRT_ID, so rows
                    ' written for other hosts or report IDs stay in the table.
                    With mDB '転記
                        '６）　ワーク（LTW_BASICLIST_WORK）に転記した後、帳票票印刷用ワーク（LTW_BASICLIST_WORKとLTW_HEADER_WORK）をもとに、帳票を印刷する
                        For Each pDgvRows As DataGridViewRow In pValueDgv.Rows
                            ' Each grid row must be bound to a DataRowView, for example through a
                            ' DataTable or DataView. The SELECTED column is then compared as text
                            ' against the checked enum value converted with CStr.
                            pRow = CType(pDgvRows.DataBoundItem, DataRowView).Row
                            'レコードの選択有無※chk.Checked と rc("SELECTED")に設定
                            If pRow("SELECTED") = CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                                '５）　状態確認欄の確認済の場合、リスト行のデータをワーク（LTW_BASICLIST_WORK）に転記する
                                .setSQL("INSERT INTO LTW_BASICLIST_WORK(HOST_NM,PRT_ID,SORTKEY1,PATIENT_NO,PATIENT_NM,PATIENT_KNM,PREVIOUS1_NM,PREVIOUS1_KNM,PREVIOUS2_NM,PREVIOUS2_KNM,GENDER_CD,GENDER_NM,BIRTH_DT,FIRSTHSPVST_DT,LASTHSPVST_DT,LASTLEFTHSP_DT,PATIENT_REMARKS,LASTUPDUSER_CD,LASTUPD_DT)VALUES(@HOST_NM,@PRT_ID,@SORTKEY1,@PATIENT_NO,@PATIENT_NM,@PATIENT_KNM,@PREVIOUS1_NM,@PREVIOUS1_KNM,@PREVIOUS2_NM,@PREVIOUS2_KNM,@GENDER_CD,@GENDER_NM,@BIRTH_DT,@FIRSTHSPVST_DT,@LASTHSPVST_DT,@LASTLEFTHSP_DT,@PATIENT_REMARKS,@LASTUPDUSER_CD,@LASTUPD_DT)", False)

                                'MDBパラメータセット
                                setParm(mDB, pRow, pSortkey)

                                ' One INSERT runs per ticked row, and setParm sets that row's
                                ' parameters before each run.
                                .execNonQuery(True)
                                pSortkey = pSortkey + 1 'ソートキー
                            End If
                        Next pDgvRows

                    End With

                End Using

                '「印刷実行」処理

                If pReport.AcPrint(mRecset.NUMBERPRINTED) = False Then
                    ' When printing fails, the work rows written above remain in the table until
                    ' the next run deletes them for this host and report.
                    Return False
                End If

            End Using

            ' True means settings were found, the work table was filled and AcPrint reported
            ' success. It is returned even when no grid row was ticked.
            Return True
        Catch ex As Exception
            '上位へスロー
            Throw
        Finally
            ' Locals are cleared on every exit path, and any exception is rethrown unchanged to
            ' the caller.
            pSortkey = 0
            pRow = Nothing
            mAccess = Nothing
            mRecset = Nothing
            mHeaderUnit = Nothing
            mCom = Nothing

        End Try
    End Function

    ''' <summary>
    ''' ヘッダー情報登録(帳票ワーク用）
    ''' </summary>
    ''' <returns></returns>
    Private Function getHedderData() As XSP.datHeader
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, "LSR", Me.GetType.Name, "getHedderData", "貸出管理", "基本一覧（Report）", "ヘッダーデータ取得 START")
        Dim pResult As XSP.datHeader = Nothing

        Try
            pResult = New XSP.datHeader
            With pResult
                ' This type's name is also written as @PRT_ID on every detail row, which ties the
                ' header to its detail rows.
                .PRT_ID = Me.GetType.Name
                .TITLE_NM = pValueTitle
                .STR1 = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ESVFサーバー名称)   '出力設定にてSVF出力した場合にコメント出力が必要になる為、追加

            End With

            'ヘッダ情報
            Return pResult
        Catch ex As Exception
            '上位へスロー
            Throw
        End Try
    End Function

    ''' <summary>
    ''' MDBパラメータセット 
    ''' </summary>
    ''' <param name="db">DBCLass</param>
    ''' <param name="pRow">レコード</param>
    ''' <param name="MeiNo">ソートキー</param>
    ''' <remarks></remarks>
    Private Sub setParm(ByVal db As XCM.clsDB, ByVal pRow As DataRow, ByVal MeiNo As Integer)
        XCM.clsSysMst.logEx(XCM.clsSysMst.logLevel.logDBG, "LSR", Me.GetType.Name, "setParm", "貸出管理", "基本一覧（Report）", "MDB登録パラメータセット START")
        Dim mDt As DateTime  '日付型変数

        'ヌルの場合、空白を格納する変数
        Dim pDtNull As String = Nothing

        'MDBのパラメータ設定
        Try
            ' Every parameter in the INSERT is first declared with its type and then given a value
            ' below.
            With db '転記

                '時分秒なしにスラッシュ区切りの日付型に変更
                .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING) 'ホスト名
                .setParam("@PRT_ID", XCM.clsDB.Enum_dbType.STRING) 'プログラムID
                .setParam("@SORTKEY1", XCM.clsDB.Enum_dbType.INTEGER) 'ソート
                .setParam("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING) '患者ID
                .setParam("@PATIENT_NM", XCM.clsDB.Enum_dbType.STRING) '患者氏名
                .setParam("@PATIENT_KNM", XCM.clsDB.Enum_dbType.STRING) '患者氏名（カナ）
                .setParam("@PREVIOUS1_NM", XCM.clsDB.Enum_dbType.STRING) '旧姓/別姓/通称
                .setParam("@PREVIOUS1_KNM", XCM.clsDB.Enum_dbType.STRING) '旧姓/別姓/通称（カナ）
                .setParam("@PREVIOUS2_NM", XCM.clsDB.Enum_dbType.STRING) '旧姓/別姓/通称
                .setParam("@PREVIOUS2_KNM", XCM.clsDB.Enum_dbType.STRING) '旧姓/別姓/通称（カナ）

                .setParam("@GENDER_CD", XCM.clsDB.Enum_dbType.STRING) '性別コード
                .setParam("@GENDER_NM", XCM.clsDB.Enum_dbType.STRING) '性別
                .setParam("@BIRTH_DT", XCM.clsDB.Enum_dbType.DATE) '生年月日
                .setParam("@FIRSTHSPVST_DT", XCM.clsDB.Enum_dbType.DATE) '初診日
                .setParam("@LASTHSPVST_DT", XCM.clsDB.Enum_dbType.DATE) '最終受診日
                .setParam("@LASTLEFTHSP_DT", XCM.clsDB.Enum_dbType.DATE) '最終退院日
                .setParam("@PATIENT_REMARKS", XCM.clsDB.Enum_dbType.STRING) '備考

                .setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING) 'ログインユーザーID
                .setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE) '更新日時

                ' HOST_NM and PRT_ID repeat the keys used by the delete in exeReport, so the next
                ' run of this report on this host removes these rows.
                .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM) 'ホスト名
                .setVal("@PRT_ID", Me.GetType.Name) 'プログラムID
                .setVal("@SORTKEY1", MeiNo)                              'ソート
                .setVal("@PATIENT_NO", pRow("PATIENT_NO").ToString)      '患者ID
                ' With the flag True, all six name fields are copied from the row. Otherwise they
                ' get fixed asterisk placeholders: full-width for names and half-width for kana.
                ' Patient number, gender, dates and remarks are copied either way.
                If pValueNamePut = True Then
                    .setVal("@PATIENT_NM", pRow("PATIENT_NM").ToString)      '患者氏名
                    .setVal("@PATIENT_KNM", pRow("PATIENT_KNM").ToString)    '患者氏名（カナ）
                    .setVal("@PREVIOUS1_NM", pRow("PREVIOUS1_NM").ToString)      '旧姓
                    .setVal("@PREVIOUS1_KNM", pRow("PREVIOUS1_KNM").ToString)    '旧姓（カナ）
                    .setVal("@PREVIOUS2_NM", pRow("PREVIOUS2_NM").ToString)      '旧姓
                    .setVal("@PREVIOUS2_KNM", pRow("PREVIOUS2_KNM").ToString)    '旧姓（カナ）

                Else
                    '照会権限無しは全て「＊」打ち
                    .setVal("@PATIENT_NM", "＊＊　＊＊＊".ToString())      '患者氏名
                    .setVal("@PATIENT_KNM", "** ***".ToString())    '患者氏名（カナ）
                    .setVal("@PREVIOUS1_NM", "＊＊　＊＊＊".ToString())      '旧姓
                    .setVal("@PREVIOUS1_KNM", "** ***".ToString())    '旧姓（カナ）
                    .setVal("@PREVIOUS2_NM", "＊＊　＊＊＊".ToString())      '旧姓
                    .setVal("@PREVIOUS2_KNM", "** ***".ToString())    '旧姓（カナ）
                End If


                .setVal("@GENDER_CD", pRow("GENDER_CD").ToString)        '性別コード
                .setVal("@GENDER_NM", pRow("GENDER_NM").ToString)        '性別
                '生年月日→日付型に変換し、表示形式を変更
                If String.IsNullOrEmpty(pRow("BIRTH_DT").ToString) Then
                    ' DBNull.ToString gives an empty string, so both DBNull and empty values land
                    ' here. pDtNull is never assigned and stays Nothing.
                    .setVal("@BIRTH_DT", pDtNull)         '生年月日
                Else
                    ' The column value is converted implicitly to DateTime and formatted without
                    ' its time part. For example, 5 April 1980 14:30 becomes "1980/04/05" under a
                    ' culture whose date separator is "/", since "/" in a custom format is
                    ' replaced by the culture's date separator.
                    mDt = pRow("BIRTH_DT")
                    .setVal("@BIRTH_DT", mDt.ToString("yyyy/MM/dd"))  '生年月日
                End If
                '初診日→日付型に変換し、表示形式を変更
                If String.IsNullOrEmpty(pRow("FIRSTHSPVST_DT").ToString) Then
                    .setVal("@FIRSTHSPVST_DT", pDtNull)         '初診日
                Else
                    ' Same empty check and date-only formatting as the birth date, applied to the
                    ' first-visit date.
                    mDt = pRow("FIRSTHSPVST_DT")
                    .setVal("@FIRSTHSPVST_DT", mDt.ToString("yyyy/MM/dd"))    '初診日
                End If

                '最終受診日→日付型に変換し、表示形式を変更
                If String.IsNullOrEmpty(pRow("LASTHSPVST_DT").ToString) Then
                    .setVal("@LASTHSPVST_DT", pDtNull)         '最終受診日
                Else
                    ' Same pattern for the last-visit date; a non-date value in the column would
                    ' fail the implicit conversion.
                    mDt = pRow("LASTHSPVST_DT")
                    .setVal("@LASTHSPVST_DT", mDt.ToString("yyyy/MM/dd"))    '最終受診日
                End If

                '最終退院日→日付型に変換し、表示形式を変更
                If String.IsNullOrEmpty(pRow("LASTLEFTHSP_DT").ToString) Then
                    .setVal("@LASTLEFTHSP_DT", pDtNull)         '最終退院日
                Else
                    ' Same pattern for the last-discharge date.
                    mDt = pRow("LASTLEFTHSP_DT")
                    .setVal("@LASTLEFTHSP_DT", mDt.ToString("yyyy/MM/dd"))    '最終退院日
                End If

                ' The source column is REMARKS, though the work-table parameter is named
                ' PATIENT_REMARKS.
                .setVal("@PATIENT_REMARKS", pRow("REMARKS").ToString)        '備考
                .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId) 'ログインユーザーID
                ' Now is read separately for each inserted row, so rows written in one run can
                ' carry slightly different timestamps in local time.
                .setVal("@LASTUPD_DT", Now) '更新日時

            End With '転記
        Catch ex As Exception
            '上位へスロー
            Throw
        End Try
    End Sub
End Class
