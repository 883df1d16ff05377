' Runs the search dialog that is opened from another form and reports back to it through shared
' fields. The Search click first validates the criteria. It then works out the caller from
' rForm.Name, and for the lost-item search form also from that form's selected tab. The matching
' method on the caller does the actual query, and its result goes into rdtSelect. That result is
' checked for emptiness and against the configured maximum before rFormReturn is set to OK and the
' dialog closes. Helpers remove tabs, enable the dependent criteria, place focus after an empty
' result, build filter strings and copy rows, while function-key overrides cycle tabs, close
' without validation and open staff search.
Imports XCM
Imports XCM.frmBase


Partial Public Class PRINELIN010F020
    Inherits PRINELIN000F010

#Region "Private定数"
    '呼び出し元帳票識別ID　2018/07/15 Ins Start 仕掛20180703_03
#End Region
#Region "Private変数"
#End Region

    ''' <summary>
    ''' 借用者検索ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn068PRINELIN010F020_Click(sender As Object, e As System.EventArgs) Handles btn068PRINELIN010F020.Click
        ' Opens the staff picker in search mode and passes the names of the combo and label it
        ' should fill. The combo's DoctorFlg is passed so the picker uses the same doctor setting
        ' as the combo.
        log(clsSysMst.logLevel.logNML, "btn068PRINELIN010F020_Click", "借用者検索ボタンクリックイベント")

        ' Any exception is handed to ErrorProc with True instead of propagating, and the Finally
        ' block always restores the cursor.
        Try

            '砂時計処理
            Me.Cursor = Cursors.WaitCursor

            'Staff入力フォームを起動
            cliStaff.dspStaffForm(Me, cmb066PRINELIN010F020.Name, lbl067PRINELIN010F020.Name,
                                  XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb066PRINELIN010F020.DoctorFlg)

        Catch ex As Exception
            ' ErrorProc receives every failure from the picker call, so this click handler never
            ' lets an exception reach the event loop.
            ErrorProc(ex, True)
        Finally

            '砂時計処理
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 検索ボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn006PRINELIN000F010_Click(sender As Object, e As EventArgs) Handles btn006PRINELIN000F010.Click
        ' The wait cursor is set before the Try, but the Finally block still resets it, even when
        ' the validation failure below leaves through Exit Sub.
        log(clsSysMst.logLevel.logNML, "btn006PRINELIN000F010_Click", "検索ボタンクリックイベント")
        Me.Cursor = Cursors.WaitCursor
        Dim strFrm As String
        Try

            ' If validation fails, the caller is never queried and rdtSelect is left exactly as it
            ' was.
            If Not chkInputData() Then
                Exit Sub
            End If

            '呼び出し元フォーム名取得
            strFrm = rForm.Name

            '2018/07/15 Chg Start 仕掛20180703_03
            'select case の代わりに if文で対応
            If strFrm = CST_PRINELIN010F010_ID Then  '遺留品検索
                ' The caller is identified by its Name alone, so the DirectCast assumes a form
                ' named PRINELIN010F010 really is that type. If the selected tab is none of these four,
                ' rdtSelect keeps whatever it held before, such as an earlier search result.
                If DirectCast(rForm, PRINELIN010F010).tab001PRINELIN010F010.SelectedTab.Equals(DirectCast(rForm, PRINELIN010F010).tpg077PRINELIN010F010) Then
                    'アクティブタブが、貸出管理タブの場合、貸出データ表示処理を実行
                    rdtSelect = DirectCast(rForm, PRINELIN010F010).getLend(clsPRINELIN010F020.Enum_SelType.DetailSelect)
                ElseIf DirectCast(rForm, PRINELIN010F010).tab001PRINELIN010F010.SelectedTab.Equals(DirectCast(rForm, PRINELIN010F010).tpg159PRINELIN010F010) Then
                    'アクティブタブが、返却処理タブの場合、返却データ表示処理を実行
                    rdtSelect = DirectCast(rForm, PRINELIN010F010).getBack(clsPRINELIN010F020.Enum_SelType.DetailSelect)
                ElseIf DirectCast(rForm, PRINELIN010F010).tab001PRINELIN010F010.SelectedTab.Equals(DirectCast(rForm, PRINELIN010F010).tpg201PRINELIN010F010) Then
                    'アクティブタブが、更新タブの場合、更新データ表示処理を実行
                    rdtSelect = DirectCast(rForm, PRINELIN010F010).getUpd(clsPRINELIN010F020.Enum_SelType.DetailSelect)
                ElseIf DirectCast(rForm, PRINELIN010F010).tab001PRINELIN010F010.SelectedTab.Equals(DirectCast(rForm, PRINELIN010F010).tpg400PRINELIN010F010) Then
                    'アクティブタブが、受入タブの場合、受入データ表示処理を実行
                    rdtSelect = DirectCast(rForm, PRINELIN010F010).getRcv(clsPRINELIN010F020.Enum_SelType.DetailSelect)
                End If

                ' An empty or missing result keeps the dialog open and moves focus to the field
                ' after the first checked criterion on the active tab, so the user can adjust it.
                If rdtSelect Is Nothing OrElse rdtSelect.Rows.Count < 1 Then
                    ' E0004 is shown both when the caller returned Nothing and when it returned
                    ' zero rows.
                    showMsg("E0004")
                    setFocus()
                ElseIf rdtSelect.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                    ' The limit is an inclusive upper bound. For example, with SEARCH_MAXCNT at
                    ' 500, 500 rows close the dialog but 501 rows show this message. A non-numeric
                    ' setting makes CLng throw, and that is handled by ErrorProc.
                    showMsg("E0017", "表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を",
                                     "条件を見直し、再度検索してください。")
                Else
                    ' rFormReturn must be set before closeForm, so that the value is already in
                    ' place by the time the dialog has closed.
                    rFormReturn = Enum_FormReturn.OK
                    closeForm()

                End If

            ElseIf strFrm = CST_PRINELIN020F010_ID Then  '帳票再発行
                ' The reissue form is always queried with the date-based search type, whatever tab
                ' it is showing.
                rdtSelect = DirectCast(rForm, PRINELIN020F010).getUrgedBack(clsPRINELIN010F020.Enum_SelType.DetailSelect _
                                                                         , PRINELIN020F010.ENUM_SearchType.DATESelect)


                ' Here the same empty and limit checks are applied to the result of the reissue
                ' form.
                If rdtSelect Is Nothing OrElse rdtSelect.Rows.Count < 1 Then
                    showMsg("E0004")
                    setFocus()
                ElseIf rdtSelect.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                    showMsg("E0017", "表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を",
                                     "条件を見直しし、再度検索をしてください。")
                Else
                    ' As in the lost-item branch, the OK result is recorded first and then the
                    ' dialog closes.
                    rFormReturn = Enum_FormReturn.OK
                    closeForm()

                End If
            Else 'PRINELIN010F010全遺留品検索 Ins 2024/04/26
                '処理なし
            End If
            '2018/07/15 Chg End
        Catch ex As Exception
            ' Errors from the caller's query methods or from reading the settings are reported
            ' here, and the dialog stays open.
            ErrorProc(ex, True)
        Finally
            ' Restores the normal cursor on every exit path, including the early return after
            ' failed validation.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' タブの表示切替処理
    ''' </summary>
    ''' <param name="bBASICINFO"></param>
    ''' <param name="bMNGITEMINFO"></param>
    ''' <remarks></remarks>
    Private Sub setTabVsible(bBASICINFO As Boolean, bMNGITEMINFO As Boolean, bLENDINFO As Boolean)
        ' A False flag removes that page from the tab control's TabPages instead of hiding it. The
        ' removed page then no longer counts in TabPages.Count, which F10KeyProc uses to wrap.
        log(clsSysMst.logLevel.logDBG, "setTabVsible", "タブの表示切替処理")
        Try
            If Not bBASICINFO Then
                ' Removing the basic-info page shifts the indexes of every later page down by one.
                tab001PRINELIN010F020.TabPages.Remove(tpg002PRINELIN010F020)
            End If

            If Not bMNGITEMINFO Then
                tab001PRINELIN010F020.TabPages.Remove(tpg015PRINELIN010F020)
            End If

            If Not bLENDINFO Then
                tab001PRINELIN010F020.TabPages.Remove(tpg045PRINELIN010F020)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 管理品目コード変更時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setMngItem_Info()
        ' Checking chk016 is what unlocks the managed-item combo and the criteria that depend on
        ' it.
        log(clsSysMst.logLevel.logDBG, "setMngItem_Info", "管理物コード変更時処理")
        Try
            '管理品目コードテキストに値が設定されていれば、項目すべてを表示する。
            If chk016PRINELIN010F020.Checked Then
                ' The combo is only enabled here when rMngItem_Cd is empty. Otherwise its Enabled
                ' state is left as it was.
                If String.IsNullOrEmpty(rMngItem_Cd) Then
                    cmb017PRINELIN010F020.Enabled = True
                End If

                ' The eight dependent checkboxes can be used only once the combo shows some text.
                If String.IsNullOrEmpty(cmb017PRINELIN010F020.Text) Then
                    chk019PRINELIN010F020.Enabled = False
                    chk023PRINELIN010F020.Enabled = False
                    chk027PRINELIN010F020.Enabled = False
                    chk030PRINELIN010F020.Enabled = False
                    chk033PRINELIN010F020.Enabled = False
                    chk037PRINELIN010F020.Enabled = False
                    chk041PRINELIN010F020.Enabled = False
                    chk078PRINELIN010F020.Enabled = False
                Else
                    chk019PRINELIN010F020.Enabled = True
                    chk023PRINELIN010F020.Enabled = True
                    chk027PRINELIN010F020.Enabled = True
                    chk030PRINELIN010F020.Enabled = True
                    chk033PRINELIN010F020.Enabled = True
                    chk037PRINELIN010F020.Enabled = True
                    chk041PRINELIN010F020.Enabled = True
                    chk078PRINELIN010F020.Enabled = True
                End If
            Else '管理品目コードテキストに値が設定されていなければ、項目すべてを表示しない。

                ' Clearing Checked as well as Enabled matters. Otherwise a hidden tick on a
                ' disabled box would still satisfy the any-criterion test in chkInputData.
                cmb017PRINELIN010F020.Enabled = False
                chk019PRINELIN010F020.Enabled = False
                chk023PRINELIN010F020.Enabled = False
                chk027PRINELIN010F020.Enabled = False
                chk030PRINELIN010F020.Enabled = False
                chk033PRINELIN010F020.Enabled = False
                chk037PRINELIN010F020.Enabled = False
                chk041PRINELIN010F020.Enabled = False
                chk078PRINELIN010F020.Enabled = False

                chk019PRINELIN010F020.Checked = False
                chk023PRINELIN010F020.Checked = False
                chk027PRINELIN010F020.Checked = False
                chk030PRINELIN010F020.Checked = False
                chk033PRINELIN010F020.Checked = False
                chk037PRINELIN010F020.Checked = False
                chk041PRINELIN010F020.Checked = False
                chk078PRINELIN010F020.Checked = False
            End If
            ' Focus goes to the combo in every branch, even when it has just been disabled.
            cmb017PRINELIN010F020.Focus()

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 入力チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkInputData() As Boolean
        ' Returns False without adding its own entry when a child control's Validating handler
        ' rejects its value.
        log(clsSysMst.logLevel.logDBG, "chkInputData", "入力チェック処理")
        Try
            ' ValidateChildren runs the validation handlers of the child controls, so a
            ' field-level error stops the check before the checkbox test.
            If Not ValidateChildren() Then Return False

            '検索項目のいずれかもチェックがついていない場合
            If Not (chk003PRINELIN010F020.Checked OrElse chk005PRINELIN010F020.Checked OrElse chk012PRINELIN010F020.Checked _
               OrElse chk016PRINELIN010F020.Checked OrElse chk019PRINELIN010F020.Checked OrElse chk023PRINELIN010F020.Checked _
               OrElse chk078PRINELIN010F020.Checked _
               OrElse chk027PRINELIN010F020.Checked OrElse chk030PRINELIN010F020.Checked OrElse chk033PRINELIN010F020.Checked _
               OrElse chk037PRINELIN010F020.Checked OrElse chk041PRINELIN010F020.Checked OrElse chk049PRINELIN010F020.Checked _
               OrElse chk051PRINELIN010F020.Checked OrElse chk055PRINELIN010F020.Checked OrElse chk058PRINELIN010F020.Checked _
               OrElse chk094PRINELIN010F020.Checked OrElse chk061PRINELIN010F020.Checked _
               OrElse chk065PRINELIN010F020.Checked OrElse chk101PRINELIN010F020.Checked _
               OrElse chk077PRINELIN010F020.Checked) Then
                ' This error is tied to chk003, so nextErrForm can move the user to that checkbox
                ' when no search item is ticked at all.
                addErrList("E0003", chk003PRINELIN010F020.Name, "検索項目", {"検索項目が未指定の", "検索", Nothing})
            End If

            ' Any entry in the error list, not only the one added above, makes the check fail and
            ' lets nextErrForm navigate to it.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Tab内のフォーカス順変更処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setFocus()
        ' Looks for a checked checkbox on the selected tab and focuses the next tab-stop control
        ' after it, selecting its text where the control supports that.
        log(clsSysMst.logLevel.logDBG, "setFocus", "アクティブタブのチェックボックスがチェックされている次のコントロールにフォーカスを設定する。")
        Try
            ' Walks the tab's Controls collection from its last index down to 0.
            For i As Integer = tab001PRINELIN010F020.SelectedTab.Controls.Count - 1 To 0 Step -1

                If TypeOf (tab001PRINELIN010F020.SelectedTab.Controls(i)) Is XCM.BT_CheckBox Then

                    If DirectCast(tab001PRINELIN010F020.SelectedTab.Controls(i), XCM.BT_CheckBox).Checked Then
                        ' The arguments mean forward, tab stops only, nested controls included and
                        ' wrap-around. The call returns True only when a control was actually
                        ' activated.
                        If tab001PRINELIN010F020.SelectedTab.SelectNextControl(
                            DirectCast(tab001PRINELIN010F020.SelectedTab.Controls(i), XCM.BT_CheckBox), True, True, True, True) Then
                            ' Selecting the whole text lets the user retype the criterion straight
                            ' away.
                            If TypeOf (Me.ActiveControl) Is XCM.BT_Number Then
                                DirectCast(Me.ActiveControl, XCM.BT_Number).SelectAll()
                            ElseIf TypeOf (Me.ActiveControl) Is TextBox Then
                                DirectCast(Me.ActiveControl, TextBox).SelectAll()
                            ElseIf TypeOf (Me.ActiveControl) Is MaskedTextBox Then
                                DirectCast(Me.ActiveControl, MaskedTextBox).SelectAll()
                            Else
                                ' Controls without a SelectAll method just get focus.
                                Me.ActiveControl.Select()
                            End If
                        End If
                        ' For BT_CheckBox, the loop stops at the first checked box even when
                        ' SelectNextControl activated nothing.
                        Exit For
                    End If
                ElseIf TypeOf (tab001PRINELIN010F020.SelectedTab.Controls(i)) Is CheckBox Then

                    If DirectCast(tab001PRINELIN010F020.SelectedTab.Controls(i), CheckBox).Checked Then
                        If tab001PRINELIN010F020.SelectedTab.SelectNextControl(
                            DirectCast(tab001PRINELIN010F020.SelectedTab.Controls(i), CheckBox), True, True, True, True) Then
                            If TypeOf (Me.ActiveControl) Is XCM.BT_Number Then
                                DirectCast(Me.ActiveControl, XCM.BT_Number).SelectAll()
                            ElseIf TypeOf (Me.ActiveControl) Is TextBox Then
                                DirectCast(Me.ActiveControl, TextBox).SelectAll()
                            ElseIf TypeOf (Me.ActiveControl) Is MaskedTextBox Then
                                DirectCast(Me.ActiveControl, MaskedTextBox).SelectAll()
                            Else
                                Me.ActiveControl.Select()
                            End If
                            ' For a plain CheckBox, the loop stops only when focus actually moved.
                            ' Otherwise it keeps scanning lower indexes.
                            Exit For
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' WhereMngItemMngStatus(MNGITEM_CD)の取得
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereMngItemMngStatusMNGITEM_CD(strMngItem_Cd As String) As String
        ' Builds a one-condition filter in the form MNGITEM_CD = '…', with the code first passed
        ' through cliCom.getDtItmValue.
        log(clsSysMst.logLevel.logDBG, "getWhereMngItemMngStatusMNGITEM_CD", "管理物管理状況データテーブルWhere文作成（MNGITEM_CDのみ））")
        Try
            Dim strWhere As String = ""
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"
            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' WhereKeepLctMNGITEM_CDの取得
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereKeepLctMNGITEM_CD(strMngItem_Cd As String) As String
        ' Builds the same one-condition MNGITEM_CD filter, here for the keep-location table.
        log(clsSysMst.logLevel.logDBG, "getWhereKeepLctMNGITEM_CD", "管理物保管場所データテーブルWhere文作成（MNGITEM_CDのみ）")
        Try
            Dim strWhere As String = ""
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"
            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' WhereDiv1の取得
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereDiv1(strMngItem_Cd As String) As String
        ' Also produces only the MNGITEM_CD condition, with no other column involved.
        log(clsSysMst.logLevel.logDBG, "getWhereDiv1", "区分１のWhere文作成")
        Try
            Dim strWhere As String = ""
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"
            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' WhereDiv2の取得
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereDiv2(strMngItem_Cd As String) As String
        ' Same MNGITEM_CD condition as getWhereDiv1. The strings differ only in what is logged.
        log(clsSysMst.logLevel.logDBG, "getWhereDiv2", "区分２のWhere文作成")
        Try
            Dim strWhere As String = ""
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"
            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DataRowsをDataTableに変換
    ''' </summary>
    ''' <param name="dtFrom">DataTable</param>
    ''' <param name="row">DataRows</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function getTableFromRows(dtFrom As DataTable, row As DataRow()) As DataTable
        ' A Nothing source table gives Nothing. An empty row array gives an empty table with the
        ' source's columns.
        log(clsSysMst.logLevel.logDBG, "getTableFromRows", "DataRowsをDataTableに変換")
        If dtFrom Is Nothing Then
            Return Nothing
        End If
        ' Clone copies only the schema, so the new table starts with no rows.
        Dim dtTemp As DataTable = dtFrom.Clone()
        Try
            For Each currentRow As DataRow In row
                ' ImportRow copies each row's values and row state into dtTemp, leaving the
                ' original rows attached to their own table.
                dtTemp.ImportRow(currentRow)
            Next
        Catch ex As Exception
            Throw
        End Try
        Return dtTemp
    End Function

    ''' <summary>
    ''' フォームを閉じる処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub closeForm()
        ' Every path that closes this dialog goes through this method, including a successful
        ' search and F12.
        log(clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")
        Try
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' F10キー押下処理：タブ移動処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F10KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F10KeyProc", "Ｆ１０キー押下処理")

        Try
            ' Moves to the next tab and wraps to the first. For example, with three pages left,
            ' index 2 goes back to 0. Because TabPages.Count is used, tabs removed by setTabVsible
            ' are skipped.
            If tab001PRINELIN010F020.SelectedIndex >= tab001PRINELIN010F020.TabPages.Count - 1 Then
                tab001PRINELIN010F020.SelectedIndex = 0
            Else
                tab001PRINELIN010F020.SelectedIndex += 1
            End If

        Catch ex As Exception
            Throw
        End Try

        Return True

    End Function

    ''' <summary>
    ''' F12キー押下処理：戻る処理
    ''' </summary>
    ''' <returns>True:正常終了　False：異常終了</returns>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")

        Try
            ' Turning off auto-validation first stops a failing Validating handler on the focused
            ' control from cancelling the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            closeForm()
            ' F12 always reports success, and rFormReturn is left as it was.
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' F01キー押下処理：スタッフ検索フォームモードダイアログ表示処理
    ''' </summary>
    ''' <returns>True:正常終了　False：異常終了</returns>
    ''' <remarks></remarks>
    Public Overrides Function StaffFormProc() As Boolean
        ' Must run while a BT_MultiComboBox has focus, because ActiveControl is cast to that type
        ' and the cast throws for any other control.
        log(clsSysMst.logLevel.logNML, "StaffFormProc", "職員検索処理（F1）")
        Try
            ' The staff dialog gets the combo's name, its linked control and its DoctorFlg, so the
            ' selection can be written back to that pair.
            Me.nextForm(New XSP.XSP030F010(Me.ActiveControl.Name, CType(Me.ActiveControl, XCM.BT_MultiComboBox).LinkControl,
                                           XSP.XSP030F010.Enum_ExeMode.Dialog,
                                           CType(Me.ActiveControl, XCM.BT_MultiComboBox).DoctorFlg))

            ' The base implementation still runs after the dialog is started, and its result is
            ' what this method returns.
            Return MyBase.StaffFormProc()

        Catch ex As Exception
            Throw
        End Try
    End Function


End Class
