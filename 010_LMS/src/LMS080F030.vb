' A master-maintenance form for division-2 group codes kept per managed item, built on a base form
' that supplies the grid, row selection and the update/delete pipeline. LoadProc fills the
' managed-item combo, and choosing or typing an item runs setChildrenStatus, which locks or
' unlocks the row-layout buttons by whether the item is a child and then reselects grid data. A
' search child form, opened by the button or F1, hands a chosen item back through rcvData. Saving
' rewrites the entered group for every managed item whose copy code is the selected item. Closing
' reports the result to the owner form.
Imports XMS

Public Class LMS080F030

#Region "コンストラクタ用パラメータ"
    '***************************************************************************************************************************************
    '* コンストラクタ用パラメータ
    '***************************************************************************************************************************************
#End Region

#Region "データ定義"
    '***************************************************************************************************************************************
    '* データ定義
    '***************************************************************************************************************************************
    Private pFrm As XCM.frmBase
    ''' <summary>
    ''' Result handed to the owner in FormClosing; only EndProc sets it.
    ''' </summary>
    Private fret As XCM.frmBase.Enum_FormReturn

    ''' <summary>
    ''' Search child form currently open; rcvData matches its reply by this type's name.
    ''' </summary>
    Private cliXSP240F010 As XSP.XSP240F010 = Nothing
    ''' <summary>
    ''' Last managed-item text acted on, so Validated reruns the row lookup only when the text
    ''' really changed; setChildrenStatus also updates it.
    ''' </summary>
    Private MngItem_tmp As String
    ''' <summary>
    ''' Last group code acted on, compared in the group code text box's Validated handler.
    ''' </summary>
    Private DivGrpCd_tmp As String
#End Region

#Region "画面クロージング"
    '***************************************************************************************************************************************
    '* 画面クロージング
    '***************************************************************************************************************************************
    Private Sub LMS080F030_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(XCM.clsSysMst.logLevel.logNML, "LMS080F030_FormClosing", "区分１グループマスタ画面＿閉じる Start")

        Dim ret As DictionaryEntry = Nothing
        Try
            ' The DictionaryEntry is keyed by this form's Name so the owner can tell which child
            ' is reporting back; the value is left empty.
            setCloseFlg()
            ret = New DictionaryEntry
            ret.Key = Me.Name '子画面を識別するキーをセット
            ret.Value = Nothing
            ' fret is OK only when EndProc ran first. Otherwise it keeps the enum's
            ' default.
            If pFrm IsNot Nothing Then pFrm.backForm(False, fret, ret) 'メニューから開いた場合は呼出し元なし
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Cleared in Finally so the owner is not notified twice even if backForm throws.
            pFrm = Nothing
        End Try
    End Sub
#End Region

#Region "コントロールイベント"
    '***************************************************************************************************************************************
    '* ComboBoxバリデータイベント
    '***************************************************************************************************************************************
    Private Sub cmb003LMS080F030_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F030.Validated
        log(XCM.clsSysMst.logLevel.logNML, "cmb003LMS080F030_Validated", "管理物コード検証時 Start")
        Try

            ' Skips the lookup when the text equals the cached value, e.g. when setChildrenStatus
            ' already handled this selection and set MngItem_tmp.
            If MngItem_tmp <> cmb003LMS080F030.Text Then
                MngItem_tmp = cmb003LMS080F030.Text
                ' F11KeyProc runs before setDataSelectData here and in setChildrenStatus, so the
                ' grid is reset before the matching row is searched.
                If isEnableRowSelect() = True Then
                    F11KeyProc()

                    setDataSelectData()
                End If

            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
    Private Sub txt006LMS080F030_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt006LMS080F030.Validated
        log(XCM.clsSysMst.logLevel.logNML, "txt002LMS020F020_Validated", "区分グループコード入力 Start")

        Try

            If DivGrpCd_tmp <> txt006LMS080F030.Text Then

                ' The cache is written only after the lookup; if setDataSelectData throws, the
                ' value stays stale and the next Validated retries.
                If isEnableRowSelect() Then
                    setDataSelectData()
                End If
                DivGrpCd_tmp = txt006LMS080F030.Text
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    '***************************************************************************************************************************************
    '* ButtonClickイベント
    '***************************************************************************************************************************************
    Private Sub btn002LMS080F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn002LMS080F030.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn002LMS080F030_Click", "管理物グループ検索ボタンクリック Start")
        Try

            ' The search form's answer arrives later through rcvData, not as a return value.
            SearchMNGITEM_GRP()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try


    End Sub

    '***************************************************************************************************************************************
    '* ComboBoxテキスト入力イベント
    '***************************************************************************************************************************************
    Private Sub cmb003LMS080F030_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F030.SelectedIndexChanged
        log(XCM.clsSysMst.logLevel.logDBG, "cmb003LMS080F030_SelectedIndexChanged", "管理物選択 Start")
        Try

            ' Both SelectedIndexChanged and TextChanged call this, so typing in the combo
            ' re-evaluates locking and clears the group code on every keystroke.
            setChildrenStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    '***************************************************************************************************************************************
    '* ComboBoxテキストKeyPress後イベント
    '***************************************************************************************************************************************
    Private Sub cmb003LMS080F030_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F030.TextChanged
        log(XCM.clsSysMst.logLevel.logDBG, "cmb003LMS080F030_TextChanged", "空白時の補助処理 START")

        Try

            setChildrenStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub


#End Region

#Region "子画面検索"
    '***************************************************************************************************************************************
    '* 子画面検索
    '***************************************************************************************************************************************

    Private Sub SearchMNGITEM_GRP()
        log(XCM.clsSysMst.logLevel.logDBG, "SearchMNGITEM_GRP", "管理物グループ検索 Start")
        Try

            ' Any earlier search form reference is dropped; the new instance is the one whose
            ' reply rcvData will accept.
            cliXSP240F010 = Nothing

            ' Opens the search in managed-item-group mode; the second argument is passed as True.
            cliXSP240F010 = New XSP.XSP240F010(XSP.XSP240F010.Enum_XSP240_SearchType.IN_MNGITEM_GRP, True)

            nextForm(cliXSP240F010)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "行選択、データ設定"
    '***************************************************************************************************************************************
    '* データ設定、行選択
    '***************************************************************************************************************************************

    Private Sub setDataSelectData()
        log(XCM.clsSysMst.logLevel.logDBG, "setDataSelectData", "データ設定、行選択 Start")

        Try


            '新規入力状態の場合 データ追加できる様にする
            Using cmn As New XMS.clsMstMenteCom(Me)
                ' The shared maintenance helper picks the grid row matching the current input, or
                ' leaves the screen ready for a new entry when none matches.
                cmn.selectRowFromData()
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "選択された管理物に応じた画面項目編集アクセス制限"
    '***************************************************************************************************************************************
    '* 選択された管理物に応じた画面項目編集アクセス制限
    '***************************************************************************************************************************************
    Private Sub setChildrenStatus()
        log(XCM.clsSysMst.logLevel.logDBG, "setChildrenStatus", "管理物のコンボボックスを変更時処理")
        Dim memCtrl As Hashtable = Nothing

        Dim isChild As Boolean

        Try
            ' Returns early while the managed-item client or table is unset. _dtMngItem is
            ' assigned only after setMngItemCmb returns in LoadProc, so change events raised
            ' during the initial combo fill stop here.
            If _cliLTM_MNGITEM Is Nothing Then
                Exit Sub
            End If
            If _dtMngItem Is Nothing Then
                Exit Sub
            End If


            '処理コントロールコレクション生成
            memCtrl = New Hashtable

            'クライアント共通コンポーネント作成
            cliCom = New XSP.clsCom

            '子供かチェックする
            isChild = If(String.IsNullOrEmpty(cmb003LMS080F030.Text) OrElse chkChildren(Nothing, cmb003LMS080F030.Text) = False, False, True)
            '処理コントロールコレクション条件設定
            With memCtrl
                ' memCtrl maps control names to flags: the two row-layout buttons get the negation
                ' of isChild, while the managed-item combo is always True.
                .Add(btn006XMS000F010.Name, Not isChild) '一列変更ボタン
                .Add(btn007XMS000F010.Name, Not isChild) '列高さ変更ボタン
                ' Below, the whole map goes to setEnabled with False for a child item and True
                ' otherwise, using the same test as isChild.
                .Add(cmb003LMS080F030.Name, True)        '管理物コード
            End With

            '入力項目の制御
            Using cmn As New XMS.clsMstMenteCom(Me)
                '変更関連権限によってアクセス制限をかける
                If String.IsNullOrEmpty(cmb003LMS080F030.Text) = False AndAlso chkChildren(Nothing, cmb003LMS080F030.Text) = True Then

                    '入力項目拒否
                    cmn.setEnabled(False, memCtrl)

                Else
                    '入力項目許可
                    cmn.setEnabled(True, memCtrl)

                End If
            End Using

            ' Caching the text here keeps the combo's Validated handler from repeating the lookup
            ' for the same item.
            MngItem_tmp = cmb003LMS080F030.Text
            ' Changing the item clears the group code. DivGrpCd_tmp is not reset here.
            txt006LMS080F030.Text = String.Empty
            ' Like Validated, resets the grid and then selects the row for the new item.
            If isEnableRowSelect() Then
                F11KeyProc()
                setDataSelectData()

            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The map is cleared and released in Finally, whether or not locking succeeded.
            If memCtrl Is Nothing = False Then
                memCtrl.Clear()

            End If
            memCtrl = Nothing

        End Try
    End Sub
#End Region

#Region "初期処理"
    '***************************************************************************************************************************************
    '* 初期処理
    '***************************************************************************************************************************************
    Protected Overrides Sub LoadProc()
        log(XCM.clsSysMst.logLevel.logDBG, "LoadProc", "管理物保管場所マスタ画面＿初期設定 Start")

        Try
            'デフォルト値をセット
            pFrm = CType(Me.Owner, XCM.frmBase)

            'データグリッドの設定を行います。
            MyBase.LoadProc()

            'コンボボックス設定
            Using cDb As XCM.clsDB = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ' The combo is filled from a short-lived connection; the returned table becomes
                ' _dtMngItem, which later lets setChildrenStatus run.
                _dtMngItem = _cliLTM_MNGITEM.setMngItemCmb(cDb, cmb003LMS080F030, XSP.clsComboCom.Enum_ComboType.MNGITEM)
            End Using

            '選択した管理物の保持
            MngItem_tmp = String.Empty
            '区分グループコードの保持
            DivGrpCd_tmp = String.Empty
            ' Caches start empty, so the first non-empty entry in either field counts as a change.
            F11KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
            ' A failed load cancels the form after the error is reported.
            CancelProc()
        End Try
    End Sub
#End Region

#Region "更新処理"
    Public Overrides Sub modifyDataExUpdate(ByVal db As XCM.clsDB)

        Try
            ' The base update runs first, then the copies are rewritten.
            MyBase.modifyDataExUpdate(db)

            With db

                ' Calls the overridden delete, so the base delete also runs inside every update
                ' before this form's own DELETE.
                modifyDataExDelete(db)

                ' Inserts one row for each managed item whose MNGITEM_COPY_CD equals the selected
                ' item. The LEFT JOIN subquery only yields the selected item's own code, so only
                ' that item is skipped, and only if it already has rows. Example: B and C copy A;
                ' saving group G1 on A inserts G1 for B and C.
                .setSQL(( _
                       " INSERT INTO @TABLE_NAME SELECT " & _
                       " LTM_MNGITEM.MNGITEM_CD , " & _
                       "@DIV2_GRP_CD, " & _
                       " @DIV2_GRP_NM, " & _
                       " @DIV2_GRP_RNM, " & _
                       " @DSPORDER, " & _
                       " @LASTUPDUSER_CD, " & _
                       " @LASTUPD_DT" & _
                       " FROM LTM_MNGITEM LEFT JOIN (" & _
                       "            SELECT @TABLE_NAME.MNGITEM_CD" & _
                       "            FROM @TABLE_NAME" & _
                       "            WHERE @TABLE_NAME.MNGITEM_CD=@MNGITEM_CD" & _
                       ") AS @TABLE_NAME ON  " & _
                       " LTM_MNGITEM.MNGITEM_CD=@TABLE_NAME.MNGITEM_CD " & _
              "WHERE ( (SELECT SUB.MNGITEM_COPY_CD FROM LTM_MNGITEM SUB WHERE LTM_MNGITEM.MNGITEM_CD=SUB.MNGITEM_CD)=@MNGITEM_CD ) AND @TABLE_NAME.MNGITEM_CD IS NULL").Replace("@TABLE_NAME", TableName), False)


                ' Every @TABLE_NAME token was replaced by TableName by plain string substitution
                ' before these parameters were declared.
                .setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_GRP_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_GRP_NM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_GRP_RNM", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DSPORDER", XCM.clsDB.Enum_dbType.NUMBER)
                .setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)

                ' All values come straight from the screen fields; the login id and current time
                ' stamp each row.
                .setVal("@MNGITEM_CD", cmb003LMS080F030.Text)
                .setVal("@DIV2_GRP_CD", txt006LMS080F030.Text)
                .setVal("@DIV2_GRP_NM", txt008LMS080F030.Text)
                .setVal("@DIV2_GRP_RNM", txt010LMS080F030.Text)
                ' The display order text is passed to a NUMBER parameter as is.
                .setVal("@DSPORDER", num012LMS080F030.Text)
                .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                .setVal("@LASTUPD_DT", Now)

                ' The shared db object is reused, so its SQL and parameters are replaced here
                ' after the delete.
                .execNonQuery(False)
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "削除処理"
    Public Overrides Sub modifyDataExDelete(ByVal db As XCM.clsDB)

        Try
            ' The base delete runs before this form's own statement.
            MyBase.modifyDataExDelete(db)

            With db


                ' Removes the entered group code from every item whose MNGITEM_COPY_CD equals the
                ' selected item. Example: if B and C copy A, deleting G1 on A removes G1 from B
                ' and C.
                .setSQL((" DELETE FROM @TABLE_NAME WHERE " & _
                       " ( (SELECT MNGITEM_COPY_CD FROM LTM_MNGITEM WHERE @TABLE_NAME.MNGITEM_CD=LTM_MNGITEM.MNGITEM_CD)=@MNGITEM_CD ) AND @TABLE_NAME.DIV2_GRP_CD=@DIV2_GRP_CD").Replace("@TABLE_NAME", TableName), False)

                .setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                .setParam("@DIV2_GRP_CD", XCM.clsDB.Enum_dbType.STRING)

                ' Both values come from the screen, so the delete follows the selected item and
                ' the entered group code.
                .setVal("@MNGITEM_CD", cmb003LMS080F030.Text)
                .setVal("@DIV2_GRP_CD", txt006LMS080F030.Text)

                .execNonQuery(False)
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "子画面からの挿入処理"
    '***************************************************************************************************************************************
    '* 子画面からの挿入処理
    '***************************************************************************************************************************************
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")
        Try
            ' Replies are routed by the sending form's key; a key for any other form is ignored.
            Select Case de.Key.ToString

                Case GetType(XSP.XSP240F010).Name

                    ' The combo is set only when the value differs, so choosing the current item
                    ' does not raise change events again.
                    If cmb003LMS080F030.Text <> CStr(de.Value) Then
                        cliCom.setComboValue(cmb003LMS080F030, CStr(de.Value))
                    End If

                    ' Focusing the combo means leaving it later raises Validated, which runs the
                    ' row lookup for the chosen item.
                    cmb003LMS080F030.Focus()

            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The cursor is reset even when handling the reply fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "更新後、新規入力郡のフォーカス処理(抽象メソッド)"
    '***************************************************************************************************************************************
    '* 更新後、新規入力郡のフォーカス処理(抽象メソッド)
    '***************************************************************************************************************************************
    Public Overrides Sub setUpdAfterFocusControl()
        log(XCM.clsSysMst.logLevel.logDBG, "setUpdAfterFocusControl", "更新後のフォーカス設定 START")

        Try
            ' After an update, focus returns to the group code so the next entry can be typed.
            txt006LMS080F030.Focus()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "新規入力状態にフォーカス移動(抽象メソッド)"
    '***************************************************************************************************************************************
    '* 新規入力状態にフォーカス移動(抽象メソッド)
    '***************************************************************************************************************************************
    Public Overrides Sub setDelAfterFocusControl()
        log(XCM.clsSysMst.logLevel.logDBG, "setDelAfterFocusControl", "削除後のフォーカス設定 START")

        Try
            ' After a delete, focus also returns to the group code field.
            txt006LMS080F030.Focus()

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#Region "Ｆ１キー押下処理（オーバーライド）"
    '***************************************************************************************************************************************
    '* Ｆ１キー押下処理（オーバーライド）
    '***************************************************************************************************************************************
    Public Overrides Function F1KeyProc() As Boolean
        log(XCM.clsSysMst.logLevel.logNML, "F1KeyProc", "Ｆ１キー押下処理 Start")

        Try
            '基底クラスメソッド実行
            MyBase.F1KeyProc()
            ' F1 runs the base handling, then opens the same managed-item-group search as the
            ' button.
            SearchMNGITEM_GRP()
        Catch ex As Exception
            Throw
        End Try

        ' True is returned whenever no exception escapes.
        Return True
    End Function
#End Region

#Region "終了処理（オーバーライド）"
    '***************************************************************************************************************************************
    '* 終了処理（オーバーライド）
    '***************************************************************************************************************************************
    Public Overrides Sub EndProc()
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            ' Set before MyBase.EndProc so FormClosing reports OK if the form closes during that
            ' call.
            fret = XCM.frmBase.Enum_FormReturn.OK

            MyBase.EndProc()
        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

End Class
