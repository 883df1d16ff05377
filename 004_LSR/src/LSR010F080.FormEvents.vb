' Event handlers for a result list screen that inherits LSR000F020 and runs under an owner form.
' Load creates the helper objects and checks the search condition and the result count; if either
' check fails, it cancels back to the owner. Otherwise it builds the grid columns and applies the
' user's saved column layout, or the default one. Shown loads the free-item record and fills the
' grid, and FormClosing saves the layout, hands pReturnValue back to the owner and releases
' everything. The buttons open the sort or column-selection child forms, check or uncheck every
' row, or close through EndProc.
Option Explicit On

Imports XCM.clsSysMst.logLevel
Imports XCM.clsSysMst.msgBoxKind
Imports XCM.clsConst
Imports XSP.clsCom.Enum_TCB001_CONDITION_FLG

Partial Public Class LSR010F080
    Inherits LSR000F020

#Region "変数宣言"
#Region "ユーザー変数"

    ''' <summary>
    ''' Owner form, typed as frmBase and set from Me.Owner in Load. It receives the cancel flag, the
    ''' close flag and the return value through backForm. If Load fails before this is set, it stays
    ''' Nothing.
    ''' </summary>
    Dim WithEvents mFrm As XCM.frmBase

    '前画面へ返却(表示状態)

    '前画面へ返却(選択状態)

    '画面項目:行_表示制御フラグ
    Dim flgDisp_Byoreki As Boolean = True '病歴

    '画面項目:検索項目_表示制御フラグ
    Dim flgDisp_Div1 As Boolean = True 'フリー項目:区分表示
    Dim flgDisp_Div2 As Boolean = True 'フリー項目:区分表示
    Dim flgDisp_Date1 As Boolean = True 'フリー項目:区分表示
    Dim flgDisp_Date2 As Boolean = True 'フリー項目:区分表示

    Dim flgDisp_MCmb1 As Boolean = True  '管理項目:コンボボックス表示
    Dim flgDisp_MCmb2 As Boolean = True  '管理項目:コンボボックス表示
    Dim flgDisp_MText1 As Boolean = True 'テキストボックス表示
    Dim flgDisp_MText2 As Boolean = True 'テキストボックス表示
    Dim flgDisp_MChk1 As Boolean = True  '管理項目(標準）:チェックボックス表示
    Dim flgDisp_MChk2 As Boolean = True  '管理項目(標準）:チェックボックス表示
    Dim flgDisp_MChk3 As Boolean = True  '管理項目(任意）:チェックボックス表示
    Dim flgDisp_MChk4 As Boolean = True  '管理項目(任意）:チェックボックス表示

    Dim flgDisp_LCmb1 As Boolean = True 'フリー項目(標準）:コンボボックス表示
    Dim flgDisp_LCmb2 As Boolean = True 'フリー項目(標準）:コンボボックス表示
    Dim flgDisp_LText1 As Boolean = True 'フリー項目(標準）:テキストボックス表示
    Dim flgDisp_LText2 As Boolean = True 'フリー項目(標準）:テキストボックス表示
    Dim flgDisp_LChk1 As Boolean = True  'フリー項目(任意）:チェックボックス表示
    Dim flgDisp_LChk2 As Boolean = True  'フリー項目(任意）:チェックボックス表示
    Dim flgDisp_Doctor As Boolean = True 'フリー項目(担当医）
    Dim flgDisp_MText3 As Boolean = True 'フリー項目(NH)

    ''' <summary>
    ''' Stays True until Load reaches its last step without an exception or an early cancel.
    ''' FormClosing tests it so that a grid that was never fully set up is not saved as the user's
    ''' column layout.
    ''' </summary>
    Dim pLoadFlg As Boolean = True    'ロード時フラグ

    #End Region
    #Region "定数"
    Dim backColor_LendHedderClm As Color = System.Drawing.Color.Green
    Dim ForeColor_LendHedderClm As Color = System.Drawing.Color.White
    #End Region
#End Region

#Region "ユーザー処理"

    ''' <summary>新しいインスタンスを生成する</summary>
    ''' <param name="pSearchNo">検索No</param>
    ''' <param name="pSearchMode">検索条件(確定・未確定)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pSearchNo As Integer, _
                   ByVal pSearchMode As LSR010F080.Enum_LSR010F080_SearchMode)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValueSearchNo = pSearchNo                 '検索条件を設定
        ' Stored for Load, which reads pValueSearchMode to decide whether the search condition
        ' must be checked.
        pValueSearchMode = pSearchMode

    End Sub

#End Region

#Region "イベント"

#Region "フォームクラスイベント"

    ''' <summary>フォームロード時のイベント</summary>
    ''' <param name="sender">イベントソース(このフォーム）</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub LSR010F080_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

        log(logNML, "LSR010F080_Load", "画面ロード START")

        Dim clsGridStyle As XSP.clsGridStyle = Nothing

        Try

            ' Created on every load and released or set to Nothing in FormClosing, which
            ' null-checks each one because Load can fail before reaching them.
            cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST
            cliXTM_GENDER = New XSP.clsXTM_GENDER
            cliLTI_MNGITEMINFO = New XSP.clsLTI_MNGITEMINFO
            cliGridSort = New XSP.clsGridSort
            cliCom = New XSP.clsCom

            clsGridStyle = New XSP.clsGridStyle

            ' Implicitly converted to frmBase. If the owner is not a frmBase, this throws, and
            ' mFrm stays Nothing; that is why the Catch block checks it before use.
            mFrm = Me.Owner 'オーナー取得

            '初期化
            dgv001LSR010F080.AutoGenerateColumns = False
            ' Keeps the grid's default cell colours in fields.
            colorBack = dgv001LSR010F080.DefaultCellStyle.BackColor
            colorFore = dgv001LSR010F080.DefaultCellStyle.ForeColor


            ' AndAlso means exeSelCheckConfidion runs only in eConfidion mode; any other mode
            ' skips the condition check entirely. The owner's cancel flag is set before EndProc so
            ' the owner sees the cancellation.
            If pValueSearchMode = Enum_LSR010F080_SearchMode.eConfidion AndAlso exeSelCheckConfidion() = False Then
                '検索条件チェック

                showMsg("E0003", "この情報に関する条件が指定されていない", "表示", Nothing)

                mFrm.setCancelFlg(True)
                EndProc(XCM.frmBase.Enum_FormReturn.CANCEL, False) : Exit Sub

            End If

            '来院結果数チェック
            If Not chkKensu() Then

                '取得結果数が0件
                mFrm.setCancelFlg(True)
                EndProc(XCM.frmBase.Enum_FormReturn.CANCEL, False) : Exit Sub
            End If

            '列を追加
            setColumns()

            ' Two candidate layouts: the default columns for this form and grid, and the columns
            ' saved for _userID.
            arXTM_ITEMLIST = cliXTM_ITMSEL_LIST.getDispDefaultClm(Name, dgv001LSR010F080.Name)

            arXTM_SELECTLIST = cliXTM_ITMSEL_LIST.getDispClm(Name, dgv001LSR010F080.Name, _userID)

            ' Select Case True takes the first case that holds. A user's saved layout wins over
            ' the default; if both are Nothing, the grid keeps just the columns added by
            ' setColumns.
            Select Case True
                Case Not arXTM_SELECTLIST Is Nothing '選択項目表示

                    cliXTM_ITMSEL_LIST.setDispClm(dgv001LSR010F080, arXTM_SELECTLIST)

                Case Not arXTM_ITEMLIST Is Nothing '初期表示

                    cliXTM_ITMSEL_LIST.setDispClm(dgv001LSR010F080, arXTM_ITEMLIST)

                Case Else '通常は通らない

            End Select

            clsGridStyle.setGridHeight(dgv001LSR010F080)

            ' Reached only on a full successful load, so this is the single place that enables
            ' saving the layout on close.
            pLoadFlg = False

        Catch ex As Exception

            ' Any failure during load is reported, cancels through the owner if it is known, and
            ' closes this form with CANCEL.
            ErrorProc(ex, True)

            If Not mFrm Is Nothing Then
                mFrm.setCancelFlg(True)
            End If

            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL, False)

        Finally

            clsGridStyle = Nothing

        End Try

    End Sub

    ''' <summary>フォームロードが終わった後のイベント</summary>
    ''' <param name="sender">イベントソース(このフォーム）</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub LSR010F080_Shown(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles MyBase.Shown

        log(logNML, "LSR010F080_Shown", "画面表示 START")

        Dim cliLTM_LENDFREEITEM As XSP.clsLTM_LENDFREEITEM = Nothing

        ' Set before the Try so the Finally can restore it whether or not loading the record or
        ' GridSet throws.
        Me.Cursor = Cursors.WaitCursor

        Try

            cliLTM_LENDFREEITEM = New XSP.clsLTM_LENDFREEITEM
            '貸出事項ライフオブジェクト呼び出し(フリー項目)
            datLTM_FREEITEM = cliLTM_LENDFREEITEM.getLendFreeItemOneRec()

            If Not GridSet() Then
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>フォームクローズ時のイベント</summary>
    ''' <param name="sender">イベントソース（このフォーム）</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub LSR010F080_FormClosing(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        log(logNML, "LSR010F080_FormClosing", "フォームクローズ START")

        Dim itemSelectParam As System.Collections.DictionaryEntry = Nothing

        ' The inner Try/Finally makes sure the owner is always notified (close flag, focus,
        ' backForm), even when saving the layout throws. The outer Finally then releases resources
        ' even if notifying the owner fails.
        Try

            Try

                ' Skipped when Load did not complete, so a partial grid never overwrites the
                ' stored layout. The call passes the selected-column and patient-number constants
                ' together with the grid.
                If Not pLoadFlg Then
                    'カラムを更新
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv001LSR010F080.Name, dgv001LSR010F080, _
                                                      {CST_CLM_SELECTED, _
                                                       CST_CLM_PATIENT_NO})
                End If

            Catch ex As Exception

                ErrorProc(ex, True)

            Finally

                mFrm.setCloseFlg()

                ' Pairs this form's Name with pReturnValue. backForm receives both the pair and
                ' pReturnValue itself.
                itemSelectParam = New System.Collections.DictionaryEntry(Me.Name, pReturnValue)

                ' Focus goes to the owner before backForm hands over the result.
                mFrm.Select()    'フォーカス設定(親フォーム)
                mFrm.backForm(False, pReturnValue, itemSelectParam)

            End Try

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            If Not cliXTM_GENDER Is Nothing Then
                cliXTM_GENDER.Dispose()
            End If

            If Not cliLTI_MNGITEMINFO Is Nothing Then
                cliLTI_MNGITEMINFO.Dispose()
            End If

            If Not cliGridSort Is Nothing Then
                cliGridSort.Clear()
            End If

            If Not arXTM_ITEMLIST Is Nothing Then
                arXTM_ITEMLIST.Clear()
            End If

            If Not arXTM_SELECTLIST Is Nothing Then
                arXTM_SELECTLIST.Clear()
            End If

            ' Child forms created by the sort and column-selection buttons (and others in this
            ' class) are disposed here if they exist.
            If Not fLSR010F090 Is Nothing Then fLSR010F090.Dispose()
            If Not fPRINELIN010F060 Is Nothing Then fPRINELIN010F060.Dispose()
            If Not fXSP040F010 Is Nothing Then fXSP040F010.Dispose()
            If Not fXSP020F010 Is Nothing Then fXSP020F010.Dispose()

            If Not dgv001LSR010F080.DataSource Is Nothing Then
                ' CType requires DataSource to be a DataTable; any other type throws here.
                CType(dgv001LSR010F080.DataSource, DataTable).Dispose()
            End If


            cliXTM_ITMSEL_LIST = Nothing
            cliXTM_GENDER = Nothing
            cliLTI_MNGITEMINFO = Nothing
            cliGridSort = Nothing
            cliCom = Nothing

            arXTM_ITEMLIST = Nothing    '項目一覧格納用動的配列
            arXTM_SELECTLIST = Nothing  '選択項目格納用動的配列
            datLTM_FREEITEM = Nothing   'フリー項目テーブル

            mFrm = Nothing

            fLSR010F090 = Nothing       '貸出履歴
            fPRINELIN010F060 = Nothing       '更新画面
            fXSP040F010 = Nothing       '項目選択
            fXSP020F010 = Nothing       'ソート

            ' Nothing resets these to default values: Color.Empty for the colours, 0 for the
            ' search number, and False for the Boolean flags below.
            colorBack = Nothing
            colorFore = Nothing
            pValueSearchNo = Nothing   'コントロールからの検索No

            '前画面へ返却(表示状態)
            pShownValuePatientNo = Nothing 'ソート元検索結果患者№
            pShownValueMngitem = Nothing   'ソート元検索結果試料識別番号
            pShownValueSerialNo = Nothing  'ソート元検索結果試料№

            '画面項目:行_表示制御フラグ
            flgDisp_Byoreki = Nothing '病歴

            '画面項目:検索項目_表示制御フラグ
            flgDisp_Div1 = Nothing 'フリー項目:区分表示
            flgDisp_Div2 = Nothing 'フリー項目:区分表示
            flgDisp_Date1 = Nothing 'フリー項目:区分表示
            flgDisp_Date2 = Nothing 'フリー項目:区分表示

            flgDisp_MCmb1 = Nothing  '管理項目:コンボボックス表示
            flgDisp_MCmb2 = Nothing  '管理項目:コンボボックス表示
            flgDisp_MText1 = Nothing '管理項目:テキストボックス表示
            flgDisp_MText2 = Nothing '管理項目:テキストボックス表示
            flgDisp_MChk1 = Nothing  '管理項目(標準）:チェックボックス表示
            flgDisp_MChk2 = Nothing  '管理項目(標準）:チェックボックス表示
            flgDisp_MChk3 = Nothing  '管理項目(任意）:チェックボックス表示
            flgDisp_MChk4 = Nothing  '管理項目(任意）:チェックボックス表示

            flgDisp_LCmb1 = Nothing  'フリー項目(標準）:コンボボックス表示
            flgDisp_LCmb2 = Nothing  'フリー項目(標準）:コンボボックス表示
            flgDisp_LText1 = Nothing 'フリー項目(標準）:テキストボックス表示
            flgDisp_LText2 = Nothing 'フリー項目(標準）:テキストボックス表示
            flgDisp_LChk1 = Nothing  'フリー項目(任意）:チェックボックス表示
            flgDisp_LChk2 = Nothing  'フリー項目(任意）:チェックボックス表示

            pLoadFlg = Nothing    'ロード時フラグ

            ' Detaches the grid from the table disposed above.
            dgv001LSR010F080.DataSource = Nothing       'データグリッドビューのデータをクリア


        End Try

    End Sub

#End Region

#Region "フォームコントロールイベント"

    ''' <summary>ソートボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn006LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn006LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn006LSR000F020.Click

        log(logNML, "btn006LSR000F020_Click", "ソートボタンクリック START")

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Current row selection values are saved before the sort form gets hold of the grid.
            setSelRowValueSave()

            fXSP020F010 = Nothing '一回クロースしたXSP020F010の呼び出し回避
            ' Each click builds a new sort form around the same grid, with Nothing as the second
            ' argument. FormClosing disposes whichever instance remains.
            fXSP020F010 = New XSP.XSP020F010(dgv001LSR010F080, Nothing)
            nextForm(fXSP020F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>表示項目ボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn007LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn007LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn007LSR000F020.Click

        log(logNML, "btn007LSR000F020_Click", "表示項目ボタンクリック START")

        Try

            Me.Cursor = Cursors.WaitCursor

            fXSP040F010 = Nothing 'シングルトン回避
            ' The default column list read in Load is handed over as the column-selection form's
            ' item list, together with the grid.
            fXSP040F010 = New XSP.XSP040F010(dgv001LSR010F080, arXTM_ITEMLIST)
            nextForm(fXSP040F010)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>全選択ボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn004LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn004LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn004LSR000F020.Click

        log(logNML, "btn004LSR000F020_Click", "全選択ボタンクリック START")

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Applies the checked state through setGridCheck; the clear button below uses the same
            ' routine with Non_Checked.
            setGridCheck(XCM.clsConst.Enum_CheckBox_Flg.Checked)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>選択解除ボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn005LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn005LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn005LSR000F020.Click

        log(logNML, "btn005LSR000F020_Click", "全選択ボタンクリック START")

        Me.Cursor = Cursors.WaitCursor

        Try
            setGridCheck(XCM.clsConst.Enum_CheckBox_Flg.Non_Checked)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>検索へボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn016LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn016LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn016LSR000F020.Click

        log(logNML, "btn016LSR000F020_Click", "検索へボタンクリック START")

        Try

            ' Closes with OK. Load's cancel paths pass False as the second EndProc argument, while
            ' both buttons pass True.
            EndProc(XCM.frmBase.Enum_FormReturn.OK, True)

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>閉じるボタン クリックイベント</summary>
    ''' <param name="sender">イベントソース(btn015LSR000F020)</param>
    ''' <param name="e">イベントハンドラ</param>
    ''' <remarks></remarks>
    Private Sub btn015LSR000F020_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn015LSR000F020.Click

        log(logNML, "btn015LSR000F020_Click", "閉じるボタンクリック START")

        Try

            ' Closes with CANCEL. FormClosing still runs and hands pReturnValue to the owner.
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL, True)

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try

    End Sub

#End Region

#End Region

End Class
