' Runs a search dialog that gathers patient and managed-item conditions from two tabs, queries the
' managed-item records, and hands the result table back to the BCP020F010 form that opened it.
' Load registers both condition arrays with a shared clsSearch instance and caches the status and
' storage-location master tables. It then binds the combos, so choosing a managed item refilters
' the status and location lists from those cached tables. The search button or F11 runs SchMain,
' which checks that a condition was given and calls ScarchProc for the rows. SchMain then checks
' the row count against the configured maximum and, on success, stores the table in the owner's
' Schdt. On closing, fret and retSch go back to the owner through backForm.
Option Explicit On
Imports XCM

''' <summary>
''' 検索 αB
''' </summary>
Public Class BCP020F020
    Inherits BCP000F010

#Region "定数"

    ''' <summary>
    ''' Enum_Tbl_CD :テーブル列挙子
    ''' </summary>
    Public Enum Enum_Tbl_CD As Byte
        ' 基本情報テーブル
        XTI_BASICINFO = 1
        ' 管理物情報テーブル
        LTI_MNGITEMINFO = 2
    End Enum

#End Region

#Region "変数"

    ''' <summary>
    ''' The form that opened this dialog; closing reports the outcome to it through backForm, and
    ''' the reference is cleared in the Finally of FormClosing.
    ''' </summary>
    Private OwnerForm As XCM.frmBase

    Private pValueUnit As XCM.clsConst.Enum_LendUnit

    ''' <summary>
    ''' Search helper created in Load and loaded with both control arrays; SchMain asks it whether
    ''' any condition is set, and ScarchProc asks it for WHERE fragments and parameter values.
    ''' </summary>
    Private clsSch As XSP.clsSearch
    ''' <summary>
    ''' Starts as CANCEL, so closing before a search completes returns no result; SchMain sets NONE
    ''' on an empty or unspecified search and OK on success.
    ''' </summary>
    Private fret As Enum_FormReturn = Enum_FormReturn.CANCEL
    ''' <summary>
    ''' Only its Key is filled, with the form name, before it is passed to the owner whenever fret
    ''' is not CANCEL.
    ''' </summary>
    Private retSch As DictionaryEntry
    ''' <summary>
    ''' The same object as OwnerForm, held as BCP020F010 so that SchMain can set its Schdt property.
    ''' </summary>
    Private frmBCP020F010 As BCP020F010

    '管理物マスタデータテーブル
    Private pdtMngStatus As DataTable
    '保管場所データテーブル
    Private pdtMngItemKeepLct As DataTable

    ' 検索コントロール設定
    Private ReadOnly TABCONTROLS_001() As XSP.datSearchInput = {
    New XSP.datSearchInput(
        "chk005BCP020F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.PATIENT_NO",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                 {New XSP.datSearchInput.clsLinkControls(
                  "msk006BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_START, XCM.clsDB.Enum_dbType.STRING),
                  New XSP.datSearchInput.clsLinkControls(
                  "msk008BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_END, XCM.clsDB.Enum_dbType.STRING)}
                 ),
    New XSP.datSearchInput(
        "chk009BCP020F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.PATIENT_KNM",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_LIKE,
                {New XSP.datSearchInput.clsLinkControls(
                 "txt010BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING),
                 New XSP.datSearchInput.clsLinkControls(
                 "lik011BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_LIKE, XCM.clsDB.Enum_dbType.STRING)}
                ),
    New XSP.datSearchInput(
        "chk012BCP020F020", Enum_Tbl_CD.XTI_BASICINFO, "XTI_BASICINFO.GENDER_CD",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                {New XSP.datSearchInput.clsLinkControls(
                 "cmb013BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}
                )
}

    ''' <summary>
    ''' Each entry pairs a checkbox with a column, a match type and its input controls. The first
    ''' array covers XTI_BASICINFO: a patient-number range from start and end masks, a kana-name
    ''' LIKE whose mode comes from a second control, and gender equality. This array covers
    ''' LTI_MNGITEMINFO with equality on item, status, location, both receiving dates and recipient.
    ''' ScarchProc requests the fragments by the table codes given here.
    ''' </summary>
    Private ReadOnly TABCONTROLS_002() As XSP.datSearchInput = {
    New XSP.datSearchInput(
        "chk016BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.MNGITEM_CD",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "cmb017BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
        }
    ),
    New XSP.datSearchInput(
        "chk019BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.MNGSTATUS_CD",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "cmb020BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
    }
),
    New XSP.datSearchInput(
        "chk022BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.KEEPLCT_CD",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "cmb023BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
        }
    ),
    New XSP.datSearchInput(
        "chk025BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.FIRSTRECEIVING_DT",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "dte026BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.DATE)}
    ),
    New XSP.datSearchInput(
        "chk027BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.LASTRECEIVING_DT",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "dte028BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.DATE)}
    ),
    New XSP.datSearchInput(
        "chk029BCP020F020", Enum_Tbl_CD.LTI_MNGITEMINFO, "LTI_MNGITEMINFO.RECIPIENT_CD",
        XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
        {New XSP.datSearchInput.clsLinkControls(
         "cmb031BCP020F020", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)
    }
)
}

    ''' <summary>
    ''' Controls whose values are saved on close and restored on load; here only the first-row-only
    ''' checkbox that ScarchProc reads.
    ''' </summary>
    Private ReadOnly LastValueCtl() As String = {
        "chk001BCP020F020"
    }
#End Region

#Region "イベント"

    ''' <summary>
    ''' フォームを閉じるときのイベント
    ''' </summary>
    Private Sub BCP020F020_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        log(clsSysMst.logLevel.logNML, "BCP020F020_FormClosing", "フォームを閉じるときのイベント START")

        Try
            ' フォームを閉じる際の処理
            'MSK、MAPへの遷移

            'ラストバリュー
            SaveLastValue(LastValueCtl, Nothing)

            ' Tags the returned entry with this form's name so the owner can tell which dialog
            ' came back.
            retSch.Key = Name

            setCloseFlg()

            ' CANCEL is still the initial value when no search succeeded, so the owner is returned
            ' to without a result; NONE and OK both take the second branch.
            If fret = Enum_FormReturn.CANCEL Then
                OwnerForm.backForm(False)
            Else
                OwnerForm.backForm(False, fret, retSch)
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' These references are released even if backForm throws, so the closed form keeps
            ' neither its owner nor the cached master tables.
            OwnerForm = Nothing
            frmBCP020F010 = Nothing
            clsSch = Nothing
            pdtMngStatus = Nothing
            pdtMngItemKeepLct = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォームを開くイベント
    ''' </summary>
    Private Sub BCP020F020_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        log(clsSysMst.logLevel.logNML, "BCP020F020_Load", "フォームを開くイベント START")

        Dim clsMngItemKeepLct As XSP.clsLTM_MNGITEMKEEPLCT
        Dim clsMngItem As XSP.clsLTM_MNGITEMMNGSTATUS
        Dim bDebug As String = clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DEBUG)

        Try
            ' The owner is assigned to a BCP020F010 field, so this dialog must be opened with a
            ' BCP020F010 as its owner or Load fails at this point.
            OwnerForm = Owner
            frmBCP020F010 = OwnerForm

            clsSch = New XSP.clsSearch
            ' Clears any earlier control definitions before both arrays are registered, so
            ' conditions are not added twice.
            clsSch.delControl()
            clsSch.addContorl(TABCONTROLS_001)
            clsSch.addContorl(TABCONTROLS_002)

            '- 管理物マスタデータテーブル
            clsMngItem = New XSP.clsLTM_MNGITEMMNGSTATUS
            ' Loaded before setCombo because setCombo clones this table and the item-combo handler
            ' filters it.
            pdtMngStatus = clsMngItem.getMngItemMngStatusAllList()

            '- 保管場所マスタテーブル
            clsMngItemKeepLct = New XSP.clsLTM_MNGITEMKEEPLCT
            ' Like the status table, this must exist before setCombo binds the item combo, whose
            ' change handler filters it.
            pdtMngItemKeepLct = clsMngItemKeepLct.getMngKeepLctListAll()

            'コンボ設定
            setCombo()

            '-- タブコントロールのアイテムサイズの固定　幅指定
            With tab003BCP020F020
                .ItemSize = New Size(.ItemSize.Width, .ItemSize.Height)
            End With

            ' フォーカスを最初の入力項目へ
            chk005BCP020F020.Select()

            '入力制御
            LoadLastValue(LastValueCtl, Nothing)

        Catch ex As Exception
            ' On any load failure the error is reported and CancelProc is called to cancel the
            ' dialog.
            ErrorProc(ex, True)
            CancelProc()
        Finally
            bDebug = Nothing
            clsMngItem = Nothing
            clsMngItemKeepLct = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 職員検索(代表医師、受領者・作成者)ボタンクリック時
    ''' </summary>
    Private Sub btnStaff_Click(sender As Object, e As System.EventArgs) Handles btn030BCP020F020.Click

        log(clsSysMst.logLevel.logNML, "btnStaff_Click", "職員検索(代表医師、受領者・作成者)ボタンクリック時 START")

        Try
            ' The button name is read late-bound from sender; only btn030 is matched, and it opens
            ' the staff search for the recipient combo cmb031.
            Select Case sender.name
                Case btn030BCP020F020.Name
                    Call showStaffDsp(cmb031BCP020F020)
                Case Else
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 検索ボタンクリック時
    ''' </summary>
    Private Sub btn002BCP020F020_Click(sender As Object, e As System.EventArgs) Handles btn002BCP020F020.Click

        log(clsSysMst.logLevel.logNML, "btn002BCP020F020_Click", "検索ボタンクリック時 START")

        Try
            Me.Cursor = Cursors.WaitCursor

            ' SchMain validates the conditions and finishes the dialog itself when the search
            ' succeeds.
            SchMain()

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 管理物選択変更時
    ''' </summary>
    Private Sub cmb017BCP020F020_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb017BCP020F020.SelectedIndexChanged

        ' The change is logged at debug level when the combo cannot take focus, such as when
        ' binding in setCombo during Load fires this event before the form is shown.
        If cmb017BCP020F020.CanFocus Then
            log(clsSysMst.logLevel.logNML, "cmb017BCP020F020_SelectedIndexChanged", "管理物選択変更時 START")
        Else
            log(clsSysMst.logLevel.logDBG, "cmb017BCP020F020_SelectedIndexChanged", "管理物選択変更時 START")
        End If

        Dim clsCom As XSP.clsCom

        Try
            clsCom = New XSP.clsCom()

            'この画面の場合
            'LTM_MNGITEMMNGSTATUS 管理物管理状況マスタ
            '  MNGSTATUS_CD コード
            Dim dtMngStatusSub As DataTable
            ' Filters the cached status master to rows whose MNGITEM_CD equals the item combo's
            ' text, then binds the result. For example, item 01 leaves only the statuses defined
            ' for 01; the location list below is narrowed in the same way.
            dtMngStatusSub = clsCom.getTableFromRows(pdtMngStatus, pdtMngStatus.Select(getWhereMngItemMngStatusMNGITEM_CD(cmb017BCP020F020.Text)))
            cmb020BCP020F020.DataSource = dtMngStatusSub

            'LTI_MNGITEMKEEPLCT	管理物保管場所マスタ	コード：KEEPLCT_CD
            Dim dtKeeplct As DataTable
            dtKeeplct = clsCom.getTableFromRows(pdtMngItemKeepLct, pdtMngItemKeepLct.Select(getWhereMngItemKeepLctMNGITEM_CD(cmb017BCP020F020.Text)))
            cmb023BCP020F020.DataSource = dtKeeplct
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            clsCom = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 管理物イベント
    ''' </summary>
    Private Sub chk016BCP020F020_CheckedChanged(sender As Object, e As EventArgs) Handles chk016BCP020F020.CheckedChanged

        log(clsSysMst.logLevel.logNML, "btn002BCP020F020_Click", "検索ボタンクリック時 START")

        Try
            ' The status list depends on the selected item, so turning the item condition off also
            ' turns the status condition off; turning it on leaves the status checkbox as it is.
            If Not chk016BCP020F020.Checked Then
                ' ○管理状況のチェックボックスを、OFFにする。
                chk019BCP020F020.Checked = False
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region

#Region "Methodes"

    ''' <summary>
    ''' コンボ設定
    ''' </summary>
    Private Sub setCombo()

        log(clsSysMst.logLevel.logDBG, "setCombo", "コンボ設定 START")

        Dim clsCombo As XSP.clsComboCom = Nothing
        Dim clsCom As XSP.clsCom = Nothing
        Dim dt As DataTable = Nothing

        Try
            ' Each combo gets its own copy of a lookup table built from one shared DB connection,
            ' which the Using block closes once every combo is bound.
            clsCombo = New XSP.clsComboCom
            dt = New DataTable

            Using clsDB As New XCM.clsDB(clsSysMst.ctlConfigData)
                '- 性別
                dt = clsCombo.getCombo(clsDB, XSP.clsComboCom.Enum_ComboType.GENDER)
                ' The combo is bound to a copy so that the fetched table can be disposed
                ' immediately.
                cmb013BCP020F020.DataSource = dt.Copy
                dt.Dispose()
                dt = Nothing

                '-- 管理状況は、管理物を選択後に設定する。
                cmb020BCP020F020.DataSource = pdtMngStatus.Clone

                '-- 保管場所は、管理物部門を選択後に設定する。
                cmb023BCP020F020.DataSource = pdtMngItemKeepLct.Clone

                '- 管理項目管理物
                '  （設定で先頭の管理物が選ばれ、管理状況・保管場所がその管理物で絞られるので、空の一覧の後に設定する）
                dt = clsCombo.getCombo(clsDB, XSP.clsComboCom.Enum_ComboType.MNGITEM)
                ' Binding raises the item combo's SelectedIndexChanged, which filters pdtMngStatus
                ' and pdtMngItemKeepLct; both were loaded in Load before this call.
                cmb017BCP020F020.DataSource = dt.Copy
                dt.Dispose()
                dt = Nothing

                '- 受領者
                dt = clsCombo.getCombo(clsDB, XSP.clsComboCom.Enum_ComboType.STAFF)
                cmb031BCP020F020.DataSource = dt.Copy
                clsCom = New XSP.clsCom
                ' Preselects the logged-in user as the recipient.
                clsCom.setComboValue(cmb031BCP020F020, _userID)
                dt.Dispose()
                dt = Nothing

                ' Runs after every combo is bound, so dropdown widths are set on populated lists.
                Call setControl(Me)

            End Using

        Catch ex As Exception
            ' Rethrown so that Load's handler reports the error and cancels the dialog.
            Throw

        Finally

            dt = Nothing
            clsCombo = Nothing
            clsCom = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' ○getWhere（MngItemMngStatus）関数
    '''　　パラメータで渡された管理物コードを条件とする、管理物管理状況データテーブルWhere文を返す。
    ''' </summary>
    Private Function getWhereMngItemMngStatusMNGITEM_CD(ByVal strMngItem_Cd As String) As String
        log(clsSysMst.logLevel.logDBG, "getWhereMngItemMngStatusMNGITEM_CD", "管理物管理状況データテーブルWhere文作成（MNGITEM_CDのみ））")

        Dim strWhere As String = ""
        Dim clsCom As XSP.clsCom

        Try

            clsCom = New XSP.clsCom()


            '抽出条件：管理物コード
            strWhere = "MNGITEM_CD = '" & clsCom.getDtItmValue(strMngItem_Cd) & "'"

            ' For an item code of 01 this returns MNGITEM_CD = '01', used as a DataTable.Select
            ' filter on the cached status master; the code passes through getDtItmValue before
            ' quoting.
            Return strWhere

        Catch ex As Exception
            Throw

        Finally
            clsCom = Nothing
        End Try

    End Function


    ''' <summary>
    ''' ○getWhere（MngItemKeepLct）関数
    '''　　パラメータで渡された管理物コードを条件とする、管理物保管場所データテーブルWhere文を返す。
    ''' </summary>
    Private Function getWhereMngItemKeepLctMNGITEM_CD(ByVal strMngItem_Cd As String) As String
        log(clsSysMst.logLevel.logDBG, "getWhereMngItemKeepLctMNGITEM_CD", "保管場所データテーブルWhere文作成（MNGITEM_CDのみ））")

        Dim strWhere As String = ""
        Dim clsCom As XSP.clsCom

        Try

            clsCom = New XSP.clsCom()


            '抽出条件：管理物コード
            strWhere = "MNGITEM_CD = '" & clsCom.getDtItmValue(strMngItem_Cd) & "'"

            ' Builds the same kind of filter as the status version, but is applied to the cached
            ' storage-location master.
            Return strWhere

        Catch ex As Exception
            Throw

        Finally
            clsCom = Nothing
        End Try

    End Function

    ''' <summary>
    ''' コンボボックス設定
    ''' </summary>
    Public Sub setControl(ByVal ctl As Control)

        log(clsSysMst.logLevel.logDBG, "setConbo", "コンボボックス設定 START")

        Try

            Dim conctl As Control

            ' Select Case True takes the first true case. Because the loop runs over ctl.Controls,
            ' the second condition holds for every child that is not a multi-combo, so each such
            ' child is searched recursively; a child with no controls loops zero times.
            For Each conctl In ctl.Controls

                Select Case True

                    Case TypeOf conctl Is XCM.BT_MultiComboBox
                        '●コンボ

                        CType(conctl, XCM.BT_MultiComboBox).setDropDownWidth()

                    Case ctl.Controls.Count > 0

                        setControl(conctl)

                    Case Else

                End Select


            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 職員検索画面表示
    ''' </summary>
    Private Sub showStaffDsp(ByVal ctl As XCM.BT_MultiComboBox)

        log(clsSysMst.logLevel.logDBG, "showStaffDsp", "職員検索画面表示 START")

        Dim clsStaff As XSP.clsStaff

        Try
            clsStaff = New XSP.clsStaff

            With ctl
                ' Opens the staff search form in search mode for this combo, passing its name,
                ' linked control and doctor flag.
                clsStaff.dspStaffForm(Me, .Name, .LinkControl, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, .DoctorFlg)
            End With


        Catch ex As Exception
            Throw
        Finally
            clsStaff = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 検索
    ''' </summary>
    Private Function ScarchProc() As DataTable
        log(clsSysMst.logLevel.logDBG, "ScarchProc", "検索処理 START")
        Dim strWhereClause As String = Nothing
        Dim strWhereOption As String = Nothing

        ' {0} takes an optional join placed right after FROM LTI_MNGITEMINFO, and {1} takes the
        ' extra conditions after the fixed WHERE. The fixed WHERE drops items whose division 1 or
        ' 2 is free text (flag 1); under SQL NULL rules it also drops rows without a matching
        ' LTM_MNGITEM. Division names come from the division masters when the flag is 0, otherwise
        ' the raw code is shown. VOLUMEKEY_NM is 子 for a row with a VOLUMEKEY, and 親 when another
        ' row for the same patient and item points at this SERIAL_NO.
        Const SQL_SEARCH As String = "SELECT @SELECTED AS SELECTED,    ROW_NUMBER() OVER (ORDER BY LTI_MNGITEMINFO.MNGITEM_CD,     LTI_MNGITEMINFO.SERIAL_NO DESC, LTI_MNGITEMINFO.PATIENT_NO) AS SORT_SEQ,    LTI_MNGITEMINFO.PATIENT_NO,     LTI_MNGITEMINFO.BYOREKI_NO,     XTI_BASICINFO.PATIENT_KNM,     XTI_BASICINFO.PATIENT_NM,     XTI_BASICINFO.GENDER_CD,     XTM_GENDER.GENDER_NM,     XTI_BASICINFO.BIRTH_DT,     LTI_MNGITEMINFO.MNGITEM_CD,     LTM_MNGITEM.MNGITEM_RNM,     LTM_MNGITEM.MNGITEM_NM,     LTM_MNGITEM.DIV1TEXT_FLG,     LTI_MNGITEMINFO.DIV1_CD,     LTM_MNGITEM.DIV1TITLE_RNM,     LTM_MNGITEM.DIV1TITLE,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_RNM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_RNM,     CASE     WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN         LTM_DIV1.DIV1_NM     ELSE         LTI_MNGITEMINFO.DIV1_CD     END AS DIV1_NM,     LTM_MNGITEM.DIV2TEXT_FLG,     LTI_MNGITEMINFO.DIV2_CD,     LTM_MNGITEM.DIV2TITLE_RNM,     LTM_MNGITEM.DIV2TITLE,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_RNM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_RNM,     CASE     WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN         LTM_DIV2.DIV2_NM     ELSE         LTI_MNGITEMINFO.DIV2_CD     END AS DIV2_NM,     LTI_MNGITEMINFO.DATE1,     LTI_MNGITEMINFO.DATE2,     LTI_MNGITEMINFO.FIRSTRECEIVING_DT,     LTI_MNGITEMINFO.LASTRECEIVING_DT,     LTI_MNGITEMINFO.RECIPIENT_CD,     STAFF_RCP.STAFF_NM AS RECIPIENT_NM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM,     LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM,     LTI_MNGITEMINFO.KEEPLCT_CD,     LTM_MNGITEMKEEPLCT.KEEPLCT_NM,     LTI_MNGITEMINFO.DOCTOR_CD,     STAFF_DOC.STAFF_NM AS DOCTOR_NM,     LTI_MNGITEMINFO.MNGITEMCMB1 AS MNGITEMCMB1_CD,     CMBNM1.CMBCNT_NM AS MNGITEMCMB1_NM,     LTI_MNGITEMINFO.MNGITEMCMB2 AS MNGITEMCMB2_CD,     CMBNM2.CMBCNT_NM AS MNGITEMCMB2_NM,     LTI_MNGITEMINFO.MNGITEMTEXT1,     LTI_MNGITEMINFO.MNGITEMTEXT2,     LTI_MNGITEMINFO.MNGITEMCHK1,     LTI_MNGITEMINFO.MNGITEMCHK2,     LTI_MNGITEMINFO.MNGITEMCHK3,     LTI_MNGITEMINFO.MNGITEMCHK4,     CASE     WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN         '子'     WHEN EXISTS (                 SELECT                     *                 FROM                     LTI_MNGITEMINFO AS VOL_MNG                 WHERE                     (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND                      VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND                      VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO)                  ) THEN         '親'     ELSE         NULL     END AS VOLUMEKEY_NM,     LTI_MNGITEMINFO.REMARKS AS MNGITEM_REMARKS,     LTI_MNGITEMINFO.SERIAL_NO,     LTM_MNGITEM.COLOR_CD_R,     LTM_MNGITEM.COLOR_CD_G,     LTM_MNGITEM.COLOR_CD_B,     LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S,     LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S FROM     LTI_MNGITEMINFO  {0}    LEFT JOIN     XTI_BASICINFO ON     LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO     LEFT JOIN     LTM_MNGITEM ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD     LEFT JOIN     LTM_DIV1 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD     LEFT JOIN     LTM_DIV2 ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND     LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD     LEFT JOIN     LTM_MNGITEMMNGSTATUS ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND     LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD     LEFT JOIN     LTM_MNGITEMKEEPLCT ON     LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND     LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD     LEFT JOIN     XTM_STAFF STAFF_DOC ON     LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD     LEFT JOIN     XTM_STAFF STAFF_RCP ON     LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD     LEFT JOIN     XTM_GENDER ON     XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD     LEFT JOIN     LTM_LENDCMB CMBNM1 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND     CMBNM1.DIV_CD = '1' AND     LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD     LEFT JOIN     LTM_LENDCMB CMBNM2 ON     LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND     CMBNM2.DIV_CD = '2' AND     LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD  WHERE LTM_MNGITEM.DIV1TEXT_FLG <> '1'   AND LTM_MNGITEM.DIV2TEXT_FLG <> '1' {1}"
        ' Inner join to the lowest SERIAL_NO per patient and item, keeping one row per pair; a
        ' patient with serials 3, 5 and 9 for one item keeps only serial 3.
        Const MIN_MNGITEM_INFO As String = "    INNER JOIN    (      SELECT PATIENT_NO,        MNGITEM_CD,        MIN(SERIAL_NO) As SERIAL_NO      FROM LTI_MNGITEMINFO      GROUP BY PATIENT_NO, MNGITEM_CD    ) MI    ON  LTI_MNGITEMINFO.PATIENT_NO = MI.PATIENT_NO    AND LTI_MNGITEMINFO.MNGITEM_CD = MI.MNGITEM_CD    AND LTI_MNGITEMINFO.SERIAL_NO = MI.SERIAL_NO"

        Try

            Using dt As New DataTable

                Using clsDB As New XCM.clsDB(clsSysMst.ctlConfigData, False)

                    With clsDB

                        '■ クエリー作成
                        '検索条件
                        strWhereClause = clsSch.getSqlWhere(Enum_Tbl_CD.XTI_BASICINFO, False)
                        ' Fragments for both tables are concatenated and placed into {1} after the
                        ' fixed conditions.
                        strWhereClause = strWhereClause & clsSch.getSqlWhere(Enum_Tbl_CD.LTI_MNGITEMINFO, False)



                        '管理物ごとに１件目のみ
                        If chk001BCP020F020.Checked Then
                            ' The first-row-only checkbox decides whether the minimum-serial join
                            ' is inserted into {0}; otherwise that slot is left empty.
                            .setSQLDa(String.Format(SQL_SEARCH, MIN_MNGITEM_INFO, strWhereClause), False)
                        Else
                            .setSQLDa(String.Format(SQL_SEARCH, String.Empty, strWhereClause), False)
                        End If

                        '***共通パラメータセット
                        .setParamDa("@SELECTED", XCM.clsDB.Enum_dbType.INTEGER)
                        ' Every returned row carries the Checked flag value in its SELECTED
                        ' column.
                        .setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))



                        ' 検索クエリ追加
                        clsSch.setDbParamDa(clsDB, Nothing)


                        ' clsSch must add its condition parameters before this runs, since the
                        ' WHERE fragments refer to them.
                        .execQueryDa(dt)

                    End With

                End Using

                Return dt

            End Using

        Catch ex As Exception
            Throw
        Finally
            strWhereClause = Nothing
            strWhereOption = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 検索メイン処理
    ''' </summary>
    Private Sub SchMain()

        log(clsSysMst.logLevel.logDBG, "SchMain", "検索処理メイン START")

        Dim iMaxRow As Integer
        Dim dt As DataTable = Nothing

        Try

            ' 検索条件の指定があれば画面遷移を行う。
            If clsSch.getSearch(Me) Then
                ' Runs only when getSearch reports at least one condition set on this form.
                dt = ScarchProc()

                ' An empty result shows E0010, sets NONE and leaves the dialog open for new
                ' conditions.
                If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                    fret = Enum_FormReturn.NONE
                    showMsg("E0010")

                Else
                    ' A configured maximum of zero or less means no limit. With a maximum of 500,
                    ' 501 rows show W0003 and keep the dialog open; 500 rows succeed.
                    iMaxRow = CInt(clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.SEARCH_MAXCNT))

                    ' 検索結果が対象>0の場合
                    If iMaxRow > 0 AndAlso dt.Rows.Count > iMaxRow Then
                        showMsg("W0003", New String() {"検索対象を", Nothing})
                    Else
                        fret = Enum_FormReturn.OK
                        ' The result is handed to the owner before EndProc, and fret OK makes
                        ' FormClosing pass it back through backForm.
                        frmBCP020F010.Schdt = dt
                        EndProc()
                    End If
                End If
            Else
                ' 検索条件未指定
                showMsg("E0003", New String() {"検索条件が未指定の", "検索", Nothing})
                ' NONE rather than CANCEL, so on a later close the owner is still called with the
                ' result code.
                fret = Enum_FormReturn.NONE
            End If


            Return

        Catch ex As Exception

            Throw
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If
        End Try


    End Sub

    ''' <summary>
    ''' 職員検索
    ''' </summary>
    Public Overrides Function StaffFormProc() As Boolean

        log(clsSysMst.logLevel.logDBG, "StaffFormProc", "職員検索処理 START")

        Try
            ' The focused control is passed as a multi-combo, so this works only when a
            ' BT_MultiComboBox has focus; the call returns False.
            showStaffDsp(Me.ActiveControl)
            Return False
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' F10キー押下処理
    ''' </summary>
    Public Overrides Function F10KeyProc() As Boolean

        log(clsSysMst.logLevel.logNML, "F10KeyProc", "Ｆ10キー押下処理 START")

        Try
            ' Cycles through the tabs: with three pages, index 2 wraps to 0 and index 0 moves to
            ' 1.
            If tab003BCP020F020.SelectedIndex >= tab003BCP020F020.TabPages.Count - 1 Then
                ' 最後のタブで場合は、最初のタブに移動する。
                tab003BCP020F020.SelectedIndex = 0
            Else
                ' タブを移動する。
                tab003BCP020F020.SelectedIndex += 1
            End If
            ' True is returned after the tab moves.
            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' F11キー押下処理
    ''' </summary>
    Public Overrides Function F11KeyProc() As Boolean

        log(clsSysMst.logLevel.logNML, "F11KeyProc", "Ｆ11キー押下処理 START")

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Unlike the search button, F11 first validates every child control and searches only
            ' when all of them pass.
            If Me.ValidateChildren Then
                SchMain()
            End If

            Return True

        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

End Class
