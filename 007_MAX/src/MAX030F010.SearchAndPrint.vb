Option Explicit On
Option Strict On

Imports System.Linq
Imports XCM
Imports XSP

Partial Public Class MAX030F010
    Inherits MAX000F020

#Region "  1.共通処理領域  "

#Region "   制御  "
    ''' <summary>
    ''' 検索条件SQL作成
    ''' </summary>
    ''' <remarks>サブ画面用SQL取得 Overload</remarks>
    Private Overloads Sub setSubSql(ByRef db As clsDB, ByVal sql As String, Optional ByVal condFlg As Boolean = False)
        ' setSubSql turns a caller-supplied SQL template into the statement held by db. The search
        ' client supplies both the condition text and the parameter values, and both are looked up
        ' by the sTBL_CD value read at call time.
        log(clsSysMst.logLevel.logDBG, "setSubSql", "SQL文作成 Start")
        ' strCnd is formatted into the template twice below, once for the database and once for
        ' the debug echo, so both show the same text.
        Dim strCnd As String = Nothing
        Try
            ' The condition is built for the current sTBL_CD, so callers must set it first.
            ' condFlg is passed through unchanged.
            strCnd = cliSearch.getSqlWhere(sTBL_CD, condFlg)
            ' The SQL text needs a {0} placeholder, which receives the generated condition.
            db.setSQLDa(String.Format(sql, strCnd), False)
            ' The statement is echoed to the Debug output only when a debugger is attached.
            If Debugger.IsAttached Then Debug.Print(String.Format(sql, strCnd))
            ' Parameters for the same sTBL_CD are bound only after the statement has been set.
            cliSearch.setDbParamDa(db, sTBL_CD)
        Catch ex As Exception
            ' The rethrow keeps the original stack trace, so failures in getSqlWhere, setSQLDa or
            ' setDbParamDa reach the caller unchanged.
            Throw
        Finally
            ' The Finally block clears strCnd on both the success and the failure path.
            strCnd = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 印刷可否処理
    ''' </summary>
    ''' <remarks>印刷ボタン使用可否制御</remarks>
    Private Sub ChangePrtBtnAttr()
        ' The print buttons are decided from the count labels that SelProc writes. Each label
        ' whose text is a number above zero enables the print button at the same array position.
        log(clsSysMst.logLevel.logDBG, "ChangePrtBtnAttr", "印刷ボタン使用可否制御 Start")
        Try
            Dim lblObj As Label
            Dim pos As Integer = 0
            Dim posPrt As Integer = 0

            ' bIsTMP is True when at least one of the three temporary checks is on. It picks which
            ' loop below runs.
            Dim bIsTMP As Boolean = False

            ' These are the same three checks SelProc tests before running sections 1 and 2.
            If Me.chk025MAX000F020.Checked _
                OrElse Me.chk029MAX000F020.Checked _
                OrElse Me.chk031MAX000F020.Checked _
                Then bIsTMP = True
            ' Both branches walk every entry of lblObjs_Cnt and differ only in whether the lowest
            ' positions may enable a button.
            If bIsTMP Then
                ' lblObjs_Cnt and btnObjs_Prt must stay in the same order, because a label's index
                ' picks the button it enables. This method only ever enables buttons and never
                ' disables one.
                For Each lblObj In Me.lblObjs_Cnt
                    ' IndexOf gives the label's position in lblObjs_Cnt, and that position is used
                    ' as the button index. For example, the label at index 3 showing "12" enables
                    ' btnObjs_Prt(3).
                    posPrt = Array.IndexOf(lblObjs_Cnt, lblObj)
                    ' An empty label means that check did not run. A zero count shows as "0",
                    ' which is not empty but fails the > 0 test, so its button stays disabled.
                    ' Non-numeric text makes CInt throw.
                    If Not String.IsNullOrEmpty(lblObj.Text) AndAlso CInt(lblObj.Text) > 0 Then
                        ' btnObjs_Prt must have an entry at every position a positive label can
                        ' reach. Otherwise this indexing throws IndexOutOfRangeException.
                        Me.btnObjs_Prt(posPrt).Enabled = True
                    End If
                Next
            Else
                For Each lblObj In Me.lblObjs_Cnt
                    ' The position comes from the same lookup as in the first branch, so the
                    ' label-to-button pairing is identical.
                    posPrt = Array.IndexOf(lblObjs_Cnt, lblObj)
                    ' When none of the three temporary checks is on, positions 0 to 7 are skipped.
                    ' Their buttons stay as they were, however large the label count. Only labels
                    ' from position 8 on can enable a button.
                    If posPrt > 7 AndAlso Not String.IsNullOrEmpty(lblObj.Text) AndAlso CInt(lblObj.Text) > 0 Then
                        ' For example, a label at index 8 showing "5" enables btnObjs_Prt(8), but
                        ' a label at index 7 showing "5" leaves its button unchanged.
                        Me.btnObjs_Prt(posPrt).Enabled = True
                    End If
                Next
            End If
        Catch ex As Exception
            ' Conversion errors from CInt pass to the caller unchanged, and any buttons already
            ' enabled in the loop stay enabled.
            Throw

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' 検索処理
    ''' </summary>
    Protected Overrides Sub SelProc()
        ' The search first validates input and runs the main search. It then counts each section
        ' over one shared connection, writes each count into its label with progress messages, and
        ' updates the print buttons from those labels. Sections 1 and 2 run only when a temporary
        ' check is on; sections 3 to 7 always run.
        log(clsSysMst.logLevel.logDBG, "SelProc", "データ検索処理 Start")
        Try
            ' The wait cursor is restored in the Finally block, whether the search succeeds,
            ' returns early or throws.
            Me.Cursor = Cursors.WaitCursor

            ' Assigning Nothing to an Integer sets it to 0.
            Dim intCnt As Integer = Nothing

            ' getSearch is called only when ChkData returns True. If either returns False, nothing
            ' is counted and no completion message is shown.
            If Me.ChkData() AndAlso Me.cliSearch.getSearch(Me) Then
                ' This message appears only after both ChkData and getSearch have returned True.
                Me.showMsgBar("I0021")
                ' The counts below run synchronously on this thread, so Refresh repaints the
                ' status strip now instead of after the method ends.
                Me.sst001frmBase.Refresh()

                ' Focus moves to btn035MAX000F020 before grp004MAX000F020 is disabled below.
                btn035MAX000F020.Select()

                ' The group is disabled once the checks pass and is not re-enabled in this method.
                grp004MAX000F020.Enabled = False

                ' One connection serves every count below, and it is disposed even if a count
                ' throws.
                Using db As New clsDB(clsSysMst.ctlConfigData, False)

                    ' The branch taken here also fixes sTBL_CD for everything that follows. The
                    ' value set here is read later by PrintReport and by setSubSql.
                    If Me.chk025MAX000F020.Checked OrElse Me.chk029MAX000F020.Checked OrElse Me.chk031MAX000F020.Checked Then
                        '//一時実態(MTI)再検索
                        sTBL_CD = "MTI_HSP"
                        '1.院内感染症
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1")
                        Me.sst001frmBase.Refresh()

                        ' GetAllCnt receives the shared connection and the SQL id for the section
                        ' total. This call yields the infection-section total.
                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_HSP_ALL)
                        ' A negative total is not written, and the label keeps its previous text.
                        If intCnt >= 0 Then
                            Me.lbl003MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl003MAX030F010.Refresh()
                        End If

                        ' Each sub-check block runs only when its own check box is on. Otherwise
                        ' its label keeps whatever text it already had.
                        If Me.chk004MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.1")
                            Me.sst001frmBase.Refresh()

                            ' This count comes from a dedicated method that is called without the
                            ' shared connection, unlike the GetAllCnt calls around it.
                            intCnt = Me.GetMTI_HSP_CHK1()
                            ' "#,##0" groups thousands and drops decimals, so 1234 becomes "1,234"
                            ' and 0 becomes "0". Unlike the totals, sub-check counts are written
                            ' without a >= 0 test.
                            Me.lbl005MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl005MAX030F010.Refresh()
                        End If

                        If Me.chk007MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.2")
                            Me.sst001frmBase.Refresh()

                            intCnt = Me.GetMTI_HSP_CHK2()
                            Me.lbl008MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl008MAX030F010.Refresh()
                        End If

                        If Me.chk010MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.3")
                            Me.sst001frmBase.Refresh()

                            ' Sub-checks 3 to 6 of this section go through GetAllCnt with their
                            ' own SQL ids, while 1, 2 and 7 use dedicated methods.
                            intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_HSP_CHK3)
                            Me.lbl011MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl011MAX030F010.Refresh()
                        End If

                        If Me.chk013MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.4")
                            Me.sst001frmBase.Refresh()

                            intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_HSP_CHK4)
                            Me.lbl014MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl014MAX030F010.Refresh()
                        End If

                        If Me.chk016MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.5")
                            Me.sst001frmBase.Refresh()

                            intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_HSP_CHK5)
                            Me.lbl017MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl017MAX030F010.Refresh()
                        End If

                        If Me.chk019MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.6")
                            Me.sst001frmBase.Refresh()

                            intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_HSP_CHK6)
                            Me.lbl020MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl020MAX030F010.Refresh()
                        End If

                        If Me.chk022MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.7")
                            Me.sst001frmBase.Refresh()

                            intCnt = Me.GetMTI_HSP_CHK7()
                            Me.lbl023MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl023MAX030F010.Refresh()
                        End If

                        ' The death total is fetched before its progress step "2" is shown, unlike
                        ' the other sections.
                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_DEATH_ALL)
                        ' The progress step is shown only after the death-section total has been
                        ' fetched.
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "2")
                        Me.sst001frmBase.Refresh()

                        If intCnt >= 0 Then
                            Me.lbl026MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl026MAX030F010.Refresh()
                        End If

                        If Me.chk027MAX030F010.Checked Then
                            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "2.1")
                            Me.sst001frmBase.Refresh()

                            ' The death section has only this one sub-check.
                            intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_DEATH_CHK1)
                            Me.lbl028MAX030F010.Text = intCnt.ToString("#,##0")
                            Me.lbl028MAX030F010.Refresh()
                        End If
                    Else
                        ' In this branch sections 1 and 2 are skipped entirely, so their labels
                        ' and print buttons keep their earlier state.
                        sTBL_CD = "MTI_CH"
                    End If

                    '//一時実態(MTI_CH)再検索
                    '3.院内移動
                    Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3")
                    Me.sst001frmBase.Refresh()

                    ' The total for section 3 is written only when it is zero or more, the same
                    ' rule used for every section total.
                    intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CH_ALL)
                    If intCnt >= 0 Then
                        Me.lbl032MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl032MAX030F010.Refresh()
                    End If

                    If Me.chk033MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.1")
                        Me.sst001frmBase.Refresh()

                        ' Sub-checks 1 and 2 of this section use dedicated methods, and the enum
                        ' holds SUB1 and SUB2 ids for each of them.
                        intCnt = Me.GetMTI_CH_CHK1()
                        Me.lbl034MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl034MAX030F010.Refresh()
                    End If

                    If Me.chk036MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.2")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetMTI_CH_CHK2()
                        Me.lbl037MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl037MAX030F010.Refresh()
                    End If

                    If Me.chk039MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.3")
                        Me.sst001frmBase.Refresh()

                        ' Sub-checks 3 and 4 go back to GetAllCnt on the shared connection.
                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CH_CHK3)
                        Me.lbl040MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl040MAX030F010.Refresh()
                    End If

                    If Me.chk042MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.4")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CH_CHK4)
                        Me.lbl043MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl043MAX030F010.Refresh()
                    End If

                    '//一時実態(MTI_OPE)再検索
                    '4.手術
                    Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4")
                    Me.sst001frmBase.Refresh()

                    ' The surgery total uses the same shared connection and the same >= 0 guard as
                    ' the other totals.
                    intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_OPE_ALL)
                    If intCnt >= 0 Then
                        Me.lbl046MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl046MAX030F010.Refresh()
                    End If

                    If Me.chk047MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.1")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_OPE_CHK1)
                        Me.lbl048MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl048MAX030F010.Refresh()
                    End If

                    If Me.chk050MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.2")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_OPE_CHK2)
                        Me.lbl051MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl051MAX030F010.Refresh()
                    End If

                    If Me.chk053MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.3")
                        Me.sst001frmBase.Refresh()

                        ' Sub-checks 3 and 4 use dedicated methods. The enum holds a single
                        ' combined SQLID_MTI_OPE_CHK3_CHK4 rather than separate ids for them.
                        intCnt = Me.GetMTI_OPE_CHK3()
                        Me.lbl054MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl054MAX030F010.Refresh()
                    End If

                    If Me.chk056MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.4")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetMTI_OPE_CHK4()
                        Me.lbl057MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl057MAX030F010.Refresh()
                    End If

                    '//一時実態(MTI_WARD)再検索
                    '5.看護必要度
                    Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5")
                    Me.sst001frmBase.Refresh()

                    ' The ward total follows the same pattern. Sub-checks 1, 2 and 4 go through
                    ' GetAllCnt, while 3 and 5 use dedicated methods.
                    intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_WARD_ALL)
                    If intCnt >= 0 Then
                        Me.lbl060MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl060MAX030F010.Refresh()
                    End If

                    If Me.chk061MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5.1")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_WARD_CHK1)
                        Me.lbl062MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl062MAX030F010.Refresh()
                    End If

                    If Me.chk064MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5.2")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_WARD_CHK2)
                        Me.lbl065MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl065MAX030F010.Refresh()
                    End If

                    If Me.chk067MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5.3")
                        Me.sst001frmBase.Refresh()

                        ' The enum pairs this check with check 5 under SQLID_MTI_WARD_CHK3_CHK5,
                        ' and both are counted through dedicated methods.
                        intCnt = Me.GetMTI_WARD_CHK3()
                        Me.lbl068MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl068MAX030F010.Refresh()
                    End If

                    If Me.chk070MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5.4")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_WARD_CHK4)
                        Me.lbl071MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl071MAX030F010.Refresh()
                    End If

                    If Me.chk073MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "5.5")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetMTI_WARD_CHK5()
                        Me.lbl074MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl074MAX030F010.Refresh()
                    End If

                    '//一時実態(MTI_EMERGENCY)再検索
                    '6.救急医療管理加算
                    Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "6")
                    Me.sst001frmBase.Refresh()

                    ' The emergency section has two sub-checks, and both are counted through
                    ' GetAllCnt.
                    intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_EMERGENCY_ALL)
                    If intCnt >= 0 Then
                        Me.lbl077MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl077MAX030F010.Refresh()
                    End If

                    If Me.chk078MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "6.1")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_EMERGENCY_CHK1)
                        Me.lbl079MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl079MAX030F010.Refresh()
                    End If

                    If Me.chk081MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "6.2")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_EMERGENCY_CHK2)
                        Me.lbl082MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl082MAX030F010.Refresh()
                    End If

                    '//一時実態(MTI_CB)再検索
                    '7.短期滞在手術等基本料３
                    Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "7")
                    Me.sst001frmBase.Refresh()

                    ' The last section follows the same pattern, with its total and two sub-checks
                    ' all counted through GetAllCnt.
                    intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CB_ALL)
                    If intCnt >= 0 Then
                        Me.lbl085MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl085MAX030F010.Refresh()
                    End If

                    If Me.chk086MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "7.1")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CB_CHK1)
                        Me.lbl087MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl087MAX030F010.Refresh()
                    End If

                    If Me.chk089MAX030F010.Checked Then
                        Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "7.2")
                        Me.sst001frmBase.Refresh()

                        intCnt = Me.GetAllCnt(db, Enum_SQLID.SQLID_MTI_CB_CHK2)
                        Me.lbl090MAX030F010.Text = intCnt.ToString("#,##0")
                        Me.lbl090MAX030F010.Refresh()
                    End If

                End Using
                ' The bar is cleared once the connection has been disposed at the end of the Using
                ' block.
                clearMsgBar()

                ' This must run after every label is filled, since the buttons are decided from
                ' the label text.
                Me.ChangePrtBtnAttr()

                ' The completion message comes last, after the print buttons have been updated.
                Me.showMsg("I0006", "検索")
            End If
        Catch ex As Exception
            ' A failure in any count leaves the labels written before it in place, while later
            ' labels keep their old text.
            Throw
        Finally
            ' This runs even when a count throws, so the bar is cleared and the cursor restored on
            ' failure. On success the bar is cleared a second time here.
            Me.clearMsgBar()
            ' The cursor goes back to the default on every path out of the method.
            Me.Cursor = Cursors.Default

        End Try
    End Sub
#End Region

#Region "  印刷処理  "

    ''' <summary>
    ''' 一覧印刷処理
    ''' </summary>
    Protected Overrides Sub PrintReport(ByVal obtn As Button)
        ' The clicked button selects one of two report classes. Each report receives the same
        ' title, condition text, search client, sTBL_CD and button name, and is disposed after it
        ' runs.
        log(clsSysMst.logLevel.logDBG, "PrintReport", "帳票出力処理 Start")
        Try
            Dim strTitle As String = Nothing
            Dim strWhere As String = Nothing

            Dim isDetl As Boolean = False

            ' The condition string and title are built once, before the report class is chosen.
            strWhere = Me.GetSearchCondString()
            ' The title depends on which button was clicked, while the condition string is the
            ' same for every button.
            strTitle = Me.GetPrintTitle(obtn)

            ' isDetl is True only when rdo002MAX000F020 is checked.
            isDetl = MyBase.rdo002MAX000F020.Checked

            ' Select Case True takes the first Case that matches the clicked button against one of
            ' the listed buttons.
            Select Case True
                ' Eight buttons lead to MAX030R010. Equals compares the clicked button with each
                ' listed one until a match is found.
                Case Equals(obtn, btn006MAX030F010), Equals(obtn, btn009MAX030F010), Equals(obtn, btn012MAX030F010), Equals(obtn, btn015MAX030F010), Equals(obtn, btn018MAX030F010), Equals(obtn, btn021MAX030F010), Equals(obtn, btn024MAX030F010), Equals(obtn, btn029MAX030F010)
                    '//(院内感染症)
                    Using rep As New MAX030R010(Me, isDetl, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                        ' The Using block disposes the report even if exeReport throws.
                        rep.exeReport()
                    End Using
                    Exit Sub

                ' The other seventeen listed buttons lead to MAX030R020, with the same arguments
                ' as the first report.
                Case Equals(obtn, btn035MAX030F010), Equals(obtn, btn038MAX030F010), Equals(obtn, btn041MAX030F010), Equals(obtn, btn044MAX030F010), Equals(obtn, btn049MAX030F010), Equals(obtn, btn052MAX030F010), Equals(obtn, btn055MAX030F010), _
                     Equals(obtn, btn058MAX030F010), Equals(obtn, btn063MAX030F010), Equals(obtn, btn066MAX030F010), Equals(obtn, btn069MAX030F010), Equals(obtn, btn072MAX030F010), Equals(obtn, btn075MAX030F010), Equals(obtn, btn080MAX030F010), Equals(obtn, btn083MAX030F010), Equals(obtn, btn088MAX030F010), Equals(obtn, btn091MAX030F010)
                    '//(手術、看護必要度、救急医療管理加算、短期滞在手術等基本料３)
                    Using rep As New MAX030R020(Me, isDetl, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                        ' sTBL_CD is whatever SelProc last assigned, so the printed data follows
                        ' the branch the most recent search took.
                        rep.exeReport()
                    End Using
                    Exit Sub

                Case Else
                    ' A button not listed above prints nothing and shows no message.
                    Exit Sub
            End Select

        Catch ex As Exception
            ' Errors from building or running a report go back to the caller unchanged.
            Throw
        Finally
        End Try

    End Sub

#End Region

#End Region

End Class
