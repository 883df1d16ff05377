' Handles the events of a form with two grids: dgv013 holds managed items and dgv017 holds lending
' rows. The constructors set the patient number and mode. Load then builds the helper objects,
' sets the title for that mode, and registers a start status. It also applies each grid's column
' layout, using the user's saved layout first and the defaults second. Header clicks re-sort a
' grid while keeping dgv013's current row. A first-column click on dgv013 opens a history form,
' and other buttons open item, split or column-selection forms. FormClosing saves the layout
' unless pbExclusive is set, disposes everything and hands control back to the owner form through
' backForm. The flags pLoadFlg and pbExclusive, shared across these handlers, decide which steps
' run.
Imports XCM.frmBase
Imports XCM.clsSysMst
Imports XCM.clsXCM
Imports XSP.clsGeneric
Imports XSP.clsBase
Imports XSP.clsGenericSQL
Imports XSP.clsConst

Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "ローカル定数"
    '''<summary>非表示項目（管理物）</summary>
    ' (PRINELIN010F050.2.vb で宣言済み) Private ReadOnly NotSetClm_Mng As String() = {CST_CLM_DGV013_MNGITEM, "c02013PRINELIN010F050", CST_CLM_DGV013_KBN1, CST_CLM_DGV013_KBN2}
    '''<summary>非表示項目（貸出）</summary>
    ' (PRINELIN010F050.2.vb で宣言済み) Private ReadOnly NotSetClm_Lend As String() = {CST_CLM_DGV017_MNGITEM, "c02017PRINELIN010F050", CST_CLM_DGV017_KBN1, CST_CLM_DGV017_KBN2}
#End Region

#Region "プロパティ変数"
    'モード情報

    '別画面

    'フォーム間情報保持
    ' (PRINELIN010F050.2.vb で宣言済み) Private retStrExeFlg As Enum_FormReturn = Enum_FormReturn.NONE
#End Region

#Region "List、テーブル"

#End Region

#Region "二重表示防止保持情報"
#End Region

#Region "クラス"
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ（更新）
    ''' </summary>
    ''' <param name="pPantientNo"></param>
    ''' <param name="eMode"></param>
    ''' <param name="pMngitem"></param>
    ''' <param name="pSerial"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pPantientNo As String, ByVal eMode As PRINELIN010F050.Enum_PRINELIN010F050_Mode, ByVal pMngitem As String, ByVal pSerial As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' The first constructor argument is stored as pValuePatientNo. A non-empty value takes the
        ' update path in Load, and Shown then does not open XSP170F010.
        pValuePatientNo = pPantientNo
        ' In Load, the mode only chooses the title, caption and close-button text: eBunsatu gets
        ' the PRINELIN010F010 title and close text, and every other mode gets the reference title
        ' and end text.
        pValueMode = eMode
        pValueMngItemCd = pMngitem
        pValueSerialNo = pSerial

    End Sub

    ''' <summary>
    ''' コンストラクタ（参照）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' An empty patient number makes Load call setStartStatus(True) instead of the
        ' patient-specific overload.
        pValuePatientNo = String.Empty
        ' eSansyou is not eBunsatu, so Load takes its Case Else branch, with the fixed 参照 caption
        ' and end-button text.
        pValueMode = Enum_PRINELIN010F050_Mode.eSansyou

    End Sub

#End Region

#Region "フォームロード時処理"
    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmPRINELIN010F050_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        log(logLevel.logDBG, NameOf(frmPRINELIN010F050_Load), "画面ロード START")

        ' Only needed while the grid heights are set; the Finally releases it on both success and
        ' failure.
        Dim cliGridStyle As XSP.clsGridStyle = Nothing              'グリッドスタイル設定用クラス
        Try
            ' Every helper is created before the first step that can fail for business reasons.
            ' FormClosing disposes five of them and clears them all, with null checks in case
            ' creation itself threw.
            cliGridStyle = New XSP.clsGridStyle
            cliLNM_BASICINFO = New XCM.clsXTI_BASICINFO
            cliXTM_GENDER = New XSP.clsXTM_GENDER
            cliPRINELIN_CALENDER = New XSP.clsCalender
            cliPRINELIN_LENDFREEITEM = New XSP.clsLTM_LENDFREEITEM
            cliPRINELIN_MNGITEM = New XSP.clsLTM_MNGITEM
            cliGridSort = New XSP.clsGridSort
            cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST
            ' Result list that FormClosing hands to the owner as the value of a DictionaryEntry
            ' keyed by this form's name.
            retArData = New ArrayList
            'パラメータ設定
            mFrm = CType(Me.Owner, frmBase)

            '■タイトル、ボタン設定
            Select Case pValueMode
                ' Only eBunsatu gets the PRINELIN010F010 title and close text; eSansyou and any
                ' other mode fall to Case Else.
                Case Enum_PRINELIN010F050_Mode.eBunsatu
                    Title = CST_TITLE_PRINELIN010F010
                    Me.Text = CST_NAME_PRINELIN010F010
                    Me.btn007PRINELIN000F010.Text = CST_BTNTEXT_CLOSE
                Case Else
                    Title = CST_TITLE_PRINELIN010F090
                    ' Fixed caption, unlike the constant used for eBunsatu.
                    Me.Text = "【参照】明細一覧"                  'フォームジャンプ時、強制的にタブを開いた時の画面名
                    Me.btn007PRINELIN000F010.Text = CST_BTNTEXT_END
            End Select

            '■起動状態設定
            ' --- 更新、新規 --- 排他制御保持情報設定（更新時）
            If String.IsNullOrEmpty(pValuePatientNo) Then
                ' --- 新規
                If setStartStatus(True) = False Then
                    'Closeメッセージ表示後閉じる
                    '通常フォームClose時、最後に前の画面に戻るためsetCancelFlgをTrueにする
                    If (mFrm IsNot Nothing) Then
                        ' Asks the owner to return to its previous screen once this form closes.
                        mFrm.setCancelFlg(True)
                    End If

                    ' pbExclusive makes FormClosing skip the layout save and delStartStatus,
                    ' because no start status was registered.
                    pbExclusive = True
                    ' Ends the form with an error result; Exit Sub then skips all grid setup
                    ' below, so the grids keep their designer state.
                    EndProc(Enum_FormReturn.ERROR)
                    Exit Sub
                End If
            Else
                ' --- 更新 --- 排他制御保持情報設定（更新時）
                If setStartStatus(pValuePatientNo) = False Then

                    '通常フォームClose時、最後に前の画面に戻るためsetCancelFlgをTrueにする
                    mFrm.setCancelFlg(True)
                    'Closeメッセージ表示後閉じる
                    pbExclusive = True
                    ' Same exit as the new-start path, but for the patient-specific start status.
                    EndProc(Enum_FormReturn.ERROR)
                    Exit Sub

                End If
            End If

            'ロードフラグFALSE（フォームの初期表示イベントにてフォーカス設定後にFALSEにする運用ルール）
            pLoadFlg = False
            'グリッド初期色適用
            colorSelectBack = dgv013PRINELIN010F050.DefaultCellStyle.SelectionBackColor
            ' Default colors of dgv013 are captured once, after the start-status checks pass;
            ' FormClosing resets these fields.
            colorSelectFore = dgv013PRINELIN010F050.DefaultCellStyle.SelectionForeColor
            colorBack = dgv013PRINELIN010F050.DefaultCellStyle.BackColor
            colorFore = dgv013PRINELIN010F050.DefaultCellStyle.ForeColor

            'グリッドスタイルの設定（dgv013PRINELIN010F050）
            cliGridStyle.setGridHeight(dgv013PRINELIN010F050)        'グリッドスタイルの設定
            'グリッドスタイルの設定（dgv017PRINELIN010F050）
            cliGridStyle.setGridHeight(dgv017PRINELIN010F050)        'グリッドスタイルの設定

            '画面項目設定
            arXTM_ITEMLIST_Mng = cliXTM_ITMSEL_LIST.getDispDefaultClm(Me.Name, dgv013PRINELIN010F050.Name)
            ' Default column lists per grid, keyed by form name and grid name; the column-setting
            ' buttons later pass them to XSP040F010.
            arXTM_ITEMLIST_Lend = cliXTM_ITMSEL_LIST.getDispDefaultClm(Me.Name, dgv017PRINELIN010F050.Name)
            '初期表示状態の取得
            arXTM_SELECTLIST_Mng = cliXTM_ITMSEL_LIST.getDispClm(Me.Name, dgv013PRINELIN010F050.Name, _userID)
            ' The user's own saved layout for each grid, keyed additionally by _userID;
            ' FormClosing writes back to the same key.
            arXTM_SELECTLIST_Lend = cliXTM_ITMSEL_LIST.getDispClm(Me.Name, dgv017PRINELIN010F050.Name, _userID)
            '項目の表示
            Select Case True
                ' Select Case True takes the first true branch. If the user has a saved layout it
                ' wins; if that is Nothing but defaults exist, the defaults apply; if both are
                ' Nothing, the designer columns stay.
                Case Not (arXTM_SELECTLIST_Mng Is Nothing)
                    cliXTM_ITMSEL_LIST.setDispClm(dgv013PRINELIN010F050, arXTM_SELECTLIST_Mng)
                Case Not (arXTM_ITEMLIST_Mng Is Nothing)
                    cliXTM_ITMSEL_LIST.setDispClm(dgv013PRINELIN010F050, arXTM_ITEMLIST_Mng)
                Case Else

            End Select
            Select Case True
                ' Same priority for dgv017: saved layout first, then defaults, otherwise
                ' unchanged.
                Case Not (arXTM_SELECTLIST_Lend Is Nothing)
                    cliXTM_ITMSEL_LIST.setDispClm(dgv017PRINELIN010F050, arXTM_SELECTLIST_Lend)
                Case Not (arXTM_ITEMLIST_Lend Is Nothing)
                    cliXTM_ITMSEL_LIST.setDispClm(dgv017PRINELIN010F050, arXTM_ITEMLIST_Lend)
                Case Else

            End Select

            ' Runs after column visibility has been applied to both grids.
            setColumns()
        Catch ex As Exception
            'フォームロード時エラー時のダイアログ表示
            ErrorProc(ex, True)

            ' pLoadFlg is cleared only after the start-status step succeeds, so a True value here
            ' means the failure came earlier. pbExclusive then stops FormClosing from saving the
            ' layout or calling delStartStatus.
            If pLoadFlg Then
                'ロード時、排他制御でエラーになった場合
                pbExclusive = True
            End If
            ' The owner is checked here because the exception may have happened before mFrm was
            ' set.
            If Me.Owner IsNot Nothing Then
                CType(Me.Owner, frmBase).setCancelFlg(True)
            End If
            'アラートメッセージ表示
            EndProc(Enum_FormReturn.ERROR)
        Finally
            'メモリ解放
            cliGridStyle = Nothing

        End Try

    End Sub
#End Region

#Region "患者番号クリック時処理"
    ''' <summary>
    ''' 患者番号クリック時処理（経過記録選択）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>クリックイベント</remarks>
    Private Sub btn002PRINELIN010F050_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn002PRINELIN010F050.Click

        ' Opens XSP070F010 in select mode for the patient number shown on the button.
        log(logLevel.logDBG, NameOf(btn002PRINELIN010F050_Click), "患者番号クリック START")

        Try
            Me.Cursor = Cursors.WaitCursor
            'XSP070F010を生成する
            fXSP070F010 = Nothing                    '初期化
            ' The button's current text is the second argument. The field is replaced on each
            ' click, so FormClosing disposes only the latest instance.
            fXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, btn002PRINELIN010F050.Text, Nothing, False)
            'フォーム起動
            nextForm(fXSP070F010)

        Catch ex As Exception
            ' The Finally still restores the default cursor after an error.
            ErrorProc(ex, True)

        Finally
            'メモリ解放
            Me.Cursor = Cursors.Default

        End Try

    End Sub
#End Region

#Region "ヘッダークリック時処理"
    ''' <summary>
    ''' ヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
                                Handles dgv013PRINELIN010F050.ColumnHeaderMouseClick,
                                        dgv017PRINELIN010F050.ColumnHeaderMouseClick

        log(logLevel.logDBG, NameOf(dgv_ColumnHeaderMouseClick), "ヘッダークリック START")

        Me.Cursor = Cursors.WaitCursor
        Dim alSort As ArrayList = Nothing                               'ソート指定
        Try

            ' Sorting continues only when the header clicked is one of three columns named by that
            ' grid's MNGITEM, KBN1 and KBN2 constants. Any other column, the row-header column
            ' (index -1) or an unknown sender leaves through Exit Sub, and the Finally still
            ' resets the cursor.
            alSort = New ArrayList

            '対象のグリッドビューの設定
            Select Case CType(sender, DataGridView).Name

                '管理物表示グリッド
                Case dgv013PRINELIN010F050.Name

                    '非表示項目判定
                    If e.ColumnIndex >= 0 AndAlso
                        (dgv013PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV013_MNGITEM OrElse        '管理項目名称
                        dgv013PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV013_KBN1 OrElse            '区分①
                        dgv013PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV013_KBN2) Then            '区分②
                    Else
                        'クリックされた項目が非表示項目以外の場合、処理を抜ける
                        Exit Sub

                    End If
                ' dgv017 uses its own DGV017 constants for the same three-column check.
                Case dgv017PRINELIN010F050.Name

                    '非表示項目判定
                    If e.ColumnIndex >= 0 AndAlso
                        (dgv017PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV017_MNGITEM OrElse        '管理項目名称
                        dgv017PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV017_KBN1 OrElse            '区分①
                        dgv017PRINELIN010F050.Columns(e.ColumnIndex).Name = CST_CLM_DGV017_KBN2) Then            '区分②
                    Else
                        'クリックされた項目が非表示項目以外の場合、処理を抜ける
                        Exit Sub

                    End If
                ' A sender that is neither grid changes nothing.
                Case Else
                    Exit Sub

            End Select

            '表示する行を保持
            setSelRowValueSave()
            '対象のグリッドビューごとに処理
            Select Case CType(sender, DataGridView).Name

                '管理物表示グリッド
                Case dgv013PRINELIN010F050.Name

                    ' setSelRowValueSave has already saved dgv013's current row, whichever grid
                    ' was clicked. Clearing cliGridSort leaves only the clicked column's rule
                    ' registered.
                    cliGridSort.Clear()         '初期化

                    ' The first key is the clicked column's bound field, with sort type NONE,
                    ' followed by fixed keys VOLUMEKEY_PEARENT and SERIAL_NO, both ascending.
                    alSort.Add(New DictionaryEntry(dgv013PRINELIN010F050.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.NONE))
                    alSort.Add(New DictionaryEntry("VOLUMEKEY_PEARENT", XSP.clsGridSort.Enum_SortType.ASC))
                    alSort.Add(New DictionaryEntry("SERIAL_NO", XSP.clsGridSort.Enum_SortType.ASC))
                    cliGridSort.Add(dgv013PRINELIN010F050.Columns(e.ColumnIndex).Name, alSort)               'ソート対象の条件登録
                    ' The column name passed here matches the key under which alSort was
                    ' registered.
                    cliGridSort.SortRow(dgv013PRINELIN010F050, dgv013PRINELIN010F050.Columns(e.ColumnIndex).Name, e.ColumnIndex)      'ソート

                Case dgv017PRINELIN010F050.Name

                    cliGridSort.Clear()         '初期化

                    alSort.Add(New DictionaryEntry(dgv017PRINELIN010F050.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.NONE))
                    alSort.Add(New DictionaryEntry("VOLUMEKEY_PEARENT", XSP.clsGridSort.Enum_SortType.ASC))
                    alSort.Add(New DictionaryEntry("SERIAL_NO", XSP.clsGridSort.Enum_SortType.ASC))
                    ' dgv017 adds LENDSERIAL_NO descending as a fourth key after the three used
                    ' for dgv013.
                    alSort.Add(New DictionaryEntry("LENDSERIAL_NO", XSP.clsGridSort.Enum_SortType.DESC))
                    cliGridSort.Add(dgv017PRINELIN010F050.Columns(e.ColumnIndex).Name, alSort)               'ソート対象の条件登録
                    cliGridSort.SortRow(dgv017PRINELIN010F050, dgv017PRINELIN010F050.Columns(e.ColumnIndex).Name, e.ColumnIndex)      'ソート

                ' No third grid exists, so nothing happens here.
                Case Else
                    '後日の拡張用

            End Select

            '行を復旧
            setSelRowValueLoad()
            'GrdにBackColorを設定
            setBackColorGrd(False)

        Catch ex As Exception
            ' An error skips setSelRowValueLoad and setBackColorGrd, so the current row and colors
            ' may stay as they were after the sort.
            ErrorProc(ex, True)
        Finally
            'メモリ解放
            Me.Cursor = Cursors.Default
            ' The Exit Sub statements inside the Try also pass through here, so the cursor and the
            ' list are reset on every path.
            If Not (alSort Is Nothing) Then
                alSort.Clear()
            End If
            alSort = Nothing

        End Try

    End Sub
#End Region

#Region "項目別グリッドでの矢印キーイベント"
    ''' <summary>
    ''' 項目別グリッドでの矢印キーイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv013PRINELIN010F050_KeyDown(sender As Object, e As KeyEventArgs) _
                                   Handles dgv013PRINELIN010F050.KeyDown
        Try
            ' Arrow keys are marked handled, so dgv013 does not use them to move its current cell;
            ' other keys pass through.
            log(logLevel.logDBG, NameOf(dgv013PRINELIN010F050_KeyDown), "グリッドでの矢印キーイベント START")
            Select Case e.KeyCode
                Case Keys.Down,
                     Keys.Up,
                     Keys.Right,
                     Keys.Left
                    e.Handled = True
            End Select
        Catch ex As Exception
            ' Errors go to the caller unchanged.
            Throw
        End Try
    End Sub
#End Region

#Region "画面表示イベント"
    ''' <summary>
    ''' 画面（フォーム）の初期表示完了イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F050_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        log(logLevel.logDBG, NameOf(PRINELIN010F050_Shown), "画面表示 START")
        Try
            'フォーム再表示
            repaint()

            'フォーカス制御
            dgv013PRINELIN010F050.Focus()
            ' Focus plus Select makes dgv013 the active control once the form is first shown.
            dgv013PRINELIN010F050.Select()

            '画面表示（中）フラグOFF
            pShowMode = False

            ' Only when pValuePatientNo is Nothing or empty, which is always the case for the
            ' parameterless constructor.
            If String.IsNullOrEmpty(pValuePatientNo) Then
                exeShownXSP170F010()
            End If

        Catch ex As Exception
            ' Errors from the repaint, focus or XSP170F010 steps are reported without closing the
            ' form.
            ErrorProc(ex, True)
        Finally

        End Try
    End Sub

#Region "終了ボタンクリック時処理"
    ''' <summary>
    ''' 終了ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click

        ' Only asks the form to close; saving and disposal happen in FormClosing.
        log(logLevel.logDBG, NameOf(btn007PRINELIN000F010_Click), "終了ボタン START")

        Try
            'フォームを閉じる
            closeForm()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region
#End Region

#Region "画面クローズ"
    ''' <summary>
    ''' A nested Try does the work. The inner part saves the layout and disposes; its Finally always
    ''' marks the form closed and returns to the owner. The outer Finally always clears the fields.
    ''' e.Cancel is never set, so the close always proceeds.
    ''' </summary>
    Private Sub PRINELIN010F050_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        log(logLevel.logDBG, NameOf(PRINELIN010F050_FormClosing), "メモリ解放用 START")
        Dim dnrFrmSet As New DictionaryEntry()                  'フォーム格納用

        Try
            Try
                ' Built first, so backForm receives the form name and result list even if a later
                ' step throws.
                dnrFrmSet = New DictionaryEntry(Me.Name, retArData)

                '画面終了後処理
                If pbExclusive = False Then '排他制御発生時は先頭でreturnしているので更新処理はされない
                    '表示項目情報の更新
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv013PRINELIN010F050.Name, dgv013PRINELIN010F050, NotSetClm_Mng)
                    ' The current column layout of each grid is saved per user, leaving out the
                    ' NotSetClm column lists. delStartStatus follows only on this path, matching
                    ' the start status registered in Load.
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv017PRINELIN010F050.Name, dgv017PRINELIN010F050, NotSetClm_Lend)
                    '起動状態設定
                    delStartStatus()
                End If

                'データセットKill
                If Not cliLNM_BASICINFO Is Nothing Then
                    ' Each dispose is null-checked because the Load Catch also closes the form,
                    ' possibly before every object exists.
                    cliLNM_BASICINFO.Dispose()
                End If

                If Not cliXTM_GENDER Is Nothing Then
                    cliXTM_GENDER.Dispose()
                End If

                If Not cliPRINELIN_CALENDER Is Nothing Then
                    cliPRINELIN_CALENDER.Dispose()
                End If

                If Not cliPRINELIN_LENDFREEITEM Is Nothing Then
                    cliPRINELIN_LENDFREEITEM.Dispose()
                End If

                If Not cliPRINELIN_MNGITEM Is Nothing Then
                    cliPRINELIN_MNGITEM.Dispose()
                End If

                ' Child form fields are non-null only if that form was opened at least once.
                If Not fPRINELIN010F070 Is Nothing Then
                    fPRINELIN010F070.Dispose()
                End If

                If Not fPRINELIN010F030 Is Nothing Then
                    fPRINELIN010F030.Dispose()
                End If

                If Not fPRINELIN010F060 Is Nothing Then
                    fPRINELIN010F060.Dispose()
                End If

                If Not fXSP070F010 Is Nothing Then
                    fXSP070F010.Dispose()
                End If

                If Not fXSP170F010 Is Nothing Then
                    fXSP170F010.Dispose()
                End If

                If Not fXSP040F010 Is Nothing Then
                    fXSP040F010.Dispose()
                End If

                '各グリッドに割り当てているデータテーブルの削除
                If dgv013PRINELIN010F050.DataSource IsNot Nothing Then
                    ' DataSource is taken to be a DataTable; any other type makes CType throw, and
                    ' the inner Catch reports it.
                    CType(dgv013PRINELIN010F050.DataSource, DataTable).Dispose()
                End If

                If dgv017PRINELIN010F050.DataSource IsNot Nothing Then
                    CType(dgv017PRINELIN010F050.DataSource, DataTable).Dispose()
                End If

            Catch ex As Exception
                ErrorProc(ex, True)
            Finally
                ' Runs even when saving or disposal failed, so the owner always gets control back.
                setCloseFlg()
                'アクティブフォーム、再起動
                If mFrm IsNot Nothing Then
                    mFrm.Select()
                    ' The owner receives retStrExeFlg together with the form name and result list.
                    mFrm.backForm(Nothing, retStrExeFlg, dnrFrmSet)
                End If
            End Try

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            'メモリ解放
            dnrFrmSet = New DictionaryEntry
            ' Fields are cleared only after backForm has used mFrm and dnrFrmSet.
            mFrm = Nothing
            pValuePatientNo = Nothing
            cliLNM_BASICINFO = Nothing
            cliXTM_GENDER = Nothing
            cliPRINELIN_CALENDER = Nothing
            cliPRINELIN_LENDFREEITEM = Nothing
            cliPRINELIN_MNGITEM = Nothing
            fPRINELIN010F070 = Nothing
            fPRINELIN010F030 = Nothing
            fPRINELIN010F060 = Nothing
            fXSP070F010 = Nothing
            fXSP170F010 = Nothing
            fXSP040F010 = Nothing
            retArData = Nothing
            retStrExeFlg = Enum_FormReturn.NONE
            pLoadFlg = False
            flgChecked = False
            colorSelectBack = Nothing           'グリッド用 デフォルト背景色（選択）
            colorSelectFore = Nothing           'グリッド用 デフォルト表示色（選択）
            colorBack = Nothing                 'グリッド用 デフォルト背景色
            colorFore = Nothing                 'グリッド用 デフォルト表示色
            datPRINELIN_BASICINFO = Nothing
            ' Grids are unbound after their tables were disposed above.
            dgv013PRINELIN010F050.DataSource = Nothing
            dgv017PRINELIN010F050.DataSource = Nothing

        End Try
    End Sub
#End Region

#Region "分冊ボタンクリック時処理"
    ''' <summary>
    ''' 分冊ボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn012PRINELIN010F050_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn012PRINELIN010F050.Click

        ' Opens PRINELIN010F030 for the selected row of dgv013.
        log(logLevel.logDBG, NameOf(btn012PRINELIN010F050_Click), "分冊ボタン START")

        Dim pSerial As String = Nothing               'シリアル№
        Dim pMngitem As String = Nothing               '管理項目ＣＤ
        Dim curRow As String = Nothing                 '選択行

        Dim bms As BindingManagerBase = Nothing         'バインディングマネージャー
        Dim dtr As DataRowView = Nothing                'データローカルバインディングテーブル行オブジェクト
        Dim dtb As DataRow = Nothing                    'データローカルバインディングテーブル行
        Dim PRINELIN010F050_MngInfo As datPRINELIN010F050_MngInfo_Latest = Nothing                      'データアクセスクラスのデータセット

        Try
            Me.Cursor = Cursors.WaitCursor

            ' getCurrentRow returns text; "-1" means no row is selected, and CDbl converts it for
            ' the check.
            curRow = getCurrentRow(dgv013PRINELIN010F050)
            '選択行なしチェック
            If CDbl(curRow) = -1 Then
                Exit Sub
            End If

            ' The BindingContext lookup with the grid's DataSource and DataMember returns the same
            ' currency manager the grid uses, so Current is the selected row.
            bms = Me.dgv013PRINELIN010F050.BindingContext(Me.dgv013PRINELIN010F050.DataSource, Me.dgv013PRINELIN010F050.DataMember)
            '選択行のデータバインディングテーブル行の取得
            dtr = CType(bms.Current, DataRowView)
            dtb = dtr.Row

            With dtb
                'PRINELIN010F030を起動する
                If exeShownPRINELIN010F030(.Item("MNGITEM_CD").ToString(), .Item("VOLUMEKEY_PEARENT").ToString) = False Then

                End If
            End With

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            'メモリ解放
            bms = Nothing
            dtr = Nothing
            dtb = Nothing
            pSerial = Nothing
            pMngitem = Nothing
            curRow = Nothing
            ' Also reached through the early Exit Sub, so the cursor is always restored.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region "グリッドクリック時処理（管理物情報表示）"
    ''' <summary>
    ''' グリッドクリック時処理（管理物情報表示）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv013PRINELIN010F050_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv013PRINELIN010F050.CellClick

        Try

            ' Clicks are ignored while pLoadFlg is True.
            If pLoadFlg Then
                Exit Sub
            End If

            log(logLevel.logDBG, NameOf(dgv013PRINELIN010F050_CellClick), "グリッドクリック（管理物情報表示） START")

            ' Clicks on header cells (index -1) are ignored.
            If e.RowIndex <= -1 OrElse e.ColumnIndex <= -1 Then
                Exit Sub
            End If

            'グリッドの一時表示を停止し画面レスポンスを改善する
            Me.SuspendLayout()

            'データベースデータ取得用の変数宣言-------------------------
            Dim strPATIENT_NO_DB As String = Nothing                             '患者番号
            Dim MNGITEM_CD_DB As String = Nothing                                '管理物品コード
            Dim strSerialNo_DB As String = Nothing                               'シリアル番号
            Dim curRow As String = Nothing                                       '選択行

            Dim bms As BindingManagerBase = Nothing                             'バインディングマネージャー
            Dim dtr As DataRowView = Nothing                                    'データローカルバインディングテーブル行オブジェクト
            Dim dtb As DataRow = Nothing                                        'データローカルバインディングテーブル行

            Try
                ' The grid is recolored for any body-cell click. The history form opens only when
                ' the click is in column 0 and the row index is within range.
                Me.Cursor = Cursors.WaitCursor

                'GrdにBackColorを設定
                setBackColorGrd(True)

                'データの取得（データテーブルの場合）
                If Not dgv013PRINELIN010F050 Is Nothing AndAlso dgv013PRINELIN010F050.Rows.Count > e.RowIndex AndAlso e.ColumnIndex = 0 Then

                    '選択行番号が'-1'の場合、処理を行わない
                    curRow = getCurrentRow(dgv013PRINELIN010F050)
                    ' Exit Sub here still runs the inner Finally, so ResumeLayout balances the
                    ' earlier SuspendLayout.
                    If CDbl(curRow) = -1 Then
                        Exit Sub
                    End If

                    '選択行のデータバインディングテーブル行の取得
                    bms = Me.dgv013PRINELIN010F050.BindingContext(Me.dgv013PRINELIN010F050.DataSource, Me.dgv013PRINELIN010F050.DataMember)
                    dtr = CType(bms.Current, DataRowView)
                    dtb = dtr.Row

                    With dtb

                        ' Patient, item code and serial come from the bound DataRow, not from cell
                        ' text, so hidden or reordered columns do not matter.
                        strPATIENT_NO_DB = .Item("PATIENT_NO").ToString()

                        MNGITEM_CD_DB = .Item("MNGITEM_CD").ToString()

                        strSerialNo_DB = .Item("SERIAL_NO").ToString()

                    End With

                    'その他 履歴参照
                    fPRINELIN010F060 = Nothing                                 'その他 履歴参照
                    ' Opens in eHistoryReference mode. SERIAL_NO text goes through CInt, so a
                    ' non-numeric value throws to the outer Catch.
                    fPRINELIN010F060 = New PRINELIN010F060(PRINELIN010F060.Enum_ShowMode.eHistoryReference, strPATIENT_NO_DB, MNGITEM_CD_DB, CInt(strSerialNo_DB), False, False)
                    If nextForm(fPRINELIN010F060) Then

                    End If


                End If

            Catch ex As Exception
                ' Rethrown after the inner Finally restores layout and cursor; the outer Catch
                ' shows it.
                Throw

            Finally
                '画面の表示を元に戻す
                Me.ResumeLayout()

                'メモリ解放
                bms = Nothing                            'バインディングマネージャー
                dtr = Nothing                            'データローカルバインディングテーブル行オブジェクト
                dtb = Nothing                            'データローカルバインディングテーブル行

                strPATIENT_NO_DB = Nothing                             '患者番号
                MNGITEM_CD_DB = Nothing                                '管理物品コード
                strSerialNo_DB = Nothing                               'シリアル番号
                curRow = Nothing                                       '選択行

                Me.Cursor = Cursors.Default

            End Try

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "スプリット移動時処理"
    ''' <summary>
    ''' スプリット移動時処理(退避)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spl008PRINELIN010F050_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spl008PRINELIN010F050.SplitterMoved

        Try
            'フォームロード時実行されるためロードするフラグの中にいること
            If pLoadFlg Then
                ' The event can fire while the form is loading, so it is ignored until pLoadFlg is
                ' cleared.
                Exit Sub
            End If

            log(logLevel.logDBG, NameOf(spl008PRINELIN010F050_SplitterMoved), "スピリット制御 START")

            'グリッドサイズは親のテーブルサイズと同じにすると操作に見栄えがよい
            If tlp009PRINELIN010F050.Controls.Count > 0 Then
                ' Each grid's height follows the second control of its table layout panel.
                dgv013PRINELIN010F050.Height = tlp009PRINELIN010F050.Controls(1).Size.Height
            End If
            If tlp014PRINELIN010F050.Controls.Count > 0 Then
                dgv017PRINELIN010F050.Height = tlp014PRINELIN010F050.Controls(1).Size.Height
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' 表示項目（明細一覧）の設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn018PRINELIN010F050_Click(sender As Object, e As EventArgs) _
                                                Handles btn018PRINELIN010F050.Click

        log(logLevel.logDBG, NameOf(btn018PRINELIN010F050_Click), "表示項目（明細一覧）ボタンクリック START")

        Try
            Me.Cursor = Cursors.WaitCursor
            '表示項目選択画面の起動処理
            exeShownXSP040F010(dgv013PRINELIN010F050, arXTM_ITEMLIST_Mng)


        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            '後処理
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' 表示項目（貸出一覧）の設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn019PRINELIN010F050_Click(sender As Object, e As EventArgs) _
                                                Handles btn019PRINELIN010F050.Click

        log(logLevel.logDBG, NameOf(btn019PRINELIN010F050_Click), "表示項目（貸出一覧）ボタンクリック START")

        Try
            Me.Cursor = Cursors.WaitCursor
            '表示項目選択画面の起動処理
            exeShownXSP040F010(dgv017PRINELIN010F050, arXTM_ITEMLIST_Lend)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            '後処理
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#Region "グリッド行選択関連"
    ''' <summary>
    ''' Saves dgv013's current row keys into pSelValuePatientNo, pSelValueMngitemCd and
    ''' pSelValueSerialNo. With no rows or no current cell it does nothing and the earlier values
    ''' stay.
    ''' </summary>
    Private Sub setSelRowValueSave()
        log(logLevel.logDBG, NameOf(setSelRowValueSave), "行選択情報保持 START")
        Dim drwPRINELIN010F050 As DataRow = Nothing  'list用データロー
        Try
            If dgv013PRINELIN010F050.Rows.Count < 1 Then
                Exit Sub
            End If
            If dgv013PRINELIN010F050.CurrentCell Is Nothing Then
                Exit Sub
            End If
            drwPRINELIN010F050 = CType(dgv013PRINELIN010F050.CurrentRow.DataBoundItem, DataRowView).Row
            With drwPRINELIN010F050
                pSelValuePatientNo = .Item("PATIENT_NO").ToString
                pSelValueMngitemCd = .Item("MNGITEM_CD").ToString
                ' CInt on SERIAL_NO throws if the field is DBNull or non-numeric, and the caller
                ' handles it.
                pSelValueSerialNo = CInt(.Item("SERIAL_NO"))
            End With
        Catch ex As Exception
            Throw
        Finally
            drwPRINELIN010F050 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reverse of setSelRowValueSave; it runs after sorting so dgv013 points at the same data row.
    ''' </summary>
    Private Sub setSelRowValueLoad()
        log(logLevel.logDBG, NameOf(setSelRowValueLoad), "行選択情報復活 START")
        Dim drwPRINELIN010F050 As DataRow = Nothing  'list用データロー
        Try
            If dgv013PRINELIN010F050.Rows.Count > 0 Then
                ' After any sort, the current cell moves to the row matching the values kept by
                ' setSelRowValueSave. If no row matches, the first row is used.
                Dim idxSel As Integer = 0
                For Each dgvRow As DataGridViewRow In dgv013PRINELIN010F050.Rows
                    ' Rows not bound to a DataRowView, such as a new-row placeholder, cannot match
                    ' and are skipped.
                    If Not TypeOf dgvRow.DataBoundItem Is DataRowView Then
                        Continue For
                    End If
                    drwPRINELIN010F050 = CType(dgvRow.DataBoundItem, DataRowView).Row
                    With drwPRINELIN010F050
                        ' All three keys are compared as text, so a saved serial of 5 matches a
                        ' SERIAL_NO whose text is "5".
                        If .Item("PATIENT_NO").ToString = pSelValuePatientNo AndAlso
                            .Item("MNGITEM_CD").ToString = pSelValueMngitemCd AndAlso
                            .Item("SERIAL_NO").ToString = pSelValueSerialNo.ToString Then
                            idxSel = dgvRow.Index
                            Exit For
                        End If
                    End With
                Next
                ' The current cell goes to column 0 of the matched row, or of row 0 when nothing
                ' matched.
                dgv013PRINELIN010F050.CurrentCell = dgv013PRINELIN010F050.Rows(idxSel).Cells(0)
                ' Scrolls so the selected row is the first one visible.
                dgv013PRINELIN010F050.FirstDisplayedScrollingRowIndex = idxSel
            End If
        Catch ex As Exception
            Throw
        Finally
            drwPRINELIN010F050 = Nothing
        End Try
    End Sub

#End Region

End Class
