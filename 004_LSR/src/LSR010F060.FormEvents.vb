' Implements the life cycle and button handling for a form that shows results in the grid
' dgv001LSR010F060. Load creates helper objects, takes the owner form as mFrm, runs chkKensu,
' builds the columns, and then applies either the user's saved column layout or the default one.
' Shown reads a free-item record and fills the grid through GridSet. The buttons check or uncheck
' all rows, open the sort, column and output forms on this grid, or end the form. FormClosing
' saves the column layout when loading finished, returns pReturnValue to the owner, and then
' releases every helper and sub-form.
Imports XCM.clsCom
Imports XCM.clsConst
Imports XCM.clsConst.Enum_ConstMessageKbn
Imports XCM.clsMaster
Imports XSP
Imports PRINELIN

Partial Public Class LSR010F060

    Inherits LSR000F020

    ''' <summary>
    ''' Search number given to the constructor. It is only stored here, and it is reset when the
    ''' form closes.
    ''' </summary>
    Private pValueSearchNo As Integer = 0

    ''' <summary>
    ''' 表示画面行選択値_項目順
    ''' </summary>
    ''' <remarks></remarks>
    Private pShownValueSerialNo As Integer = 0

    ''' <summary>
    ''' 管理情報用_選択行の項目順
    ''' </summary>
    ''' <remarks></remarks>
    Private pSelValueSerialNo As Integer = 0

    ''' <summary>
    ''' flgDispれ歴
    ''' </summary>
    Private flgDisp_Byoreki As Boolean = True

    ''' <summary>
    ''' flgDisp区分１
    ''' </summary>
    Private flgDisp_Div1 As Boolean = True

    ''' <summary>
    ''' flgDisp区分２
    ''' </summary>
    Private flgDisp_Div2 As Boolean = True

    ''' <summary>
    ''' flgDisp日付１
    ''' </summary>
    Private flgDisp_Date1 As Boolean = True

    ''' <summary>
    ''' flgDisp日付２
    ''' </summary>
    Private flgDisp_Date2 As Boolean = True

    ''' <summary>
    ''' flgDisp数値コンボ１
    ''' </summary>
    Private flgDisp_MCmb1 As Boolean = True

    ''' <summary>
    ''' flgDisp数値コンボ２
    ''' </summary>
    Private flgDisp_MCmb2 As Boolean = True

    ''' <summary>
    ''' flgDisp数値テキスト１
    ''' </summary>
    Private flgDisp_MText1 As Boolean = True

    ''' <summary>
    ''' flgDisp数値テキスト２
    ''' </summary>
    Private flgDisp_MText2 As Boolean = True

    ''' <summary>
    ''' flgDisp数値チェック１
    ''' </summary>
    Private flgDisp_MChk1 As Boolean = True

    ''' <summary>
    ''' flgDisp数値チェック２
    ''' </summary>
    Private flgDisp_MChk2 As Boolean = True

    ''' <summary>
    ''' flgDisp数値チェック３
    ''' </summary>
    Private flgDisp_MChk3 As Boolean = True

    ''' <summary>
    ''' flgDisp数値チェック４
    ''' </summary>
    Private flgDisp_MChk4 As Boolean = True

    ''' <summary>
    ''' flgDispリストコンボ１
    ''' </summary>
    Private flgDisp_LCmb1 As Boolean = True

    ''' <summary>
    ''' flgDispリストコンボ２
    ''' </summary>
    Private flgDisp_LCmb2 As Boolean = True

    ''' <summary>
    ''' flgDispリストテキスト１
    ''' </summary>
    Private flgDisp_LText1 As Boolean = True

    ''' <summary>
    ''' flgDispリストテキスト２
    ''' </summary>
    Private flgDisp_LText2 As Boolean = True

    ''' <summary>
    ''' flgDispリストチェック１
    ''' </summary>
    Private flgDisp_LChk1 As Boolean = True

    ''' <summary>
    ''' flgDispリストチェック２
    ''' </summary>
    Private flgDisp_LChk2 As Boolean = True

    ''' <summary>
    ''' flgDisp担当医師
    ''' </summary>
    Private flgDisp_Doctor As Boolean = True

    ''' <summary>
    ''' Starts True, like the display flags above it.
    ''' </summary>
    Private flgDisp_MText3 As Boolean = True

    ''' <summary>
    ''' Stays True until Load completes every step. FormClosing saves the column layout only when
    ''' this is False, so a load that failed or was stopped by chkKensu never saves a layout.
    ''' </summary>
    Private pLoadFlg As Boolean = True

    ''' <summary>
    ''' 貸出見出し部分の色
    ''' </summary>
    Private backColor_LendHedderClm As Color = Color.Green

    ''' <summary>
    ''' 貸出見出し部分の色
    ''' </summary>
    Private ForeColor_LendHedderClm As Color = Color.White

    ''' <summary>
    ''' InitializeComponent must run before anything else so that the designer controls exist. The
    ''' search number is simply stored.
    ''' </summary>
    Sub New(ByVal pSearchNo As Integer)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.pValueSearchNo = pSearchNo
    End Sub


    '--------------------------------------------------------------------
    '   [処理名]              画面初期処理
    '   [ID     ]              LSR010F060_Load()
    '   [処理説明]            初期処理を実装する
    '   [備考   ]
    '--------------------------------------------------------------------
    Private Sub LSR010F060_Load(sender As Object, e As EventArgs) _
    Handles Me.Load

        log(XCM.clsSysMst.logLevel.logNML, "LSR010F060_Load", "画面ロード START")

        ' Declared outside Try so that Finally can release it even if an exception is thrown
        ' before it is created.
        Dim clsGridStyle As XSP.clsGridStyle = Nothing
        Try

            clsGridStyle = New XSP.clsGridStyle

            Me.cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST
            Me.cliXTM_GENDER = New XSP.clsXTM_GENDER
            Me.cliLTI_MNGITEMINFO = New XSP.clsLTI_MNGITEMINFO
            Me.cliGridSort = New XSP.clsGridSort
            Me.cliCom = New XSP.clsCom

            ' The owner form receives the cancel flag, the close flag and the return value, so
            ' every route out of this form goes through mFrm.
            Me.mFrm = Me.Owner

            ' With automatic generation off, binding data creates no columns; only the columns
            ' already defined on the grid are shown.
            Me.dgv001LSR010F060.AutoGenerateColumns = False

            'サマリリストの背景色、文字色を設定
            Me.colorBack = Me.dgv001LSR010F060.DefaultCellStyle.BackColor
            Me.colorFore = Me.dgv001LSR010F060.DefaultCellStyle.ForeColor

            ' When chkKensu fails, the owner is told the action was cancelled and this form closes
            ' at once. pLoadFlg is still True, so closing skips saving the layout.
            If Not Me.chkKensu() Then

                Me.mFrm.setCancelFlg(True)
                Call EndProc(XCM.frmBase.Enum_FormReturn.CLOSE, False)
                Exit Sub

            End If

            'グリッド設定項目選択
            Call Me.setColumns()

            'OPERATION HINT読込処理
            Me.arXTM_ITEMLIST = Me.cliXTM_ITMSEL_LIST.getDispDefaultClm(Me.Name, dgv001LSR010F060.Name)
            ' This lookup also passes _userID, unlike the default lookup above it, so it returns
            ' this user's own column layout for this grid.
            Me.arXTM_SELECTLIST = cliXTM_ITMSEL_LIST.getDispClm(Me.Name, Me.dgv001LSR010F060.Name, Me._userID)
            ' Select Case True runs only the first Case that is true. For example, if both lists
            ' exist, the user's layout is applied; if only the default exists, the default is
            ' applied; if both are Nothing, the grid keeps the columns from setColumns.
            Select Case True

                Case Me.arXTM_SELECTLIST IsNot Nothing
                    Me.cliXTM_ITMSEL_LIST.setDispClm(Me.dgv001LSR010F060, Me.arXTM_SELECTLIST)

                Case Me.arXTM_ITEMLIST IsNot Nothing
                    Me.cliXTM_ITMSEL_LIST.setDispClm(Me.dgv001LSR010F060, Me.arXTM_ITEMLIST)

                Case Else

            End Select
            'グリッドの高さを変更
            clsGridStyle.setGridHeight(Me.dgv001LSR010F060)

            ' Reached only after every step above has succeeded, which lets FormClosing save the
            ' layout.
            Me.pLoadFlg = False

        Catch ex As Exception

            ErrorProc(ex, True)

            ' The exception may come before mFrm is assigned, for example while the helper objects
            ' are being created, so the owner is used only if it is set.
            If Not Me.mFrm Is Nothing Then
                Me.mFrm.setCancelFlg(True)
            End If
            Call EndProc(XCM.frmBase.Enum_FormReturn.CLOSE, False)

        Finally
            clsGridStyle = Nothing
        End Try

    End Sub


    '--------------------------------------------------------------------
    '   [処 理 名]      描画後の処理
    '   [ID      ]      LSR010F060_Shown
    '   [処理説明]      描画後に行う処理を実行する
    '   [備   考]
    '--------------------------------------------------------------------
    Private Sub LSR010F060_Shown(sender As Object, e As EventArgs) _
    Handles Me.Shown

        log(XCM.clsSysMst.logLevel.logNML, "LSR010F060_Shown", "画面表示 START")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim clsLTM_LENDFREEITEM As XSP.clsLTM_LENDFREEITEM
        Try
            clsLTM_LENDFREEITEM = New XSP.clsLTM_LENDFREEITEM
            ' The free-item record is read before the grid is filled.
            Me.datLTM_FREEITEM = clsLTM_LENDFREEITEM.getLendFreeItemOneRec()

            If Not Me.GridSet() Then

                'エラー処理

            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            clsLTM_LENDFREEITEM = Nothing
            ' The cursor is restored here even when reading or filling the grid throws.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub


    '--------------------------------------------------------------------
    '   [処 理 名]      コントロール列選択値クローズ前保持
    '   [ID      ]      LSR010F060_FormClosing()
    '   [処理説明]      コントロール列選択値クローズ前保持
    '   [備   考]
    '--------------------------------------------------------------------
    Private Sub LSR010F060_FormClosing(sender As Object, e As FormClosingEventArgs) _
    Handles Me.FormClosing

        log(XCM.clsSysMst.logLevel.logNML, "LSR010F060_FormClosing", "フォームクローズ START")

        ' Later filled with this form's Name and pReturnValue and passed to the owner in backForm.
        Dim dEntry As New DictionaryEntry

        Try

            Try

                ' The column layout is saved only after a complete load.
                If Me.pLoadFlg = False Then

                    ' Stores the grid's current column layout for this user, form and grid, and
                    ' passes the selection and patient-number column constants with it.
                    Me.cliXTM_ITMSEL_LIST.exeUpdDispClm( _
                                    Me._userID, _
                                    Me.Name, _
                                    dgv001LSR010F060.Name, _
                                    dgv001LSR010F060, _
                                    New String() {clsConst.CST_CLM_SELECTED, CST_CLM_PATIENT_NO})

                End If

            Catch ex As Exception
                ErrorProc(ex, True)
                ' Exit Sub inside Try still runs both Finally blocks, so the owner is still
                ' notified and the cleanup still runs when saving fails.
                Exit Sub '項目選択列挿入失敗

            Finally

                ' Runs whether or not the save succeeded. The owner gets the close flag, is
                ' activated, and then receives pReturnValue together with the entry pairing this
                ' form's Name with that value.
                Call Me.mFrm.setCloseFlg()

                dEntry = New DictionaryEntry(Me.Name, pReturnValue)
                Me.mFrm.Select()
                Call Me.mFrm.backForm(False, pReturnValue, dEntry)

            End Try

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            ' The cleanup always runs. Every object is checked for Nothing because a failed load
            ' may have stopped before creating it.
            If Not Me.cliXTM_GENDER Is Nothing Then

                Me.cliXTM_GENDER.Dispose()

            End If

            If Not Me.cliLTI_MNGITEMINFO Is Nothing Then

                Me.cliLTI_MNGITEMINFO.Dispose()

            End If

            If Not Me.cliGridSort Is Nothing Then

                Me.cliGridSort.Clear()

            End If

            If Not Me.arXTM_ITEMLIST Is Nothing Then

                Me.arXTM_ITEMLIST.Clear()

            End If

            If Not Me.arXTM_SELECTLIST Is Nothing Then

                Me.arXTM_SELECTLIST.Clear()

            End If

            ' A sub-form exists only if its button was clicked during this session.
            If Me.fLSR010F070 Is Nothing = False Then
                Me.fLSR010F070.Dispose()
            End If
            If Me.fPRINELIN010F060 Is Nothing = False Then
                Me.fPRINELIN010F060.Dispose()
            End If
            If Me.fXSP040F010 Is Nothing = False Then
                Me.fXSP040F010.Dispose()
            End If
            If Me.fXSP020F010 Is Nothing = False Then
                Me.fXSP020F010.Dispose()
            End If
            ' The bound data source is converted to a DataTable and disposed before the grid is
            ' unbound below.
            If Me.dgv001LSR010F060.DataSource Is Nothing = False Then
                Dim dt As DataTable = Me.dgv001LSR010F060.DataSource
                dt.Dispose()
            End If

            Me.cliXTM_ITMSEL_LIST = Nothing
            Me.cliXTM_GENDER = Nothing
            Me.cliLTI_MNGITEMINFO = Nothing
            Me.cliGridSort = Nothing
            Me.cliCom = Nothing

            Me.arXTM_ITEMLIST = Nothing
            Me.arXTM_SELECTLIST = Nothing

            Me.datLTM_FREEITEM = Nothing

            Me.mFrm = Nothing
            Me.fLSR010F070 = Nothing
            Me.fPRINELIN010F060 = Nothing
            Me.fXSP040F010 = Nothing
            Me.fXSP020F010 = Nothing

            ' Assigning Nothing resets a value type to its default: Color becomes Color.Empty,
            ' Integer becomes 0, and Boolean becomes False.
            Me.colorBack = Nothing
            Me.colorFore = Nothing

            Me.pValueSearchNo = Nothing
            Me.pShownValuePatientNo = Nothing
            Me.pShownValueMngitem = Nothing
            Me.pShownValueSerialNo = Nothing

            Me.flgDisp_Byoreki = Nothing
            Me.flgDisp_Div1 = Nothing
            Me.flgDisp_Div2 = Nothing
            Me.flgDisp_Date1 = Nothing
            Me.flgDisp_Date2 = Nothing
            Me.flgDisp_MCmb1 = Nothing
            Me.flgDisp_MCmb2 = Nothing
            Me.flgDisp_MText1 = Nothing
            Me.flgDisp_MText2 = Nothing
            Me.flgDisp_MChk1 = Nothing
            Me.flgDisp_MChk2 = Nothing
            Me.flgDisp_MChk3 = Nothing
            Me.flgDisp_MChk4 = Nothing
            Me.flgDisp_LCmb1 = Nothing
            Me.flgDisp_LCmb2 = Nothing
            Me.flgDisp_LText1 = Nothing
            Me.flgDisp_LText2 = Nothing
            Me.flgDisp_LChk1 = Nothing
            Me.flgDisp_LChk2 = Nothing

            ' This becomes False, the same value a completed load leaves.
            Me.pLoadFlg = Nothing

            ' Unbinds the grid after its table has been disposed above.
            Me.dgv001LSR010F060.DataSource = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Sets every row's check box to checked through setGridCheck; the cursor is restored in
    ''' Finally.
    ''' </summary>
    Private Sub btn004LSR000F020_Click(sender As Object, e As EventArgs) Handles btn004LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn004LSR000F020_Click", "全選択ボタンクリック START")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Try

            Call Me.setGridCheck(clsConst.Enum_CheckBox_Flg.Checked)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Same as the handler above, but passes Non_Checked, which unchecks every row.
    ''' </summary>
    Private Sub btn005LSR000F020_Click(sender As Object, e As EventArgs) Handles btn005LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn005LSR000F020_Click", "全選択ボタンクリック START")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Try

            Call Me.setGridCheck(clsConst.Enum_CheckBox_Flg.Non_Checked)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            Me.Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    '--------------------------------------------------------------------
    '   [処理名]      ソートボタンクリック処理
    '   [ID     ]      btn006LSR000F020_Click()
    '   [処理説明]
    '   [備考   ]
    '--------------------------------------------------------------------
    Private Sub btn006LSR000F020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn006LSR000F020_Click", "ソートボタンクリック START")

        Try

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The selected row's values are saved before the sort form is opened on this grid.
            Call Me.setSelRowValueSave()

            fXSP020F010 = Nothing
            ' A new sort form is created on every click and the earlier reference is dropped, so
            ' FormClosing disposes only the most recent one.
            fXSP020F010 = New XSP020F010(Me.dgv001LSR010F060, Nothing)

            Call Me.nextForm(fXSP020F010)

        Catch ex As Exception
            Call Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    Private Sub btn007LSR000F020_Click(sender As Object, e As EventArgs) Handles btn007LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn007LSR000F020_Click", "表示項目ボタンクリック START")

        Try

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            fXSP040F010 = Nothing
            ' The column form receives the grid and the default column list read during Load.
            fXSP040F010 = New XSP040F010(Me.dgv001LSR010F060, Me.arXTM_ITEMLIST)

            Call Me.nextForm(fXSP040F010)

        Catch ex As Exception

            Call Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

    Private Sub btn016LSR000F020_Click(sender As Object, e As EventArgs) Handles btn016LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn016LSR000F020_Click", "検索へボタンクリック START")

        Try

            ' Ends the form with OK, unlike the close button, which ends it with CLOSE.
            Call Me.EndProc(XCM.frmBase.Enum_FormReturn.OK, True)

        Catch ex As Exception

            Call Me.ErrorProc(ex, True)

        End Try

    End Sub

    Private Sub btn015LSR000F020_Click(sender As Object, e As EventArgs) Handles btn015LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn015LSR000F020_Click", "閉じるボタンクリック START")

        Try

            Call Me.EndProc(XCM.frmBase.Enum_FormReturn.CLOSE, True)

        Catch ex As Exception

            Call Me.ErrorProc(ex, True)

        End Try

    End Sub


    Private Sub btn014LSR000F020_Click(sender As Object, e As EventArgs) Handles btn014LSR000F020.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn014LSR000F020_Click", "出力ボタンクリック START")

        Try

            ' When chkListCheck returns False, message E0005 is shown and no output form opens.
            ' The cursor has not been changed at that point, so Finally only resets it.
            If chkListCheck() = False Then
                Call showMsg("E0005") '選択してください。
                Exit Sub
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            fLSR010F070 = Nothing
            ' The output form gets this grid and the default column list, in the same way as the
            ' column form.
            fLSR010F070 = New LSR010F070(dgv001LSR010F060, arXTM_ITEMLIST)

            Call Me.nextForm(fLSR010F070)
        Catch ex As Exception
            Call Me.ErrorProc(ex, True)

        Finally

            Me.Cursor = System.Windows.Forms.Cursors.Default

        End Try

    End Sub

End Class
