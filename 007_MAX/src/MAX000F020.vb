''' <summary>
''' Base form for check-list search screens over the MTI_CH and MTI_HSP tables, where each ticked
''' checkbox enables one search criterion bound to date-range, combo or masked-text inputs. Load
''' fills the registration-status combo and registers the criterion definitions with cliSearch.
''' setControl resets every control recursively, and with ENUM_LOAD it also wires the checkbox and
''' print-button handlers. Ticking boxes of one table disables the other table's group, and ChkData
''' checks that ticked criteria have their inputs. SelProc and PrintReport are empty hooks for
''' derived forms. Closing runs EndProc, then Close, then FormClosing, which hands control back to
''' the owner form.
''' </summary>
Public Class MAX000F020

    ''' <summary>
    ''' コントロール設定時の動作条件列挙体
    ''' </summary>
    ''' <remarks>
    ''' コントロールのクリア、初期化は画面の状態を初期状態にする場合に使用
    ''' フォームロード、再表示などユーザが入力した値をクリアしたくない場合は
    ''' ENUM_LOADを指定する。
    ''' </remarks>
    Protected Enum ENUM_SET_CONTROL As Byte

        ''' <summary>ロード時</summary>
        ENUM_LOAD = 0

        ''' <summary>クリア時</summary>
        ENUM_CLEAR = 1
    End Enum


#Region "定数定義"

    ''' <summary>
    ''' Alias-qualified column names used as the column argument in clsScInpCommon, so each
    ''' criterion row names its table ("MTI_CH" or "MTI_HSP") and a column with the matching alias
    ''' prefix. PATIENT_NO and LASTUPD_DT exist in both tables, so each has one constant per alias.
    ''' If a derived form changes the SQL aliases, these strings must change with it.
    ''' </summary>
    Private Const CST_END_DT As String = "MTI_CH.END_DT"
    Private Const CST_REG_STATUS_CD As String = "MTI_CH.REG_STATUS_CD"
    Private Const CST_PATIENT_NO_HSP As String = "MTI_HSP.PATIENT_NO"
    Private Const CST_PATIENT_NO_CH As String = "MTI_CH.PATIENT_NO"
    Private Const CST_REG_FINISHED_DT As String = "MTI_CH.REG_FINISHED_DT"
    Private Const CST_LASTUPD_DT_HSP As String = "MTI_HSP.LASTUPD_DT"
    Private Const CST_LASTUPD_DT_CH As String = "MTI_CH.LASTUPD_DT"
    Private Const CST_OUT_HSP_DT As String = "MTI_HSP.OUT_HSP_DT"

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' The initial caption keeps spaces between the characters. The setter below falls back to a
    ''' different, unspaced string when it is given null or empty.
    ''' </summary>
    Private _Title As String = "処 理 名 称"

    ''' <summary>
    ''' ヘッダーのタイトルを設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("病歴大将") _
    , System.ComponentModel.Browsable(True) _
    , System.ComponentModel.DefaultValue("処理名称") _
    , System.ComponentModel.Description("ヘッダーのタイトルを設定します。") _
    > _
    Public Property Title() As String
        Get
            ' Returns the stored string rather than the label text, so it reflects the last value
            ' assigned through the setter.
            Return Me._Title
        End Get
        Set(ByVal value As String)
            ' Null and empty both fall back to the default caption, so the header label never ends
            ' up blank through this property.
            If String.IsNullOrEmpty(value) Then
                value = "処理名称"
            End If

            ' The field, the label text and the picture box geometry are updated together, so any
            ' other code that changes the label text directly leaves the picture box size out of
            ' step.
            Me._Title = value
            Me.lbl002MAX000F020.Text = Me._Title
            Me.lbl002MAX000F020.Invalidate()
            ' The picture box copies the label's current size after the text is set. It therefore
            ' follows any size change the new caption caused.
            Me.pct003MAX000F020.Height = Me.lbl002MAX000F020.Height
            Me.pct003MAX000F020.Width = Me.lbl002MAX000F020.Width
            ' The picture box is offset 3 pixels right and 3 pixels down from the label's
            ' position. For example, a label at (10, 5) puts it at (13, 8).
            Me.pct003MAX000F020.Location = New Point(Me.lbl002MAX000F020.Location.X + 3, Me.lbl002MAX000F020.Location.Y + 3)
            Me.pct003MAX000F020.Invalidate()
        End Set
    End Property

#End Region

#Region "フィールド変数"

    ''' <summary>
    ''' Set to True only by CancelProc. It stays True for the rest of the form's life, and derived
    ''' forms can read it to skip work after a failed load.
    ''' </summary>
    Protected cancelFlg As Boolean = False
    ''' <summary>
    ''' Names of the radio buttons that setControl checks on every pass. It stays empty until Load
    ''' fills it and is set to Nothing in FormClosing. setControl needs a non-Nothing array here,
    ''' because Array.IndexOf throws ArgumentNullException for Nothing.
    ''' </summary>
    Private _initRadioBtn() As String = {}

#End Region

#Region "メンバ変数"

    ''' <summary>
    ''' 検索コントロールクラス
    ''' </summary>
    ''' <remarks></remarks>
    Protected cliSearch As New XSP.clsSearch

    ''' <summary>
    ''' 最後に入力された値を保持
    ''' </summary>
    ''' <remarks>
    ''' 検索条件の更新検知（検索ボタン制御）にのみ使用する
    ''' </remarks>
    Protected strLastValues() As String

    ''' <summary>
    ''' 病院入院履歴で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_HSP() As XCM.BT_CheckBox

    ''' <summary>
    ''' 長期入院患者情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_CH() As XCM.BT_CheckBox

    ''' <summary>
    ''' 診断入力で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_DISEASE() As XCM.BT_CheckBox

    ''' <summary>
    ''' 手術入力で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_OPE() As XCM.BT_CheckBox

    ''' <summary>
    ''' 処置入力で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_CARE() As XCM.BT_CheckBox

    ''' <summary>
    ''' 検査入力（長期情報に関係する検査内容）で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_TEST() As XCM.BT_CheckBox

    ''' <summary>
    ''' 死亡時間帯情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_DEATH() As XCM.BT_CheckBox

    ''' <summary>
    ''' 入院申込通知情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_STINTRO() As XCM.BT_CheckBox

    ''' <summary>
    ''' 院内申込通知情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_ENINTRO() As XCM.BT_CheckBox

    ''' <summary>
    ''' 病棟情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_WARD() As XCM.BT_CheckBox

    ''' <summary>
    ''' 救急入院情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_EME() As XCM.BT_CheckBox

    ''' <summary>
    ''' 集検・ＣＢ情報で使用可能なチェックボックス郡
    ''' </summary>
    ''' <remarks>ＳＱＬ文で使用するテーブル名はここで連動させること。</remarks>
    Protected chkObjs_CB() As XCM.BT_CheckBox

    ''' <summary>
    ''' リスト件数ラベル
    ''' </summary>
    ''' <remarks></remarks>
    Protected lblObjs_Cnt() As Label

    ''' <summary>
    ''' 印刷ボタン
    ''' </summary>
    ''' <remarks></remarks>
    Protected btnObjs_Prt() As Button

#End Region

    ''' <summary>
    ''' テーブルコード
    ''' </summary>
    ''' <remarks></remarks>
    Protected sTBL_CD As String

#Region "検索コントロール共通追加分"

    ''' <summary>
    ''' 検索コントロールクラスに検索項目として追加する基本部分
    ''' </summary>
    ''' <remarks>
    ''' インスタンスは使用しないので追加処理専用。
    ''' </remarks>
    Private ReadOnly clsScInpCommon() As XSP.datSearchInput = New XSP.datSearchInput() { _
        New XSP.datSearchInput("chk007MAX000F020", "MTI_CH", CST_END_DT, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("dte008MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
            , New XSP.datSearchInput.clsLinkControls("dte010MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
        }) _
        , New XSP.datSearchInput("chk011MAX000F020", "MTI_CH", CST_REG_STATUS_CD, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("cmb012MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION _
                                                    , XCM.clsDB.Enum_dbType.STRING) _
        }) _
        , New XSP.datSearchInput("chk014MAX000F020", "MTI_CH", CST_PATIENT_NO_CH, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("msk015MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION _
                                                    , XCM.clsDB.Enum_dbType.STRING) _
        }) _
        , New XSP.datSearchInput("chk016MAX000F020", "MTI_CH", CST_REG_FINISHED_DT, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("dte017MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
            , New XSP.datSearchInput.clsLinkControls("dte019MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
        }) _
        , New XSP.datSearchInput("chk020MAX000F020", "MTI_CH", CST_LASTUPD_DT_CH, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("dte021MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
            , New XSP.datSearchInput.clsLinkControls("dte023MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
        }) _
        , New XSP.datSearchInput("chk025MAX000F020", "MTI_HSP", CST_OUT_HSP_DT, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("dte026MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
            , New XSP.datSearchInput.clsLinkControls("dte028MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
        }) _
        , New XSP.datSearchInput("chk029MAX000F020", "MTI_HSP", CST_PATIENT_NO_HSP, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("msk030MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION _
                                                    , XCM.clsDB.Enum_dbType.STRING) _
        }) _
        , New XSP.datSearchInput("chk031MAX000F020", "MTI_HSP", CST_LASTUPD_DT_HSP, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE _
        , New XSP.datSearchInput.clsLinkControls() { _
            New XSP.datSearchInput.clsLinkControls("dte032MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
            , New XSP.datSearchInput.clsLinkControls("dte034MAX000F020" _
                                                    , XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END _
                                                    , XCM.clsDB.Enum_dbType.DATE) _
        }) _
    }


#End Region

#Region "イベント"

    '2013/01/18 ADD START
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX000F020_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the form is instantiated without a running application, so the database
        ' access and search registration below are skipped there.
        If Me.DesignMode Then Return

        log(XCM.clsSysMst.logLevel.logDBG, "MAX000F020_Load", "継承元画面（チェック系）＿初期設定 Start")
        ' Declared outside Try so the Finally block can release it whether or not the combo load
        ' succeeds.
        Dim cliCombo As XSP.clsComboCom = Nothing
        Try
            ' The radio-button list is filled before setControl can run, because setControl reads
            ' it to decide which radio button to check.
            cliCombo = New XSP.clsComboCom

            '** チェックリストのコンボボックスの初期値を設定 **
            '   ※引数のコントロール名は**ラジオボタン**の名称セット！
            Me._initRadioBtn = New String() {rdo003MAX000F020.Name}

            ' The connection object is disposed when the Using block ends. The DataTable bound to
            ' the combo outlives it and is released only in FormClosing.
            Using clsDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                '登録状況
                cmb012MAX000F020.DataSource = cliCombo.getCombo(clsDB, XSP.clsComboCom.Enum_ComboType.TYPE_REG_STATUS)
            End Using

            '* 表示幅調整
            cmb012MAX000F020.setDropDownWidth()

            '2013/01/31 ADD START --------------------------------------------------------------------------
            '検索コントロールクラス追加
            cliSearch.addContorl(clsScInpCommon)
            '2013/01/31 ADD E N D --------------------------------------------------------------------------


        Catch ex As Exception
            '** エラー処理 **   
            ErrorProc(ex, True)
            ' Any exception during load is reported, then the owner is flagged as cancelled and
            ' this form is closed through EndProc. The screen never stays open half-initialised.
            CancelProc()
        Finally
            ' Runs on both paths. The combo data is already bound by now, so only the helper
            ' reference is dropped.
            cliCombo = Nothing
        End Try


    End Sub
    '2013/01/18 ADD E N D -------------------------------------------------------------------
    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX000F020_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This handler runs for every close path (the close button, F12, CancelProc and the
        ' window's own close box), because each of them ends in Me.Close().
        log(XCM.clsSysMst.logLevel.logDBG, "MAX000F020_FormClosing", "継承元画面（チェック系）＿閉じる Start")
        ' FormClosingProc runs first while the owner reference is still valid. The clean-up in
        ' Finally runs even if handing back to the owner throws.
        Try
            '** 前画面への遷移共通処理 **
            FormClosingProc(False)
        Catch ex As Exception
            '** エラー処理 **   
            ErrorProc(ex, True)
        Finally
            ' After this, cliSearch is Nothing, so no search registration or lookup may run once
            ' closing has begun.
            cliSearch = Nothing
            ' Any setControl call after this point would throw, because Array.IndexOf receives a
            ' Nothing array.
            Me._initRadioBtn = Nothing ' 2013/01/18 ADD
            '2013/01/18 ADD START --------------------------------------------------------------------------
            '最後に開放
            If cmb012MAX000F020.DataSource IsNot Nothing Then
                'DataTableのDispose - cmb012MAX000F020
                DirectCast(cmb012MAX000F020.DataSource, DataTable).Dispose()

                'DataTableの開放 - cmb012MAX000F020
                cmb012MAX000F020.DataSource = Nothing
            End If
            '2013/01/18 ADD E N D --------------------------------------------------------------------------
        End Try
    End Sub


#Region "ボタンクリック"

    ''' <summary>
    ''' 閉じるボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn004MAX000F020_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn004MAX000F020.Click
        ' Close button. EndProc turns off AutoValidate before Me.Close(), so a control that fails
        ' validation cannot cancel the close.
        log(XCM.clsSysMst.logLevel.logDBG, "btn004MAX000F020_Click", "閉じるボタンクリックイベント START")
        Try
            ' The cursor is restored in Finally, so an exception from EndProc does not leave the
            ' wait cursor showing.
            Me.Cursor = Cursors.WaitCursor

            '** 前処理 **
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            '** 終了処理 **
            Call EndProc()
        Catch ex As Exception
            '** エラー処理 **   
            ErrorProc(ex, True)
        Finally
            ' Restores the cursor even when ErrorProc has handled an exception.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' クリアボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn005MAX000F020_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn005MAX000F020.Click
        ' Clear button. It resets the screen with ENUM_CLEAR, so event handlers are not attached
        ' again and print buttons are not reconfigured.
        log(XCM.clsSysMst.logLevel.logDBG, "btn005MAX000F020_Click", "クリアボタンクリックイベント START")
        Try
            ' Wait cursor for the duration of the recursive reset.
            Me.Cursor = Cursors.WaitCursor

            '** コントロールのクリア **
            Call ClearDsp(MAX000F020.ENUM_SET_CONTROL.ENUM_CLEAR)

        Catch ex As Exception
            '** エラー処理 **   
            ErrorProc(ex, True)

        Finally
            ' Restores the cursor on both the success and the error path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 実行ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn035MAX000F020_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn035MAX000F020.Click
        ' Run button. It calls SelProc directly, without ValidateChildren. The F7 path, by
        ' contrast, validates before calling SelProc.
        log(XCM.clsSysMst.logLevel.logDBG, "btn035MAX000F020_Click", "実行ボタンクリックイベント START")
        Try
            ' Wait cursor while the derived form's SelProc does its work.
            Me.Cursor = Cursors.WaitCursor

            ' SelProc is empty in this class, so a click does nothing unless a derived form
            ' overrides it.
            Call SelProc()

        Catch ex As Exception
            '** エラー処理 **   
            ErrorProc(ex, True)
        Finally
            ' Restores the cursor even when SelProc throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub EndProc()
        ' Shared by the close button, F12 and CancelProc. Overriding it changes all three close
        ' paths.
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        ' Exceptions from Close (including those raised inside FormClosing) are rethrown so the
        ' caller's ErrorProc reports them.
        Try
            '** 前処理 **
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            '** 画面閉じる **
            Me.Close()

        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 呼元画面への遷移処理
    ''' </summary>
    ''' <param name="repaint">再描画フラグ</param>
    ''' <remarks></remarks>
    Protected Sub FormClosingProc(Optional ByVal repaint As Boolean = False)
        ' Called from FormClosing with repaint False. The owner is selected and then told to come
        ' back, so focus returns to the calling screen.
        log(XCM.clsSysMst.logLevel.logDBG, "FormClosingProc", "呼出元画面へ遷移")

        ' Declared before Try so Finally can drop the reference on every path.
        Dim frmPrev As XCM.frmBase = Nothing

        '** 前画面へ遷移 **
        Try
            ' A form shown without an owner skips the hand-back entirely.
            If Not Me.Owner Is Nothing Then
                ' The owner must be an XCM.frmBase. CType throws InvalidCastException for any
                ' other owner type, and the Catch rethrows it into FormClosing's ErrorProc.
                frmPrev = CType(Me.Owner, XCM.frmBase)

                '* 閉じているフラグON
                frmPrev.setCloseFlg()

                '* アクティブコントロール設定(Selectイベント発生)
                frmPrev.Select()

                '* 前画面を表示（呼元画面のclosedReDrawFlgがTrueなら再描画）
                frmPrev.backForm(repaint)
            End If
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        Finally
            ' Only the local reference is cleared. The owner form itself is untouched.
            frmPrev = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 検索条件入力状態設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSearchCondMode()
        ' Enforces that MTI_CH criteria and MTI_HSP criteria are not used together. Ticking any
        ' box from one table disables the group holding the other table's boxes.
        log(XCM.clsSysMst.logLevel.logDBG, "SetSearchCondMode", "検索条件入力状態設定 Start")

        ' Exceptions are rethrown, so callers such as CheckBox_Click report them through their own
        ' ErrorProc.
        Try
            ' chk007, chk011, chk014, chk016 and chk020 are exactly the clsScInpCommon rows bound
            ' to "MTI_CH". If any one is ticked, grp024 is disabled. For example, ticking only
            ' chk011 disables grp024 and leaves grp006 enabled.
            If Me.chk007MAX000F020.Checked OrElse Me.chk011MAX000F020.Checked _
            OrElse Me.chk014MAX000F020.Checked OrElse Me.chk016MAX000F020.Checked OrElse Me.chk020MAX000F020.Checked Then
                ' Disabling the group does not untick boxes already ticked inside it. Their
                ' Checked state is left as it was.
                Me.grp024MAX000F020.Enabled = False
            Else
                ' Re-enabled only when all five MTI_CH boxes are unticked.
                Me.grp024MAX000F020.Enabled = True
            End If

            ' chk025, chk029 and chk031 are the clsScInpCommon rows bound to "MTI_HSP". Ticking
            ' any of them disables grp006 in the same way.
            If Me.chk025MAX000F020.Checked OrElse Me.chk029MAX000F020.Checked OrElse Me.chk031MAX000F020.Checked Then
                ' Same effect as above, for the other group.
                Me.grp006MAX000F020.Enabled = False
            Else
                ' Re-enabled only when none of the three MTI_HSP boxes is ticked.
                Me.grp006MAX000F020.Enabled = True
            End If
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面開設中止
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CancelProc()
        ' Called when Load fails. It marks this form and the owner as cancelled, then always
        ' closes.
        log(XCM.clsSysMst.logLevel.logDBG, "CancelProc", "画面開設中止 Start")
        ' The owner flag is set before closing, so the owner can see the cancellation when control
        ' returns to it.
        Try
            ' Set first, so it is already True even if flagging the owner throws.
            cancelFlg = True
            ' Without an owner, only the local flag is set.
            If Not Me.Owner Is Nothing Then
                ' Assigning Owner straight to an XCM.frmBase variable relies on implicit narrowing
                ' conversion. It throws if the owner is some other Form type.
                Dim frmPrev As XCM.frmBase = Me.Owner
                ' The owner is told about the cancellation through setCancelFlg(True).
                frmPrev.setCancelFlg(True)
            End If
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        Finally
            ' EndProc runs in Finally, so the form closes even when flagging the owner threw. The
            ' Close call in turn runs FormClosing and FormClosingProc.
            Call EndProc()
        End Try
    End Sub
#Region "Select"

    ''' <summary>
    ''' 処理呼び出し
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub SelProc()

    End Sub

#End Region

#Region "入力チェック"

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable Function ChkData() As Boolean
        ' Returns True only when no error is recorded. The criterion rules below run only after
        ' ValidateChildren succeeds.
        log(XCM.clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        ' Defaults to False, so every path except an error-free one returns False.
        Dim ret As Boolean = False

        ' Each rule below adds an error through addErrList instead of returning early, so one call
        ' reports every missing input at once.
        Try
            '** チェックリストの必須チェック **
            If Me.ValidateChildren() Then
                '** 狙い対象が選択されているのか **
                If Me.chk007MAX000F020.Checked = False AndAlso Me.chk011MAX000F020.Checked = False AndAlso Me.chk014MAX000F020.Checked = False AndAlso Me.chk016MAX000F020.Checked = False AndAlso Me.chk020MAX000F020.Checked = False _
                AndAlso Me.chk025MAX000F020.Checked = False AndAlso Me.chk029MAX000F020.Checked = False AndAlso Me.chk031MAX000F020.Checked = False Then
                    '* 対象を選択してください
                    Call addErrList("E0014", Me.chk007MAX000F020.Name, Me.lbl005MAX000F020.Text, New String() {Me.lbl005MAX000F020.Text, Nothing})
                End If

                '** 終了日 **
                If Me.chk007MAX000F020.Checked Then
                    '* 終了日(FROM)の入力が必須
                    If String.IsNullOrEmpty(Me.dte008MAX000F020.Text) Then
                        ' Range criteria need both ends. For example, chk007 ticked with dte008
                        ' empty and dte010 filled adds exactly one E0016, whose message text is
                        ' chk007's caption plus "(開始)".
                        Call addErrList("E0016", Me.dte008MAX000F020.Name, Me.chk007MAX000F020.Text, New String() {Me.chk007MAX000F020.Text & "(開始)", Nothing})
                    End If

                    '* 終了日(TO)の入力が必須
                    If String.IsNullOrEmpty(Me.dte010MAX000F020.Text) Then
                        ' The "(終了)" suffix tells the message which end of the range is missing.
                        ' Both errors are added when both dates are empty.
                        Call addErrList("E0016", Me.dte010MAX000F020.Name, Me.chk007MAX000F020.Text, New String() {Me.chk007MAX000F020.Text & "(終了)", Nothing})
                    End If
                End If

                '** 登録状況 **
                If Me.chk011MAX000F020.Checked Then
                    '* 登録状況の入力が必須
                    If String.IsNullOrEmpty(Me.cmb012MAX000F020.Text) Then
                        ' The check is on the combo's displayed Text, so a combo cleared to
                        ' Nothing by setControl fails here.
                        Call addErrList("E0016", Me.cmb012MAX000F020.Name, Me.chk011MAX000F020.Text, New String() {Me.chk011MAX000F020.Text, Nothing})
                    End If
                End If

                '** 患者番号 **
                If Me.chk014MAX000F020.Checked Then
                    '* 患者番号の入力が必須
                    If String.IsNullOrEmpty(Me.msk015MAX000F020.Text) Then
                        ' Checks the masked box's Text property. What that returns for an unfilled
                        ' mask depends on the control's TextMaskFormat.
                        Call addErrList("E0016", Me.msk015MAX000F020.Name, Me.chk014MAX000F020.Text, New String() {Me.chk014MAX000F020.Text, Nothing})
                    End If
                End If

                '** 完了日 **
                If Me.chk016MAX000F020.Checked Then
                    '* 完了日(FROM)の入力が必須
                    If String.IsNullOrEmpty(Me.dte017MAX000F020.Text) Then
                        ' The completion-date range follows the same paired FROM/TO rule as the
                        ' end date.
                        Call addErrList("E0016", Me.dte017MAX000F020.Name, Me.chk016MAX000F020.Text, New String() {Me.chk016MAX000F020.Text & "(開始)", Nothing})
                    End If

                    '* 完了日(TO)の入力が必須
                    If String.IsNullOrEmpty(Me.dte019MAX000F020.Text) Then
                        ' Adds the "(終了)" message only when the TO date is empty.
                        Call addErrList("E0016", Me.dte019MAX000F020.Name, Me.chk016MAX000F020.Text, New String() {Me.chk016MAX000F020.Text & "(終了)", Nothing})
                    End If
                End If

                '** 更新日 **
                If Me.chk020MAX000F020.Checked Then
                    '* 更新日(FROM)の入力が必須
                    If String.IsNullOrEmpty(Me.dte021MAX000F020.Text) Then
                        ' MTI_CH last-update date range, using the same FROM/TO pair rule.
                        Call addErrList("E0016", Me.dte021MAX000F020.Name, Me.chk020MAX000F020.Text, New String() {Me.chk020MAX000F020.Text & "(開始)", Nothing})
                    End If

                    '* 更新日(TO)の入力が必須
                    If String.IsNullOrEmpty(Me.dte023MAX000F020.Text) Then
                        ' Missing TO date for the MTI_CH update range.
                        Call addErrList("E0016", Me.dte023MAX000F020.Name, Me.chk020MAX000F020.Text, New String() {Me.chk020MAX000F020.Text & "(終了)", Nothing})
                    End If
                End If

                '** 退院日 **
                If Me.chk025MAX000F020.Checked Then
                    '* 退院日(FROM)の入力が必須
                    If String.IsNullOrEmpty(Me.dte026MAX000F020.Text) Then
                        ' Discharge-date range on MTI_HSP. Only FROM/TO presence is checked here,
                        ' not their order.
                        Call addErrList("E0016", Me.dte026MAX000F020.Name, Me.chk025MAX000F020.Text, New String() {Me.chk025MAX000F020.Text & "(開始)", Nothing})
                    End If

                    '* 退院日(TO)の入力が必須
                    If String.IsNullOrEmpty(Me.dte028MAX000F020.Text) Then
                        ' Missing TO date for the discharge range.
                        Call addErrList("E0016", Me.dte028MAX000F020.Name, Me.chk025MAX000F020.Text, New String() {Me.chk025MAX000F020.Text & "(終了)", Nothing})
                    End If
                End If

                '** 患者番号 **
                If Me.chk029MAX000F020.Checked Then
                    '* 患者番号の入力が必須
                    If String.IsNullOrEmpty(Me.msk030MAX000F020.Text) Then
                        ' MTI_HSP patient number. It is checked separately from msk015, which
                        ' serves the MTI_CH criterion.
                        Call addErrList("E0016", Me.msk030MAX000F020.Name, Me.chk029MAX000F020.Text, New String() {Me.chk029MAX000F020.Text, Nothing})
                    End If
                End If

                '** 更新日 **
                If Me.chk031MAX000F020.Checked Then
                    '* 更新日(FROM)の入力が必須
                    If String.IsNullOrEmpty(Me.dte032MAX000F020.Text) Then
                        ' MTI_HSP last-update date range, using the same pair rule.
                        Call addErrList("E0016", Me.dte032MAX000F020.Name, Me.chk031MAX000F020.Text, New String() {Me.chk031MAX000F020.Text & "(開始)", Nothing})
                    End If

                    '* 更新日(TO)の入力が必須
                    If String.IsNullOrEmpty(Me.dte034MAX000F020.Text) Then
                        ' Missing TO date for the MTI_HSP update range.
                        Call addErrList("E0016", Me.dte034MAX000F020.Name, Me.chk031MAX000F020.Text, New String() {Me.chk031MAX000F020.Text & "(終了)", Nothing})
                    End If
                End If

            End If

            ' The count comes from the base form's error list. When ValidateChildren failed, the
            ' result rests only on whatever that list already holds.
            If Me.getErrCount() > 0 Then
                ' On errors, nextErrForm is called and ret stays False.
                Me.nextErrForm()
            Else
                ' Reached only when the error count is zero.
                ret = True
            End If
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try

        ' Single exit point after the error-count decision.
        Return ret
    End Function

#End Region

#Region "コントロール初期化／ロード時"

    ''' <summary>
    ''' コントロール設定
    ''' </summary>
    ''' <param name="ctl">処理対象の親コントロール</param>
    ''' <param name="type">設定する処理の種類</param>
    ''' <remarks></remarks>
    Protected Sub setControl(ByVal ctl As Control, Optional ByVal type As MAX000F020.ENUM_SET_CONTROL = MAX000F020.ENUM_SET_CONTROL.ENUM_CLEAR)

        ' Logs through the top-level control cast to XCM.frmBase. For this form, that is the form
        ' itself.
        CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "setControl", "コントロールの設定（再帰） START")

        ' Exceptions are rethrown to ClearDsp or any other caller.
        Try
            ' Type tests run in order and only the first match applies. CheckBox and RadioButton
            ' derive from ButtonBase, not Button, so they reach their own branches rather than the
            ' print-button branch.
            For Each childCtl As Control In ctl.Controls

                ' Children are handled before their container. The container itself then still
                ' goes through the type chain, so a Panel, which no branch matches, ends up in the
                ' final Else with its Text set to Nothing.
                If childCtl.HasChildren Then
                    ' 自分自身を呼んで Panel や GroupBox の Controls に入っているボタンに対処
                    setControl(childCtl, type)
                End If

                '* コントロール別初期化

                '---------------------------------------
                'ボタン(印刷ボタンのみに使用)
                '---------------------------------------
                If TypeOf childCtl Is Button Then
                    ' ロード時に、テキストが設定されていない（プログラムで変更する）　
                    '    ボタンに主である印刷イメージが設定されていない（プロパティで設定する）場合
                    If (type = MAX000F020.ENUM_SET_CONTROL.ENUM_LOAD _
                        AndAlso String.IsNullOrEmpty(childCtl.Text) _
                        AndAlso (DirectCast(childCtl, Button).Image Is Nothing)) Then

                        ' 新しい印刷ボタンをフォームに追加
                        '    外観デザインは印刷ボタン用
                        '    機能はtypeにより異なる

                        Dim cli As XCM.clsBmp = Nothing
                        ' Only ENUM_LOAD passes reach here, and only for buttons with no text and
                        ' no image. Once the print image is assigned, later passes skip the
                        ' button, so the handler is attached once per button.
                        Try
                            ' A new bitmap helper is created for each matching button.
                            cli = New XCM.clsBmp

                            ' The button keeps its designer position and size. Only the image, the
                            ' Click handler and Enabled change.
                            With DirectCast(childCtl, Button)
                                ' ボタンの状態毎に画像を設定
                                .Image = cli.getBmp(XCM.clsBmp.Enum_BmpType.PRINT)

                                ' Click時に呼び出されるイベントの設定
                                AddHandler .Click, AddressOf PrintButton_Click

                                ' Enableは外で制御
                                .Enabled = False
                            End With
                        Catch
                            ' Rethrows to the outer Catch, which rethrows to the caller.
                            Throw
                        Finally
                            ' Drops the helper reference. The bitmap already assigned to the
                            ' button stays in place.
                            cli = Nothing
                        End Try
                    End If

                    '---------------------------------------
                    'ラベル
                    '---------------------------------------
                ElseIf TypeOf childCtl Is Label Then
                    ' Count labels listed in lblObjs_Cnt are always cleared. A derived form must
                    ' assign that array before setControl reaches any Label, because Array.IndexOf
                    ' throws for a Nothing array.
                    If Array.IndexOf(lblObjs_Cnt, childCtl) >= 0 Then
                        '* データ件数
                        childCtl.Text = String.Empty
                    Else
                        ' Labels outside lblObjs_Cnt are cleared only when their background
                        ' matches the colour below.
                        With DirectCast(childCtl, Label)
                            ' Only labels whose BackColor exactly equals this ARGB value are
                            ' cleared. A label with any other colour keeps its caption text.
                            If .BackColor = Color.FromArgb(255, 255, 192) Then '入力可（背景：クリーム色）
                                ' Clearing the text of a count label can raise its TextChanged
                                ' event. If Label_TextChanged is attached, that disables the
                                ' paired print button.
                                childCtl.Text = String.Empty
                            End If
                        End With
                    End If

                    '---------------------------------------
                    'グループボックス/Xタブ/ListBox(入力検索条件の枠として使用)
                    '---------------------------------------
                ElseIf TypeOf childCtl Is GroupBox _
                OrElse TypeOf childCtl Is TabPage _
                OrElse TypeOf childCtl Is ListBox Then

                    '---------------------------------------
                    'チェックボックス
                    '---------------------------------------
                ElseIf TypeOf childCtl Is CheckBox Then
                    ' Every CheckBox reaches here, wherever it sits on the form. Only those
                    ' directly inside the three groups named below are unticked.
                    With DirectCast(childCtl, CheckBox)

                        ' クリック時の処理（１回のみ追加）　※Enableの設定をチェック結果にしている場合（ex.SetSearchCondMode_dgc002()関数）はClick時に気をつけること
                        If type = MAX000F020.ENUM_SET_CONTROL.ENUM_LOAD Then
                            ' The handler is added on every ENUM_LOAD pass. Running setControl
                            ' with ENUM_LOAD more than once attaches CheckBox_Click again and
                            ' makes it run several times per click.
                            AddHandler .Click, AddressOf CheckBox_Click
                        End If

                        '* 実行チェックボックスの設定
                        If childCtl.Parent Is Me.grp004MAX000F020 _
                        OrElse childCtl.Parent Is Me.grp006MAX000F020 _
                        OrElse childCtl.Parent Is Me.grp024MAX000F020 Then
                            ' Only direct children of grp004, grp006 and grp024 are unticked. A
                            ' checkbox nested one level deeper inside those groups has a different
                            ' Parent and keeps its state.
                            .Checked = False
                        End If

                    End With

                    '---------------------------------------
                    'Like
                    '---------------------------------------
                ElseIf TypeOf childCtl Is XCM.BT_Like Then

                    '---------------------------------------
                    'ラジオボタン
                    '---------------------------------------
                ElseIf TypeOf childCtl Is RadioButton Then
                    ' The listed radio button is checked on every pass, whether ENUM_LOAD or
                    ' ENUM_CLEAR.
                    Dim rdo As RadioButton = DirectCast(childCtl, RadioButton)

                    '* ラジオボタン初期値設定
                    If Array.IndexOf(Me._initRadioBtn, rdo.Name) >= 0 Then
                        ' Checking it clears the other radio buttons in the same container.
                        rdo.Checked = True
                        ' The listed radio button is left out of the Tab order.
                        rdo.TabStop = False
                    End If

                    '---------------------------------------
                    '日付
                    '---------------------------------------
                ElseIf TypeOf childCtl Is XCM.BT_Date Then
                    ' DateTime.MinValue is written as the empty date. The ChkData checks then see
                    ' the control's Text for emptiness.
                    DirectCast(childCtl, XCM.BT_Date).DateValue = DateTime.MinValue

                    '---------------------------------------
                    'コンボボックス 
                    '---------------------------------------
                ElseIf TypeOf childCtl Is XCM.BT_MultiComboBox Then
                    ' The drop-down width is recalculated only on ENUM_LOAD. A clear does not
                    ' change the item lists, so the width stays valid.
                    With DirectCast(childCtl, XCM.BT_MultiComboBox)

                        '* 表示幅調整
                        '　※コンボボックスで表示項目切り替えを行う場合は、
                        '　　CB_DrawItemで初期化されるのでCB_DrawItemでもsetDropDownWidthを
                        '　　呼ぶ必要あり。
                        If type = MAX000F020.ENUM_SET_CONTROL.ENUM_LOAD Then .setDropDownWidth()

                        ' A DropDownList combo cannot take free text, so it is reset by selecting
                        ' its first row instead.
                        If .DropDownStyle = ComboBoxStyle.DropDownList Then
                            ' The DataSource is assumed to be a DataTable. A different source type
                            ' makes DirectCast throw.
                            If .DataSource IsNot Nothing Then
                                ' With rows present, the first row becomes the selection. For
                                ' cmb012 that is the first registration-status row from getCombo.
                                If DirectCast(.DataSource, DataTable).Rows.Count > 0 Then
                                    ' Selecting index 0 can raise SelectedIndexChanged in the
                                    ' middle of the reset.
                                    .SelectedIndex = 0
                                Else
                                    ' An empty table has no row to select, so the text is blanked
                                    ' instead.
                                    .Text = Nothing
                                End If
                            Else
                                ' An unbound DropDownList combo is blanked the same way.
                                .Text = Nothing
                            End If
                        Else
                            '* クリア処理
                            .Text = Nothing
                            ' For staff combos the text is set to Nothing a second time.
                            If .StaffCombo Then
                                ' Same assignment as the line above.
                                .Text = Nothing
                            End If
                        End If

                    End With

                    '---------------------------------------
                    'その他
                    '---------------------------------------
                ElseIf TypeOf childCtl Is XCM.BT_NumericUpDown Then
                    ' Numeric spinners are reset to zero and their text blanked.
                    With DirectCast(childCtl, XCM.BT_NumericUpDown)
                        ' Setting Value to 0 throws ArgumentOutOfRangeException if the control's
                        ' Minimum is above 0.
                        .Value = 0
                        ' The text is cleared after Value is set.
                        childCtl.Text = Nothing
                    End With

                Else
                    ' Any control type not matched above is blanked here, including text boxes,
                    ' masked boxes and plain container panels.
                    childCtl.Text = Nothing
                End If
            Next
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try

    End Sub

#End Region

#Region "ロード後"

    ''' <summary>
    ''' チェックボックスクリック（共通）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The handler is attached only by setControl on ENUM_LOAD. The log tag names
        ' CheckedChanged, but this runs on Click.
        log(XCM.clsSysMst.logLevel.logDBG, "CheckBox_CheckedChanged", "チェックボックス値変更 Start")

        ' Exceptions are reported here rather than rethrown, because this is an event handler with
        ' no caller to pass them to.
        Try
            '* 検索条件の入力状態に応じて動作状態を変更
            Call SetSearchCondMode()
        Catch ex As Exception
            '* エラー処理
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' コントロールクリア
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ClearDsp(Optional ByVal type As MAX000F020.ENUM_SET_CONTROL = MAX000F020.ENUM_SET_CONTROL.ENUM_CLEAR)
        ' Order matters: reset the controls, re-enable grp004, then recompute group states from
        ' the now-unticked boxes, and finally focus the first criterion.
        log(XCM.clsSysMst.logLevel.logDBG, "ClearDsp", "画面初期化 Start")

        ' Exceptions are rethrown to the button handler, whose ErrorProc reports them.
        Try
            '* 全初期化
            Call setControl(Me, type)

            '* 操作可能にする
            Me.grp004MAX000F020.Enabled = True


            '* チェックボックスの入力状態をチェック処理で更新
            SetSearchCondMode()

            '* １番目のチェックにフォーカスをセット
            Me.chk007MAX000F020.Select()

        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' ラベルテキスト変更（共通）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Pairs count labels with print buttons by position. Label i in lblObjs_Cnt controls
        ' btnObjs_Prt(i), so both arrays must be in the same order.
        log(XCM.clsSysMst.logLevel.logDBG, "Label_TextChanged", "ラベルテキスト変更 Start")

        ' Exceptions are reported here because this is an event handler.
        Try
            ' Index counter that follows the label's position in the array during the loop.
            Dim i As Integer = 0
            ' The loop compares references only. A sender that is not in lblObjs_Cnt leaves every
            ' button unchanged.
            For Each lbl As Label In lblObjs_Cnt
                ' Stops at the first entry that is the sender.
                If lbl Is sender Then
                    '* 件数に応じて、印刷ボタン初期化
                    If String.IsNullOrEmpty(lbl.Text) OrElse CInt(lbl.Text) <= 0 Then
                        ' An empty count or any value of 0 or below disables the button.
                        ' Non-numeric text makes CInt throw InvalidCastException, which ErrorProc
                        ' reports.
                        btnObjs_Prt(i).Enabled = False
                    Else
                        ' Example: with labels {A, B}, B's text set to "12" leaves i at 1 and
                        ' enables btnObjs_Prt(1).
                        btnObjs_Prt(i).Enabled = True
                    End If
                    ' Returns as soon as the sender is handled, so later labels are not checked.
                    Return
                End If

                ' Advanced only when the current label is not the sender.
                i += 1
            Next
        Catch ex As Exception
            '* エラー処理
            ErrorProc(ex, True)
        End Try

    End Sub

#Region "印刷"

    ''' <summary>
    ''' 印刷ボタンクリック（共通）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Shared by every print button configured in setControl. The clicked button is passed on
        ' so PrintReport can tell which report to produce.
        log(XCM.clsSysMst.logLevel.logDBG, "PrintButton_Click", "印刷ボタンクリック Start")

        ' Errors from PrintReport are reported here rather than rethrown.
        Try
            ' Wait cursor while the report is produced.
            Me.Cursor = Cursors.WaitCursor

            '* 帳票出力
            PrintReport(CType(sender, Button))
        Catch ex As Exception
            '* エラー処理
            ErrorProc(ex, True)
        Finally
            ' Restores the cursor on both the success and the error path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 帳票出力
    ''' </summary>
    ''' <param name="obtn">ボタンオブジェクト</param>
    ''' <remarks></remarks>
    Protected Overridable Sub PrintReport(ByVal obtn As System.Windows.Forms.Button)
    End Sub

    ''' <summary>
    ''' 検索条件文字列生成（帳票出力用）
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Function GetSearchCondString() As String
        ' Builds one line per ticked criterion, in the fixed order of the checkboxes, joined with
        ' CR LF. It returns Nothing when no box is ticked.
        log(XCM.clsSysMst.logLevel.logDBG, "GetSearchCondString", "検索条件文字列生成（帳票出力用） Start")

        ' Starts as Nothing, so a screen with nothing ticked returns Nothing rather than an empty
        ' string.
        Dim strRet As String = Nothing

        ' Exceptions are rethrown to the caller, such as a derived PrintReport.
        Try
            '''* 終了日
            If Me.chk007MAX000F020.Checked Then
                ' A range line is caption, a full-width colon, the FROM text, the separator label
                ' lbl009 between single spaces, then the TO text.
                strRet = Me.chk007MAX000F020.Text & "：" & Me.dte008MAX000F020.Text & Space(1) & Me.lbl009MAX000F020.Text & Space(1) & Me.dte010MAX000F020.Text
            End If

            ''* 登録状況
            If Me.chk011MAX000F020.Checked Then
                ' A CR LF is added only when an earlier entry exists, so the result never starts
                ' or ends with a line break.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Chr(13) & Chr(10) is CR LF.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' The registration-status line uses the text of lbl013, not the combo text.
                strRet &= Me.chk011MAX000F020.Text & "：" & Me.lbl013MAX000F020.Text
            End If

            ''* 患者番号
            If Me.chk014MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the MTI_CH patient-number entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' Example: chk007 and chk014 ticked give the end-date line, then CR LF, then
                ' chk014's caption, the colon and msk015's text.
                strRet &= Me.chk014MAX000F020.Text & "：" & Me.msk015MAX000F020.Text
            End If

            ''* 完了日
            If Me.chk016MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the completion-date entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' Completion-date range, with lbl018 as the separator between the two dates.
                strRet &= Me.chk016MAX000F020.Text & "：" & Me.dte017MAX000F020.Text & Space(1) & Me.lbl018MAX000F020.Text & Space(1) & Me.dte019MAX000F020.Text
            End If

            ''* 更新日
            If Me.chk020MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the MTI_CH update-date entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' MTI_CH update-date range, with lbl022 as the separator.
                strRet &= Me.chk020MAX000F020.Text & "：" & Me.dte021MAX000F020.Text & Space(1) & Me.lbl022MAX000F020.Text & Space(1) & Me.dte023MAX000F020.Text
            End If

            ''* 退院日
            If Me.chk025MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the discharge-date entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' Discharge-date range, with lbl027 as the separator.
                strRet &= Me.chk025MAX000F020.Text & "：" & Me.dte026MAX000F020.Text & Space(1) & Me.lbl027MAX000F020.Text & Space(1) & Me.dte028MAX000F020.Text
            End If

            ''* 患者番号
            If Me.chk029MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the MTI_HSP patient-number entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' MTI_HSP patient number, taken from msk030.
                strRet &= Me.chk029MAX000F020.Text & "：" & Me.msk030MAX000F020.Text
            End If

            ''* 更新日
            If Me.chk031MAX000F020.Checked Then
                ' Adds a line break only if an earlier criterion produced text.
                If Not String.IsNullOrEmpty(strRet) Then
                    ' Line separator before the MTI_HSP update-date entry.
                    strRet &= Chr(13) & Chr(10)
                Else
                    ' Resets to Nothing when no earlier entry exists.
                    strRet = Nothing
                End If

                ' MTI_HSP update-date range, with lbl033 as the separator.
                strRet &= Me.chk031MAX000F020.Text & "：" & Me.dte032MAX000F020.Text & Space(1) & Me.lbl033MAX000F020.Text & Space(1) & Me.dte034MAX000F020.Text
            End If

            ' The text is returned as built. Values are not checked or reformatted here, so
            ' ChkData is where missing inputs are caught.
            Return strRet
        Catch ex As Exception
            '* 例外は呼び元へ通知
            Throw
        End Try

    End Function

#End Region

#End Region

#End Region

#Region "キー押下処理"

    ''' <summary>
    ''' F7キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean
        ' F7 mirrors the Run button, but only while btn035 is visible and enabled, and only after
        ' ValidateChildren succeeds. Every path shown returns True.
        log(XCM.clsSysMst.logLevel.logDBG, "F7KeyProc", "Ｆ７キー押下 Start")

        ' Exceptions are rethrown to the caller, which reports them.
        Try
            ' Wait cursor while the key is handled.
            Me.Cursor = Cursors.WaitCursor

            '** ボタンの状態確認 **
            If Me.btn035MAX000F020.Visible = False OrElse Me.btn035MAX000F020.Enabled = False Then
                '* 初期状態は、必須以外はFalseで返す
                Return True
            End If

            '** 入力検証 **
            If Me.ValidateChildren = False Then
                ' When validation fails, SelProc is skipped but True is still returned.
                Return True
            End If

            ' 検索処理
            SelProc()

            '* False時は共通処理をそのまま動作してください。
            Return True
        Catch ex As Exception
            ' Rethrows to the caller.
            Throw
        Finally
            ' Restores the cursor on every exit, including the early Returns.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' F12キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        ' F12 mirrors the Close button, but only while btn004 is visible and enabled. It returns
        ' True after EndProc has started the close.
        log(XCM.clsSysMst.logLevel.logDBG, "F12KeyProc", "Ｆ１２キー押下 Start")

        ' Exceptions are rethrown to the caller.
        Try
            ' Wait cursor while the close runs.
            Me.Cursor = Cursors.WaitCursor

            '** ボタンの状態確認 **
            If Me.btn004MAX000F020.Visible = False OrElse Me.btn004MAX000F020.Enabled = False Then
                '* 初期状態は、必須以外はFalseで返す
                Return True
            End If

            '** 終了処理 **
            EndProc()

            '* False時（すでに値が変わっていた場合）は共通処理をそのまま動作してください。
            Return True

        Catch er As Exception
            ' Exceptions from EndProc, including those raised inside FormClosing, go to the
            ' caller.
            Throw
        Finally
            ' Runs even after the form has closed, restoring its cursor.
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region


End Class
