' Edits the lending free-item captions held in LTM_LENDFREEITEM: six items (two combos, two texts,
' two checks), each with a title and an abbreviation shown in a pair of text boxes. On load the
' form reads the table into twelve text boxes. The save button and the F7 key both go through
' UpdProc, which runs ChkData and writes all twelve values back only when no pair is half-filled.
' The parent form taken at load is handed back control when this form closes and is then released.
' Helper methods rethrow their errors, so the event handlers report them through ErrorProc, while
' F7KeyProc passes them on to its own caller.
Imports XCM

Public Class LMS100F010
    Inherits LMS000F010

    Private Const Titles As String = "項目名"
    Private Const TitleRNM As String = "略称"

    ''' <summary>
    ''' Owner form, set in Load and used only in FormClosing to return to it; it is set to Nothing
    ''' after that, so it is not valid once closing has run.
    ''' </summary>
    Private pFrm As frmBase

    '******************************************************************************
    '*　@機能：初期処理
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub LMS100F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '破棄済みの場合は処理終了
        If Me.IsDisposed Then : Exit Sub : End If

        ' The guard above stops a form that was disposed before Load fired from querying the
        ' database or touching its owner.
        log(clsSysMst.logLevel.logDBG, "LMS100F010_Load", "貸出自由項目マスタ画面＿初期設定 Start")

        ' Any failure in the owner cast or the select ends up in the Catch, which reports the
        ' error and then cancels the screen.
        Try

            '親フォームの取得
            pFrm = CType(Me.Owner, frmBase)

            '選択データの取得
            Call SelLTM_LENDFREEITEM()

            ' The report id is set only after the select succeeds, so a failed load leaves pRepId
            ' as it was.
            pRepId = XSP.clsReportMastFunc.Enum_ReportId.ID_LMS100F010

        Catch ex As Exception

            'エラーログ出力＆メッセージボックス表示
            Call ErrorProc(ex, True)

            ' Called after the error has been shown, so the user sees the message before the
            ' screen is cancelled.
            Call CancelProc()

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：終了処理
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub LMS100F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing always tries to return to the parent, whether the form was closed by the user or
        ' by CancelProc after a failed load.
        log(clsSysMst.logLevel.logDBG, "LMS100F010_FormClosing", "貸出自由項目マスタ画面＿閉じる Start")

        Try

            ' The close flag is set before backForm, so it is already in place when control goes
            ' back to the parent.
            Call setCloseFlg()

            ' If Owner was not a frmBase or was Nothing, pFrm is Nothing here and the call throws;
            ' ErrorProc reports that, and the Finally still clears pFrm.
            Call pFrm.backForm(False)

        Catch ex As Exception

            'エラーログ出力＆メッセージボックス表示
            Call ErrorProc(ex, True)

        Finally

            '親フォーム設定解除
            pFrm = Nothing

        End Try

    End Sub

    '==============================================================================
    '       ボタンクリック
    '==============================================================================
    '******************************************************************************
    '*　@機能：保存ボタンクリック
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub btn006LMS000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click

        ' Save is one of two entry points to UpdProc; the other is F7KeyProc.
        log(clsSysMst.logLevel.logDBG, "btn006LMS000F010_Click", "保存ボタンクリック Start")

        ' UpdProc and its helpers rethrow, so every database or check failure from a save click is
        ' reported here and stops at this handler.
        Try

            ''更新処理
            UpdProc()

        Catch ex As Exception

            'エラーログ出力＆メッセージボックス表示
            Call ErrorProc(ex, True)

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：更新処理
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub UpdProc()

        log(clsSysMst.logLevel.logNML, "UpdProc", "貸出自由項目登録・更新処理 Start")

        Try

            ' ChkData returns True only when no title/abbreviation pair was flagged, so a rejected
            ' input never reaches the UPDATE.
            If ChkData() Then

                ''貸出自由項目マスタを更新
                UpdLTM_LENDFREEITEM()

                '完了メッセージ
                Call txt003LMS100F010.Select()
                ' Focus goes to the first title box before the completion message, so the user is
                ' back at the top of the form afterwards.
                showMsg("I0004")

            End If

        Catch ex As Exception

            ' Rethrown to whichever entry point called this: the button handler or F7KeyProc.
            Throw

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：入力チェック
    '*　@引数：無し
    '*　@戻値：True：エラー無し　False：エラー有り
    '******************************************************************************
    Private Function ChkData() As Boolean

        log(clsSysMst.logLevel.logNML, "ChkData", "入力チェック Start")

        ' Stays False and is returned only on the error path; the success path returns True
        ' directly.
        Dim rtnVal As Boolean = False

        Try

            '項目名・略称
            Call ChkTitleRNM(Me.txt003LMS100F010, Me.txt005LMS100F010, Me.grp001LMS100F010) '項目１(コンボ１)
            ' Each pair is checked against its own group box, whose caption labels the error, so a
            ' message names the item it concerns.
            Call ChkTitleRNM(Me.txt008LMS100F010, Me.txt010LMS100F010, Me.grp006LMS100F010) '項目２(コンボ２)
            Call ChkTitleRNM(Me.txt013LMS100F010, Me.txt015LMS100F010, Me.grp011LMS100F010) '項目３(テキスト１)
            Call ChkTitleRNM(Me.txt018LMS100F010, Me.txt020LMS100F010, Me.grp016LMS100F010) '項目４(テキスト２)
            Call ChkTitleRNM(Me.txt023LMS100F010, Me.txt025LMS100F010, Me.grp021LMS100F010) '項目５(チェック１)
            Call ChkTitleRNM(Me.txt028LMS100F010, Me.txt030LMS100F010, Me.grp026LMS100F010) '項目６(チェック２)

            ' All six checks run before the count is read, so one pass records every mismatched
            ' pair; with items 2 and 5 half-filled, two errors are recorded and nextErrForm is
            ' called.
            If getErrCount() > 0 Then

                '次のエラーフォームへ
                Call nextErrForm()

            Else

                ' Reached only when the error count is zero.
                Return True

            End If

        Catch ex As Exception

            Throw

        End Try

        ' Reached only after nextErrForm, so the caller sees False and skips the update.
        Return rtnVal

    End Function

    '******************************************************************************
    '*　@機能：入力チェック(タイトル・略称名)
    '*　@引数：txtTitle：項目名　txtTitleRnm：略称　groupTitle：項目グループ
    '*　@戻値：無し
    '******************************************************************************
    Private Sub ChkTitleRNM(ByVal txtTitle As TextBox, ByVal txtTitleRnm As TextBox, ByVal groupTitle As GroupBox)

        log(clsSysMst.logLevel.logNML, "ChkTitle", "入力チェック(タイトル・略称名) Start")

        Try

            ' Exactly one empty box in a pair is an error; both empty or both filled passes. For
            ' example, title "A" with an empty abbreviation takes the second branch, and the error
            ' is tied to the abbreviation box's name.
            If String.IsNullOrEmpty(txtTitle.Text) AndAlso Not String.IsNullOrEmpty(txtTitleRnm.Text) Then
                '項目名に値が設定されていない
                Call addErrList("E0003", txtTitle.Name, groupTitle.Text, "項目名が入力されていない", "登録", Nothing)
            ElseIf Not String.IsNullOrEmpty(txtTitle.Text) AndAlso String.IsNullOrEmpty(txtTitleRnm.Text) Then
                '略称に値が設定されていない
                Call addErrList("E0003", txtTitleRnm.Name, groupTitle.Text, "略称が入力されていない", "登録", Nothing)
            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：貸出自由項目マスタ更新
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub UpdLTM_LENDFREEITEM()

        log(clsSysMst.logLevel.logNML, "UpdLTM_LENDFREEITEM", "貸出自由項目マスタ更新 Start")

        Dim alList As New ArrayList

        Try


            ' The Using disposes the database object even when the inner Catch rethrows.
            Using objDb As New clsDB(clsSysMst.ctlConfigData, False)

                ' The inner Try exists so a failure after the transaction starts can be rolled
                ' back before the error leaves the Using.
                Try

                    '対象のレコードの更新
                    With objDb

                        'トランザクション開始
                        Call .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                        '   SQL設定
                        Call .setSQL("UPDATE LTM_LENDFREEITEM SET " _
                            & "LENDCMB1TITLE_NM=@LENDCMB1TITLE_NM," _
                            & "LENDCMB1TITLE_RNM=@LENDCMB1TITLE_RNM," _
                            & "LENDCMB2TITLE_NM=@LENDCMB2TITLE_NM," _
                            & "LENDCMB2TITLE_RNM=@LENDCMB2TITLE_RNM," _
                            & "LENDTEXT1TITLE_NM=@LENDTEXT1TITLE_NM," _
                            & "LENDTEXT1TITLE_RNM=@LENDTEXT1TITLE_RNM," _
                            & "LENDTEXT2TITLE_NM=@LENDTEXT2TITLE_NM," _
                            & "LENDTEXT2TITLE_RNM=@LENDTEXT2TITLE_RNM," _
                            & "LENDCHK1TITLE_NM=@LENDCHK1TITLE_NM," _
                            & "LENDCHK1TITLE_RNM=@LENDCHK1TITLE_RNM," _
                            & "LENDCHK2TITLE_NM=@LENDCHK2TITLE_NM," _
                            & "LENDCHK2TITLE_RNM=@LENDCHK2TITLE_RNM," _
                            & "LASTUPDUSER_CD=@LASTUPDUSER_CD," _
                            & "LASTUPD_DT=@LASTUPD_DT", False)

                        '   パラメータ設定
                        Call .setParam("@LENDCMB1TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCMB1TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCMB2TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCMB2TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDTEXT1TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDTEXT1TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDTEXT2TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDTEXT2TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCHK1TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCHK1TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCHK2TITLE_NM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LENDCHK2TITLE_RNM", clsDB.Enum_dbType.STRING)
                        Call .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        ' Every caption is bound as a string; only the last-update time is bound
                        ' as a date.
                        Call .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)


                        '   値設定
                        Call .setVal("@LENDCMB1TITLE_NM", Me.txt003LMS100F010.Text)                 '項目１(コンボ１)タイトル
                        ' The boxes map to columns in pairs, title then abbreviation, in the same
                        ' order used by ChkData and the select.
                        Call .setVal("@LENDCMB1TITLE_RNM", Me.txt005LMS100F010.Text)                '項目１(コンボ１)タイトル略称
                        Call .setVal("@LENDCMB2TITLE_NM", Me.txt008LMS100F010.Text)                 '項目２(コンボ２)タイトル
                        Call .setVal("@LENDCMB2TITLE_RNM", Me.txt010LMS100F010.Text)                '項目２(コンボ２)タイトル略称
                        Call .setVal("@LENDTEXT1TITLE_NM", Me.txt013LMS100F010.Text)                '項目３(テキスト１)タイトル
                        Call .setVal("@LENDTEXT1TITLE_RNM", Me.txt015LMS100F010.Text)               '項目３(テキスト１)タイトル略称
                        Call .setVal("@LENDTEXT2TITLE_NM", Me.txt018LMS100F010.Text)                '項目４(テキスト２)タイトル
                        Call .setVal("@LENDTEXT2TITLE_RNM", Me.txt020LMS100F010.Text)               '項目４(テキスト２)タイトル略称
                        Call .setVal("@LENDCHK1TITLE_NM", Me.txt023LMS100F010.Text)                 '項目５(チェック１)タイトル
                        Call .setVal("@LENDCHK1TITLE_RNM", Me.txt025LMS100F010.Text)                '項目５(チェック１)タイトル略称
                        Call .setVal("@LENDCHK2TITLE_NM", Me.txt028LMS100F010.Text)                 '項目６(チェック２)タイトル
                        Call .setVal("@LENDCHK2TITLE_RNM", Me.txt030LMS100F010.Text)                '項目６(チェック２)タイトル略称
                        ' The audit columns record the logged-in user and the client's local time
                        ' at the moment of saving.
                        Call .setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)                       '最終更新ログインユーザーID
                        Call .setVal("@LASTUPD_DT", Now)                                            '最終更新日時

                        '   SQL実行
                        Dim intCnt As Integer = .execNonQuery(False)

                        'トランザクション終了
                        Call .ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                        ' This check runs after the commit, so a count other than 1 only returns
                        ' early; the committed change stays, and UpdProc still shows the
                        ' completion message.
                        If intCnt <> 1 Then Exit Sub

                    End With

                Catch ex As Exception

                    'ロールバック（トランザクション開始している場合）
                    If objDb.statTran Then Call objDb.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)

                    '上位へスロー
                    Throw

                End Try

            End Using

        Catch ex As Exception

            Throw

        Finally

            If Not alList Is Nothing Then alList = Nothing

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：貸出自由項目マスタ表示
    '*　@引数：無し
    '*　@戻値：無し
    '******************************************************************************
    Private Sub SelLTM_LENDFREEITEM()

        ' Called once from Load; it fills the twelve boxes from the table's row.
        log(clsSysMst.logLevel.logNML, "SelLTM_LENDFREEITEM", "貸出自由項目マスタ表示 Start")

        ' Receives one datLMS100F010_Rec per row returned by execQuery.
        Dim alList As New ArrayList

        Try

            Using objDb As New clsDB(clsSysMst.ctlConfigData, False)

                Try

                    '貸出自由項目マスタ表示
                    With objDb

                        'SQL設定
                        Call .setSQL("SELECT LENDCMB1TITLE_NM,LENDCMB1TITLE_RNM,LENDCMB2TITLE_NM,LENDCMB2TITLE_RNM,LENDTEXT1TITLE_NM,LENDTEXT1TITLE_RNM,LENDTEXT2TITLE_NM,LENDTEXT2TITLE_RNM,LENDCHK1TITLE_NM,LENDCHK1TITLE_RNM,LENDCHK2TITLE_NM,LENDCHK2TITLE_RNM,LENDCMB2TITLE_NM,LENDCMB2TITLE_RNM FROM LTM_LENDFREEITEM", False)

                        'データ取得
                        If (.execQuery(GetType(datLMS100F010_Rec), alList, True) <> 1) Then Exit Sub

                        ' Index 0 is the only row, since the count check above guarantees exactly
                        ' one.
                        Me.txt003LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCMB1TITLE_NM         '項目１(コンボ１)タイトル
                        Me.txt005LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCMB1TITLE_RNM        '項目１(コンボ１)タイトル略称
                        Me.txt008LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCMB2TITLE_NM         '項目２(コンボ２)タイトル
                        Me.txt010LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCMB2TITLE_RNM        '項目２(コンボ２)タイトル略称
                        Me.txt013LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDTEXT1TITLE_NM        '項目３(テキスト１)タイトル
                        Me.txt015LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDTEXT1TITLE_RNM       '項目３(テキスト１)タイトル略称
                        Me.txt018LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDTEXT2TITLE_NM        '項目４(テキスト２)タイトル
                        Me.txt020LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDTEXT2TITLE_RNM       '項目４(テキスト２)タイトル略称
                        Me.txt023LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCHK1TITLE_NM         '項目５(チェック１)タイトル
                        Me.txt025LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCHK1TITLE_RNM        '項目５(チェック１)タイトル略称
                        Me.txt028LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCHK2TITLE_NM         '項目６(チェック２)タイトル
                        Me.txt030LMS100F010.Text = CType(alList(0), datLMS100F010_Rec).LENDCHK2TITLE_RNM        '項目６(チェック２)タイトル略称

                    End With


                Catch ex As Exception

                    ' Rethrown so Load's Catch reports the error and cancels the screen.
                    Throw

                End Try

            End Using

        Catch ex As Exception

            Throw

        Finally

            If Not alList Is Nothing Then alList = Nothing

        End Try

    End Sub

    '******************************************************************************
    '*　@機能：Ｆ７キー押下処理
    '*　@引数：無し
    '*　@戻値：True
    '******************************************************************************
    Public Overrides Function F7KeyProc() As Boolean

        ' F7 does the same save as the button, after the base class's own F7 handling.
        log(clsSysMst.logLevel.logDBG, "F7KeyProc", "Ｆ７キー押下 Start")

        Try

            'ベースファームの処理
            MyBase.F7KeyProc()

            ''更新処理
            Call UpdProc()

        Catch ex As Exception

            ' Unlike the button handler, errors are not reported here but passed to the caller of
            ' F7KeyProc.
            Throw

        End Try

        ' True is returned even when ChkData rejected the input and nothing was saved.
        Return True

    End Function

End Class
