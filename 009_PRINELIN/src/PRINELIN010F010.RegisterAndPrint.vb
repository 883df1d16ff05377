Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports XCM
Imports XSP

''' <summary>
''' 登録／貸出：明細登録タブ、子画面の呼出し、一覧・伝票の出力
''' </summary>
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    Private Const CST_SHOW_PRINELIN010F140_ID As String = "PRINELIN010F140"   '入退院・科歴一覧
    Private Const CST_SHOW_BCP020F010_ID As String = "BCP020F010"               'バーコード印刷（貸出）
    Private Const CST_SHOW_XSP050F010_ID As String = "XSP050F010"               '頭書登録
    '重複データの登録（SQL Server の一意制約違反）
    Private Const CST_SQLERR_DUPLICATE As Integer = 2627
    '区分の入力方法（DIVnTEXT_FLG）
    Private Const CST_DIVTEXT_MASTER As String = "0"
    ''' <summary>
    ''' DIVnTEXT_FLG values read by setAddMeisaiItemControls: "0" shows the master combo and its
    ''' label, "1" the text box and "2" the date picker. A flag outside these three hides every
    ''' input of that classification field.
    ''' </summary>
    Private Const CST_DIVTEXT_TEXT As String = "1"
    Private Const CST_DIVTEXT_DATE As String = "2"
    '頭書の識別番号（貸出一覧・貸出更新一覧）
    Private Const CST_HEADER_ID_LEND As Integer = 1
    ''' <summary>
    ''' Header IDs passed to XSP050F010 by btnHeader_Click and to PRINELIN010R020 by putLendList.
    ''' The header edited from one lend tab is therefore the one printed on that tab's list.
    ''' </summary>
    Private Const CST_HEADER_ID_LENDUPD As Integer = 2

    ''' <summary>
    ''' Holds the admission and department history screen opened by the register button when the
    ''' selected item has bulk-creation definitions.
    ''' </summary>
    Private frmPRINELIN010F140 As PRINELIN010F140
    ''' <summary>
    ''' Holds the header registration screen opened by btnHeader_Click for either lend list.
    ''' </summary>
    Private frmXSP050F010 As XSP.XSP050F010

#Region "明細登録：患者"

    ''' <summary>
    ''' 患者番号の管理物（登録済一覧）を表示します。
    ''' </summary>
    ''' <param name="blnChgPatient">患者が変わった場合 True（患者を読み直す）</param>
    Private Sub LoadMnginfoPatient(Optional ByVal blnChgPatient As Boolean = True)
        ' Refreshes the registered-items grid dgv386 for the patient in msk058. It is called after
        ' the patient changes and, with False, after each insert so the new item appears.
        log(clsSysMst.logLevel.logDBG, "LoadMnginfoPatient", "（明細登録）患者の管理物の表示")
        Dim dt As New DataTable
        Try
            ' An empty patient number clears the name label and the grid and refreshes the button
            ' states without querying.
            Dim strPatient As String = msk058PRINELIN010F010.Text
            If String.IsNullOrEmpty(strPatient) Then
                lbl059PRINELIN010F010.Text = ""
                dgv386PRINELIN010F010.DataSource = Nothing
                setControlStyleAddMeisai()
                Exit Sub
            End If
            ' Callers that have just inserted an item pass False. The name already shown stays and
            ' only the item list is re-queried, which skips the patient lookup.
            If blnChgPatient Then
                Dim datPatient As XCM.datXTI_BASICINFO_OneRec = cliBasicInfo.getPatientOneRec(strPatient)
                ' A missing record or a record without PATIENT_NO counts as not found. Message
                ' E0015 names the number, the grid is emptied and focus returns to the number so
                ' it can be corrected.
                If datPatient Is Nothing OrElse String.IsNullOrEmpty(datPatient.PATIENT_NO) Then
                    showMsg("E0015", New String() {"患者番号（" & strPatient & "）の患者", Nothing})
                    lbl059PRINELIN010F010.Text = ""
                    dgv386PRINELIN010F010.DataSource = Nothing
                    msk058PRINELIN010F010.Focus()
                    setControlStyleAddMeisai()
                    Exit Sub
                End If
                ' The name label is filled only after a successful lookup. The register and
                ' reference buttons test this label to know the patient is valid.
                lbl059PRINELIN010F010.Text = datPatient.PATIENT_NM
            End If

            ' The text flags "1" and "2" equal CST_DIVTEXT_TEXT and CST_DIVTEXT_DATE, and the lend
            ' combo values "1" and "2" equal the DIV_CD filters used for cmb029 and cmb043. The
            ' parent mark goes in empty, while the child mark comes from the VOLUMEKEY_CHILD
            ' setting.
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                db.setSQLDa(sqlPRINELIN010F010.sqlMnginfo_Patient, False)
                db.setParamDa(sqlPRINELIN010F010.prmTEXT_FLG, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmTEXT_FLG, "1")
                db.setParamDa(sqlPRINELIN010F010.prmTEXT_FLG_Date, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmTEXT_FLG_Date, "2")
                db.setParamDa(sqlPRINELIN010F010.prmLENDCMB1, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmLENDCMB1, "1")
                db.setParamDa(sqlPRINELIN010F010.prmLENDCMB2, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmLENDCMB2, "2")
                db.setParamDa(sqlPRINELIN010F010.prmPATIENTNO, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmPATIENTNO, strPatient)
                db.setParamDa(sqlPRINELIN010F010.prmPARENTMARK, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmPARENTMARK, "", False)
                db.setParamDa(sqlPRINELIN010F010.prmVALUMEMARK, clsDB.Enum_dbType.STRING)
                db.setValDa(sqlPRINELIN010F010.prmVALUMEMARK, clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD), False)
                db.execQueryDa(dt)
            End Using
            '分冊の子がある管理物に親の記号
            Dim strParent As String = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT)
            ' A row with a null VOLUMEKEY is marked as a parent when another row of the same item
            ' has VOLUMEKEY equal to its SERIAL_NO. For example, serial 3 with no key is marked
            ' when serial 5 of the same item has VOLUMEKEY 3. Only rows present in this result are
            ' checked.
            For Each dr As DataRow In dt.Rows
                If dr("VOLUMEKEY") Is DBNull.Value AndAlso _
                   dt.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(dr("MNGITEM_CD").ToString) & "' AND VOLUMEKEY = " & CInt(dr("SERIAL_NO"))).Length > 0 Then
                    dr("VOLUMEKEY_NM") = strParent
                End If
            Next
            ' Commits the parent-mark edits so the bound table carries no pending changes.
            dt.AcceptChanges()
            ' Keeps the designer-defined columns only, so query columns such as VOLUMEKEY do not
            ' appear as extra columns.
            dgv386PRINELIN010F010.AutoGenerateColumns = False
            dgv386PRINELIN010F010.DataSource = dt
            setControlStyleAddMeisai()
        Catch ex As Exception
            ' Rethrows unchanged. The calling event handler or ErrorProc reports the error.
            Throw
        End Try
    End Sub

#End Region

#Region "明細登録：管理物"

    ''' <summary>
    ''' 管理物の変更：管理物ごとの見出し・入力欄・一覧を設定
    ''' </summary>
    Private Sub cmb006PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb006PRINELIN010F010.SelectedIndexChanged
        Try
            ' Ignores the event while pbCheckSkip is set or before the item master table exists.
            ' This covers changes made by code during loading.
            If pbCheckSkip OrElse pdtMngItem Is Nothing Then Exit Sub
            ' Re-applies captions, input types, combo lists, defaults and required colours for the
            ' newly chosen item.
            setAddMeisaiItemControls()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 選ばれている管理物の行
    ''' </summary>
    Private Function getMngItemRow(ByVal strMngItem_Cd As String) As DataRow
        ' Returns Nothing for an empty code, a missing master table or no match. Callers treat
        ' Nothing as "use default captions and free-text classifications". The code passes through
        ' cliCom.getDtItmValue before it is embedded in the filter expression.
        If String.IsNullOrEmpty(strMngItem_Cd) OrElse pdtMngItem Is Nothing Then Return Nothing
        Dim rows() As DataRow = pdtMngItem.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'")
        If rows.Length = 0 Then Return Nothing
        ' Codes are expected to be unique in the master, so only the first match is used.
        Return rows(0)
    End Function

    ''' <summary>
    ''' 管理物マスタの見出し（無ければ既定の見出し）
    ''' </summary>
    Private Shared Function getTitle(ByVal dr As DataRow, ByVal strColumn As String, ByVal strDefault As String) As String
        ' Falls back to the default when the item row is missing, the column is null or its text
        ' is empty. For example, an empty DIV1TITLE gives DIV1_TEXT.
        If dr Is Nothing OrElse dr(strColumn) Is DBNull.Value OrElse String.IsNullOrEmpty(dr(strColumn).ToString) Then Return strDefault
        Return dr(strColumn).ToString
    End Function

    ''' <summary>
    ''' 管理物のマスタ（DataTable）の絞込み
    ''' </summary>
    Private Function filterTable(ByVal dt As DataTable, ByVal strWhere As String) As DataTable
        ' A null master yields a null data source, which leaves the combo unbound.
        If dt Is Nothing Then Return Nothing
        ' CurrentRows leaves deleted rows out. ToTable returns a new copy, so each combo gets its
        ' own list. pdtLendCmb can then feed two combos with different filters without them
        ' sharing a position or selection.
        Dim dv As New DataView(dt, strWhere, "", DataViewRowState.CurrentRows)
        Return dv.ToTable
    End Function

    ''' <summary>
    ''' 明細登録の入力欄を管理物に合わせます（見出し・区分の入力方法・一覧・必須）。
    ''' </summary>
    Private Sub setAddMeisaiItemControls()
        ' The combo text is used as the item code for the master lookup, the filters and the
        ' retain-setting lookup.
        Dim strItem As String = cmb006PRINELIN010F010.Text
        Dim dr As DataRow = getMngItemRow(strItem)
        ' One item filter is shared by every master list below. The two lend combos also add a
        ' DIV_CD condition.
        Dim strWhere As String = "MNGITEM_CD = '" & cliCom.getDtItmValue(strItem) & "'"

        ' Every caption follows the item master when that master gives one. Otherwise the screen
        ' default is used.
        lbl016PRINELIN010F010.Text = getTitle(dr, "BYOREKITITLE", BYOREKITITLE_INIT)
        lbl008PRINELIN010F010.Text = getTitle(dr, "DIV1TITLE", DIV1_TEXT)
        lbl012PRINELIN010F010.Text = getTitle(dr, "DIV2TITLE", DIV2_TEXT)
        lbl018PRINELIN010F010.Text = getTitle(dr, "DATE1TITLE", DATE1_TEXT)
        lbl020PRINELIN010F010.Text = getTitle(dr, "DATE2TITLE", DATE2_TEXT)
        lbl028PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB1TITLE", MNG_CMB1_TEXT)
        lbl042PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB2TITLE", MNG_CMB2_TEXT)
        lbl031PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT1TITLE", MNG_TEXT1_TEXT)
        lbl033PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT2TITLE", MNG_TEXT2_TEXT)
        chk038PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK1TITLE", MNG_CHK1_TEXT)
        chk039PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK2TITLE", MNG_CHK2_TEXT)
        chk040PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK3TITLE", MNG_CHK3_TEXT)
        chk041PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK4TITLE", MNG_CHK4_TEXT)

        '区分の入力方法（マスタ・テキスト・日付）
        Dim strDiv1Flg As String = If(dr Is Nothing, CST_DIVTEXT_TEXT, dr("DIV1TEXT_FLG").ToString)
        ' With no item row, both classification fields fall back to free text, so some input
        ' remains visible.
        Dim strDiv2Flg As String = If(dr Is Nothing, CST_DIVTEXT_TEXT, dr("DIV2TEXT_FLG").ToString)
        cmb009PRINELIN010F010.Visible = (strDiv1Flg = CST_DIVTEXT_MASTER)
        ' The code-name label next to each classification combo is shown only together with the
        ' combo.
        lbl010PRINELIN010F010.Visible = cmb009PRINELIN010F010.Visible
        txt011PRINELIN010F010.Visible = (strDiv1Flg = CST_DIVTEXT_TEXT)
        dte377PRINELIN010F010.Visible = (strDiv1Flg = CST_DIVTEXT_DATE)
        cmb013PRINELIN010F010.Visible = (strDiv2Flg = CST_DIVTEXT_MASTER)
        lbl014PRINELIN010F010.Visible = cmb013PRINELIN010F010.Visible
        txt015PRINELIN010F010.Visible = (strDiv2Flg = CST_DIVTEXT_TEXT)
        dte378PRINELIN010F010.Visible = (strDiv2Flg = CST_DIVTEXT_DATE)

        ' Rebinding replaces each list with the rows of the current item. Values left from the
        ' previous item disappear from the choices.
        cmb009PRINELIN010F010.DataSource = filterTable(pdtDiv1, strWhere)
        cmb013PRINELIN010F010.DataSource = filterTable(pdtDiv2, strWhere)
        cmb023PRINELIN010F010.DataSource = filterTable(pdtMngStatus, strWhere)
        cmb026PRINELIN010F010.DataSource = filterTable(pdtKeepLct, strWhere)
        ' Both extra combos draw on one master table. DIV_CD '1' feeds the first combo and '2' the
        ' second.
        cmb029PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '1'")
        cmb043PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '2'")

        '入力欄の既定値（管理状況は固定コード１が保管中のもの）
        Dim strKeep As String = getStatusByFixedCd1(strItem, CST_FIXED_CD1_KEEP)
        ' After rebinding, each of the six combos is cleared unless the user marked it as retained
        ' for this item. Retained combos keep whatever selection the rebind left.
        For Each c As XCM.BT_MultiComboBox In New XCM.BT_MultiComboBox() {cmb009PRINELIN010F010, cmb013PRINELIN010F010, cmb023PRINELIN010F010, _
                                                                            cmb026PRINELIN010F010, cmb029PRINELIN010F010, cmb043PRINELIN010F010}
            If Not isRetValue(strItem, c.Name) Then
                c.SelectedIndex = -1
            End If
        Next
        ' Applied after the clearing loop so the default status is not wiped. It is skipped when
        ' the status is retained or no status carries the keep code.
        If Not isRetValue(strItem, cmb023PRINELIN010F010.Name) AndAlso Not String.IsNullOrEmpty(strKeep) Then
            cliCom.setComboValue(cmb023PRINELIN010F010, strKeep)
        End If
        ' Required colours depend on both the item and the status, so they are recalculated after
        ' the status default is set.
        setAddMeisaiRequired()
    End Sub

    ''' <summary>
    ''' 明細登録の必須項目の見出しの色
    ''' </summary>
    Private Sub setAddMeisaiRequired()
        ' Each caption colour mirrors a check in chkAddMeisai, so the fields shown as required are
        ' the ones validation rejects when empty.
        Dim dr As DataRow = getMngItemRow(cmb006PRINELIN010F010.Text)
        lbl018PRINELIN010F010.ForeColor = IIf(isNeedFlg(dr, "DATE1NEED_FLG"), CR_NEEDFORECOLOR, CR_DEFAULTFORECOLOR)
        lbl020PRINELIN010F010.ForeColor = IIf(isNeedFlg(dr, "DATE2NEED_FLG"), CR_NEEDFORECOLOR, CR_DEFAULTFORECOLOR)
        lbl016PRINELIN010F010.ForeColor = IIf(isNeedFlg(dr, "BYOREKINONEED_FLG"), CR_NEEDFORECOLOR, CR_DEFAULTFORECOLOR)
        ' Status is required for every item, matching the unconditional status check in
        ' chkAddMeisai.
        lbl022PRINELIN010F010.ForeColor = CR_NEEDFORECOLOR
        ' The first received date is required only when ChkRequiredReceivingDt returns True for
        ' this item and status pair. The same call decides the error in chkAddMeisai.
        lbl045PRINELIN010F010.ForeColor = IIf(ChkRequiredReceivingDt(cmb006PRINELIN010F010.Text, cmb023PRINELIN010F010.Text), CR_NEEDFORECOLOR, CR_DEFAULTFORECOLOR)
    End Sub

    Private Sub cmb023PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb023PRINELIN010F010.SelectedIndexChanged
        Try
            ' A status change can switch whether the received date is required, so only the
            ' colours are refreshed here and the other inputs stay as they are.
            If pbCheckSkip OrElse pdtMngItem Is Nothing Then Exit Sub
            setAddMeisaiRequired()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 必須フラグ（-1 が必須）
    ''' </summary>
    Private Shared Function isNeedFlg(ByVal dr As DataRow, ByVal strColumn As String) As Boolean
        ' Returns False when the row is missing, the column does not exist in this table or the
        ' value is null. A missing item therefore makes nothing conditionally required.
        If dr Is Nothing OrElse Not dr.Table.Columns.Contains(strColumn) OrElse dr(strColumn) Is DBNull.Value Then Return False
        ' Only the text "-1" counts as required. For example, a stored 1 or 0 gives False.
        Return dr(strColumn).ToString = CStr(-1)
    End Function

    ''' <summary>
    ''' 保持項目（次の登録でも値を残す項目）か
    ''' </summary>
    Private Function isRetValue(ByVal strMngItem_Cd As String, ByVal strObject_Nm As String) As Boolean
        ' phtMngItemRetValue maps an item code to an ArrayList of retain records. A missing map,
        ' an empty code or an unknown item means nothing is retained.
        If phtMngItemRetValue Is Nothing OrElse String.IsNullOrEmpty(strMngItem_Cd) OrElse Not phtMngItemRetValue.ContainsKey(strMngItem_Cd) Then Return False
        For Each rec As datLTI_MNGITEM_RETVALUE In CType(phtMngItemRetValue(strMngItem_Cd), ArrayList)
            ' The first record whose OBJECT_NM equals the control name decides the result.
            ' SAVE_FLG "-1" means keep the value after registering.
            If rec.OBJECT_NM = strObject_Nm Then Return rec.SAVE_FLG = CStr(-1)
        Next
        Return False
    End Function

    ''' <summary>
    ''' 明細登録の入力欄（保持項目選択の対象）：コントロール名 → 見出し
    ''' </summary>
    Private Function getAddMeisaiInputs() As List(Of KeyValuePair(Of Control, String))
        ' Lists each input with its current caption, in screen order. clearAddMeisaiInputs and the
        ' retain-item dialog both walk this list, so the control names here are the keys stored in
        ' retain settings.
        Dim lst As New List(Of KeyValuePair(Of Control, String))
        ' For each classification field the visible control is listed. The stored name therefore
        ' depends on the input type the current item uses.
        lst.Add(New KeyValuePair(Of Control, String)(getDivInput(cmb009PRINELIN010F010, txt011PRINELIN010F010, dte377PRINELIN010F010), lbl008PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(getDivInput(cmb013PRINELIN010F010, txt015PRINELIN010F010, dte378PRINELIN010F010), lbl012PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(txt017PRINELIN010F010, lbl016PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(dte019PRINELIN010F010, lbl018PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(dte021PRINELIN010F010, lbl020PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(cmb023PRINELIN010F010, lbl022PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(cmb026PRINELIN010F010, lbl025PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(cmb029PRINELIN010F010, lbl028PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(txt032PRINELIN010F010, lbl031PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(txt034PRINELIN010F010, lbl033PRINELIN010F010.Text))
        ' The doctor and recipient combos are labelled with their button captions because those
        ' buttons act as their headings.
        lst.Add(New KeyValuePair(Of Control, String)(cmb036PRINELIN010F010, btn035PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(chk038PRINELIN010F010, chk038PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(chk039PRINELIN010F010, chk039PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(chk040PRINELIN010F010, chk040PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(chk041PRINELIN010F010, chk041PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(cmb043PRINELIN010F010, lbl042PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(dte046PRINELIN010F010, lbl045PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(dte048PRINELIN010F010, lbl047PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(cmb050PRINELIN010F010, btn049PRINELIN010F010.Text))
        lst.Add(New KeyValuePair(Of Control, String)(txt053PRINELIN010F010, lbl052PRINELIN010F010.Text))
        Return lst
    End Function

    ''' <summary>
    ''' Prefers the combo, then the date picker. The text box is returned otherwise, including when
    ''' no input is visible.
    ''' </summary>
    Private Shared Function getDivInput(ByVal cmb As Control, ByVal txt As Control, ByVal dte As Control) As Control
        If cmb.Visible Then Return cmb
        If dte.Visible Then Return dte
        Return txt
    End Function

    ''' <summary>
    ''' 登録後、保持項目以外の入力欄を空にします。
    ''' </summary>
    Private Sub clearAddMeisaiInputs()
        ' Runs after a successful insert. Every input not marked as retained for the current item
        ' is reset.
        Dim strItem As String = cmb006PRINELIN010F010.Text
        For Each kv As KeyValuePair(Of Control, String) In getAddMeisaiInputs()
            If isRetValue(strItem, kv.Key.Name) Then Continue For
            ' The first matching type wins, so the multi-combo branch is tested before the general
            ' branches.
            Select Case True
                Case TypeOf kv.Key Is XCM.BT_MultiComboBox
                    ' Both the index and the text are cleared so no typed, unmatched text remains.
                    CType(kv.Key, ComboBox).SelectedIndex = -1
                    kv.Key.Text = ""
                Case TypeOf kv.Key Is XCM.BT_Date
                    ' Date.MinValue is the empty value here. chkAddMeisai and dateText both treat
                    ' it as "not entered".
                    CType(kv.Key, XCM.BT_Date).DateValue = Date.MinValue
                Case TypeOf kv.Key Is CheckBox
                    CType(kv.Key, CheckBox).Checked = False
                Case Else
                    kv.Key.Text = ""
            End Select
        Next
        '受領者・受領日の既定値
        If Not isRetValue(strItem, cmb050PRINELIN010F010.Name) Then cliCom.setComboValue(cmb050PRINELIN010F010, _userID)
        If Not isRetValue(strItem, dte046PRINELIN010F010.Name) Then dte046PRINELIN010F010.DateValue = Today
        If Not isRetValue(strItem, cmb023PRINELIN010F010.Name) Then
            Dim strKeep As String = getStatusByFixedCd1(strItem, CST_FIXED_CD1_KEEP)
            If Not String.IsNullOrEmpty(strKeep) Then cliCom.setComboValue(cmb023PRINELIN010F010, strKeep)
        End If
    End Sub

#End Region

#Region "明細登録：登録・分冊"

    ''' <summary>
    ''' ↓登録 ／ 分冊
    ''' </summary>
    Private Sub btn060PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn060PRINELIN010F010.Click
        ' The button either inserts one item, opens bulk creation or opens split registration,
        ' depending on the radio buttons and the item master.
        log(clsSysMst.logLevel.logNML, "btn060PRINELIN010F010_Click", "登録ボタンクリックイベント")
        Try
            ' The name label is filled only after LoadMnginfoPatient finds the patient. An empty
            ' label therefore rejects an unverified number even when the number box has text.
            If String.IsNullOrEmpty(msk058PRINELIN010F010.Text) OrElse String.IsNullOrEmpty(lbl059PRINELIN010F010.Text) Then
                addErrList("E0001", msk058PRINELIN010F010.Name, lbl057PRINELIN010F010.Text)
                nextErrForm()
                Exit Sub
            End If
            ' Split mode is checked before the item check, so splitting needs only a patient. The
            ' item code goes through emptyToNothing before it is handed over.
            If rdo056PRINELIN010F010.Checked Then
                '分冊：分冊元を選んで分冊登録
                frmPRINELIN010F050 = New PRINELIN010F050(msk058PRINELIN010F010.Text, PRINELIN010F050.Enum_PRINELIN010F050_Mode.eBunsatu, emptyToNothing(cmb006PRINELIN010F010.Text))
                nextForm(frmPRINELIN010F050)
                Exit Sub
            End If
            If String.IsNullOrEmpty(cmb006PRINELIN010F010.Text) Then
                addErrList("E0001", cmb006PRINELIN010F010.Name, lbl005PRINELIN010F010.Text)
                nextErrForm()
                Exit Sub
            End If
            '明細一括作成マスタのある管理物は、入退院・科歴から作成
            If hasMngItemDefinition(cmb006PRINELIN010F010.Text) Then
                frmPRINELIN010F140 = New PRINELIN010F140(msk058PRINELIN010F010.Text, cmb006PRINELIN010F010.Text)
                nextForm(frmPRINELIN010F140)
                Exit Sub
            End If
            ' chkAddMeisai shows its own error list, so this method simply stops when it returns
            ' False.
            If Not chkAddMeisai() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' exeAddMeisai returns 0 after a handled failure. Only a positive serial adds the grid
            ' row, reloads the patient list without a new lookup and clears the inputs.
            Dim intSerial As Integer = exeAddMeisai()
            If intSerial > 0 Then
                addMeisaiRow(msk058PRINELIN010F010.Text, cmb006PRINELIN010F010.Text, intSerial, "追")
                LoadMnginfoPatient(False)
                clearAddMeisaiInputs()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The Finally block runs for every Exit Sub inside the Try as well, so the cursor is
            ' always restored.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 登録・分冊の切替で、ボタンの表示を変える
    ''' </summary>
    Private Sub rdo055PRINELIN010F010_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdo055PRINELIN010F010.CheckedChanged, rdo056PRINELIN010F010.CheckedChanged
        ' Both radio buttons share this handler. Split mode relabels the button and disables the
        ' input group, because splitting takes none of those inputs.
        btn060PRINELIN010F010.Text = IIf(rdo056PRINELIN010F010.Checked, BUTTON_BUNSATSU, BUTTON_ADDMEISAI)
        grp003PRINELIN010F010.Enabled = Not rdo056PRINELIN010F010.Checked
    End Sub

    ''' <summary>
    ''' 明細一括作成マスタ（LTM_MNGITEM_DEFINITION）があるか
    ''' </summary>
    Private Function hasMngItemDefinition(ByVal strMngItem_Cd As String) As Boolean
        ' Any definition row for the code makes this True. Returning inside the Using still
        ' disposes the connection.
        Dim cli As New XSP.clsLTM_MNGITEM_DEFINITION(_userID)
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Dim dt As DataTable = cli.getMNGITEM_DEFINITION_ALL(db, strMngItem_Cd)
            Return dt IsNot Nothing AndAlso dt.Rows.Count > 0
        End Using
    End Function

    ''' <summary>
    ''' 明細登録の入力チェック
    ''' </summary>
    Private Function chkAddMeisai() As Boolean
        ' Every error is collected before any is shown, so the user sees all missing fields at
        ' once. Only the count decides the result.
        Dim dr As DataRow = getMngItemRow(cmb006PRINELIN010F010.Text)
        ' A missing item row is reported but checking continues. The isNeedFlg tests below then
        ' return False for it.
        If dr Is Nothing Then
            addErrList("E0015", cmb006PRINELIN010F010.Name, lbl005PRINELIN010F010.Text, New String() {lbl005PRINELIN010F010.Text, Nothing})
        End If
        If isNeedFlg(dr, "BYOREKINONEED_FLG") AndAlso String.IsNullOrEmpty(txt017PRINELIN010F010.Text) Then
            addErrList("E0001", txt017PRINELIN010F010.Name, lbl016PRINELIN010F010.Text)
        End If
        If isNeedFlg(dr, "DATE1NEED_FLG") AndAlso dte019PRINELIN010F010.DateValue = Date.MinValue Then
            addErrList("E0001", dte019PRINELIN010F010.Name, lbl018PRINELIN010F010.Text)
        End If
        If isNeedFlg(dr, "DATE2NEED_FLG") AndAlso dte021PRINELIN010F010.DateValue = Date.MinValue Then
            addErrList("E0001", dte021PRINELIN010F010.Name, lbl020PRINELIN010F010.Text)
        End If
        ' The received-date check runs only when a status is chosen, because whether it is
        ' required depends on the status.
        If String.IsNullOrEmpty(cmb023PRINELIN010F010.Text) Then
            addErrList("E0001", cmb023PRINELIN010F010.Name, lbl022PRINELIN010F010.Text)
        ElseIf ChkRequiredReceivingDt(cmb006PRINELIN010F010.Text, cmb023PRINELIN010F010.Text) AndAlso dte046PRINELIN010F010.DateValue = Date.MinValue Then
            addErrList("E0001", dte046PRINELIN010F010.Name, lbl045PRINELIN010F010.Text)
        End If
        ' Both dates go through dateText, so an empty date is passed as Nothing. A result of 1 is
        ' reported as the first received date lying after the last one.
        If CmpReceivingDt(dateText(dte046PRINELIN010F010), dateText(dte048PRINELIN010F010)) = 1 Then
            addErrList("E0003", dte046PRINELIN010F010.Name, lbl045PRINELIN010F010.Text, New String() {"初回受領日が最終受領日を超えた", "登録"})
        End If
        If getErrCount() > 0 Then
            nextErrForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing for the empty value Date.MinValue. Otherwise it returns a yyyy/MM/dd string
    ''' for CmpReceivingDt.
    ''' </summary>
    Private Shared Function dateText(ByVal dte As XCM.BT_Date) As String
        If dte.DateValue = Date.MinValue Then Return Nothing
        Return dte.DateValue.ToString("yyyy/MM/dd")
    End Function

    ''' <summary>
    ''' 管理物を登録します（新しいシリアルNo を返します。失敗は 0）。
    ''' </summary>
    Private Function exeAddMeisai() As Integer
        log(clsSysMst.logLevel.logDBG, "exeAddMeisai", "（明細登録）登録処理")
        Dim strPatient As String = msk058PRINELIN010F010.Text
        Dim strItem As String = cmb006PRINELIN010F010.Text
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Try
                ' Reading the max serial and inserting share one transaction on one connection, so
                ' both steps either take effect together or not at all.
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                ' The next serial is the current maximum plus one per patient and item. For
                ' example, a maximum of 4 gives 5, and an item with no rows gives 0 + 1 = 1.
                Dim intSerial As Integer = getMaxSerialNo(db, strPatient, strItem) + 1
                db.setSQL(sqlPRINELIN010F010.strSqlInsAddMeisai)
                setKeyParam(db, strPatient, strItem, intSerial)
                ' Each classification field passes all three of its inputs to getDivValue, which
                ' supplies the stored value. The inputs whose items are not marked as retained are
                ' cleared after a successful return.
                setMngItemParam(db, txt017PRINELIN010F010.Text, _
                                getDivValue(cmb009PRINELIN010F010, txt011PRINELIN010F010, dte377PRINELIN010F010), _
                                getDivValue(cmb013PRINELIN010F010, txt015PRINELIN010F010, dte378PRINELIN010F010), _
                                dte046PRINELIN010F010.DateValue, dte048PRINELIN010F010.DateValue, cmb050PRINELIN010F010.Text, _
                                cmb026PRINELIN010F010.Text, cmb023PRINELIN010F010.Text, txt053PRINELIN010F010.Text, _
                                dte019PRINELIN010F010.DateValue, dte021PRINELIN010F010.DateValue, cmb036PRINELIN010F010.Text, _
                                cmb029PRINELIN010F010.Text, cmb043PRINELIN010F010.Text, txt032PRINELIN010F010.Text, txt034PRINELIN010F010.Text, _
                                chk038PRINELIN010F010.Checked, chk039PRINELIN010F010.Checked, chk040PRINELIN010F010.Checked, chk041PRINELIN010F010.Checked)
                db.execNonQuery(False)
                db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                ' The serial is returned only after the commit. The caller uses it to fetch and
                ' add the new row.
                Return intSerial
            Catch ex As SqlException
                ' statTran is checked first so no rollback is attempted when the transaction is no
                ' longer open.
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                ' A duplicate key arises when another terminal inserted the same serial between
                ' the max read and this insert. That case and CST_SQLERR_LOCKTIMEOUT get a
                ' retry-style message, and 0 is returned so nothing is added to the grid.
                If ex.Number = CST_SQLERR_DUPLICATE OrElse ex.Number = CST_SQLERR_LOCKTIMEOUT Then
                    showMsg("E0003", New String() {"他の端末で同じ患者の管理物を登録中の", "登録"})
                    Return 0
                End If
                ' Any other SQL error is reported here and still returns 0, so the caller never
                ' sees the exception.
                ErrorProc(ex, True)
                Return 0
            Catch ex As Exception
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                ' Non-SQL errors are rethrown after the rollback, and the button handler reports
                ' them.
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' シリアルNo の最大値（患者・管理物ごと、無ければ 0）
    ''' </summary>
    Private Function getMaxSerialNo(ByVal db As XCM.clsDB, ByVal strPatient_No As String, ByVal strMngItem_Cd As String) As Integer
        ' Uses the caller's db, so inside exeAddMeisai and exeAddMeisaiBulk the read joins their
        ' open transaction.
        Dim ar As New ArrayList
        db.setSQL(sqlPRINELIN010F010.strSqlMaxSerialNo)
        db.setParam(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmPATIENT_NO, strPatient_No)
        db.setParam(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEM_CD, strMngItem_Cd)
        db.execQuery(GetType(datSerialNo), ar, False)
        ' Takes SERIAL_NO from the first record the query returns.
        Return CType(ar(0), datSerialNo).SERIAL_NO
    End Function

    ''' <summary>
    ''' 管理物情報の登録パラメータ（strSqlInsAddMeisai）
    ''' </summary>
    Private Sub setMngItemParam(ByVal db As XCM.clsDB, ByVal strByoreki As String, ByVal strDiv1 As String, ByVal strDiv2 As String, _
                                ByVal dtFirst As Date, ByVal dtLast As Date, ByVal strRecipient As String, _
                                ByVal strKeepLct As String, ByVal strStatus As String, ByVal strRemarks As String, _
                                ByVal dtDate1 As Date, ByVal dtDate2 As Date, ByVal strDoctor As String, _
                                ByVal strCmb1 As String, ByVal strCmb2 As String, ByVal strText1 As String, ByVal strText2 As String, _
                                ByVal blnChk1 As Boolean, ByVal blnChk2 As Boolean, ByVal blnChk3 As Boolean, ByVal blnChk4 As Boolean)
        ' Both the single insert and the bulk insert fill the same statement through this method,
        ' so a column added to strSqlInsAddMeisai needs its parameter here.
        db.setParam(sqlPRINELIN010F010.prmBYOREKI_NO, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmBYOREKI_NO, strByoreki)
        db.setParam(sqlPRINELIN010F010.prmDIV1_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmDIV1_CD, strDiv1)
        db.setParam(sqlPRINELIN010F010.prmDIV2_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmDIV2_CD, strDiv2)
        db.setParam(sqlPRINELIN010F010.prmFIRSTRECEIVING_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmFIRSTRECEIVING_DT, dtFirst)
        db.setParam(sqlPRINELIN010F010.prmLASTRECEIVING_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmLASTRECEIVING_DT, dtLast)
        db.setParam(sqlPRINELIN010F010.prmRECIPIENT_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmRECIPIENT_CD, strRecipient)
        db.setParam(sqlPRINELIN010F010.prmKEEPLCT_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmKEEPLCT_CD, strKeepLct)
        db.setParam(sqlPRINELIN010F010.prmMNGSTATUS_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGSTATUS_CD, strStatus)
        db.setParam(sqlPRINELIN010F010.prmREMARKS, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmREMARKS, strRemarks)
        db.setParam(sqlPRINELIN010F010.prmDATE1, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmDATE1, dtDate1)
        db.setParam(sqlPRINELIN010F010.prmDATE2, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmDATE2, dtDate2)
        db.setParam(sqlPRINELIN010F010.prmDOCTOR_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmDOCTOR_CD, strDoctor)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCMB1, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCMB1, strCmb1)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCMB2, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCMB2, strCmb2)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMTEXT1, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMTEXT1, strText1)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMTEXT2, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMTEXT2, strText2)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCHK1, clsDB.Enum_dbType.INTEGER)
        ' Check boxes are stored as -1 or 0, the same convention isNeedFlg and the bulk path read
        ' back as "-1".
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCHK1, IIf(blnChk1, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCHK2, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCHK2, IIf(blnChk2, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCHK3, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCHK3, IIf(blnChk3, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmMNGITEMCHK4, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmMNGITEMCHK4, IIf(blnChk4, -1, 0), False)
        db.setParam(sqlPRINELIN010F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
        ' The last-update user and time are stamped on every insert from the current login and the
        ' clock.
        db.setVal(sqlPRINELIN010F010.prmLASTUPDUSER_CD, _userID)
        db.setParam(sqlPRINELIN010F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)
        db.setVal(sqlPRINELIN010F010.prmLASTUPD_DT, Now)
    End Sub

    ''' <summary>
    ''' 登録した管理物を登録一覧に加えます。
    ''' </summary>
    Private Sub addMeisaiRow(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer, ByVal strProcDiv As String)
        ' Re-reads the inserted row with the same query and list parameters the registration grid
        ' uses, so the added row has the grid's columns.
        Dim dtNew As New DataTable
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sqlPRINELIN010F010.strSqlSelAddMeisai, False)
            setListParamDa(db)
            db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
            ' The new row starts selected or not according to chk350.
            db.setValDa(sqlPRINELIN010F010.prmSELECTED, IIf(chk350PRINELIN010F010.Checked, -1, 0), False)
            db.setParamDa(sqlPRINELIN010F010.prmFIXED_CD2, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmFIXED_CD2, CST_FIXED_CD2_NOLEND)
            db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, strPatient_No)
            db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
            db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, strMngItem_Cd)
            db.setParamDa(sqlPRINELIN010F010.prmSERIAL_NO, clsDB.Enum_dbType.INTEGER)
            db.setValDa(sqlPRINELIN010F010.prmSERIAL_NO, intSerial_No, False)
            db.execQueryDa(dtNew)
        End Using
        ' PROCDIV marks how the row got into the list. Both callers pass "追".
        For Each dr As DataRow In dtNew.Rows
            dr("PROCDIV") = strProcDiv
        Next
        Dim dt As DataTable = TryCast(dgv063PRINELIN010F010.DataSource, DataTable)
        ' The first row binds a new keyed table through setPrimaryKeyMngInfo. Later rows are
        ' merged in, and a merged row whose primary key already exists in the table replaces that
        ' row instead of adding another.
        If dt Is Nothing Then
            dgv063PRINELIN010F010.DataSource = setPrimaryKeyMngInfo(dtNew)
        Else
            dt.Merge(dtNew)
            dt.AcceptChanges()
        End If
        ' Sets pbAddMeisaiExecuted once an item has been added to the registration list.
        pbAddMeisaiExecuted = True
        setControlStyleAddMeisai()
    End Sub

    ''' <summary>
    ''' 削除された管理物の行を各一覧から消します。
    ''' </summary>
    Private Sub removeMngItemRows(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer)
        ' An item can appear in any of these six grids, so each one is searched with the same
        ' patient, item and serial filter.
        For Each dgv As DataGridView In New DataGridView() {dgv063PRINELIN010F010, dgv104PRINELIN010F010, dgv178PRINELIN010F010, _
                                                             dgv220PRINELIN010F010, dgv297PRINELIN010F010, dgv420PRINELIN010F010}
            Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
            ' Grids that are not bound to a DataTable are skipped.
            If dt Is Nothing Then Continue For
            ' Select returns a separate array, so rows can be removed inside the loop without
            ' disturbing the enumeration.
            For Each dr As DataRow In dt.Select(getWhereMngItemInfo(strPatient_No, strMngItem_Cd, intSerial_No))
                dt.Rows.Remove(dr)
            Next
            ' Commits the removals so the rows do not remain as pending deletions.
            dt.AcceptChanges()
        Next
    End Sub

    ''' <summary>
    ''' 明細登録タブのコントロールの状態
    ''' </summary>
    Private Sub setControlStyleAddMeisai()
        ' The sort, clear, select-all, select-none, print, preview and barcode buttons all act on
        ' the registration list, so they are enabled only when it has rows.
        Dim blnRows As Boolean = dgv063PRINELIN010F010.Rows.Count > 0
        btn061PRINELIN010F010.Enabled = blnRows
        btn062PRINELIN010F010.Enabled = blnRows
        btn351PRINELIN010F010.Enabled = blnRows
        btn352PRINELIN010F010.Enabled = blnRows
        btn070PRINELIN010F010.Enabled = blnRows
        btn071PRINELIN010F010.Enabled = blnRows
        btn076PRINELIN010F010.Enabled = blnRows
        btn398PRINELIN010F010.Enabled = blnRows
        ' The retain-item dialog needs an item code, so its button follows the item combo instead
        ' of the row count.
        btn353PRINELIN010F010.Enabled = Not String.IsNullOrEmpty(cmb006PRINELIN010F010.Text)
    End Sub

    '一覧の操作ボタン（登録一覧）
    Private Sub btn351PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn351PRINELIN010F010.Click
        ' Selects every row in the registration list.
        setRegSelected(True)
    End Sub
    Private Sub btn352PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn352PRINELIN010F010.Click
        ' Clears the selection on every row in the registration list.
        setRegSelected(False)
    End Sub
    Private Sub btn061PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn061PRINELIN010F010.Click
        ' Sorts the registration list.
        sortGrid(dgv063PRINELIN010F010)
    End Sub
    Private Sub btn062PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn062PRINELIN010F010.Click
        ' Clearing can leave the list empty, so the button states are recalculated at once.
        clearGrid(dgv063PRINELIN010F010)
        setControlStyleAddMeisai()
    End Sub

    ''' <summary>
    ''' 登録一覧の選択（登録済の行も選べます）
    ''' </summary>
    Private Sub setRegSelected(ByVal blnSelect As Boolean)
        Dim dt As DataTable = TryCast(dgv063PRINELIN010F010.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        ' Commits any check box still being edited. Otherwise that pending edit could be written
        ' back over the new value.
        dgv063PRINELIN010F010.EndEdit()
        For Each dr As DataRow In dt.Rows
            ' -1 marks a selected row and 0 an unselected one. The barcode button reads this
            ' column through isChecked.
            dr("SELECTED") = IIf(blnSelect, -1, 0)
        Next
        ' Commits the changes so the bulk edit leaves no pending changes.
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' 入退院・科歴から一括作成（明細一括作成マスタの値で管理物を登録）
    ''' </summary>
    Private Sub exeAddMeisaiBulk(ByVal rcv As clsPRINELIN010)
        log(clsSysMst.logLevel.logDBG, "exeAddMeisaiBulk", "（明細登録）一括作成")
        ' The item comes from the combo at the time of the call, while the patient comes from rcv.
        Dim strItem As String = cmb006PRINELIN010F010.Text
        Dim strPatient As String = rcv.PATIENT_NO
        Dim defRow As DataRow
        Dim dtDate1 As Date = Date.MinValue
        Dim dtDate2 As Date = Date.MinValue
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            ' Only the first definition row is used. Without a definition the method returns
            ' without inserting anything.
            Dim dtDef As DataTable = New XSP.clsLTM_MNGITEM_DEFINITION(_userID).getMNGITEM_DEFINITION_ALL(db, strItem)
            If dtDef Is Nothing OrElse dtDef.Rows.Count = 0 Then Exit Sub
            defRow = dtDef.Rows(0)

            '入退院・科歴の日付
            Dim dtHsp As New DataTable
            ' The LEFT JOIN returns the admission dates even when no department row matches CH_NO.
            ' In that case START_DT and END_DT are null.
            db.setSQLDa("SELECT H.HSP_DT, H.OUT_HSP_DT, C.START_DT, C.END_DT FROM MTI_HSP H" & _
                        " LEFT JOIN MTI_CH C ON H.PATIENT_NO = C.PATIENT_NO AND H.HSP_HISTORY_NO = C.HSP_HISTORY_NO AND C.CH_NO = @CH_NO" & _
                        " WHERE H.PATIENT_NO = @PATIENT_NO AND H.HSP_HISTORY_NO = @HSP_HISTORY_NO", False)
            db.setParamDa("@CH_NO", clsDB.Enum_dbType.INTEGER)
            ' A null or missing CH_NO or HSP_NO is sent as 0.
            db.setValDa("@CH_NO", IIf(rcv.CH_NO Is Nothing OrElse rcv.CH_NO Is DBNull.Value, 0, CInt(rcv.CH_NO)), False)
            db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setValDa("@PATIENT_NO", strPatient)
            db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
            db.setValDa("@HSP_HISTORY_NO", IIf(rcv.HSP_NO Is Nothing OrElse rcv.HSP_NO Is DBNull.Value, 0, CInt(rcv.HSP_NO)), False)
            db.execQueryDa(dtHsp)
            ' DATE1 and DATE2 are filled from the admission or department dates only when the
            ' admission row exists.
            If dtHsp.Rows.Count > 0 Then
                dtDate1 = getDefDate(defRow("DATE1").ToString, dtHsp.Rows(0))
                dtDate2 = getDefDate(defRow("DATE2").ToString, dtHsp.Rows(0))
            End If
        End Using
        ' When the definition value is not a date code, or the mapped date is null, the value is
        ' parsed as a literal date. Text that cannot be parsed stays Date.MinValue.
        If dtDate1 = Date.MinValue Then dtDate1 = parseDate(defRow("DATE1").ToString)
        If dtDate2 = Date.MinValue Then dtDate2 = parseDate(defRow("DATE2").ToString)

        Dim intSerial As Integer = 0
        ' The insert uses a separate connection and its own transaction, covering the max-serial
        ' read and the insert as in exeAddMeisai.
        Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                intSerial = getMaxSerialNo(db, strPatient, strItem) + 1
                db.setSQL(sqlPRINELIN010F010.strSqlInsAddMeisai)
                setKeyParam(db, strPatient, strItem, intSerial)
                Dim strRecipient As String = defRow("RECIPIENT_CD").ToString
                ' RECIPIENT_FLG "1" or an empty recipient code makes the current user the
                ' recipient.
                If defRow("RECIPIENT_FLG").ToString = "1" OrElse String.IsNullOrEmpty(strRecipient) Then strRecipient = _userID
                ' FIRSTRECEIVING_DT "1" means today. Any other value is parsed as a literal date,
                ' so empty or unparseable text gives Date.MinValue.
                Dim dtFirst As Date = IIf(defRow("FIRSTRECEIVING_DT").ToString = "1", Today, parseDate(defRow("FIRSTRECEIVING_DT").ToString))
                Dim strStatus As String = defRow("MNGSTATUS_CD").ToString
                ' An empty status falls back to the item's keep status, the same default the
                ' manual screen applies.
                If String.IsNullOrEmpty(strStatus) Then strStatus = getStatusByFixedCd1(strItem, CST_FIXED_CD1_KEEP)
                ' The last received date is always empty in bulk creation, and the remaining
                ' values come straight from the definition.
                setMngItemParam(db, defRow("BYOREKI_NO").ToString, defRow("DIV1_CD").ToString, defRow("DIV2_CD").ToString, _
                                dtFirst, Date.MinValue, strRecipient, defRow("KEEPLCT_CD").ToString, strStatus, defRow("REMARKS").ToString, _
                                dtDate1, dtDate2, defRow("DOCTOR_CD").ToString, defRow("MNGITEMCMB1").ToString, defRow("MNGITEMCMB2").ToString, _
                                defRow("MNGITEMTEXT1").ToString, defRow("MNGITEMTEXT2").ToString, _
                                defRow("MNGITEMCHK1").ToString = CStr(-1), defRow("MNGITEMCHK2").ToString = CStr(-1), _
                                defRow("MNGITEMCHK3").ToString = CStr(-1), defRow("MNGITEMCHK4").ToString = CStr(-1))
                db.execNonQuery(False)
                db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
            Catch ex As SqlException
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                ' A duplicate key or CST_SQLERR_LOCKTIMEOUT shows a message naming bulk creation
                ' and leaves without touching the grids.
                If ex.Number = CST_SQLERR_DUPLICATE OrElse ex.Number = CST_SQLERR_LOCKTIMEOUT Then
                    showMsg("E0003", New String() {"他の端末で同じ患者の管理物を登録中の", "一括作成"})
                    Exit Sub
                End If
                ' Unlike exeAddMeisai, other SQL errors are rethrown to the caller.
                Throw
            Catch ex As Exception
                If db.statTran Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                Throw
            End Try
        End Using
        ' Runs only after a commit, so intSerial is the serial actually inserted.
        addMeisaiRow(strPatient, strItem, intSerial, "追")
        LoadMnginfoPatient(False)
    End Sub

    ''' <summary>
    ''' 一括作成の日付（02=入院日、03=退院日、11=期間開始日、12=期間終了日）
    ''' </summary>
    Private Shared Function getDefDate(ByVal strCd As String, ByVal dr As DataRow) As Date
        ' Maps the definition code to a column of the admission query. For example, "11" reads
        ' START_DT.
        Dim strCol As String = Nothing
        Select Case strCd
            Case "02" : strCol = "HSP_DT"
            Case "03" : strCol = "OUT_HSP_DT"
            Case "11" : strCol = "START_DT"
            Case "12" : strCol = "END_DT"
        End Select
        ' An unknown code or a null column, such as an unmatched department row, yields
        ' Date.MinValue. The caller then tries a literal date instead.
        If strCol Is Nothing OrElse dr(strCol) Is DBNull.Value Then Return Date.MinValue
        Return CDate(dr(strCol))
    End Function

    Private Shared Function parseDate(ByVal str As String) As Date
        Dim dt As Date
        ' Date.TryParse uses the current culture. Empty or unparseable text returns Date.MinValue,
        ' the empty value used throughout.
        If Not String.IsNullOrEmpty(str) AndAlso Date.TryParse(str, dt) Then Return dt
        Return Date.MinValue
    End Function

#End Region

#Region "子画面の呼出し"

    ''' <summary>
    ''' 登録済一覧の管理物ボタン：明細情報
    ''' </summary>
    Private Sub dgv386PRINELIN010F010_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv386PRINELIN010F010.CellContentClick
        Try
            ' Header cells report index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            ' Only the item button column opens the detail screen.
            If dgv386PRINELIN010F010.Columns(e.ColumnIndex).Name <> CST_CLM_DGV386_MNGITEM Then Exit Sub
            ' The grid is bound to a DataTable, so the bound item is a DataRowView whose Row holds
            ' the key columns.
            Dim dr As DataRow = CType(dgv386PRINELIN010F010.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' Opens the detail screen for the clicked item's patient, item code and serial.
            exeShownPRINELIN010F060(dr("PATIENT_NO").ToString, dr("MNGITEM_CD").ToString, CInt(dr("SERIAL_NO")))
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 明細情報を開きます（更新・削除）。
    ''' </summary>
    Private Sub exeShownPRINELIN010F060(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Opens the detail screen in eHistoryIns mode for one item key, so the item can be
            ' updated or deleted there.
            frmPRINELIN010F060 = New PRINELIN010F060(PRINELIN010F060.Enum_ShowMode.eHistoryIns, strPatient_No, strMngItem_Cd, intSerial_No, False, True)
            nextForm(frmPRINELIN010F060)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 患者登録
    ''' </summary>
    Private Sub btn005PRINELIN000F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn005PRINELIN000F010.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Opens patient registration in _2_SELECT mode, starting from the patient number
            ' currently entered.
            frmXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, msk058PRINELIN010F010.Text, Nothing, False)
            nextForm(frmXSP070F010)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 参照（明細一覧）
    ''' </summary>
    Private Sub btn006PRINELIN000F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn006PRINELIN000F010.Click
        Try
            ' Uses the same verified-patient test as the register button, so an unverified number
            ' shows an error instead of opening the list.
            If String.IsNullOrEmpty(msk058PRINELIN010F010.Text) OrElse String.IsNullOrEmpty(lbl059PRINELIN010F010.Text) Then
                addErrList("E0001", msk058PRINELIN010F010.Name, lbl057PRINELIN010F010.Text)
                nextErrForm()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Opens the patient's item list in eSansyou mode, without an item filter.
            frmPRINELIN010F050 = New PRINELIN010F050(msk058PRINELIN010F010.Text, PRINELIN010F050.Enum_PRINELIN010F050_Mode.eSansyou)
            nextForm(frmPRINELIN010F050)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 保持項目選択
    ''' </summary>
    Private Sub btn353PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn353PRINELIN010F010.Click
        Try
            ' Retain settings are stored per item, so an item must be chosen first.
            Dim strItem As String = cmb006PRINELIN010F010.Text
            If String.IsNullOrEmpty(strItem) Then
                addErrList("E0001", cmb006PRINELIN010F010.Name, lbl005PRINELIN010F010.Text)
                nextErrForm()
                Exit Sub
            End If
            ' Keyed by control name, the OrderedDictionary keeps the screen order of
            ' getAddMeisaiInputs and ignores a second entry with the same name.
            Dim ord As New System.Collections.Specialized.OrderedDictionary
            For Each kv As KeyValuePair(Of Control, String) In getAddMeisaiInputs()
                Dim rec As New datLTI_MNGITEM_RETVALUE
                rec.USER_CD = _userID
                rec.SCREEN_CD = Me.Name
                rec.MNGITEM_CD = strItem
                rec.OBJECT_NM = kv.Key.Name
                rec.OBJECT_NM_TITLE = kv.Value
                ' SAVE_FLG starts from the current retain setting: "-1" when retained and "0"
                ' otherwise.
                rec.SAVE_FLG = IIf(isRetValue(strItem, kv.Key.Name), CStr(-1), CStr(0))
                rec.START_FLG = CStr(0)
                ' START_FLG defaults to "0" and is copied from the stored record with the same
                ' control name. If several records match, the last one wins.
                If phtMngItemRetValue IsNot Nothing AndAlso phtMngItemRetValue.ContainsKey(strItem) Then
                    For Each old As datLTI_MNGITEM_RETVALUE In CType(phtMngItemRetValue(strItem), ArrayList)
                        If old.OBJECT_NM = kv.Key.Name Then rec.START_FLG = old.START_FLG
                    Next
                End If
                If Not ord.Contains(kv.Key.Name) Then ord.Add(kv.Key.Name, rec)
            Next
            Dim dr As DataRow = getMngItemRow(strItem)
            ' When the item row is missing, the item code doubles as its display name.
            frmPRINELIN010F110 = New PRINELIN010F110(ord, strItem, If(dr Is Nothing, strItem, dr("MNGITEM_NM").ToString))
            nextForm(frmPRINELIN010F110)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 表示項目選択（各一覧）
    ''' </summary>
    Private Sub btnDispClm_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn354PRINELIN010F010.Click, btn385PRINELIN010F010.Click, btn363PRINELIN010F010.Click, btn369PRINELIN010F010.Click, btn415PRINELIN010F010.Click
        Try
            Dim dgv As DataGridView
            Dim ar As ArrayList
            ' Maps each button to its grid and column list. The last button, btn415, falls to Case
            ' Else and opens the receipt grid.
            Select Case True
                Case sender Is btn354PRINELIN010F010 : dgv = dgv063PRINELIN010F010 : ar = arXTM_ITEMLIST_AddMeisai
                Case sender Is btn385PRINELIN010F010 : dgv = dgv386PRINELIN010F010 : ar = arXTM_ITEMLIST_Mng
                Case sender Is btn363PRINELIN010F010 : dgv = dgv104PRINELIN010F010 : ar = arXTM_ITEMLIST_Lend
                Case sender Is btn369PRINELIN010F010 : dgv = dgv220PRINELIN010F010 : ar = arXTM_ITEMLIST_Upd
                Case Else : dgv = dgv420PRINELIN010F010 : ar = arXTM_ITEMLIST_Rcv
            End Select
            ' Hands the grid and its column list to XSP040F010.
            frmXSP040F010 = New XSP.XSP040F010(dgv, ar)
            nextForm(frmXSP040F010)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 印刷へ（貸出券バーコードの印刷）
    ''' </summary>
    Private Sub btn398PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn398PRINELIN010F010.Click
        Try
            Dim ar As New ArrayList
            Dim dt As DataTable = TryCast(dgv063PRINELIN010F010.DataSource, DataTable)
            If dt IsNot Nothing Then
                ' Commits a pending check box edit so the last click counts toward the selection.
                dgv063PRINELIN010F010.EndEdit()
                For Each dr As DataRow In dt.Rows
                    ' Only rows whose SELECTED value passes isChecked get a barcode.
                    If Not isChecked(dr("SELECTED")) Then Continue For
                    Dim cls As New BCP.clsBCP020F010
                    cls.PATIENT_NO = dr("PATIENT_NO").ToString
                    cls.MNGITEM_CD = dr("MNGITEM_CD").ToString
                    cls.SERIAL_NO = CInt(dr("SERIAL_NO"))
                    ar.Add(cls)
                Next
            End If
            ' With no selected rows, message E0005 is shown and the barcode screen is not opened.
            If ar.Count = 0 Then
                showMsg("E0005")
                Exit Sub
            End If
            ' Opens the barcode printing screen with one patient, item and serial entry for each
            ' selected row.
            frmBCP020F010 = New BCP.BCP020F010(ar)
            nextForm(frmBCP020F010)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 頭書登録（貸出一覧・貸出更新一覧）
    ''' </summary>
    Private Sub btnHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn148PRINELIN010F010.Click, btn341PRINELIN010F010.Click
        Try
            ' btn341 opens the header for the lend update list and btn148 the one for the lend
            ' list. These are the IDs putLendList passes to the report.
            frmXSP050F010 = New XSP.XSP050F010(XSP.XSP050F010.Enum_ExeMode.CREATE_LTP_ATM, _
                                               IIf(sender Is btn341PRINELIN010F010, CST_HEADER_ID_LENDUPD, CST_HEADER_ID_LEND))
            nextForm(frmXSP050F010)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "一覧・伝票の出力"

    ''' <summary>
    ''' 印刷・プレビュー（各タブ）
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn070PRINELIN010F010.Click, btn071PRINELIN010F010.Click, _
                btn142PRINELIN010F010.Click, btn143PRINELIN010F010.Click, btn149PRINELIN010F010.Click, btn150PRINELIN010F010.Click, btn152PRINELIN010F010.Click, _
                btn194PRINELIN010F010.Click, btn195PRINELIN010F010.Click, _
                btn272PRINELIN010F010.Click, btn273PRINELIN010F010.Click, _
                btn335PRINELIN010F010.Click, btn336PRINELIN010F010.Click, btn342PRINELIN010F010.Click, btn343PRINELIN010F010.Click, btn345PRINELIN010F010.Click, _
                btn482PRINELIN010F010.Click, btn483PRINELIN010F010.Click
        ' All print and preview buttons of every tab share this handler. The sender decides both
        ' the output and whether it prints or previews.
        log(clsSysMst.logLevel.logNML, "btnPrint_Click", "出力ボタンクリックイベント（" & CType(sender, Control).Name & "）")
        Try
            Me.Cursor = Cursors.WaitCursor
            '印刷（閉じるイメージのボタン）・プレビュー（取消イメージのボタン）
            Dim blnPrint As Boolean = (sender Is btn070PRINELIN010F010 OrElse sender Is btn142PRINELIN010F010 OrElse sender Is btn149PRINELIN010F010 OrElse _
                                       sender Is btn194PRINELIN010F010 OrElse sender Is btn272PRINELIN010F010 OrElse sender Is btn335PRINELIN010F010 OrElse _
                                       sender Is btn342PRINELIN010F010 OrElse sender Is btn482PRINELIN010F010 OrElse _
                                       sender Is btn152PRINELIN010F010 OrElse sender Is btn345PRINELIN010F010)
            Select Case True
                ' The radio button picks between PRINELIN010R010 (exeReport) and PRINELIN010E010
                ' (exePrint) for the registration list.
                Case sender Is btn070PRINELIN010F010, sender Is btn071PRINELIN010F010
                    '登録一覧（追加台帳）
                    If rdo067PRINELIN010F010.Checked Then
                        Call New PRINELIN010R010(Me).exeReport(blnPrint)
                    Else
                        Call New PRINELIN010E010(Me).exePrint(blnPrint)
                    End If
                Case sender Is btn142PRINELIN010F010, sender Is btn143PRINELIN010F010
                    ' The lend tab uses grid dgv104. Its rdo155 controls whether names are printed
                    ' on both the slip and the list.
                    putLendSlip(dgv104PRINELIN010F010, blnPrint, rdo155PRINELIN010F010.Checked)
                Case sender Is btn149PRINELIN010F010, sender Is btn150PRINELIN010F010
                    ' On the lend tab, rdo146 chooses the report form of the list over the other
                    ' form, and the lend header ID is used.
                    putLendList(dgv104PRINELIN010F010, blnPrint, rdo146PRINELIN010F010.Checked, rdo155PRINELIN010F010.Checked, CST_HEADER_ID_LEND)
                Case sender Is btn152PRINELIN010F010
                    ' btn152 always prints both the slip and then the list, with no preview.
                    putLendSlip(dgv104PRINELIN010F010, True, rdo155PRINELIN010F010.Checked)
                    putLendList(dgv104PRINELIN010F010, True, rdo146PRINELIN010F010.Checked, rdo155PRINELIN010F010.Checked, CST_HEADER_ID_LEND)
                Case sender Is btn194PRINELIN010F010, sender Is btn195PRINELIN010F010
                    '返却一覧
                    If rdo191PRINELIN010F010.Checked Then
                        ' The radio button picks PRINELIN010R040 or PRINELIN010E040 for the return
                        ' list.
                        Call New PRINELIN010R040(Me).exeReport(blnPrint)
                    Else
                        Call New PRINELIN010E040(Me).exePrint(blnPrint)
                    End If
                Case sender Is btn272PRINELIN010F010, sender Is btn273PRINELIN010F010
                    '更新一覧
                    If rdo269PRINELIN010F010.Checked Then
                        ' The radio button picks PRINELIN010R050 or PRINELIN010E050 for the update
                        ' list.
                        Call New PRINELIN010R050(Me).exeReport(blnPrint)
                    Else
                        Call New PRINELIN010E050(Me).exePrint(blnPrint)
                    End If
                Case sender Is btn335PRINELIN010F010, sender Is btn336PRINELIN010F010
                    ' The lend update tab uses grid dgv297. rdo348 controls name output and rdo339
                    ' the list form, with the lend update header ID.
                    putLendSlip(dgv297PRINELIN010F010, blnPrint, rdo348PRINELIN010F010.Checked)
                Case sender Is btn342PRINELIN010F010, sender Is btn343PRINELIN010F010
                    putLendList(dgv297PRINELIN010F010, blnPrint, rdo339PRINELIN010F010.Checked, rdo348PRINELIN010F010.Checked, CST_HEADER_ID_LENDUPD)
                Case sender Is btn345PRINELIN010F010
                    ' btn345 always prints both the slip and then the list, with no preview.
                    putLendSlip(dgv297PRINELIN010F010, True, rdo348PRINELIN010F010.Checked)
                    putLendList(dgv297PRINELIN010F010, True, rdo339PRINELIN010F010.Checked, rdo348PRINELIN010F010.Checked, CST_HEADER_ID_LENDUPD)
                Case sender Is btn482PRINELIN010F010, sender Is btn483PRINELIN010F010
                    '受領一覧（管理物が１種類なら受領一覧、複数なら一括受入一覧）
                    If rdo480PRINELIN010F010.Checked Then
                        ' The enabled state of grp421 decides between PRINELIN010R060 and
                        ' PRINELIN010R061.
                        If grp421PRINELIN010F010.Enabled Then
                            Call New PRINELIN010R060(Me).exeReport(blnPrint)
                        Else
                            Call New PRINELIN010R061(Me).exeReport(blnPrint)
                        End If
                    Else
                        Call New PRINELIN010E061(Me).exePrint(blnPrint)
                    End If
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 貸出票（Excel）
    ''' </summary>
    Private Sub putLendSlip(ByVal dgv As DataGridView, ByVal blnPrint As Boolean, ByVal blnNamePut As Boolean)
        ' The Using block disposes the slip object once output is done. The name flag goes to its
        ' constructor and datLendUpd goes to the print call.
        Using e030 As New PRINELIN010E030(Me, blnNamePut)
            e030.exePrint_Kasidasi_Itiran(dgv, blnPrint, datLendUpd)
        End Using
    End Sub

    ''' <summary>
    ''' 貸出一覧（レポート・Excel）
    ''' </summary>
    Private Sub putLendList(ByVal dgv As DataGridView, ByVal blnPrint As Boolean, ByVal blnReport As Boolean, ByVal blnNamePut As Boolean, ByVal intHeaderId As Integer)
        ' blnReport chooses PRINELIN010R020, which also takes the header ID, over PRINELIN010E020.
        ' Either object is disposed after output.
        If blnReport Then
            Using r020 As New PRINELIN010R020(Me, blnNamePut, intHeaderId)
                r020.exePrint_Kasidasi_Itiran(dgv, blnPrint, datLendUpd)
            End Using
        Else
            Using e020 As New PRINELIN010E020(Me, blnNamePut)
                e020.exePrint_Kasidasi_Itiran(dgv, blnPrint, datLendUpd)
            End Using
        End If
    End Sub

#End Region

End Class
