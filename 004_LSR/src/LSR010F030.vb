' Shows a summary of one saved search for the current user: when it finished, and how many
' patients, managed items and lendings it found. Those counts decide which buttons open the detail
' lists or the lending, return, update and return-reminder screens. Load must run in order:
' setDspCnt writes the counts into labels, getMngItem_Cd fills the combo with the managed items in
' the results, and setControl reads the label texts back to set button states. Each button hands a
' new child form, built with the same search number, to nextForm. rcvData disposes a list form
' when it reports back and closes this form on OK.
Imports XCM
Imports XCM.clsCom
Imports XCM.clsFnc
Imports XCM.clsObj
Imports XCM.clsSysMst
Imports XCM.clsMessage
Imports XSP.clsCom
Imports XSP.datCom
Imports XSP.clsLTT_RESULT_DSP
Imports XSP.datLTT_RESULT_DSP
Imports XSP.clsSql
Imports PRINELIN.PRINELIN010F010
Imports PRINELIN.PRINELIN020F010

''' <summary>
''' The search number given to the constructor is kept in piSearch_No and passed unchanged to every
''' query and every child form opened from here, so all views stay on the same saved search.
''' </summary>
Public Class LSR010F030
    Inherits LSR000F010

#Region "画面オブジェクト定義"
    ''' <summary>登録／貸出画面</summary>
    Private fPRINELIN010F010 As PRINELIN.PRINELIN010F010
    ''' <summary>返却督促データ一覧</summary>
    Private fPRINELIN020F010 As PRINELIN.PRINELIN020F010
#End Region

#Region "フィールド"
    ''' <summary>クラス：検索結果クラス</summary>
    Private cliResultInfo As XSP.clsLTT_RESULT_DSP

    ''' <summary>検索条件</summary>
    Private piSearch_No As Integer = 0

    ''' <summary>管理物候補</summary>
    Private pdtMngItem As DataTable

#End Region

#Region "Form定義"

    ''' <summary>基本一覧</summary>
    Private fLSR010F040 As LSR010F040
    ''' <summary>管理物一覧</summary>
    Private fLSR010F060 As LSR010F060
    ''' <summary>貸出履歴一覧</summary>
    Private fLSR010F080 As LSR010F080

#End Region

#Region "コンストラクタ定義"
    ''' <summary>
    ''' LSR010F030(一覧選択画面)コンストラクタ
    ''' </summary>
    ''' <param name="iSearch_No">選択された検索区分</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal iSearch_No As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        piSearch_No = iSearch_No

    End Sub

#End Region

#Region "定数定義"
    ''' <summary>[ID]一覧画面イメージID</summary>
    Private Const C_LSR010F040_ID As String = "LSR010F040"
    ''' <summary>[ID]一覧画面イメージID</summary>
    Private Const C_LSR010F060_ID As String = "LSR010F060"
    ''' <summary>[ID]一覧画面イメージID</summary>
    Private Const C_LSR010F080_ID As String = "LSR010F080"
#End Region

#Region "イベント"

    ''' <summary>
    '''画面Loadイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F030_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(clsSysMst.logLevel.logNML, "LSR010F030_Load", "フォームが開くイベント")

        Try

            ' インスタンス作成処理
            cliResultInfo = New XSP.clsLTT_RESULT_DSP
            ' Created empty before getMngItem_Cd runs, so the query has a table to fill; it then
            ' stays bound to the combo until FormClosing disposes it.
            pdtMngItem = New DataTable

            ' 件数取得とコントロール設定処理
            setDspCnt(piSearch_No)

            ' 履歴の管理物の一覧を設定
            getMngItem_Cd(piSearch_No)

            ' Must follow setDspCnt, because it decides every button state by reading back the
            ' count labels that call has just written.
            setControl()

            '基本
            cmb027LSR010F030.setDropDownWidth()

            ' Default focus goes to the managed-item list button only when setControl has left it
            ' enabled.
            If Me.btn012LSR010F030.Enabled = True Then
                Me.btn012LSR010F030.Select()
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

            ' The owner is cast to XCM.frmBase and its cancel flag is set before this form closes,
            ' so the owner can tell that loading failed rather than finished.
            DirectCast(Me.Owner, XCM.frmBase).setCancelFlg(True)

            Me.closeForm()

        End Try

    End Sub

    ''' <summary>
    ''' 画面遷移イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F030_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log(clsSysMst.logLevel.logNML, "LSR010F030_FormClosing", "フォームを閉じるイベント")
        Try

            ' データ束縛解放
            If Not Me.pdtMngItem Is Nothing Then
                ' Releases the table that was bound to the combo as its DataSource.
                Me.pdtMngItem.Dispose()
            End If

            ' 基本・管理物一覧画面を閉じる
            If Not Me.fLSR010F040 Is Nothing Then
                ' Each list form is disposed here only if a button created it and rcvData has not
                ' already disposed and cleared it.
                Me.fLSR010F040.Dispose()
            End If
            If Not Me.fLSR010F060 Is Nothing Then
                Me.fLSR010F060.Dispose()
            End If
            If Not Me.fLSR010F080 Is Nothing Then
                Me.fLSR010F080.Dispose()
            End If

            ' The close flag is set before the owner is called back, and the owner is cast to
            ' LSR010F010; any other owner type makes CType throw, and ErrorProc reports it.
            setCloseFlg()

            CType(Me.Owner, LSR010F010).backForm(False)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            ' インスタンス破棄
            Me.cliResultInfo = Nothing

            ' The Finally clears these references even when disposing or the callback threw, so
            ' nothing later tries to reuse a disposed form.
            Me.fLSR010F040 = Nothing
            Me.fLSR010F060 = Nothing
            Me.fLSR010F080 = Nothing

            Me.pdtMngItem = Nothing

        End Try

    End Sub

    ''' <summary>
    '''閉じるボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LSR000F010_Click(sender As Object, e As System.EventArgs) Handles btn007LSR000F010.Click
        log(clsSysMst.logLevel.logNML, "btn007LSR000F010_Click", "検索画面へボタンクリック")
        Try

            ' Cleanup and the owner callback all happen in FormClosing, so this handler only has
            ' to trigger the close.
            Me.closeForm()

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try
    End Sub

    ''' <summary>
    '''基本すべてボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn008LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn008LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn008LSR010F030_Click", "基本すべてボタンクリックイベント")

        Try

            Me.Cursor = Cursors.WaitCursor
            ' A new list form is created on each click and kept in a field, so rcvData or
            ' FormClosing can dispose it; the Finally restores the cursor whether or not nextForm
            ' throws.
            fLSR010F040 = New LSR010F040(piSearch_No)

            nextForm(fLSR010F040)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' 管理物すべてボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn012LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn012LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn012LSR010F030_Click", "管理物すべてボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Same pattern as the basic list, but for the managed-item list, which is also the
            ' button Load gives focus to.
            fLSR010F060 = New LSR010F060(piSearch_No)


            nextForm(fLSR010F060)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    '''貸出履歴すべてボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn016LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn016LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn016LSR010F030_Click", "貸出履歴すべてボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' The three lending-history buttons share fLSR010F080 and differ only in search mode:
            ' eAll here, eConfidion for btn018 and eNew for btn019.
            fLSR010F080 = New LSR010F080(piSearch_No, LSR010F080.Enum_LSR010F080_SearchMode.eAll)

            nextForm(fLSR010F080)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' 貸出履歴条件ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn018LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn018LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn018LSR010F030_Click", "貸出履歴条件ボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Opened only when setControl enabled btn018 from the conditional count in lbl017.
            fLSR010F080 = New LSR010F080(piSearch_No, LSR010F080.Enum_LSR010F080_SearchMode.eConfidion)

            nextForm(fLSR010F080)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    '''貸出履歴最新タンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn019LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn019LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn019LSR010F030_Click", "貸出履歴最新タンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Shares its enabled state with btn016, because both follow the total lending count in
            ' lbl015.
            fLSR010F080 = New LSR010F080(piSearch_No, LSR010F080.Enum_LSR010F080_SearchMode.eNew)

            nextForm(fLSR010F080)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' 貸出ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn022LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn022LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn022LSR010F030_Click", "貸出ボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Lending and return open the same registration screen with an empty third argument;
            ' only the update button passes a managed item.
            fPRINELIN010F010 = New PRINELIN.PRINELIN010F010(piSearch_No, _
                                             PRINELIN.PRINELIN010F010.ENUM_PROCESS.eLending, "")

            nextForm(fPRINELIN010F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' 返却ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn023LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn023LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn023LSR010F030_Click", "返却ボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' Same screen as lending, switched into return mode by eReturn.
            fPRINELIN010F010 = New PRINELIN.PRINELIN010F010(piSearch_No, _
                                             PRINELIN.PRINELIN010F010.ENUM_PROCESS.eReturn, "")

            nextForm(fPRINELIN010F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' 更新ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn024LSR010F030_Click(sender As Object, e As System.EventArgs) Handles btn024LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn024LSR010F030_Click", "更新ボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor

            ' 入力チェック
            If Me.cmb027LSR010F030.SelectedIndex <= -1 Then
                ' SelectedIndex is -1 when nothing is chosen, for example when the search held no
                ' managed items and the combo has no rows. The user gets message E0001, and Exit
                ' Sub still runs the Finally, so the wait cursor is restored.
                Me.cmb027LSR010F030.Focus()
                showMsg("E0001")
                Exit Sub
            End If

            ' 登録処理
            fPRINELIN010F010 = New PRINELIN.PRINELIN010F010(piSearch_No, _
                                             PRINELIN.PRINELIN010F010.ENUM_PROCESS.eUpdate, Me.cmb027LSR010F030.Text)

            ' The combo's displayed text is what tells the registration screen, opened in update
            ' mode, which managed item to work on.
            nextForm(fPRINELIN010F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' 返却督促ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn025LSR010F030_Click(sender As Object, e As EventArgs) Handles btn025LSR010F030.Click
        log(clsSysMst.logLevel.logNML, "btn025LSR010F030_Click", "返却督促ボタンクリックイベント")
        Try

            Me.Cursor = Cursors.WaitCursor
            ' The return-reminder screen receives only the search number.
            Me.fPRINELIN020F010 = New PRINELIN.PRINELIN020F010(piSearch_No)
            nextForm(Me.fPRINELIN020F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try
    End Sub

#End Region

#Region "内部関数"

    ''' <summary>
    ''' 件数取得
    ''' </summary>
    ''' <param name="iSearch_No">検索区分</param>
    ''' <remarks></remarks>
    Private Sub setDspCnt(ByVal iSearch_No As Integer)
        log(clsSysMst.logLevel.logDBG, "setDspCnt", "件数取得")

        Try

            ' getResultDsp returns Nothing when this user has no result record for the search
            ' number. The date and time are then blanked and the three counts show 0, which
            ' setControl turns into disabled list, lending and return buttons.
            Dim cliResultDsp As XSP.datLTT_RESULT_DSP = cliResultInfo.getResultDsp(_userID, iSearch_No)

            '対象の検索結果管理レコードがないかの判定
            If cliResultDsp Is Nothing Then

                lbl003LSR010F030.Text = ""
                lbl004LSR010F030.Text = ""

                lbl007LSR010F030.Text = "0"
                lbl011LSR010F030.Text = "0"
                lbl015LSR010F030.Text = "0"
            Else

                ' The one end timestamp is split into a date label and a time label.
                lbl003LSR010F030.Text = cliResultDsp.END_DT.ToString("yyyy/MM/dd")
                lbl004LSR010F030.Text = cliResultDsp.END_DT.ToString("HH:mm:ss")

                '患者件数
                lbl007LSR010F030.Text = Format(cliResultDsp.PATIENT_NUM, "#,##0")

                '管理物件数
                lbl011LSR010F030.Text = Format(cliResultDsp.MNGITEM_NUM, "#,##0")

                '貸出件数
                If cliResultDsp.PATIENT_FLG = 1 Then
                    ' When PATIENT_FLG or MNGITEM_FLG is 1, LEND_NUM is shown as the lending total
                    ' and the conditional count is set to 0, so btn018 stays disabled.
                    lbl015LSR010F030.Text = Format(cliResultDsp.LEND_NUM, "#,##0")
                    lbl017LSR010F030.Text = 0
                ElseIf cliResultDsp.MNGITEM_FLG = 1 Then
                    lbl015LSR010F030.Text = Format(cliResultDsp.LEND_NUM, "#,##0")
                    lbl017LSR010F030.Text = 0
                Else
                    ' With neither flag set, the total comes from getLendAllCount and LEND_NUM
                    ' becomes the conditional count. For example, a total of 1234 and LEND_NUM of
                    ' 12 show as "1,234" and "12".
                    Dim iCountAll As Integer = getLendAllCount(piSearch_No)
                    lbl015LSR010F030.Text = Format(iCountAll, "#,##0")
                    lbl017LSR010F030.Text = Format(cliResultDsp.LEND_NUM, "#,##0")
                End If

            End If

        Catch ex As Exception

            ' Errors go up to the Load handler, which reports them and closes the form.
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' 管理物候補取得
    ''' </summary>
    ''' <param name="iSearch_No">検索区分</param>
    ''' <remarks></remarks>
    Private Sub getMngItem_Cd(ByVal iSearch_No As Integer)
        log(clsSysMst.logLevel.logDBG, "getMngItem_Cd", "管理物候補取得")

        Try

            ' Each query opens its own clsDB, and Using releases it even when the query throws.
            Using cliDB As New XCM.clsDB(ctlConfigData, False)

                With cliDB

                    ' The inner query reduces this user's results for the search to distinct
                    ' managed-item codes, leaving out code '0'. The left join keeps codes with no
                    ' row in LTM_MNGITEM and gives them an empty name, and the rows are ordered by
                    ' DSPORDER, then by code.
                    Try
                        '検索条件
                        .setSQLDa( _
                            "SELECT" & _
                            "  RIG.MNGITEM_CD," & _
                            "  ISNULL(MI.MNGITEM_NM, '') AS MNGITEM_NM" & _
                            " FROM (" & _
                            "  (" & _
                            "   SELECT" & _
                            "    RI.MNGITEM_CD" & _
                            "   FROM LTT_RESULT_INFO RI" & _
                            "   WHERE RI.USER_CD = @USER_CD" & _
                            "     AND RI.SEARCH_NO = @SEARCH_NO" & _
                            "     AND RI.MNGITEM_CD <> '0'" & _
                            "   GROUP BY RI.MNGITEM_CD" & _
                            "  ) RIG" & _
                            "  LEFT JOIN LTM_MNGITEM MI" & _
                            "  ON  RIG.MNGITEM_CD = MI.MNGITEM_CD" & _
                            " )" & _
                            " ORDER BY DSPORDER, MNGITEM_CD" _
                            , False)

                        '検索パラメータ
                        .setParamDa("@USER_CD", clsDB.Enum_dbType.STRING)
                        .setValDa("@USER_CD", _userID)
                        .setParamDa("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                        .setValDa("@SEARCH_NO", iSearch_No)
                        ' Fills the table created in Load, which then becomes the combo's data
                        ' source; the combo is bound only if the table reference is still set.
                        .execQueryDa(pdtMngItem)

                        '管理物候補
                        If Not pdtMngItem Is Nothing Then

                            Me.cmb027LSR010F030.DataSource = pdtMngItem

                        End If

                    Catch ex As SqlClient.SqlException

                        Throw

                    Catch ex As Exception

                        Throw

                    End Try

                End With

            End Using

        Catch ex As Exception

            Throw

        End Try
    End Sub

    ''' <summary>
    ''' 管理物すべての貸出情報の件数を取得
    ''' </summary>
    ''' <param name="iSearch_No">検索番号</param>
    ''' <returns>管理物すべての貸出件数</returns>
    ''' <remarks></remarks>
    Private Function getLendAllCount(ByVal iSearch_No As Integer) As Integer
        log(clsSysMst.logLevel.logDBG, "getLendAllCount", _
            "管理物すべての貸出情報の件数を取得")

        ' Stays 0 when the query returns no row.
        Dim iCount As Integer = 0
        Try

            Using cliDB As New XCM.clsDB(ctlConfigData, False)

                With cliDB

                    Try

                        ' The subquery takes distinct patient, managed-item and serial triples
                        ' from this user's results, leaving out code '0'. The inner join counts
                        ' their matching rows in LTI_LENDINFO, so a triple with three lending
                        ' records adds 3 and one with none adds 0.
                        .setSQLDa( _
                            "SELECT" & _
                            " ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT" & _
                            " FROM (" & _
                            " SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                            " FROM LTT_RESULT_INFO" & _
                            " WHERE USER_CD = @USER_CD" & _
                            "   AND SEARCH_NO = @SEARCH_NO" & _
                            "   AND MNGITEM_CD <> '0'" & _
                            " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO" & _
                            " ) RI" & _
                            " INNER JOIN LTI_LENDINFO LI" & _
                            "  ON  LI.PATIENT_NO = RI.PATIENT_NO" & _
                            "  AND LI.MNGITEM_CD = RI.MNGITEM_CD" & _
                            "  AND LI.SERIAL_NO = RI.SERIAL_NO" _
                            , False)

                        '検索パラメータ
                        .setParamDa("@USER_CD", clsDB.Enum_dbType.STRING)
                        .setValDa("@USER_CD", _userID)
                        .setParamDa("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                        .setValDa("@SEARCH_NO", iSearch_No)

                        Using pdtCount As New DataTable

                            .execQueryDa(pdtCount)
                            If Not pdtCount Is Nothing Then
                                If pdtCount.Rows.Count > 0 Then
                                    ' The count is read as text and converted to Integer on
                                    ' assignment, so "57" becomes 57.
                                    iCount = pdtCount.Rows(0)("RCOUNT").ToString
                                End If
                            End If

                        End Using

                    Catch ex As SqlClient.SqlException
                        Throw

                    Catch ex As Exception
                        Throw

                    End Try

                End With

            End Using
            ' Returned only after the Using has released the database object.
            Return iCount
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コントロール設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setControl()
        log(clsSysMst.logLevel.logDBG, "setControl", "コントロール設定処理")

        Try

            ' Each list button is enabled when its count is nonzero and no more than
            ' PAGE_UPDOWN_CNT, and disabled when the count is "0" or above it. With PAGE_UPDOWN_CNT
            ' at 50, a count of 30 enables the button, while 0 or 120 disables it. The labels must
            ' already hold the counts written by setDspCnt.
            If lbl007LSR010F030.Text = "0" OrElse CInt(lbl007LSR010F030.Text) > CLng(ctlEnvData.getEnv(datEnv.Enum_ENV.PAGE_UPDOWN_CNT)) Then
                Me.btn008LSR010F030.Enabled = False
            Else
                Me.btn008LSR010F030.Enabled = True
            End If
            If lbl011LSR010F030.Text = "0" OrElse CInt(lbl011LSR010F030.Text) > CLng(ctlEnvData.getEnv(datEnv.Enum_ENV.PAGE_UPDOWN_CNT)) Then
                Me.btn012LSR010F030.Enabled = False
            Else
                Me.btn012LSR010F030.Enabled = True
            End If
            ' This one count drives both the all and the latest lending-history buttons; the
            ' conditional button follows lbl017 instead.
            If lbl015LSR010F030.Text = "0" OrElse CInt(lbl015LSR010F030.Text) > CLng(ctlEnvData.getEnv(datEnv.Enum_ENV.PAGE_UPDOWN_CNT)) Then
                Me.btn016LSR010F030.Enabled = False
                Me.btn019LSR010F030.Enabled = False
            Else
                Me.btn016LSR010F030.Enabled = True
                Me.btn019LSR010F030.Enabled = True
            End If
            If lbl017LSR010F030.Text = "0" OrElse CInt(lbl017LSR010F030.Text) > CLng(ctlEnvData.getEnv(datEnv.Enum_ENV.PAGE_UPDOWN_CNT)) Then
                Me.btn018LSR010F030.Enabled = False
            Else
                Me.btn018LSR010F030.Enabled = True
            End If

            ' 管理物件数が0件の場合
            If lbl011LSR010F030.Text = "0" Then

                ' Unlike the list buttons, lending, update and the combo ignore PAGE_UPDOWN_CNT
                ' and are disabled only by an exact "0". A count of 120 therefore keeps them
                ' enabled while the list button is off.
                Me.btn022LSR010F030.Enabled = False
                Me.btn024LSR010F030.Enabled = False
                Me.cmb027LSR010F030.Enabled = False

            Else

                Me.btn022LSR010F030.Enabled = True
                Me.btn024LSR010F030.Enabled = True
                Me.cmb027LSR010F030.Enabled = True

            End If

            ' 貸出履歴件数が0件の場合
            If lbl015LSR010F030.Text = "0" Then

                ' Return and return-reminder follow the total lending count in lbl015 under the
                ' same zero-only rule.
                Me.btn023LSR010F030.Enabled = False
                Me.btn025LSR010F030.Enabled = False

            Else

                Me.btn023LSR010F030.Enabled = True
                Me.btn025LSR010F030.Enabled = True

            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' フォームを閉じる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub closeForm()
        log(clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")

        Try

            ' Close raises FormClosing, which disposes the table and list forms and calls back the
            ' owner.
            Me.Close()

        Catch ex As Exception

            Throw

        End Try
    End Sub

#End Region

#Region "オーバーライド関数"
    ''' <summary>
    ''' 子画面処理後の処理(基底クラスをオーバーライド)
    ''' </summary>
    ''' <param name="ret">戻り項目</param>
    ''' <param name="de">データセットエントリー</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, de As System.Collections.DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")

        Try

            ' The key names the child that reported back and is matched against the C_ ids. Keys
            ' from the PRINELIN screens match no case, so returning from them leaves this form
            ' open and their references untouched.
            Select Case de.Key.ToString

                Case C_LSR010F040_ID

                    '基本一覧(LSR010F040)でパラメータセットが帰ってきたら一覧画面破棄
                    If Not Me.fLSR010F040 Is Nothing Then
                        ' The child list form is disposed and cleared whatever ret is; only an OK
                        ' result also sets the close flag and closes this form.
                        Me.fLSR010F040.Dispose()
                        Me.fLSR010F040 = Nothing
                    End If

                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        Me.setCloseFlg()
                        Me.closeForm()
                    End If

                Case C_LSR010F060_ID

                    '管理物一覧(LSR010F060)でパラメータセットが帰ってきたら一覧画面破棄
                    If Not Me.fLSR010F060 Is Nothing Then
                        ' Same handling as the basic list, for the managed-item list.
                        Me.fLSR010F060.Dispose()
                        Me.fLSR010F060 = Nothing
                    End If
                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        Me.setCloseFlg()
                        Me.closeForm()
                    End If

                Case C_LSR010F080_ID

                    '貸出履歴一覧(LSR010F080)でパラメータセットが帰ってきたら一覧画面破棄
                    If Not Me.fLSR010F080 Is Nothing Then
                        ' One case covers all three lending-history modes, because they share the
                        ' same form id and field.
                        Me.fLSR010F080.Dispose()
                        Me.fLSR010F080 = Nothing
                    End If

                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        Me.setCloseFlg()
                        Me.closeForm()
                    End If

            End Select

        Catch ex As Exception

            Throw

        End Try

    End Sub


    ''' <summary>
    ''' F12キーが押された時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")

        Try

            ' AutoValidate is turned off before closing, so control validation does not run when
            ' the form is closed with F12.
            MyBase.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.closeForm()

            Return True

        Catch ex As Exception

            Throw

        End Try

    End Function

#End Region

End Class
