' Loads one patient's managed-item records and lending records into two grids, shows the patient's
' basic details, and handles keyboard focus movement and closing for the form. repaint drives the
' flow: it clears both grids, fills the header labels, queries the records through
' getMnginfoPatient and binds a copy to the upper grid. setParentMark then blanks the parent mark
' on groups of a single row, so it must run after that binding because it reads the grid's bound
' table in its sorted order. ProcessCmdKey intercepts Enter and Shift+Enter to hop between the two
' grids or along the tab order. EndProc stores the form's return value and closes the form.
Imports XCM
Imports XCM.clsConnectionDB
Imports XCM.clsDB
Imports XCM.clsXTI_BASICINFO
Imports XCM.datXTI_BASICINFO_OneRec
Imports BCP.clsXBP_USER
Imports XCM.clsSysMst
Imports XCM.clsCommon

Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "定数定義 "

    '   文字定数
#End Region

#Region "変数定義 "

#End Region

#Region "関数定義 "
    ''' <summary>管理物情報の１行を取得<br/>
    ''' </summary>
    ''' <param name="pNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getMnginfoPatient(ByVal pNo As String) As DataTable
        ' Runs one of two near-identical queries that differ only in what replaces the #JOUKEN#
        ' marker: nothing when pValueSelMngItemCd is empty, so all managed items of the patient
        ' are returned, or an extra MNGITEM_CD condition otherwise. Rows come back ordered by
        ' patient, item, group key descending and serial descending, and setParentMark relies on
        ' that order to find consecutive rows of the same group.
        log(clsSysMst.logLevel.logDBG, "getMnginfoPatient", "管理物情報を患者一件分を取得 START")
        Dim lngCnt As Long
        Dim retDt As New DataTable

        Try
            Using ctlDB As New clsDB(clsSysMst.ctlConfigData, False)
                With ctlDB
                    ' Nothing and an empty string are treated alike here, and both mean no item
                    ' filter.
                    If String.IsNullOrEmpty(pValueSelMngItemCd) Then
                        ' VOLUMEKEY_PEARENT falls back to SERIAL_NO when VOLUMEKEY is null, so a
                        ' parent record and the volumes keyed to it share one group key; for
                        ' example a parent with serial 5 and volumes with VOLUMEKEY 5 all get 5.
                        ' DIV1_RNM and DIV2_RNM show the raw code when the item's text flag equals
                        ' either text parameter, otherwise the master name. All joins are LEFT
                        ' JOINs, so a record without matching master rows is still returned with
                        ' null names and colors.
                        .setSQLDa((" SELECT A.PATIENT_NO , A.MNGITEM_CD , B.MNGITEM_RNM, A.BYOREKI_NO, " &
                                  " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END VOLUMEKEY_PEARENT, " &
                                  " A.SERIAL_NO , " &
                                  " A.DIV1_CD, CASE WHEN B.DIV1TEXT_FLG = @TEXT_FLG OR B.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV1_CD ELSE C.DIV1_RNM END AS DIV1_RNM, " &
                                  " A.DIV2_CD, CASE WHEN B.DIV2TEXT_FLG = @TEXT_FLG OR B.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV2_CD ELSE D.DIV2_RNM END AS DIV2_RNM, " &
                                  " B.COLOR_CD_R, B.COLOR_CD_G, B.COLOR_CD_B," &
                                  " E.COLOR_CD_R AS STATUS_COLOR_CD_R, E.COLOR_CD_G AS STATUS_COLOR_CD_G, E.COLOR_CD_B AS STATUS_COLOR_CD_B," &
                                  " A.FIRSTRECEIVING_DT, A.LASTRECEIVING_DT , A.RECIPIENT_CD , " &
                                  " A.KEEPLCT_CD, F.KEEPLCT_RNM , A.MNGSTATUS_CD , E.MNGSTATUS_RNM , A.REMARKS , " &
                                  " A.DATE1 , A.DATE2 , " &
                                  " A.DOCTOR_CD ,G.STAFF_NM , " &
                                  " A.MNGITEMCMB1 , A.MNGITEMCMB2 , " &
                                  " V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," &
                                  " W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," &
                                  " A.MNGITEMTEXT1 , A.MNGITEMTEXT2 , " &
                                  " A.MNGITEMCHK1 , A.MNGITEMCHK2 , A.MNGITEMCHK3 , A.MNGITEMCHK4 , " &
                                  " A.VOLUMEKEY , " &
                                  " A.LASTUPDUSER_CD , A.LASTUPD_DT, " &
                                  "  B.DIV1TITLE, B.DIV2TITLE, B.DATE1TITLE, B.DATE2TITLE, " &
                                  " B.DIV1TITLE_RNM, B.DIV2TITLE_RNM, B.DATE1TITLE_RNM, B.DATE2TITLE_RNM, " &
                                  " B.MNGITEMTEXT1TITLE, B.MNGITEMTEXT1TITLE_RNM, " &
                                  " B.MNGITEMTEXT2TITLE, B.MNGITEMTEXT2TITLE_RNM, " &
                                  " B.MNGITEMCMB1TITLE, B.MNGITEMCMB1TITLE_RNM, " &
                                  " B.MNGITEMCMB2TITLE, B.MNGITEMCMB2TITLE_RNM, " &
                                  " B.MNGITEMCHK1TITLE, B.MNGITEMCHK2TITLE, B.MNGITEMCHK3TITLE, " &
                                  " B.MNGITEMCHK4TITLE, " &
                                  " B.MNGITEMCHK1TITLE1, B.MNGITEMCHK2TITLE1, B.MNGITEMCHK3TITLE1, " &
                                  " B.MNGITEMCHK4TITLE1, " &
                                  " B.MNGITEMTEXT3TITLE,B.MNGITEMTEXT3TITLE_RNM, " &
                                  " CASE WHEN VOLUMEKEY IS NULL THEN @prmPARENTMARK ELSE @prmVALUMEMARK END AS VOLUMEKEY_NM " &
                                  " FROM LTI_MNGITEMINFO A " &
                                  " LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD " &
                                  " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD " &
                                  " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD " &
                                  " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD " &
                                  " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD " &
                                  " LEFT JOIN XTM_STAFF G ON A.DOCTOR_CD = G.STAFF_CD " &
                                  " LEFT JOIN LTM_LENDCMB V ON A.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @LENDCMB1 AND A.MNGITEMCMB1=V.CMB_CD" &
                                  " LEFT JOIN LTM_LENDCMB W ON A.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @LENDCMB2 AND A.MNGITEMCMB2=W.CMB_CD" &
                                  " WHERE " &
                                  " PATIENT_NO =  @PATIENTNO#JOUKEN#" &
                                  " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " &
                                  " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END DESC, A.SERIAL_NO DESC").Replace("#JOUKEN#", ""), False)

                    Else
                        ' Same statement as above with the marker replaced by a MNGITEM_CD
                        ' condition, so @MNGITEM_CD must also be bound; any change to the column
                        ' list or ordering has to be made in both copies.
                        .setSQLDa((" SELECT A.PATIENT_NO , A.MNGITEM_CD , B.MNGITEM_RNM, A.BYOREKI_NO, " &
                                  " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END VOLUMEKEY_PEARENT, " &
                                  " A.SERIAL_NO , " &
                                  " A.DIV1_CD, CASE WHEN B.DIV1TEXT_FLG = @TEXT_FLG OR B.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV1_CD ELSE C.DIV1_RNM END AS DIV1_RNM, " &
                                  " A.DIV2_CD, CASE WHEN B.DIV2TEXT_FLG = @TEXT_FLG OR B.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV2_CD ELSE D.DIV2_RNM END AS DIV2_RNM, " &
                                  " B.COLOR_CD_R, B.COLOR_CD_G, B.COLOR_CD_B," &
                                  " E.COLOR_CD_R AS STATUS_COLOR_CD_R, E.COLOR_CD_G AS STATUS_COLOR_CD_G, E.COLOR_CD_B AS STATUS_COLOR_CD_B," &
                                  " A.FIRSTRECEIVING_DT, A.LASTRECEIVING_DT , A.RECIPIENT_CD , " &
                                  " A.KEEPLCT_CD, F.KEEPLCT_RNM , A.MNGSTATUS_CD , E.MNGSTATUS_RNM , A.REMARKS , " &
                                  " A.DATE1 , A.DATE2 , " &
                                  " A.DOCTOR_CD ,G.STAFF_NM , " &
                                  " A.MNGITEMCMB1 , A.MNGITEMCMB2 , " &
                                  " V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," &
                                  " W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," &
                                  " A.MNGITEMTEXT1 , A.MNGITEMTEXT2 , " &
                                  " A.MNGITEMCHK1 , A.MNGITEMCHK2 , A.MNGITEMCHK3 , A.MNGITEMCHK4 , " &
                                  " A.VOLUMEKEY , " &
                                  " A.LASTUPDUSER_CD , A.LASTUPD_DT, " &
                                  "  B.DIV1TITLE, B.DIV2TITLE, B.DATE1TITLE, B.DATE2TITLE, " &
                                  " B.DIV1TITLE_RNM, B.DIV2TITLE_RNM, B.DATE1TITLE_RNM, B.DATE2TITLE_RNM, " &
                                  " B.MNGITEMTEXT1TITLE, B.MNGITEMTEXT1TITLE_RNM, " &
                                  " B.MNGITEMTEXT2TITLE, B.MNGITEMTEXT2TITLE_RNM, " &
                                  " B.MNGITEMCMB1TITLE, B.MNGITEMCMB1TITLE_RNM, " &
                                  " B.MNGITEMCMB2TITLE, B.MNGITEMCMB2TITLE_RNM, " &
                                  " B.MNGITEMCHK1TITLE, B.MNGITEMCHK2TITLE, B.MNGITEMCHK3TITLE, " &
                                  " B.MNGITEMCHK4TITLE, " &
                                  " B.MNGITEMCHK1TITLE1, B.MNGITEMCHK2TITLE1, B.MNGITEMCHK3TITLE1, " &
                                  " B.MNGITEMCHK4TITLE1, " &
                                  " B.MNGITEMTEXT3TITLE,B.MNGITEMTEXT3TITLE_RNM, " &
                                  " CASE WHEN VOLUMEKEY IS NULL THEN @prmPARENTMARK ELSE @prmVALUMEMARK END AS VOLUMEKEY_NM " &
                                  " FROM LTI_MNGITEMINFO A " &
                                  " LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD " &
                                  " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD " &
                                  " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD " &
                                  " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD " &
                                  " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD " &
                                  " LEFT JOIN XTM_STAFF G ON A.DOCTOR_CD = G.STAFF_CD " &
                                  " LEFT JOIN LTM_LENDCMB V ON A.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @LENDCMB1 AND A.MNGITEMCMB1=V.CMB_CD" &
                                  " LEFT JOIN LTM_LENDCMB W ON A.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @LENDCMB2 AND A.MNGITEMCMB2=W.CMB_CD" &
                                  " WHERE " &
                                  " PATIENT_NO =  @PATIENTNO#JOUKEN#" &
                                  " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " &
                                  " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END DESC, A.SERIAL_NO DESC").Replace("#JOUKEN#", " AND A.MNGITEM_CD=@MNGITEM_CD "), False)

                    End If

                    ' Parameters are bound by setSqlParam under the sqlSel_MngInfo index after the
                    ' SQL text is set, and must cover every @ name used in whichever variant was
                    ' chosen.
                    Call setSqlParam(ctlDB, Enum_SqlIdx.sqlSel_MngInfo, Nothing, 0)
                    ' retDt was created empty above, so unless this call throws, the caller gets a
                    ' table even when no rows match.
                    Call .execQueryDa(retDt)
                End With
            End Using

        Catch ex As Exception
            ' Errors are rethrown unchanged to repaint, which rethrows them again.
            Throw
        Finally
            '終了処理
            lngCnt = 0
        End Try

        Return retDt
    End Function

    ''' <summary>親マークセット<br/>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setParentMark()
        ' Walks the upper grid's bound table and compares each row's patient number, item code and
        ' VOLUMEKEY_PEARENT with the next row, or with the previous row for the last one. intCount
        ' counts a run of matching rows; when a row ends a run while the count is still 1, it
        ' forms a group alone and its VOLUMEKEY_NM is blanked. Example with keys
        ' (P1,M1,5),(P1,M1,5),(P1,M1,3): row 0 matches row 1, count becomes 2; row 1 differs from
        ' row 2 with count 2, so its mark stays; row 2 differs from row 1 with count 1 and is
        ' blanked.
        log(clsSysMst.logLevel.logDBG, "setParentMark", "親マークをセット START")
        Dim strPatientNoBefore As String = Nothing
        Dim strMngItemCdBefore As String = Nothing
        Dim intVolumeKeyBefore As Integer = Nothing
        Dim strPatientNoAfter As String = Nothing
        Dim strMngItemCdAfter As String = Nothing
        Dim intVolumeKeyAfter As Integer = Nothing
        ' Starts at 1 because each row counts itself; it is reset to 1 whenever a run ends.
        Dim intCount As Integer = 1

        Try
            Dim irow As DataRow

            ' The bound comes from the grid's rows but the values come from the DataSource table
            ' by the same index, so the grid must show exactly the table's rows in the same order.
            For i As Integer = 0 To dgv013PRINELIN010F050.Rows.Count - 1
                irow = CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i)
                strPatientNoBefore = CType(irow.Item("PATIENT_NO"), String)
                strMngItemCdBefore = CType(irow.Item("MNGITEM_CD"), String)
                ' The Integer conversion needs a non-null numeric VOLUMEKEY_PEARENT; a failure is
                ' rethrown by the Catch below.
                intVolumeKeyBefore = CType(irow.Item("VOLUMEKEY_PEARENT"), Integer)
                irow = Nothing

                ' With a single row the After values are never set and stay Nothing and 0, so the
                ' row is compared against them and gets a blank mark unless its keys are empty or
                ' zero.
                If dgv013PRINELIN010F050.Rows.Count > 1 Then
                    ' The last row has no successor, so it is compared with its predecessor: if
                    ' they match, the run just ends and nothing is blanked; if they differ, the
                    ' predecessor already reset intCount to 1 and the last row is blanked.
                    If i = dgv013PRINELIN010F050.Rows.Count - 1 Then
                        Dim bfrow As DataRow = CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i - 1)
                        strPatientNoAfter = CType(bfrow.Item("PATIENT_NO"), String)
                        strMngItemCdAfter = CType(bfrow.Item("MNGITEM_CD"), String)
                        intVolumeKeyAfter = CType(bfrow.Item("VOLUMEKEY_PEARENT"), Integer)
                        bfrow = Nothing
                    Else
                        Dim bfrow As DataRow = CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i + 1)
                        strPatientNoAfter = CType(bfrow.Item("PATIENT_NO"), String)
                        strMngItemCdAfter = CType(bfrow.Item("MNGITEM_CD"), String)
                        intVolumeKeyAfter = CType(bfrow.Item("VOLUMEKEY_PEARENT"), Integer)
                        bfrow = Nothing
                    End If
                End If

                ' The Then branch is empty on purpose: only a difference in any of the three keys
                ' ends the run and falls through to the blanking check.
                If strPatientNoBefore <> strPatientNoAfter OrElse
                    strMngItemCdBefore <> strMngItemCdAfter OrElse
                    intVolumeKeyBefore <> intVolumeKeyAfter Then
                Else
                    ' Same group as the compared row, so the run grows and the blanking check is
                    ' skipped.
                    intCount += 1
                    Continue For
                End If

                ' Only a run of length 1 loses its mark; rows in a group of two or more keep the
                ' value the query put in VOLUMEKEY_NM.
                If intCount = 1 Then CType(dgv013PRINELIN010F050.DataSource, DataTable).Rows(i)("VOLUMEKEY_NM") = "" '親マーク空
                intCount = 1

            Next

        Catch ex As Exception
            Throw
        Finally
            strPatientNoBefore = Nothing
            strMngItemCdBefore = Nothing
            intVolumeKeyBefore = Nothing
            strPatientNoAfter = Nothing
            strMngItemCdAfter = Nothing
            intVolumeKeyAfter = Nothing
            intCount = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 終了処理<br/>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EndProc(pReturnValue As XCM.frmBase.Enum_FormReturn)
        ' A CANCEL never overwrites an OK already held in retStrExeFlg, so a form that once
        ' reported OK still does when later closed with CANCEL; any other value is stored as
        ' given.
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        Try
            '返り値 終了ボタン押下以外は前面の値に重ね書きさせない
            If pReturnValue = XCM.frmBase.Enum_FormReturn.CANCEL AndAlso retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then
                retStrExeFlg = pReturnValue
            ElseIf pReturnValue = XCM.frmBase.Enum_FormReturn.CANCEL AndAlso retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then
            Else
                retStrExeFlg = pReturnValue
            End If
            ' Validation is turned off before Close so that validating handlers of the focused
            ' control cannot stop the form from closing.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' 患者番号入力遷移時処理<br/>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub exeShownXSP170F010()
        ' Drops any earlier instance and opens a new patient number input form in eBunsatu mode
        ' through nextForm.
        log(clsSysMst.logLevel.logDBG, "exeShownXSP170F010", "患者番号入力遷移時処理")

        Try
            fXSP170F010 = Nothing
            fXSP170F010 = New XSP.XSP170F010(XSP.XSP170F010.Enum_ExeMode.eBunsatu)
            Call nextForm(fXSP170F010)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 表示項目選択遷移時処理<br/>
    ''' </summary>
    ''' <remarks></remarks>
    Private Overloads Sub exeShownXSP040F010(ByVal pDgv As DataGridView, ByVal pArData As ArrayList)
        ' Opens a new display item selection form for the given grid and data list, replacing any
        ' earlier instance.
        log(clsSysMst.logLevel.logDBG, "exeShownXSP040F010", "表示項目選択遷移時処理")

        Try
            fXSP040F010 = Nothing
            fXSP040F010 = New XSP.XSP040F010(pDgv, pArData)
            Call nextForm(fXSP040F010)

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region " システム制御イベント "

    ''' <summary>
    ''' F12キークリック時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        ' Errors while closing are handled by ErrorProc instead of being thrown to the caller.
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")

        Try
            closeForm()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Function

    ''' <summary>
    ''' キー押下イベント
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="KeyData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                      ByVal KeyData As System.Windows.Forms.Keys) As Boolean
        ' Returning True consumes the key, returning False leaves it unhandled so the focused
        ' button receives it, and everything not caught below, F12 included, goes to the base
        ' implementation.
        log(clsSysMst.logLevel.logDBG, "ProcessCmdKey", "ファンクションキーイベント START")

        Dim keyCode As Keys

        Try
            ' &H100 is the Windows WM_KEYDOWN message, so key-up and character messages go
            ' straight to the base class.
            If msg.Msg = &H100 Then

                ' keyCode drops the modifier bits, so the Enter branch below also matches Enter
                ' with Ctrl or Alt; Shift+Enter is caught first by the exact comparison.
                keyCode = KeyData And Keys.KeyCode

                ' F12 is deliberately left to the base implementation below.
                If KeyData.Equals(Keys.F12) Then

                ElseIf KeyData.Equals(Keys.Shift Or Keys.Enter) Then
                    Const cst_shift_flg_enter As Boolean = True
                    ' Select Case True takes the first Case whose Focused value is True, so the
                    ' order of the cases decides which control wins.
                    Select Case cst_shift_flg_enter '操作状況
                        Case dgv013PRINELIN010F050.Focused
                            ' Shift+Enter on either grid moves focus to the other grid instead of
                            ' moving within the grid.
                            dgv017PRINELIN010F050.Focus() : dgv017PRINELIN010F050.Select() : Me.Show()
                        Case dgv017PRINELIN010F050.Focused
                            dgv013PRINELIN010F050.Focus() : dgv013PRINELIN010F050.Select() : Me.Show()
                        Case btn012PRINELIN010F050.Focused
                            ' Button 012 receives Shift+Enter itself.
                            Return False
                        Case Else
                            ' Other controls move focus backward in tab order, entering nested
                            ' controls and wrapping around at the ends.
                            Me.SelectNextControl(ActiveControl, False, True, True, True)
                    End Select
                    ' Each Shift+Enter case except button 012 is consumed here.
                    Return True

                ElseIf keyCode = Keys.Enter Then

                    ' Enter on any button is left unhandled so the button itself receives it.
                    If (TypeOf Me.ActiveControl Is Button) Then
                        Return False
                    End If

                    Const cst_shift_flg_enta As Boolean = True
                    Select Case cst_shift_flg_enta
                        ' Enter toggles between the two grids, the same as Shift+Enter.
                        Case dgv013PRINELIN010F050.Focused
                            dgv017PRINELIN010F050.Focus() : dgv017PRINELIN010F050.Select() : Me.Show()
                            Return True
                        Case dgv017PRINELIN010F050.Focused
                            dgv013PRINELIN010F050.Focus() : dgv013PRINELIN010F050.Select() : Me.Show()
                            Return True
                        Case btn012PRINELIN010F050.Focused
                            Return False
                        Case btn018PRINELIN010F050.Focused
                            Return False
                        Case btn019PRINELIN010F050.Focused
                            Return False
                        Case Else

                            ' Other controls move focus to the next control in tab order.
                            Me.SelectNextControl(ActiveControl, True, True, True, True)
                            Return True
                    End Select

                End If
            End If
            ' Keys not handled above and all messages other than key-down go to the base
            ' implementation.
            Return MyBase.ProcessCmdKey(msg, KeyData)

        Catch ex As Exception
            ' Exceptions are reported by ErrorProc and are not thrown out of the key handler.
            ErrorProc(ex, True)
        End Try

    End Function


#End Region

    ''' <summary>
    ''' Rebuilds the whole screen for pValuePatientNo: clears both grids, fills the patient header,
    ''' loads managed-item rows into the upper grid and lending rows into the lower one, recolors
    ''' rows, and in display-only split mode may open the detail form directly.
    ''' </summary>
    Public Overrides Sub repaint()
        log(clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")
        Dim gendata As XSP.datXTM_GENDER_OneRec = Nothing
        Dim bdata As DataTable = Nothing
        Dim retDt As DataTable = Nothing
        Dim strMngItemCd As String = Nothing
        Dim strSerialNo As String = Nothing

        ' Layout is suspended for the rebuild; the Finally block resumes it even when an error is
        ' thrown.
        SuspendLayout()
        Try

            ' Only the rows of the already bound tables are cleared, so a grid that receives no
            ' new data below stays bound to its emptied table.
            If dgv013PRINELIN010F050.DataSource IsNot Nothing Then
                CType(dgv013PRINELIN010F050.DataSource, Data.DataTable).Rows.Clear()
            End If

            If dgv017PRINELIN010F050.DataSource IsNot Nothing Then
                CType(dgv017PRINELIN010F050.DataSource, Data.DataTable).Rows.Clear()
            End If

            dgv013PRINELIN010F050.AutoSize = False
            dgv017PRINELIN010F050.AutoSize = False

            dgv013PRINELIN010F050.ReadOnly = True
            dgv017PRINELIN010F050.ReadOnly = True

            ' Columns are not generated from the data, so only the columns already defined on the
            ' grids are shown.
            dgv013PRINELIN010F050.AutoGenerateColumns = False
            dgv017PRINELIN010F050.AutoGenerateColumns = False

            '患者基本情報を取得
            datPRINELIN_BASICINFO = cliLNM_BASICINFO.getPatientOneRec(pValuePatientNo)
            '分割表示ボタンの見出し設定
            If pValueMode = Enum_PRINELIN010F050_Mode.eBunsatu Then
                ' Button 012 is brought to the front in split mode and hidden in any other mode.
                btn012PRINELIN010F050.BringToFront()
            Else
                btn012PRINELIN010F050.Visible = False
            End If

            '取得した明細行を画面に表示
            If datPRINELIN_BASICINFO IsNot Nothing Then                  '取得データが存在する場合

                btn002PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NO
                lbl003PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NM
                lbl004PRINELIN010F050.Text = CST_TITLE_LASTHSPVST_DT
                lbl006PRINELIN010F050.Text = CST_TITLE_LASTLEFTHSP_DT

                '最終来院日があり日付の場合
                If datPRINELIN_BASICINFO.LASTHSPVST_DT.Equals(Date.MinValue) = False AndAlso IsDate(datPRINELIN_BASICINFO.LASTHSPVST_DT) Then
                    ' Date.MinValue stands for a missing date and leaves the label empty; other
                    ' dates are shown as year/month/day.
                    lbl005PRINELIN010F050.Text = datPRINELIN_BASICINFO.LASTHSPVST_DT.ToString("yyyy/MM/dd")
                Else                                            '最終来院日がない、日付でない場合
                    lbl005PRINELIN010F050.Text = ""
                End If
                '最終退院日があり日付の場合
                If datPRINELIN_BASICINFO.LASTLEFTHSP_DT.Equals(Date.MinValue) = False AndAlso IsDate(datPRINELIN_BASICINFO.LASTLEFTHSP_DT) Then
                    lbl007PRINELIN010F050.Text = datPRINELIN_BASICINFO.LASTLEFTHSP_DT.ToString("yyyy/MM/dd")
                Else                                            '最終退院日がない、日付でない場合
                    lbl007PRINELIN010F050.Text = ""
                End If

                btn002PRINELIN010F050.Enabled = True
            Else            '取得データが0件の場合

                btn002PRINELIN010F050.Text = ""         '患者ID
                lbl003PRINELIN010F050.Text = ""
                lbl004PRINELIN010F050.Text = ""         '最終来院日
                lbl005PRINELIN010F050.Text = ""         '最終来院日
                lbl006PRINELIN010F050.Text = ""         '最終退院日
                lbl007PRINELIN010F050.Text = ""         '最終退院日

                ' Without basic info the header is blanked and the patient number button disabled,
                ' yet the record queries below still run.
                btn002PRINELIN010F050.Enabled = False


            End If

            '管理物情報取得（新規作成時は親のGUID取得）
            bdata = Nothing
            ' The upper grid is bound to a copy because bdata is disposed in the Finally block,
            ' and setParentMark runs only after that binding since it edits the grid's bound
            ' table.
            bdata = getMnginfoPatient(pValuePatientNo)
            If bdata Is Nothing OrElse bdata.Rows.Count() <= 0 Then
                '取得データが存在しない場合
                btn012PRINELIN010F050.Enabled = False
                ' With no records the split button is disabled and focus moves to button 007.
                btn007PRINELIN000F010.Focus()
                btn007PRINELIN000F010.Select()
            Else
                '取得データが存在する場合
                dgv013PRINELIN010F050.DataSource = bdata.Copy
                '親マークをセット
                setParentMark()

                btn012PRINELIN010F050.Enabled = True
            End If
            '貸し出し・返却を取得
            retDt = Nothing
            ' Lending rows are bound only when at least one exists; otherwise the lower grid keeps
            ' its emptied table.
            retDt = getLendinfoPatient(pValuePatientNo)

            If retDt Is Nothing OrElse retDt.Rows.Count() <= 0 Then
            Else
                dgv017PRINELIN010F050.DataSource = retDt
            End If
            'ステータス過去、全文書状態で表示されている場合、その行の背景色を白に変更
            Call setBackColorGrd(True)

            ' Only in display-only split mode with exactly one record does the screen open the
            ' detail form straight away for that record's item code and serial number; if that
            ' call returns False, the form is closed with CANCEL.
            If pShowMode Then
                '表示専用モード管理物を表示している場合
                If pValueMode = Enum_PRINELIN010F050_Mode.eBunsatu Then
                    '分割モードの場合

                    If bdata.Rows.Count = 1 Then
                        '選択行が１行の場合
                        Dim dt As DataTable = dgv013PRINELIN010F050.DataSource
                        ' The values are read from the bound copy, whose single row matches
                        ' bdata's single row.
                        strMngItemCd = dt.Rows(0)("MNGITEM_CD").ToString
                        strSerialNo = dt.Rows(0)("SERIAL_NO").ToString
                        dt = Nothing
                        If exeShownPRINELIN010F030(strMngItemCd, strSerialNo) = False Then
                            'APIエラーの場合
                            'フォームを閉じる
                            Call EndProc(frmBase.Enum_FormReturn.CANCEL)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Both tables are disposed and released here whether or not an error occurred.
            If bdata IsNot Nothing Then bdata.Dispose()
            If retDt IsNot Nothing Then retDt.Dispose()
            bdata = Nothing
            retDt = Nothing
            gendata = Nothing
            Call ResumeLayout()
        End Try

    End Sub

End Class
