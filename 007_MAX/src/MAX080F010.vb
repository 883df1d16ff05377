' A screen that moves all of one patient's records from an old patient number to a new one across
' the patient tables. The user enters the old number, either by typing it or by picking it on the
' XSP010F010 search screen (opened by the button or by F1), and then enters the new number. When
' each field loses focus, its Validated handler shows the matching name, and ChkData later reads
' those labels. On the update action, UpdProc runs ChkData, asks for confirmation and runs
' ChkUsePatient; only when that returns 1 does it call UpdData. UpdData deletes rows under the new
' number and then renumbers the old rows, all in one transaction. The GotFocus/Validated pairs
' share the two plPATIENT_NO fields, so a name is looked up again only when a field's text has
' actually changed.
Imports XCM
Imports XCM.clsSysMst
Imports XCM.frmBase

Public Class MAX080F010

#Region "定数定義"
    ''' <summary>
    ''' Form ID sent to the search screen and compared again in rcvData to recognise its reply, so
    ''' both uses depend on this one value.
    ''' </summary>
    Private Const CST_SHOW_XSP010F010_ID As String = "XSP010F010"
#End Region

#Region "変数定義"
    ''' <summary>
    ''' Search screen instance, created anew on every button click or F1 press and dropped when the
    ''' form closes.
    ''' </summary>
    Dim plctlXSP010F010 As XSP.XSP010F010

    ''' <summary>
    ''' Text of the old-number field at its last GotFocus or Validated, kept so that leaving the
    ''' field unchanged skips the name lookup.
    ''' </summary>
    Private plPATIENT_NO_Bfr As String

    ''' <summary>
    ''' Same role as plPATIENT_NO_Bfr, but for the new-number field.
    ''' </summary>
    Private plPATIENT_NO_Aft As String

#End Region

#Region "イベント処理"
    ''' <summary>
    ''' 画面が開いた時
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub MAX080F010_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Call log(logLevel.logNML, "MAX080F010_Load", "患者番号変更画面＿初期設定 Start")

        Try
            '　初期表示処理

        Catch ex As Exception
            ' Failures during load are reported through ErrorProc, and then CancelProc is called
            ' rather than leaving the screen open.
            Call ErrorProc(ex, True)
            Call CancelProc()
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' 画面が閉じる時 
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub MAX080F010_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Call log(logLevel.logNML, "MAX080F010_FormClosing", "患者番号変更画面＿閉じる Start")

        Try

            ' Only the closing preparation runs inside the Try; the field clearing below is in
            ' Finally so it happens even if this call throws.
            Call FormClosingProc(False) '処理終了前処理

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally

            ' References are cleared in Finally, so they are released whether or not
            ' FormClosingProc succeeded.
            plctlXSP010F010 = Nothing
            plPATIENT_NO_Bfr = Nothing
            plPATIENT_NO_Aft = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 患者番号ボタンクリック時 
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn001MAX080F010_Click(sender As System.Object, e As System.EventArgs) Handles btn001MAX080F010.Click

        Call log(logLevel.logNML, "btn001MAX080F010_Click", "患者番号ボタンクリック Start")
        Try
            ' The wait cursor is reset in Finally, so it returns to default even if opening the
            ' search screen fails.
            Me.Cursor = Cursors.WaitCursor

            ' The second argument names the old-number field. The chosen patient comes back
            ' through rcvData under CST_SHOW_XSP010F010_ID, and rcvData fills this field and its
            ' name label.
            plctlXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID, Me.msk002MAX080F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
            Call nextForm(plctlXSP010F010)

            ' Focus is returned to the old-number field after the search screen call, so the user
            ' can carry on typing or tab onward from there.
            Me.msk002MAX080F010.Select()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 患者番号（変更前）テキストボックスフォーカス時 
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub msk002MAX080F010_GotFocus(sender As System.Object, e As System.EventArgs) Handles msk002MAX080F010.GotFocus

        Call log(logLevel.logNML, "msk002MAX080F010_GotFocus", "患者番号（変更前）テキストボックスフォーカス Start")

        ' Snapshot taken on entry; the Validated handler compares against it. sender is late-bound
        ' here, so the control must expose Text at run time.
        Try
            '前回チェック時保持値更新
            plPATIENT_NO_Bfr = sender.Text()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' 患者番号（変更前）テキストボックスフォーカス移動時
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub msk002MAX080F010_Validated(sender As System.Object, e As System.EventArgs) Handles msk002MAX080F010.Validated

        Call log(logLevel.logNML, "msk002MAX080F010_Validated", "患者番号（変更前）テキストボックスフォーカス移動 Start")

        ' Example: the field holds "100" on entry and the user types "200". On leaving, "100" <>
        ' "200", so the name for "200" is fetched and shown, or Nothing when no record exists. If
        ' the text is still "100", the label keeps its earlier value. sender is handed to
        ' GetPatientName, which takes an XCM.BT_Mask, so the control must be of that type.
        Try
            '前回チェック処理時パラメータ変更有の場合
            If plPATIENT_NO_Bfr <> sender.Text() Then
                '氏名取得
                Me.lbl003MAX080F010.Text() = GetPatientName(sender)

            End If

            '前回チェック時保持値更新
            plPATIENT_NO_Bfr = sender.Text()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' 患者番号（変更後）テキストボックスフォーカス時 
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub msk006MAX080F010_GotFocus(sender As System.Object, e As System.EventArgs) Handles msk006MAX080F010.GotFocus

        Call log(logLevel.logNML, "msk006MAX080F010_GotFocus", "患者番号（変更後）テキストボックスフォーカス Start")

        ' Snapshot for the new-number field, used the same way as for the old-number field.
        Try
            '前回チェック時保持値更新
            plPATIENT_NO_Aft = sender.Text()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' 患者番号（変更後）テキストボックスフォーカス移動時
    ''' </summary>
    ''' <param name="sender">イベント生成オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub msk006MAX080F010_Validated(sender As System.Object, e As System.EventArgs) Handles msk006MAX080F010.Validated

        Call log(logLevel.logNML, "msk006MAX080F010_Validated", "患者番号（変更後）テキストボックスフォーカス移動 Start")

        ' The new-number label is filled the same way as the old one. Here, though, a name
        ' appearing means the number is already in use, which ChkData reports as E0003.
        Try
            '前回チェック処理時パラメータ変更有の場合
            If plPATIENT_NO_Aft <> sender.Text() Then
                '氏名取得
                Me.lbl007MAX080F010.Text() = GetPatientName(sender)

            End If

            '前回チェック時保持値更新
            plPATIENT_NO_Aft = sender.Text()

        Catch ex As Exception
            Call ErrorProc(ex, True)

        Finally
        End Try

    End Sub

#End Region

#Region "private処理"

    ''' <summary>
    ''' Returns True only when ValidateChildren succeeds and no error was queued. The checks read
    ''' the name labels rather than querying the database, so they rely on lbl003 and lbl007 being
    ''' current. ValidateChildren raises each field's validation events before the checks run.
    ''' Errors are collected with addErrList and shown together by nextErrForm. When
    ''' ValidateChildren returns False, the result is False and no error screen appears.
    ''' </summary>
    Private Function ChkData() As Boolean

        Call log(logLevel.logDBG, "ChkData", "入力チェック Start")

        ' The default result, so every path that does not reach the success branch reports
        ' failure.
        ChkData = False

        Try
            If Me.ValidateChildren Then

                '変更前項目について
                '■未入力チェック(E0016)
                If String.IsNullOrEmpty(Me.msk002MAX080F010.Text) Then

                    ' For an empty old number only E0016 is queued; the existence check is in the
                    ' Else branch, so the field never gets both errors.
                    addErrList("E0016", Me.msk002MAX080F010.Name, "患者番号", New String() {"患者番号", Nothing})

                Else
                    '■患者番号が存在するか確認(E0015)
                    If String.IsNullOrEmpty(Me.lbl003MAX080F010.Text) Then

                        ' A number was typed but no name came back. For example, "100" with no
                        ' basic-info record leaves the label empty and queues E0015.
                        addErrList("E0015", Me.msk002MAX080F010.Name, "患者番号", New String() {"患者番号", Nothing})

                    End If

                End If

                '変更後項目について
                '■既に存在している場合エラー(E0003)
                If Not String.IsNullOrEmpty(Me.lbl007MAX080F010.Text) Then

                    ' A name shown for the new number means a record already holds it, so the
                    ' change is refused. This check and the empty check below are independent, so
                    ' both are evaluated for the new-number field.
                    addErrList("E0003", Me.msk006MAX080F010.Name, "新患者番号", New String() {"新患者番号がすでに存在するため", "変更", Nothing})

                End If

                '■未入力不可(E0016)
                If String.IsNullOrEmpty(Me.msk006MAX080F010.Text) Then

                    ' An empty new number is always an error, whatever the label shows.
                    addErrList("E0016", Me.msk006MAX080F010.Name, "新患者番号", New String() {"新患者番号", Nothing})

                End If

                'エラー件数チェック
                If getErrCount() > 0 Then
                    'エラー画面表示
                    Call nextErrForm()
                Else
                    ' Reached only when none of the checks above queued an error.
                    ChkData = True '平常時
                End If

            End If
        Catch ex As Exception
            Throw
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Runs the delete pass and then the update pass on one connection and one transaction, and
    ''' commits only when both return True. A False result means some step returned -1 and the work
    ''' was rolled back. Exceptions propagate to UpdProc after the rollback in the inner Finally.
    ''' </summary>
    Private Function UpdData() As Boolean

        Call log(logLevel.logDBG, "UpdData", "データ更新処理 Start")

        UpdData = False
        Try

            ' The Using block disposes db on every exit, including Exit Function and a rethrow.
            Using db As New XCM.clsDB(ctlConfigData, False)

                'トランザクション開始
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                ' Deletes must come before the update. They remove any rows already stored under
                ' the new number, so afterwards the only rows keyed by it are the ones moved from
                ' the old number.
                Try
                    '========新患者番号での既存レコードの削除=======================

                    If Not Del_NEW_PATIENT_NO(db, msk006MAX080F010.Text) Then
                        ' A False result stops before any update runs. Rolling back here undoes
                        ' whatever deletes have already run, so nothing is committed and UpdData
                        ' returns False.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        Exit Function
                    End If

                    '========新患者番号への更新====================================

                    If Not Upd_NEW_PATIENT_NO(db, msk002MAX080F010.Text, msk006MAX080F010.Text) Then
                        ' Same handling as a delete failure: both passes are undone and the
                        ' function returns False.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        Exit Function
                    End If


                    'トランザクション終了
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                    ' Set only after the commit, so a True result means the renumbering is
                    ' committed.
                    UpdData = True

                Catch ex As Exception

                    Throw

                Finally

                    'rollback処理
                    If db.statTran() Then
                        ' This Finally runs after the commit, after the explicit rollbacks and
                        ' when an exception is raised. The rollback is issued only while statTran
                        ' reports True, which covers an exception thrown partway through either
                        ' pass.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                End Try

            End Using

        Catch ex As Exception
            Throw
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row keyed by the target number, in the same tables and the same order that
    ''' Upd_NEW_PATIENT_NO later renumbers. Each statement is loaded with setSQL and run by
    ''' SetDelParam. A -1 result stops immediately with False, and the caller rolls back the earlier
    ''' deletes. Only PATIENT_NO is matched here; the RELATION_PATIENT_NO and CHD_PATIENT_NO columns
    ''' handled at the end of Upd_NEW_PATIENT_NO have no delete. Any table added to the renumbering
    ''' must be added both here and there.
    ''' </summary>
    Private Function Del_NEW_PATIENT_NO(ByRef db As XCM.clsDB, patNo As String) As Boolean
        Call log(logLevel.logDBG, "Del_NEW_PATIENT_NO", "新患者番号での既存レコードを削除する Start")

        Del_NEW_PATIENT_NO = False
        ' Starts at -1, the same value that marks a failed step.
        Dim retCnt As Integer = -1     'パラメータセット戻り値  

        Try

            'Deleteの条件文へのSET
            db.setSQL("DELETE " & _
                      "  FROM XTI_BASICINFO " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            ' A -1 from SetDelParam counts as failure; any other value, including 0, moves on to
            ' the next table.
            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_HSP " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_CH " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_DEATH " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_WARD " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_DOCTOR " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_MED_COST " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_EMERGENCY " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)


            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_OTHER_DEPT " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)


            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_DISEASE " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_OPE " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_OPE_DOCTOR " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_TEST " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_CARE " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_ASST1 " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_ASST2 " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_CB " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            ' MTI_CB_CHILD is matched here on PATIENT_NO only; its CHD_PATIENT_NO column is
            ' handled separately by the update pass.
            db.setSQL("DELETE " & _
                      "  FROM MTI_CB_CHILD " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("DELETE " & _
                      "  FROM MTI_CB_SB " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_PATH " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_LENDITM " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_LEND " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_MED_COST_DETAILS " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_DPC " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM MTI_INSPECT " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM LTI_MNGITEMINFO " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("DELETE " & _
                      "  FROM LTI_LENDINFO " & _
                      "  WHERE PATIENT_NO = @PATIENT_NO_AFT",
                         False)

            'パラメータセット
            retCnt = SetDelParam(db, patNo)

            If retCnt = -1 Then
                Exit Function
            End If

            ' Reached only when every delete returned a value other than -1.
            Del_NEW_PATIENT_NO = True

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Moves all rows from the old number to the new one, table by table, in the same order as the
    ''' deletes. Each changed row is stamped with the login ID and the current time through
    ''' SetUpdParam. The function stops with False at the first -1 and leaves the rollback to
    ''' UpdData. The last two statements rewrite columns that point at a patient number rather than
    ''' own it: XTI_BASICINFO.RELATION_PATIENT_NO and MTI_CB_CHILD.CHD_PATIENT_NO.
    ''' </summary>
    Private Function Upd_NEW_PATIENT_NO(ByRef db As XCM.clsDB, patNoOld As String, patNoNew As String) As Boolean
        Call log(logLevel.logDBG, "Upd_NEW_PATIENT_NO", "旧患者番号を新患者番号に更新する Start")

        Upd_NEW_PATIENT_NO = False
        Dim retCnt As Integer = -1     'パラメータセット戻り値  

        Try

            'Updateの条件文へのSET
            db.setSQL("UPDATE XTI_BASICINFO  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)


            ' Same -1 rule as in Del_NEW_PATIENT_NO; updating 0 rows is not a failure.
            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_HSP  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_CH  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_DEATH  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_WARD  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_DOCTOR  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_MED_COST  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_EMERGENCY  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_OTHER_DEPT  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_DISEASE  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_OPE  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_OPE_DOCTOR  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_TEST  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_CARE  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_ASST1  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_ASST2  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_CB  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_CB_CHILD  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_CB_SB  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_PATH  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_LENDITM  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE MTI_LEND  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_MED_COST_DETAILS  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_DPC  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If


            db.setSQL("UPDATE MTI_INSPECT  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE LTI_MNGITEMINFO  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            db.setSQL("UPDATE LTI_LENDINFO  SET PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            ' Matches on RELATION_PATIENT_NO whatever the row's own PATIENT_NO is, so links from
            ' any patient to the old number are moved to the new one.
            db.setSQL("UPDATE XTI_BASICINFO  SET RELATION_PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            ' The same for child links in MTI_CB_CHILD. ChkUsePatient searches these reference
            ' columns too before the update is allowed.
            db.setSQL("UPDATE MTI_CB_CHILD   SET CHD_PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "	    LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                      "	    LASTUPD_DT = @LASTUPD_DT  WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR", False)

            'パラメータセット
            retCnt = SetUpdParam(db, patNoOld, patNoNew)

            If retCnt = -1 Then
                Exit Function
            End If

            ' Reached only when no statement returned -1.
            Upd_NEW_PATIENT_NO = True

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function

    Private Function SetDelParam(ByRef db As XCM.clsDB, patNo As String) As Integer

        Call log(logLevel.logDBG, "SetDelParam", "テーブル削除時パラメータセット Start")

        ' The default result; if a call below throws, the rethrow means callers never see this
        ' value.
        SetDelParam = -1

        Try
            '削除パラメータセット

            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

            '値オブジェクトセット
            db.setVal("@PATIENT_NO_AFT", patNo)

            '更新の実行
            SetDelParam = db.execNonQuery(False)

        Catch ex As Exception
            Throw
        Finally
        End Try

    End Function

    Private Function SetUpdParam(ByRef db As XCM.clsDB, patNoOld As String, patNoNew As String) As Integer

        Call log(logLevel.logDBG, "SetUpdParam", "テーブル更新時パラメータセット Start")

        SetUpdParam = -1

        Try
            '更新パラメータセット

            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

            ' Every UPDATE text used with this method must contain all four parameter names
            ' declared here.
            db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)

            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)

            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            '値オブジェクトセット
            db.setVal("@PATIENT_NO_AFT", patNoNew)

            db.setVal("@PATIENT_NO_BFR", patNoOld)

            db.setVal("@LASTUPDUSER_CD", getLoginId())

            db.setVal("@LASTUPD_DT", Now)

            '更新の実行
            SetUpdParam = db.execNonQuery(False)

        Catch ex As Exception
            Throw
        Finally
        End Try

    End Function


    ''' <summary>
    ''' Empties both number fields and both name labels after a successful change. The plPATIENT_NO
    ''' fields are not touched here; the next GotFocus on each field reloads them from the now-empty
    ''' text.
    ''' </summary>
    Private Sub ClearInput()
        Call log(logLevel.logDBG, "ClearInput", "入力項目クリア Start")

        Try
            '患者番号(前)
            Me.msk002MAX080F010.Text() = Nothing

            Me.lbl003MAX080F010.Text() = Nothing

            '患者番号(後)
            Me.msk006MAX080F010.Text() = Nothing

            Me.lbl007MAX080F010.Text() = Nothing

        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the field's number through clsXTI_BASICINFO.getPatientOneRecDa and returns
    ''' PATIENT_NM from the first row, or Nothing when no row comes back. ChkData treats an empty
    ''' label as "no such patient" for E0015 and as "number free" for E0003.
    ''' </summary>
    Private Function GetPatientName(prTxtCtrl As XCM.BT_Mask) As String

        Call log(logLevel.logDBG, "GetPatientName", "患者番号に対応する氏名取得 Start")

        GetPatientName = Nothing

        Dim BasicinfoCls As XCM.clsXTI_BASICINFO
        Dim dtPatInfo As DataTable

        Try
            BasicinfoCls = New XCM.clsXTI_BASICINFO

            ' Using on an existing variable still disposes the lookup object at the end, even when
            ' the query throws.
            Using BasicinfoCls

                dtPatInfo = BasicinfoCls.getPatientOneRecDa(prTxtCtrl.Text)

                If dtPatInfo.Rows.Count > 0 Then
                    ' ToString turns a DBNull name into an empty string, which ChkData treats the
                    ' same as no record.
                    GetPatientName = dtPatInfo.Rows(0)("PATIENT_NM").ToString

                End If

            End Using

        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function

#End Region

#Region "通常Class Override"

    ''' <summary>
    ''' 変更前患者番号を使用している正データの登録状況の確認(設定ボタンクリック時)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ChkUsePatient() As Integer
        ' Returns -1 when no row references either number. Otherwise it returns 0 when
        ' chkStartStatus gives True for the collected numbers, and 1 when it gives False. UpdProc
        ' then shows E0019 for 0, runs the update for 1, and does nothing for -1, because -1
        ' matches no Case and no message is shown.
        Call log(logLevel.logDBG, "ChkUsePatient", "患者更新可チェック Start")

        ' Kept when the query returns no rows, which is the -1 case described above.
        ChkUsePatient = -1
        Dim dt As DataTable = Nothing
        Dim patList As ArrayList = Nothing

        Try

            dt = New DataTable
            patList = New ArrayList

            ' The query collects the distinct PATIENT_NO of every XTI_BASICINFO row owned by, or
            ' related to, either number. It also collects every MTI_CB_CHILD parent row whose
            ' child is either number. Example: old "100" has a basic-info row, and parent "300"
            ' has a child row with CHD_PATIENT_NO "100". The result is {"100", "300"}, with UNION
            ' and DISTINCT removing repeats.
            Using db As New XCM.clsDB(ctlConfigData, False)
                'Select発行
                db.setSQLDa("SELECT DISTINCT " &
                            "		AL.PATIENT_NO " &
                            " FROM " &
                            "		( " &
                            "		SELECT " &
                            "			PATIENT_NO " &
                            "		FROM " &
                            "			XTI_BASICINFO " &
                            "		WHERE " &
                            "			(PATIENT_NO = @PATIENT_NO_BFR" &
                            "			 OR " &
                            "			 PATIENT_NO = @PATIENT_NO_AFT) " &
                            "		OR" &
                            "				(RELATION_PATIENT_NO = @PATIENT_NO_BFR" &
                            "		 	 OR " &
                            "			 RELATION_PATIENT_NO = @PATIENT_NO_AFT) " &
                            "		UNION " &
                            "		SELECT " &
                            "			PATIENT_NO " &
                            "		FROM " &
                            "			MTI_CB_CHILD " &
                            "		WHERE " &
                            "			(CHD_PATIENT_NO = @PATIENT_NO_BFR" &
                            "			 OR " &
                            "			 CHD_PATIENT_NO = @PATIENT_NO_AFT) " &
                            "		) AS AL ", False)


                'バインド変数定義
                db.setParamDa("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
                db.setParamDa("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)


                ' Values are read straight from the two fields at call time, after ChkData has
                ' already accepted them.
                db.setValDa("@PATIENT_NO_BFR", msk002MAX080F010.Text)
                db.setValDa("@PATIENT_NO_AFT", msk006MAX080F010.Text)

                'SQL実行
                db.execQueryDa(dt)

                'データが取得できた場合
                '使用レコードが存在しているので起動チェックを行う
                If dt.Rows.Count > 0 Then
                    ' Only the PATIENT_NO column is kept, in query order, as Object values.
                    For Each drw As DataRow In dt.Rows

                        patList.Add(drw("PATIENT_NO"))

                    Next drw

                    '起動チェックを行う
                    If chkStartStatus(patList.ToArray()) Then
                        ' chkStartStatus receives all collected numbers at once, and its single
                        ' result decides for the whole set.
                        ChkUsePatient = 0
                    Else
                        ChkUsePatient = 1
                    End If
                End If

            End Using

        Catch ex As Exception
            Throw

        Finally
            'オブジェクトの解放
            If dt IsNot Nothing Then
                ' Cleanup runs both on success and on a rethrow.
                dt.Dispose()
            End If
            dt = Nothing

            If patList IsNot Nothing Then
                patList.Clear()
            End If
            patList = Nothing

        End Try

    End Function

    ''' <summary>更新処理</summary>
    ''' <remarks> 
    ''' </remarks>
    Protected Overrides Sub UpdProc()

        ' Runs the update action in order: input checks, a Yes/No confirmation, the usage check,
        ' then the update itself. Any step that declines simply ends the method without a message
        ' of its own, and exceptions are rethrown to the caller.
        Call log(logLevel.logDBG, "UpdProc", "更新処理 Start")

        Try
            '入力チェック
            If ChkData() Then

                ' Button2 of a Yes/No pair is No, so accepting the default cancels the change.
                If Me.confMsg("Q0005", MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, New String() {"患者番号を変更", Nothing}) = MsgBoxResult.Yes Then

                    Select Case ChkUsePatient()

                        Case 0

                            ' A 0 here means chkStartStatus returned True for the collected
                            ' numbers, so the change is refused with E0019.
                            Me.showMsg("E0019", New String() {"患者番号変更", Nothing})

                        Case 1

                            ' UpdData commits or rolls back on its own. When it rolls back it
                            ' returns False, and an exception raised inside it is passed up from
                            ' here; either way ClearInput and the completion message are skipped.
                            If UpdData() Then

                                ' Clearing only after a True result keeps the entered numbers on
                                ' screen when the update was rolled back.
                                ClearInput()

                                '完了メッセージ
                                Me.showMsg("I0006", New String() {"患者番号変更", Nothing})
                            End If

                    End Select


                End If
            End If

        Catch ex As Exception
            Throw
        Finally
        End Try

    End Sub

    ''' <summary>子画面戻り処理</summary>
    ''' <remarks> 
    ''' 子画面にて選択された値を返す。 
    ''' </remarks>
    Public Overrides Sub rcvData(ByVal ret As Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        ' Handles the reply from the search screen opened by the button or F1. Only an OK reply
        ' keyed with CST_SHOW_XSP010F010_ID is used; a cancel or any other form ID leaves the
        ' screen unchanged. de.Value is late-bound, so the returned object must expose PATIENT_NO.
        Call log(logLevel.logDBG, "rcvData", "子画面処理後の処理 Start")

        Try
            '各処理の振り分け
            Dim strFormID As String = de.Key.ToString
            Select Case strFormID
                Case CST_SHOW_XSP010F010_ID

                    '取得したデータで初期表示処理処理
                    If ret = Enum_FormReturn.OK Then

                        Dim strPatientNM As String = Nothing

                        '画面表示
                        Me.msk002MAX080F010.Text() = de.Value.PATIENT_NO

                        ' The name is fetched here directly because setting Text from code does
                        ' not raise the field's Validated event. plPATIENT_NO_Bfr is not updated,
                        ' so the next Validated on that field repeats the lookup if the text
                        ' differs from the held value.
                        strPatientNM = GetPatientName(Me.msk002MAX080F010)

                        Me.lbl003MAX080F010.Text() = strPatientNM

                    End If

                Case Else


            End Select

        Catch ex As Exception
            ' Errors here are reported rather than rethrown, as in the event handlers.
            Call ErrorProc(ex, True)
        Finally
        End Try
    End Sub

    ''' <summary>Ｆ１キーイベント発生時処理</summary>
    ''' <returns>False:終了処理を行わない / True:終了処理を行う</returns>
    ''' <remarks></remarks>
    Public Overrides Function F1KeyProc() As Boolean

        ' F1 opens the patient search only while the old-number field has focus; with focus
        ' elsewhere it does nothing. The function returns True on both paths. After an exception
        ' it reaches End Function without Return, so it yields the Boolean default, False.
        Call log(logLevel.logDBG, "F1KeyProc", "Ｆ１キー押下処理 Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            'フォーカス項目により次の画面を制御する。
            If Me.ActiveControl.Name = Me.msk002MAX080F010.Name Then

                plctlXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID, Me.msk002MAX080F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
                Call nextForm(plctlXSP010F010)

            End If

            Return True

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            ' The cursor is reset even after Return True, because Finally runs before the method
            ' exits.
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

End Class
