' Declares the SQL identifiers and the check-box and clear-screen handling for the MAX030F010
' form, which groups its check boxes as a header box plus a member array for each of seven groups
' (HSP, DEATH, CH, OPE, WARD, EME, CB). A header click copies its state to every member of its
' group and returns before the base handler runs. A member click can untick its header and then
' falls through to the base handler. ClearDsp first runs the base clear, then sets four captions
' from the environment values strENV0067 and strENV0071, and then disables the print buttons in
' btnObjs_Prt.
Imports XCM

Partial Public Class MAX030F010
    Inherits MAX.MAX000F020

#Region "  定数  "

#End Region
#Region "  列挙体  "
    '===========================================================================================
    '   SQLID一覧
    '===========================================================================================
    Private Enum Enum_SQLID
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_HSP_ALL = 1
        ''' <summary>
        ''' SQLID：改定用データ取得
        ''' </summary>
        SQLID_MTI_HSP_BASE
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_HSP_CHK1
        ''' <summary>
        ''' SQLID：丸の削除(入院)
        ''' </summary>
        SQLID_MTI_HSP_CHK2
        ''' <summary>
        ''' SQLID：丸の削除(在籍者)
        ''' </summary>
        SQLID_MTI_HSP_CHK3
        ''' <summary>
        ''' SQLID：丸の削除(かかりつけ医なし)
        ''' </summary>
        SQLID_MTI_HSP_CHK4
        ''' <summary>
        ''' SQLID：丸の削除(不適格データ)
        ''' </summary>
        SQLID_MTI_HSP_CHK5
        ''' <summary>
        ''' SQLID：丸の削除(介護有り)
        ''' </summary>
        SQLID_MTI_HSP_CHK6
        ''' <summary>
        ''' SQLID：丸の削除(同一日入退院)
        ''' </summary>
        SQLID_MTI_HSP_CHK7_SUB1
        ''' <summary>
        ''' SQLID：丸の削除(入院中)
        ''' </summary>
        SQLID_MTI_HSP_CHK7_SUB2
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_DEATH_ALL
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_DEATH_CHK1
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_CH_ALL
        ''' <summary>
        ''' SQLID：丸の削除(64未満)
        ''' </summary>
        SQLID_MTI_CH_CHK1_SUB1
        ''' <summary>
        ''' SQLID：丸の削除(80以上)
        ''' </summary>
        SQLID_MTI_CH_CHK1_SUB2
        ''' <summary>
        ''' SQLID：丸の削除(18予後のみ)
        ''' </summary>
        SQLID_MTI_CH_CHK2_SUB1
        ''' <summary>
        ''' SQLID：丸の削除(18予後なし)
        ''' </summary>
        SQLID_MTI_CH_CHK2_SUB2
        ''' <summary>
        ''' SQLID：丸の削除(5・6歳)
        ''' </summary>
        SQLID_MTI_CH_CHK3
        ''' <summary>
        ''' SQLID：丸の削除(かかりつけ医なし)
        ''' </summary>
        SQLID_MTI_CH_CHK4
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_OPE_ALL
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_OPE_CHK1
        ''' <summary>
        ''' SQLID：丸の削除(手術以外)
        ''' </summary>
        SQLID_MTI_OPE_CHK2
        ''' <summary>
        ''' SQLID：丸の削除(介護有り)
        ''' </summary>
        SQLID_MTI_OPE_CHK3_CHK4
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_WARD_ALL
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_WARD_CHK1
        ''' <summary>
        ''' SQLID：丸の削除(入院)
        ''' </summary>
        SQLID_MTI_WARD_CHK2
        ''' <summary>
        ''' SQLID：丸の削除(90日以内の再入院)
        ''' </summary>
        SQLID_MTI_WARD_CHK3_CHK5
        ''' <summary>
        ''' SQLID：丸の削除(介護有り)
        ''' </summary>
        SQLID_MTI_WARD_CHK4
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_EMERGENCY_ALL
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_EMERGENCY_CHK1
        ''' <summary>
        ''' SQLID：丸の削除(緊急手術なし)
        ''' </summary>
        SQLID_MTI_EMERGENCY_CHK2
        ''' <summary>
        ''' SQLID：全件抽出
        ''' </summary>
        SQLID_MTI_CB_ALL
        ''' <summary>
        ''' SQLID：丸の削除(診療科)
        ''' </summary>
        SQLID_MTI_CB_CHK1
        ''' <summary>
        ''' SQLID：丸の削除(入院)
        ''' </summary>
        SQLID_MTI_CB_CHK2
        ''' <summary>
        ''' SQLID：基本情報の取得
        ''' </summary>
        SQLID_GET_BASE
    End Enum
#End Region

    ''' <summary>
    ''' チェックボックス押下時処理
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>全てのチェックボックスが一括で動く</remarks>
    ''' <history>
    ''' </history>
    Protected Overrides Sub CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        log(clsSysMst.logLevel.logNML, "CheckBox_Click", "チェックボックスクリック Start")
        Try
            Dim bChk = True

            ' Select Case True takes the first case whose Is test holds, so only the seven header
            ' boxes, matched by reference, are handled in this block.
            Select Case True
                Case sender Is chk002MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_HSP
                        ' Each member takes the header's new state; because sender is typed
                        ' Object, its checked property is resolved by late binding.
                        objChk.Checked = sender.checked
                    Next
                    ' Exit Sub leaves before MyBase.CheckBox_Click, so a header click is handled
                    ' only here.
                    Exit Sub

                Case sender Is chk025MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_DEATH
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

                Case sender Is chk031MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_CH
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

                Case sender Is chk045MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_OPE
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

                Case sender Is chk059MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_WARD
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

                Case sender Is chk076MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_EME
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

                Case sender Is chk084MAX030F010
                    For Each objChk As BT_CheckBox In chkObjs_CB
                        objChk.Checked = sender.checked
                    Next
                    Exit Sub

            End Select

            ' Array.IndexOf looks the box up by reference in each group array. Unticking any
            ' member clears that group's header; for example, unticking one box in chkObjs_HSP
            ' clears chk002MAX030F010. Ticking a member never turns its header back on, even when
            ' every member ends up ticked.
            If (Array.IndexOf(chkObjs_HSP, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk002MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_DEATH, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk025MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_CH, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk031MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_OPE, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk045MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_WARD, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk059MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_EME, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk076MAX030F010.Checked = False
            If (Array.IndexOf(chkObjs_CB, sender) >= 0) AndAlso (sender.checked = False) Then Me.chk084MAX030F010.Checked = False

            ' Member boxes and boxes outside all groups reach the base handler; header boxes never
            ' do.
            MyBase.CheckBox_Click(sender, e)
        Catch ex As Exception
            ' Exceptions are passed to ErrorProc here rather than rethrown, unlike ClearDsp.
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 画面初期化処理
    ''' </summary>
    ''' <param name="type">クリア制御区分</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Protected Overrides Sub ClearDsp(Optional ByVal type As MAX000F020.ENUM_SET_CONTROL = MAX000F020.ENUM_SET_CONTROL.ENUM_CLEAR)

        log(clsSysMst.logLevel.logDBG, "ClearDsp", "画面初期化 Start")
        Try
            '基底クラスを実行
            MyBase.ClearDsp(type)


            ' This runs after the base clear, so the surgery wording set here is not overwritten
            ' by it.
            Select Case strENV0067
                ' strENV0067 is compared as text against the enum values. A match decides whether
                ' chk047MAX030F010 and chk050MAX030F010 show the STARTEND wording pair or the
                ' HSPOUT wording pair.
                Case CStr(datEnv.Enum_ENV0067.PostOpeCheckAfterOperationEndDt)
                    Me.chk047MAX030F010.Text = strOPE_WORD_STARTEND1
                    Me.chk050MAX030F010.Text = strOPE_WORD_STARTEND2
                Case CStr(datEnv.Enum_ENV0067.PostOpeCheckInHospitalDt)
                    Me.chk047MAX030F010.Text = strOPE_WORD_HSPOUT1
                    Me.chk050MAX030F010.Text = strOPE_WORD_HSPOUT2
                ' Any other value leaves both captions as the base clear set them.
                Case Else
            End Select

            ' The CB captions follow the same pattern. With no Case Else, an unmatched value also
            ' keeps the existing text.
            Select Case strENV0071
                Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartCH)
                    Me.chk086MAX030F010.Text = strCB_WORD_STARTEND1
                    Me.chk089MAX030F010.Text = strCB_WORD_STARTEND2
                Case CStr(datEnv.Enum_ENV0071.CheckCBDtIsNotStartHsp)
                    Me.chk086MAX030F010.Text = strCB_WORD_HSPOUT1
                    Me.chk089MAX030F010.Text = strCB_WORD_HSPOUT2
            End Select

            ' The print buttons are disabled after every clear, whatever type is passed.
            For Each btn As Button In btnObjs_Prt
                btn.Enabled = False
            Next

        Catch ex As Exception
            ' Throw rethrows the same exception with its stack trace kept, so the caller deals
            ' with the failure.
            Throw
        Finally
            ' The cursor is reset whether the clear succeeds or fails.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

End Class
