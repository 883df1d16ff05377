' Turns this search screen's inputs into one INSERT ... SELECT that fills LTW_SEARCH_WORK with
' patient, managed-item and lend keys. getSearchInfo picks a base query, then lets each checked
' condition extend it through ExecuteFunction. It relies on AddControlClass having filled
' All_Controls in tab order, so that tab index i, All_Controls(i) and C_TABLE_CD(i) line up. Two
' buttons open the staff search form for combos cmb220 and cmb224, and rcvData writes values
' chosen on child forms back into combos. clearMngItemInfo resets the managed-item combos, panels,
' captions and enable states, and the two WHERE builders make equality filters from values read
' through cliCom.
Option Explicit On

Imports XCM.clsDatabase.Enum_SelMode
Partial Public Class LSR010C010
    Inherits LSR000C010

#Region "private変数"
#End Region

#Region "定数"

#End Region

    ''' <summary>
    ''' Members take the values 0, 1 and 2 in the order BasicInfo, MngItemInfo, LendInfo, which is
    ''' the same order AddControlClass uses to add CONTROLS_BI, CONTROLS_MI and CONTROLS_LI.
    ''' </summary>
    Public Enum ENUM_TAB_NO
        BasicInfo
        MngItemInfo
        LendInfo
    End Enum


#Region "コントロールイベント"

    ''' <summary>
    ''' 押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn219LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn219LSR010C010.Click

        ' The log call sits before the Try, so a failure here goes to the caller rather than to
        ' ErrorProc.
        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "btn219LSR010C010_Click", "返却者ボタンクリックイベント")

        Try
            'マウスカーソルをアイドルに変更
            Me.Cursor = Cursors.WaitCursor

            ' Passes the names of the combo and its label rather than the controls themselves,
            ' together with the combo's DoctorFlg, and opens the staff form in search mode.
            cliStaffButton.dspStaffForm(TopLevelControl, _
                                         Me.cmb220LSR010C010.Name, Me.lbl221LSR010C010.Name, _
                                        XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, _
                                        Me.cmb220LSR010C010.DoctorFlg)

        Catch ex As Exception
            ' ErrorProc reports the error and the Finally block still restores the cursor, so a
            ' failed lookup never leaves the wait cursor showing.
            CType(TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            'マウスカーソルをデフォルトに変更
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' 押下イベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn223LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn223LSR010C010.Click

        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "btn223LSR010C010_Click", "返却取扱者ボタンクリックイベント")

        Try
            'マウスカーソルをアイドルに変更
            Me.Cursor = Cursors.WaitCursor

            ' Same flow as the other staff button, but it targets the pair cmb224 and lbl225
            ' instead of cmb220 and lbl221.
            cliStaffButton.dspStaffForm(TopLevelControl, _
                    Me.cmb224LSR010C010.Name, Me.lbl225LSR010C010.Name, _
                    XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, _
                    Me.cmb224LSR010C010.DoctorFlg)

        Catch ex As Exception
            CType(TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            'マウスカーソルをデフォルトに変更
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "オーバーライド"

    ''' <summary>
    ''' 検索SQL作成
    '''  SQLヘッダー作成関係処理を記述して下さい。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function getSearchInfo() As clsLSR000COut

        Try
            ' Each case below only sets SQL on this fresh result, and checked conditions are
            ' appended to it afterwards.
            getSearchInfo = New clsLSR000COut

            ' Select Case True runs the first case whose Me(n) is True. Me(2) is tested before
            ' Me(1), so when both are True the query with inner joins on both tables wins.
            Select Case True
                Case Me(2)

                    ' Both tables are INNER JOINed, so a patient yields rows only for managed
                    ' items that have a lend row matching on serial number, item code and patient.
                    ' Each such lend row gives one work row. The staff and division joins are LEFT
                    ' joins that add no selected column, so they never remove rows.
                    getSearchInfo.SQL = _
                    "INSERT INTO LTW_SEARCH_WORK " _
                 & "(  USER_CD,  TABLE_CD,  PATIENT_NO,  MNGITEM_CD,  SERIAL_NO,  LENDSERIAL_NO,  LASTUPDUSER_CD,  LASTUPD_DT ) " _
                 & "SELECT " _
                 & " @USER_CD AS USER_CD, " _
                 & " @TABLE_CD AS TABLE_CD, " _
                 & " BI.PATIENT_NO, " _
                 & " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " _
                 & " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " _
                 & " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " _
                 & " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " _
                 & " @LASTUPD_DT AS LASTUPD_DT " _
                 & "FROM XTI_BASICINFO AS BI " _
                 & "INNER JOIN LTI_MNGITEMINFO AS MII " _
                 & " ON BI.PATIENT_NO = MII.PATIENT_NO " _
                 & "INNER JOIN LTI_LENDINFO AS LI " _
                 & " ON MII.SERIAL_NO = LI.SERIAL_NO " _
                 & " AND MII.MNGITEM_CD = LI.MNGITEM_CD " _
                 & " AND MII.PATIENT_NO = LI.PATIENT_NO " _
                 & "LEFT JOIN XTM_STAFF AS SFB " _
                 & " ON SFB.STAFF_CD = LI.BORROWER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDB " _
                 & " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " _
                 & "LEFT JOIN XTM_STAFF AS SFK " _
                 & " ON SFK.STAFF_CD = LI.TAKER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDK " _
                 & " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"

                Case Me(1)

                    ' Managed items are required here, but lend rows are optional. An item with no
                    ' lend row still gives a row, and ISNULL turns its LENDSERIAL_NO into 0.
                    getSearchInfo.SQL = _
                    "INSERT INTO LTW_SEARCH_WORK " _
                 & "(  USER_CD,  TABLE_CD,  PATIENT_NO,  MNGITEM_CD,  SERIAL_NO,  LENDSERIAL_NO,  LASTUPDUSER_CD,  LASTUPD_DT ) " _
                 & "SELECT " _
                 & " @USER_CD AS USER_CD, " _
                 & " @TABLE_CD AS TABLE_CD, " _
                 & " BI.PATIENT_NO, " _
                 & " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " _
                 & " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " _
                 & " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " _
                 & " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " _
                 & " @LASTUPD_DT AS LASTUPD_DT " _
                 & "FROM XTI_BASICINFO AS BI " _
                 & "INNER JOIN LTI_MNGITEMINFO AS MII " _
                 & " ON BI.PATIENT_NO = MII.PATIENT_NO " _
                 & "LEFT JOIN LTI_LENDINFO AS LI " _
                 & " ON MII.SERIAL_NO = LI.SERIAL_NO " _
                 & " AND MII.MNGITEM_CD = LI.MNGITEM_CD " _
                 & " AND MII.PATIENT_NO = LI.PATIENT_NO " _
                 & "LEFT JOIN XTM_STAFF AS SFB " _
                 & " ON SFB.STAFF_CD = LI.BORROWER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDB " _
                 & " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " _
                 & "LEFT JOIN XTM_STAFF AS SFK " _
                 & " ON SFK.STAFF_CD = LI.TAKER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDK " _
                 & " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"

                Case Else

                    ' Both item tables are LEFT joined, so every XTI_BASICINFO row appears at
                    ' least once. A patient with no items gets MNGITEM_CD '0', SERIAL_NO 0 and
                    ' LENDSERIAL_NO 0.
                    getSearchInfo.SQL = _
                    "INSERT INTO LTW_SEARCH_WORK " _
                 & "(  USER_CD,  TABLE_CD,  PATIENT_NO,  MNGITEM_CD,  SERIAL_NO,  LENDSERIAL_NO,  LASTUPDUSER_CD,  LASTUPD_DT ) " _
                 & "SELECT " _
                 & " @USER_CD AS USER_CD, " _
                 & " @TABLE_CD AS TABLE_CD, " _
                 & " BI.PATIENT_NO, " _
                 & " ISNULL(MII.MNGITEM_CD, '0') AS MNGITEM_CD, " _
                 & " ISNULL(CONVERT(varchar, MII.SERIAL_NO), 0) AS SERIAL_NO, " _
                 & " ISNULL(CONVERT(varchar, LI.LENDSERIAL_NO), 0) AS LENDSERIAL_NO, " _
                 & " @LASTUPDUSER_CD AS LASTUPDUSER_CD, " _
                 & " @LASTUPD_DT AS LASTUPD_DT " _
                 & "FROM XTI_BASICINFO AS BI " _
                 & "LEFT JOIN LTI_MNGITEMINFO AS MII " _
                 & " ON BI.PATIENT_NO = MII.PATIENT_NO " _
                 & "LEFT JOIN LTI_LENDINFO AS LI " _
                 & " ON MII.SERIAL_NO = LI.SERIAL_NO " _
                 & " AND MII.MNGITEM_CD = LI.MNGITEM_CD " _
                 & " AND MII.PATIENT_NO = LI.PATIENT_NO " _
                 & "LEFT JOIN XTM_STAFF AS SFB " _
                 & " ON SFB.STAFF_CD = LI.BORROWER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDB " _
                 & " ON SFB.STAFFDIV_CD = SDB.STAFFDIV_CD " _
                 & "LEFT JOIN XTM_STAFF AS SFK " _
                 & " ON SFK.STAFF_CD = LI.TAKER_CD " _
                 & "LEFT JOIN XTM_STAFFDIV AS SDK " _
                 & " ON SFK.STAFFDIV_CD = SDK.STAFFDIV_CD"

            End Select

            Dim i As Integer
            Dim lci As clsLSR000CInp
            Dim cls() As clsLSR000CInp
            ' One pass per tab page. All_Controls and C_TABLE_CD must each hold an entry for every
            ' tab index, otherwise the index error is rethrown to the caller.
            For i = 0 To Me.tab001LSR000C010.TabPages.Count - 1

                cls = All_Controls(i)
                For Each lci In cls
                    'チェックのあるテーブル情報だけをSQL文に追加する
                    If CType(findControl(lci.CheckBoxControl), XCM.BT_CheckBox).Checked = True Then
                        ' ExecuteFunction takes the current result and returns it, so assigning it
                        ' back lets every checked condition build on the previous ones, in tab
                        ' order and then array order. If nothing is checked, SQL stays as the base
                        ' query.
                        getSearchInfo = Me.ExecuteFunction(Me, lci, C_TABLE_CD(i), getSearchInfo)
                    End If

                Next

            Next i


        Catch ex As Exception
            ' Rethrows unchanged, so the caller decides how the error is shown.
            Throw
        End Try

    End Function


#End Region

#Region "PRIVATE処理"

    ''' <summary>
    ''' コントロールクラスをARRAYに追加
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddControlClass()
        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "AddControlClass", "コントロールクラスをコントロールクラス配列に追加")

        Try
            ' Clearing first keeps repeated calls from growing the list, so the three entries
            ' always sit at indexes 0, 1 and 2.
            All_Controls.Clear()
            ' The order must stay BI, MI, LI, because getSearchInfo pairs All_Controls(i) with
            ' C_TABLE_CD(i) by tab index.
            All_Controls.Add(CONTROLS_BI)
            All_Controls.Add(CONTROLS_MI)
            All_Controls.Add(CONTROLS_LI)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 管理物可変項目検索関連の情報を初期化する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clearMngItemInfo()

        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "clearMngItemInfo", "管理物検索対象外クリア")

        Try
            '管理物コンボデータソースクリア
            If cmb089LSR010C010.DataSource IsNot Nothing Then
                ' Rows.Clear empties the items but keeps the same DataTable bound to the combo.
                ' The null check skips unbound combos, while DirectCast throws if the source is
                ' not a DataTable; the same rule holds for the five combos below.
                DirectCast(cmb089LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '管理物物番号コンボデータソースクリア
            If cmb093LSR010C010.DataSource IsNot Nothing Then
                DirectCast(cmb093LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '貸出コンボ（区分１）データソースクリア
            If cmb056LSR010C010.DataSource IsNot Nothing Then
                DirectCast(cmb056LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '貸出コンボ（区分２）データソースクリア
            If cmb073LSR010C010.DataSource IsNot Nothing Then
                DirectCast(cmb073LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '管理物可変項目コンボ(区分1)クリア
            If cmb119LSR010C010.DataSource IsNot Nothing Then
                DirectCast(cmb119LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '管理物可変項目コンボ(区分2)クリア
            If cmb122LSR010C010.DataSource IsNot Nothing Then
                DirectCast(cmb122LSR010C010.DataSource, System.Data.DataTable).Rows.Clear()
            End If

            '管理物画面で隠している項目を表示


            '各パネル表示・非表示
            pnl054LSR010C010.Visible = True
            ' Of the six panels, only pnl054 and pnl071 stay visible after the reset.
            pnl058LSR010C010.Visible = False
            pnl066LSR010C010.Visible = False
            pnl071LSR010C010.Visible = True
            pnl075LSR010C010.Visible = False
            pnl083LSR010C010.Visible = False

            ' Controls chk096 through cmb131 are made visible here. chk132 and chk140 get captions
            ' below, but their visibility is not touched in this method.
            chk096LSR010C010.Visible = True
            dte097LSR010C010.Visible = True
            lbl098LSR010C010.Visible = True
            dte099LSR010C010.Visible = True
            chk100LSR010C010.Visible = True
            dte101LSR010C010.Visible = True
            lbl102LSR010C010.Visible = True
            dte103LSR010C010.Visible = True
            chk104LSR010C010.Visible = True
            txt105LSR010C010.Visible = True
            lik106LSR010C010.Visible = True
            chk111LSR010C010.Visible = True
            txt112LSR010C010.Visible = True
            lik113LSR010C010.Visible = True
            chk118LSR010C010.Visible = True
            cmb119LSR010C010.Visible = True
            lbl120LSR010C010.Visible = True
            chk121LSR010C010.Visible = True
            cmb122LSR010C010.Visible = True
            lbl123LSR010C010.Visible = True
            chk124LSR010C010.Visible = True
            cmb125LSR010C010.Visible = True
            chk126LSR010C010.Visible = True
            cmb127LSR010C010.Visible = True
            chk128LSR010C010.Visible = True
            cmb129LSR010C010.Visible = True
            chk130LSR010C010.Visible = True
            cmb131LSR010C010.Visible = True

            '管理物情報のチェックボックス
            chk055LSR010C010.Text = C_DIV1TITLE
            ' Each checkbox caption comes from its own constant, fourteen captions in all, so the
            ' screen shows the titles in those constants.
            chk072LSR010C010.Text = C_DIV2TITLE
            chk096LSR010C010.Text = C_DATE1TITLE
            chk100LSR010C010.Text = C_DATE2TITLE
            chk104LSR010C010.Text = C_MNGITEMTEXT1TITLE
            chk111LSR010C010.Text = C_MNGITEMTEXT2TITLE
            chk118LSR010C010.Text = C_MNGITEMCMB1TITLE
            chk121LSR010C010.Text = C_MNGITEMCMB2TITLE
            chk124LSR010C010.Text = C_MNGITEMCHK1TITLE
            chk126LSR010C010.Text = C_MNGITEMCHK2TITLE
            chk128LSR010C010.Text = C_MNGITEMCHK3TITLE
            chk130LSR010C010.Text = C_MNGITEMCHK4TITLE
            chk132LSR010C010.Text = C_BYOREKITITLE
            chk140LSR010C010.Text = C_MNGITEMTEXT3TITLE

            '区分１　貸出コンボ、閉じるボタンに紐づけ
            Me.chk055LSR010C010.LinkControls = New String() {cmb056LSR010C010.Name, btn269LSR010C010.Name}
            ' chk055 is linked to cmb056 and btn269, while this block sets cmb056 and txt060
            ' enabled only when chk055 is currently checked.
            If chk055LSR010C010.Checked = True Then
                cmb056LSR010C010.Enabled = True
                txt060LSR010C010.Enabled = True
            Else
                cmb056LSR010C010.Enabled = False
                txt060LSR010C010.Enabled = False
            End If

            '区分２　貸出コンボ
            Me.chk072LSR010C010.LinkControls = New String() {cmb073LSR010C010.Name, btn270LSR010C010.Name}

            ' Same rule for the second division: cmb073 and txt077 are enabled only while chk072
            ' is checked.
            If chk072LSR010C010.Checked = True Then
                cmb073LSR010C010.Enabled = True
                txt077LSR010C010.Enabled = True
            Else
                cmb073LSR010C010.Enabled = False
                txt077LSR010C010.Enabled = False
            End If

            ' Registers both division checkboxes under the "Search_Normal" key, passing Nothing
            ' for the last two arguments.
            Me.VisibleControl.Add("Search_Normal", chk055LSR010C010.Name, Nothing, Nothing)
            Me.VisibleControl.Add("Search_Normal", chk072LSR010C010.Name, Nothing, Nothing)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 管理物コードのWHERE文を作成
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereMngItemCD(ByVal strMngItem_Cd As String) As String

        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "getWhereMngItemCD", "管理物コードWhere文作成")

        Try
            getWhereMngItemCD = ""
            ' The value from getDtItmValue is wrapped in single quotes as text. For example, if it
            ' returns A01, the result is MNGITEM_CD = 'A01'.
            getWhereMngItemCD = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"

        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 貸出コンボのWHERE文を作成
    ''' </summary>
    ''' <param name="strMngItem_Cd"></param>
    ''' <param name="strDiv_Cd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getWhereFreeCmb(ByVal strMngItem_Cd As String, ByVal strDiv_Cd As String) As String

        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "getWhereFreeCmb", "貸出コンボWhere文作成")

        Try
            getWhereFreeCmb = ""
            getWhereFreeCmb = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"
            ' Adds the division filter after the item filter. For example, values A01 and 2 give
            ' MNGITEM_CD = 'A01' AND DIV_CD = '2'.
            getWhereFreeCmb = getWhereFreeCmb & " AND DIV_CD = '" & cliCom.getDtItmValue(strDiv_Cd) & "'"

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "他フォームからのデータ受け渡し後処理"

    ''' <summary>
    ''' 子画面処理後の処理
    ''' </summary>
    ''' <param name="ret">フォームの戻り値</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        CType(TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")

        ' This local hides the cliCom used by the WHERE builders, so each call works with a new
        ' XSP.clsCom that is released in Finally.
        Dim cliCom As XSP.clsCom

        Try
            cliCom = New XSP.clsCom
            ' The key is compared as a string, and keys other than the two child form IDs skip the
            ' local handling.
            Select Case de.Key.ToString()

                Case C_XSP240F010_ID
                    ' Any return other than OK leaves the combo unchanged.
                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        '検査コンボボックスへ値セット
                        cliCom.setComboValue(cmb052LSR010C010, CType(de.Value, String))
                    End If

                Case C_XSP250F010_ID
                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        'classのkeyを見て、各々の項目にセットする
                        Dim keyValue As Object
                        ' de.Value is read through late-bound key and Value members, so a value
                        ' without them fails at run time. A key other than Div1 or Div2 sets
                        ' neither combo.
                        keyValue = de.Value
                        If keyValue.key = XSP.XSP250F010.ENUM_DIV_FLG.Div1 Then
                            '区分１へセット
                            cliCom.setComboValue(cmb056LSR010C010, CType(keyValue.Value, String))
                        ElseIf keyValue.key = XSP.XSP250F010.ENUM_DIV_FLG.Div2 Then
                            '区分２へセット
                            cliCom.setComboValue(cmb073LSR010C010, CType(keyValue.Value, String))
                        End If
                    End If
            End Select

            ' The base handler runs after the local handling for every key, but only when nothing
            ' above has thrown.
            MyBase.rcvData(ret, de)

        Catch ex As Exception
            Throw
        Finally
            cliCom = Nothing
        End Try

    End Sub

#End Region

End Class
