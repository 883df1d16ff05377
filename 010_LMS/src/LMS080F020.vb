' Runs a detail form for 区分１グループマスタ records. A management item is chosen in cmb003LMS080F020:
' typed, picked from the list, or returned by the XSP240F010 search opened from btn002 or F1. A
' group code, name, short name and display order are entered in the txt and num controls. LoadProc
' fills the combo and enters the new-entry state; after that, item changes go through
' setChildrenStatus, while the Validated handlers compare against MngItem_tmp and DivGrpCd_tmp so
' that row selection reruns only on a real change. The modifyDataExUpdate and modifyDataExDelete
' overrides carry each change over to items whose MNGITEM_COPY_CD equals the chosen code, and
' FormClosing reports to the owner through backForm.
Option Strict On
Option Explicit On
Option Infer On

Imports XCM
Imports XCM.clsXcmCom
Imports XCM.clsXcmDateTime
Imports XSP
Imports XMS

''' <summary>
''' 区分１グループマスタ 詳細画面クラスです
''' </summary>
''' <remarks></remarks>
Public Class LMS080F020

#Region "メンバー　定数宣言"

#End Region

#Region "メンバー　フォーカス設定"

#End Region

#Region "メンバー　変数　Windowフォーム"
    ''' <summary>
    ''' 呼び出し元フォーム
    ''' </summary>
    ''' <remarks></remarks>
    Private pFrm As frmBase
    ''' <summary>
    ''' 返送値
    ''' </summary>
    ''' <remarks></remarks>
    Private fret As frmBase.Enum_FormReturn
    ''' <summary>
    ''' クラスのインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Private cliXSP240F010 As XSP240F010 = Nothing
    ''' <summary>
    ''' 管理物一時記録
    ''' </summary>
    ''' <remarks></remarks>
    Private MngItem_tmp As String
    ''' <summary>
    ''' 区分グループ一時記録
    ''' </summary>
    ''' <remarks></remarks>
    Private DivGrpCd_tmp As String

#End Region

#Region "終了処理"

    ''' <summary>
    ''' フォームが閉じられる時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS080F020_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        log(clsSysMst.logLevel.logDBG, "LMS080F020_FormClosing", "区分１グループマスタ画面＿閉じる Start")

        Dim de As DictionaryEntry
        de = Nothing
        Try
            setCloseFlg()                           '閉じるボタンを押されたフラグON
            de = New DictionaryEntry
            ' The key is this form's Name so the owner can tell which child is returning, the same
            ' way rcvData below switches on GetType(XSP240F010).Name.
            de.Key = Name
            de.Value = Nothing
            ' fret holds OK only when EndProc ran. Closing the form any other way
            ' passes the enum's default value.
            If pFrm IsNot Nothing Then pFrm.backForm(False, fret, de) '呼び出し元に戻る
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' pFrm is cleared even after an error, so if FormClosing fires again the IsNot Nothing
            ' guard skips a second backForm call.
            pFrm = Nothing
        End Try

    End Sub

#End Region

#Region "イベント制御"
    ''' <summary>
    ''' 管理物コード検証時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS080F020_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F020.Validated

        log(clsSysMst.logLevel.logDBG, "cmb003LMS080F020_Validated", "管理物コード検証時 Start")

        Try

            ' TextChanged runs setChildrenStatus, which already stores the combo text in
            ' MngItem_tmp, so this branch mostly runs when setChildrenStatus left early because
            ' the combo data was not loaded yet.
            If MngItem_tmp <> cmb003LMS080F020.Text Then
                MngItem_tmp = cmb003LMS080F020.Text
                If isEnableRowSelect() Then
                    ' F11KeyProc, which LoadProc uses to enter the new-entry state, resets the
                    ' screen before the row matching the new item is looked up.
                    F11KeyProc()
                    setDataSelectData()
                End If
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 区分グループコード検証時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt006LMS080F020_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt006LMS080F020.Validated

        log(clsSysMst.logLevel.logDBG, "txt002LMS020F020_Validated", "区分グループコード入力 Start")

        Try

            ' DivGrpCd_tmp is updated only after row selection, so if setDataSelectData throws,
            ' the old value stays and the next validation tries again.
            If DivGrpCd_tmp <> txt006LMS080F020.Text Then
                If isEnableRowSelect() Then
                    setDataSelectData()
                End If
                DivGrpCd_tmp = txt006LMS080F020.Text
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 管理物検索ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn002LMS080F020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn002LMS080F020.Click

        log(clsSysMst.logLevel.logDBG, "btn002LMS080F020_Click", "管理物グループ検索ボタンクリック Start")

        Try
            '管理物グループの検索
            SearchMNGITEM_GRP()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 管理物選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS080F020_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F020.SelectedIndexChanged

        log(clsSysMst.logLevel.logNML, "cmb003LMS080F020_SelectedIndexChanged", "管理物選択 Start")

        Try
            ' Both SelectedIndexChanged and TextChanged call setChildrenStatus, so one pick from
            ' the list can run it twice, each time clearing the group code and reselecting.
            setChildrenStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 空白時の補助処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS080F020_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS080F020.TextChanged

        log(clsSysMst.logLevel.logNML, "cmb003LMS080F020_TextChanged", "空白時の補助処理 START")

        Try
            setChildrenStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 管理物グループ検索
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchMNGITEM_GRP()

        log(clsSysMst.logLevel.logNML, "SearchMNGITEM_GRP", "管理物グループ検索 Start")

        Try
            cliXSP240F010 = Nothing
            ' A new search form is built on every call in IN_MNGITEM_GRP mode; its choice comes
            ' back through rcvData, keyed by the XSP240F010 type name.
            cliXSP240F010 = New XSP240F010(XSP240F010.Enum_XSP240_SearchType.IN_MNGITEM_GRP, True)
            nextForm(cliXSP240F010)
        Catch ex As Exception
            ' Rethrown so the calling click handler or F1KeyProc decides how the error is
            ' reported.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDataSelectData()

        log(clsSysMst.logLevel.logNML, "setDataSelectData", "データ設定、行選択 Start")

        Try
            Using cliMstMenteCom As New clsMstMenteCom(Me)
                cliMstMenteCom.selectRowFromData()  'データ一致行選択
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 管理物変更時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setChildrenStatus()

        log(clsSysMst.logLevel.logNML, "setChildrenStatus", "管理物のコンボボックスを変更時処理")

        Dim cntrl As Hashtable = Nothing

        Try
            ' The combo events can fire before LoadProc has loaded the item data; in that case
            ' nothing is enabled, disabled or cleared.
            If _cliLTM_MNGITEM Is Nothing Then Exit Sub
            If _dtMngItem Is Nothing Then Exit Sub

            cntrl = New Hashtable()

            cliCom = New clsCom
            ' blnData is True only for a non-empty item whose chkChildren check passes; for
            ' example an empty combo gives False, so both buttons below map to True.
            Dim blnData As Boolean = (Not String.IsNullOrEmpty(cmb003LMS080F020.Text) AndAlso chkChildren(Nothing, cmb003LMS080F020.Text))
            With cntrl
                'Add or Del以外
                .Add(btn006XMS000F010.Name, Not blnData)
                .Add(btn007XMS000F010.Name, Not blnData)

                .Add(cmb003LMS080F020.Name, True)
            End With

            '表示不可能物 明細、詳細非表示
            Using cliMstMenteCom As New clsMstMenteCom(Me)
                ' This repeats the blnData test: when it holds, setEnabled is called with False,
                ' otherwise with True, always with the same map.
                If (Not String.IsNullOrEmpty(cmb003LMS080F020.Text) AndAlso chkChildren(Nothing, cmb003LMS080F020.Text)) Then
                    cliMstMenteCom.setEnabled(False, cntrl)
                Else
                    cliMstMenteCom.setEnabled(True, cntrl)
                End If
            End Using

            '管理物 compare
            MngItem_tmp = cmb003LMS080F020.Text

            'Combo選択変更で区分グループコードを空に
            Me.txt006LMS080F020.Text = String.Empty

            '項目初期化
            If isEnableRowSelect() Then
                F11KeyProc()
                setDataSelectData()
            End If

        Catch ex As Exception
            ' Errors are reported here and not rethrown, so the event handlers that call this
            ' method never see them.
            ErrorProc(ex, True)
        Finally
            If cntrl IsNot Nothing Then
                ' The map is emptied in Finally so it is released even when setEnabled or row
                ' selection fails.
                cntrl.Clear()
            End If
            cntrl = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 初期表示
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub LoadProc()

        log(clsSysMst.logLevel.logNML, "LoadProc", "管理物保管場所マスタ画面＿初期設定 Start")

        Try

            ' DirectCast throws if Owner is not a frmBase; a missing Owner leaves pFrm Nothing,
            ' and FormClosing then skips backForm.
            pFrm = DirectCast(Owner, frmBase)
            MyBase.LoadProc()
            '管理物コンボボックス取得
            Using dbCon As New clsDB(clsSysMst.ctlConfigData, False)
                ' _dtMngItem is assigned only after setMngItemCmb returns, so on first load any
                ' combo events raised while filling find it unset and setChildrenStatus returns at
                ' once.
                _dtMngItem = _cliLTM_MNGITEM.setMngItemCmb(dbCon, cmb003LMS080F020, clsComboCom.Enum_ComboType.MNGITEM)
            End Using

            '管理物コード 初期化
            MngItem_tmp = String.Empty

            '区分グループコード初期化
            DivGrpCd_tmp = String.Empty

            '新規追加状態
            F11KeyProc()

        Catch ex As Exception
            ErrorProc(ex, True)
            ' After a failed load the form is cancelled rather than left half initialised.
            CancelProc()
        End Try

    End Sub

#Region "メンテナンス処理"

    ''' <summary>
    ''' 実質的更新発生処理（部品化する関数）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Public Overrides Sub modifyDataExUpdate(ByVal db As clsDB)

        Try

            ' The base update runs first; the copy handling below works on the same connection
            ' passed in by the caller.
            MyBase.modifyDataExUpdate(db)

            ' db2Mst is the same object as db. The delete below removes this group from items
            ' copied from the chosen item, then the INSERT SELECT adds one row per LTM_MNGITEM row
            ' whose MNGITEM_COPY_CD equals the chosen code. Because the LEFT JOIN only matches
            ' rows for the chosen code, the IS NULL test skips just the chosen item itself when it
            ' already has a row.
            Dim db2Mst As clsDB = db

            '複写された（ＭＳＴでない）データは先に検索して、削除する。
            modifyDataExDelete(db)

            'INSERT文
            db2Mst.setSQL((" INSERT INTO @TABLE_NAME SELECT " & _
                          " LTM_MNGITEM.MNGITEM_CD " & _
                          ", @DIV1_GRP_CD, " & _
                          " @DIV1_GRP_NM, " & _
                          " @DIV1_GRP_RNM, " & _
                          " @DSPORDER, " & _
                          " @LASTUPDUSER_CD, " & _
                          " @LASTUPD_DT " & _
                          "FROM LTM_MNGITEM LEFT JOIN ( " & _
                          "           SELECT @TABLE_NAME.MNGITEM_CD " & _
                          "           FROM @TABLE_NAME " & _
                          "           WHERE @TABLE_NAME.MNGITEM_CD=@MNGITEM_CD) AS @TABLE_NAME ON  " & _
                          " LTM_MNGITEM.MNGITEM_CD=@TABLE_NAME.MNGITEM_CD " & _
                          "WHERE ( " & _
                          "(SELECT SUB.MNGITEM_COPY_CD FROM LTM_MNGITEM SUB WHERE LTM_MNGITEM.MNGITEM_CD=SUB.MNGITEM_CD)=@MNGITEM_CD " & _
                          ") AND @TABLE_NAME.MNGITEM_CD IS NULL").Replace("@TABLE_NAME", TableName), False)

            ' The INSERT has no column list, so TableName's columns must be in the order item
            ' code, group code, name, short name, display order, user, timestamp.
            db2Mst.setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@DIV1_GRP_CD", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@DIV1_GRP_NM", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@DIV1_GRP_RNM", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@DSPORDER", XCM.clsDB.Enum_dbType.NUMBER)
            db2Mst.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)

            ' Example: if items B and C have MNGITEM_COPY_CD A and A is chosen with group G, the
            ' rows B/G and C/G are deleted and inserted again with the entered values.
            db2Mst.setVal("@MNGITEM_CD", cmb003LMS080F020.Text)
            db2Mst.setVal("@DIV1_GRP_CD", txt006LMS080F020.Text)
            db2Mst.setVal("@DIV1_GRP_NM", txt008LMS080F020.Text)
            db2Mst.setVal("@DIV1_GRP_RNM", txt010LMS080F020.Text)
            ' The display order is passed as the control's text against a NUMBER parameter.
            db2Mst.setVal("@DSPORDER", num012LMS080F020.Text)
            db2Mst.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db2Mst.setVal("@LASTUPD_DT", Now)

            db2Mst.execNonQuery(False)
            ' This only drops the local alias; the connection stays owned by the caller.
            db2Mst = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 実質的削除発生処理
    ''' （部品化する関数）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Public Overrides Sub modifyDataExDelete(ByVal db As clsDB)

        Try

            ' The base delete runs before the copy cleanup, and because modifyDataExUpdate calls
            ' this method, the update path runs it too.
            MyBase.modifyDataExDelete(db)

            'DELETEコマンド発行

            Dim db2Mst As clsDB = db

            ' The table name is spliced in by Replace before the parameters are bound; rows go
            ' only where the item's MNGITEM_COPY_CD equals the chosen code and the group code
            ' matches the entered one.
            db2Mst.setSQL(" DELETE FROM @TABLE_NAME WHERE  ( (SELECT MNGITEM_COPY_CD FROM LTM_MNGITEM WHERE @TABLE_NAME.MNGITEM_CD=LTM_MNGITEM.MNGITEM_CD)=@MNGITEM_CD ) AND @TABLE_NAME.DIV1_GRP_CD=@DIV1_GRP_CD".Replace("@TABLE_NAME", TableName), False)
            db2Mst.setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
            db2Mst.setParam("@DIV1_GRP_CD", XCM.clsDB.Enum_dbType.STRING)

            db2Mst.setVal("@MNGITEM_CD", cmb003LMS080F020.Text)
            db2Mst.setVal("@DIV1_GRP_CD", txt006LMS080F020.Text)

            db2Mst.execNonQuery(False)
            db2Mst = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#End Region

#Region "Override用メソッド"

    ''' <summary>
    ''' 戻ってきた時の処理
    ''' </summary>
    ''' <param name="ret"></param>
    ''' <param name="de"></param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        log(clsSysMst.logLevel.logNML, "rcvData", "子画面処理後の処理")

        Try
            Dim desName As String = de.Key.ToString
            Select Case desName
                Case GetType(XSP240F010).Name        '管理物グループ検索
                    ' Nothing converts to an empty string in VB comparisons, so a search that
                    ' returns Nothing while the combo is empty changes nothing.
                    If cmb003LMS080F020.Text <> CType(de.Value, String) Then
                        ' The combo is set only on a difference, because setting it raises the
                        ' change events that rerun setChildrenStatus and clear the group code.
                        cliCom.setComboValue(cmb003LMS080F020, CType(de.Value, String))
                    End If
                    cmb003LMS080F020.Focus()
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The cursor is reset in Finally so it returns to normal whichever child form replied
            ' and even if handling failed.
            Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' 更新後のフォーカス設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub setUpdAfterFocusControl()

        log(clsSysMst.logLevel.logNML, "setUpdAfterFocusControl", "更新後のフォーカス設定 START")

        ' After an update the focus goes to the group-code box, and the combo keeps the item
        ' chosen.
        Try
            '更新後のFocuesは区分グループコードにする。
            Me.txt006LMS080F020.Focus()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 削除後のフォーカス設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub setDelAfterFocusControl()

        log(clsSysMst.logLevel.logNML, "setDelAfterFocusControl", "削除後のフォーカス設定 START")

        Try
            '削除後のFocuesは区分グループコードにする。
            Me.txt006LMS080F020.Focus()
        Catch ex As Exception
            Throw
        End Try

    End Sub

#Region "画面固有ホットキー設定"

    ''' <summary>
    ''' Ｆ１キー：検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F1KeyProc() As Boolean

        log(clsSysMst.logLevel.logDBG, "F1KeyProc", "Ｆ１キー押下処理 Start")

        Try
            ' The base F1 handling runs before the search form opens; an error in either one
            ' propagates.
            MyBase.F1KeyProc()
            SearchMNGITEM_GRP()
        Catch ex As Exception
            Throw
        End Try

        ' True is returned whenever no exception escaped.
        Return True

    End Function
#End Region

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub EndProc()

        log(clsSysMst.logLevel.logNML, "EndProc", "終了処理 START")

        Try
            ' fret is set before the base call, so FormClosing passes OK to backForm when the form
            ' closes through this path.
            fret = frmBase.Enum_FormReturn.OK
            MyBase.EndProc()
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

End Class
