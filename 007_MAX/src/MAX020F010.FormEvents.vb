Option Explicit On
Option Strict Off

Imports XCM
Imports XSP

Partial Public Class MAX020F010
    Inherits MAX000F020

#Region "定数"
    '項目区分（件数の集計単位）
    Private Const CST_SEC_HSP As Integer = 0        '入退院歴
    Private Const CST_SEC_CH As Integer = 1         '科歴
    ''' <summary>
    ''' CST_SEC_DISEASE also serves as the offset from a tab index or a tab run button index to its
    ''' section: index 0 gives section 2 (disease) and index 5 gives section 7 (introduction), which
    ''' is why sections 0 and 1 have no tab of their own.
    ''' </summary>
    Private Const CST_SEC_DISEASE As Integer = 2    '病名
    Private Const CST_SEC_OPE As Integer = 3        '手術
    Private Const CST_SEC_CARE As Integer = 4       '治療処置
    Private Const CST_SEC_TEST As Integer = 5       '検査
    Private Const CST_SEC_DEATH As Integer = 6      '死亡
    ''' <summary>
    ''' Introduction is one section for headings and reports, yet it has two master checkboxes and
    ''' two item groups (chkObjs_STINTRO and chkObjs_ENINTRO), so there are nine masters for eight
    ''' sections.
    ''' </summary>
    Private Const CST_SEC_INTRO As Integer = 7      '紹介

    '項目区分の名称（帳票の見出し用）
    Private ReadOnly CST_SEC_NM() As String = {"入退院歴", "科歴", "病名", "手術", "治療処置", "検査", "死亡", "紹介"}
#End Region

#Region "内部クラス"
    ''' <summary>
    ''' 件数表示項目 1 件（件数ラベル、集計するチェックボックス、件数SQLの処理区分）
    ''' </summary>
    ''' <remarks>
    ''' BaseId が 0 なら PrcId の件数をそのまま、0 以外なら BaseId の件数（全件）から
    ''' PrcId の件数（入力済）を引いた件数（未入力）を表示します。
    ''' </remarks>
    Private Class datCntItem
        ''' <summary>
        ''' Section decides which run fills the label (SelProc for 0 and 1, a tab run for 2 to 7)
        ''' and which heading and report PrintReport uses.
        ''' </summary>
        Public Section As Integer
        ''' <summary>
        ''' Lbl receives the formatted count, and PrintReport uses it to get from a print button
        ''' back to this item.
        ''' </summary>
        Public Lbl As Label
        ''' <summary>
        ''' Chk must be ticked for the count to be computed unless it is a section master; several
        ''' items may share one checkbox, and its Text becomes the item name in a report title.
        ''' </summary>
        Public Chk As CheckBox
        ''' <summary>
        ''' PrcId is passed to setSQL through GetCnt and is also the key of the per-run count cache.
        ''' </summary>
        Public PrcId As Integer
        ''' <summary>
        ''' A BaseId can itself be another item's PrcId: item 165 subtracts from 164, which
        ''' subtracts from 161. The cache still queries each id only once per run.
        ''' </summary>
        Public BaseId As Integer
        Public Sub New(ByVal section As Integer, ByVal lbl As Label, ByVal chk As CheckBox, ByVal prcId As Integer, ByVal baseId As Integer)
            Me.Section = section
            Me.Lbl = lbl
            Me.Chk = chk
            Me.PrcId = prcId
            Me.BaseId = baseId
        End Sub
    End Class
#End Region

#Region "変数"
    '件数表示項目
    Private lstCntItem As List(Of datCntItem)
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' The search inputs built after InitializeComponent each tie a checkbox or radio button to
        ' the combo that supplies its value. Department and ward are registered for both MTI_HSP
        ' and MTI_CH, so a condition exists whichever table SelProc puts in sTBL_CD, and each
        ' tab's division is registered on that tab's own table. Load later hands this array to
        ' cliSearch.
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '検索条件（診療科・病棟、タブごとの区分）
        clsScInpSucAhead = New XSP.datSearchInput() { _
            New XSP.datSearchInput("chk001MAX020F010", "MTI_HSP", CST_HSP_DEPT_CD, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb002MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("chk001MAX020F010", "MTI_CH", CST_CH_DEPT_CD, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb002MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("chk004MAX020F010", "MTI_HSP", CST_HSP_WARD_CD, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb005MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("chk004MAX020F010", "MTI_CH", CST_CH_WARD_CD, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb005MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("rdo140MAX020F010", "MTI_DISEASE", CST_DISEASE_DIV, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb141MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("rdo201MAX020F010", "MTI_OPE", CST_OPE_DIV, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb202MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("rdo270MAX020F010", "MTI_CARE", CST_CARE_DIV, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb271MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
            , New XSP.datSearchInput("rdo300MAX020F010", "MTI_TEST", CST_TEST_DIV, XSP.clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL _
                , New XSP.datSearchInput.clsLinkControls() {New XSP.datSearchInput.clsLinkControls("cmb301MAX020F010", XSP.clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, XCM.clsDB.Enum_dbType.STRING)}) _
        }

    End Sub

#Region "フォームイベント"
    ''' <summary>
    ''' ロード処理
    ''' </summary>
    Private Sub MAX020F010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setup is skipped for a disposed form or in the designer, so no database access or
        ' control wiring runs in those states.
        If Me.IsDisposed OrElse Me.DesignMode Then
            Return
        End If
        log(clsSysMst.logLevel.logNML, "MAX020F010_Load", "未入力チェック画面＿初期設定 Start")

        ' Every array built in this block is read later by ClearDsp, CheckBox_Click, SetSectionCnt
        ' and PrintReport, so any failure here goes to ErrorProc and then CancelProc.
        Try
            '検索条件（診療科・病棟、タブごとの区分）を追加
            cliSearch.addContorl(clsScInpSucAhead)

            'コンボボックス
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' One connection serves all six combo lookups. The four division lists come from
                ' getDivCombo as code and name pairs ordered by code, and FormClosing disposes
                ' every table bound here.
                Dim cli As New XSP.clsComboCom
                cmb002MAX020F010.DataSource = cli.getCombo(db, XSP.clsComboCom.Enum_ComboType.WDAY)
                cmb005MAX020F010.DataSource = cli.getCombo(db, XSP.clsComboCom.Enum_ComboType.TIMEZONE)
                cmb141MAX020F010.DataSource = getDivCombo(db, "SELECT DISEASE_DIV_CD, DISEASE_DIV_NM FROM MTM_DISEASE_DIV ORDER BY DISEASE_DIV_CD")
                cmb202MAX020F010.DataSource = getDivCombo(db, "SELECT OPE_DIV_CD, OPE_DIV_NM FROM MTM_OPE_DIV ORDER BY OPE_DIV_CD")
                cmb271MAX020F010.DataSource = getDivCombo(db, "SELECT CARE_DIV_CD, CARE_DIV_NM FROM MTM_CARE_DIV ORDER BY CARE_DIV_CD")
                cmb301MAX020F010.DataSource = getDivCombo(db, "SELECT TEST_DIV_CD, TEST_DIV_NM FROM MTM_TEST_DIV ORDER BY TEST_DIV_CD")
            End Using

            'ラジオボタン初期値
            _initRadioBtn = New String() {rdo139MAX020F010.Name, rdo200MAX020F010.Name, rdo269MAX020F010.Name, rdo299MAX020F010.Name}

            '検索条件のチェックボックス
            chkObjs_SEARCH = New BT_CheckBox() {chk001MAX020F010, chk004MAX020F010}

            '項目ごとのチェックボックス
            chkObjs_HSP = New BT_CheckBox() { _
                chk010MAX020F010, chk013MAX020F010, chk016MAX020F010, chk019MAX020F010, chk022MAX020F010, chk025MAX020F010 _
                , chk028MAX020F010, chk031MAX020F010, chk034MAX020F010, chk037MAX020F010, chk040MAX020F010, chk043MAX020F010 _
                , chk046MAX020F010, chk049MAX020F010, chk052MAX020F010, chk056MAX020F010, chk059MAX020F010, chk062MAX020F010}
            ' Each chkObjs_* group holds the item checkboxes under one master checkbox, and the
            ' master is not in its own group. The group order must match the masters array in
            ' CheckBox_Click, because a master's index there selects the group at the same index.
            chkObjs_CH = New BT_CheckBox() { _
                chk073MAX020F010, chk076MAX020F010, chk079MAX020F010, chk082MAX020F010, chk085MAX020F010, chk088MAX020F010 _
                , chk091MAX020F010, chk094MAX020F010, chk097MAX020F010, chk100MAX020F010, chk110MAX020F010, chk113MAX020F010 _
                , chk116MAX020F010, chk124MAX020F010, chk130MAX020F010}
            chkObjs_DISEASE = New BT_CheckBox() { _
                chk152MAX020F010, chk155MAX020F010, chk158MAX020F010, chk161MAX020F010, chk164MAX020F010, chk167MAX020F010 _
                , chk170MAX020F010, chk143MAX020F010, chk173MAX020F010, chk176MAX020F010, chk179MAX020F010, chk182MAX020F010 _
                , chk187MAX020F010, chk192MAX020F010}
            chkObjs_OPE = New BT_CheckBox() { _
                chk207MAX020F010, chk210MAX020F010, chk213MAX020F010, chk216MAX020F010, chk219MAX020F010, chk222MAX020F010 _
                , chk225MAX020F010, chk228MAX020F010, chk231MAX020F010, chk234MAX020F010, chk237MAX020F010, chk240MAX020F010 _
                , chk204MAX020F010, chk243MAX020F010, chk246MAX020F010, chk249MAX020F010, chk252MAX020F010, chk255MAX020F010 _
                , chk258MAX020F010, chk261MAX020F010}
            chkObjs_CARE = New BT_CheckBox() { _
                chk276MAX020F010, chk279MAX020F010, chk282MAX020F010, chk285MAX020F010, chk288MAX020F010, chk291MAX020F010, chk273MAX020F010}
            chkObjs_TEST = New BT_CheckBox() { _
                chk306MAX020F010, chk309MAX020F010, chk312MAX020F010, chk315MAX020F010, chk318MAX020F010, chk321MAX020F010, chk303MAX020F010}
            chkObjs_DEATH = New BT_CheckBox() { _
                chk330MAX020F010, chk333MAX020F010, chk336MAX020F010, chk339MAX020F010, chk342MAX020F010, chk345MAX020F010 _
                , chk348MAX020F010, chk358MAX020F010}
            ' The two introduction groups pair with the masters chk363 and chk374.
            chkObjs_STINTRO = New BT_CheckBox() {chk365MAX020F010, chk368MAX020F010, chk371MAX020F010}
            ' The count table that follows lists each count label with its section, checkbox,
            ' processing id and base id. Labels sharing a checkbox, such as lbl064 and lbl067 on
            ' chk062, are counted and cleared together, and entries with BaseId 0 whose checkbox
            ' is a master supply the totals that other entries subtract from.
            chkObjs_ENINTRO = New BT_CheckBox() {chk376MAX020F010, chk379MAX020F010, chk382MAX020F010}

            '件数表示項目（ラベル、チェックボックス、件数SQL、全件SQL）
            lstCntItem = New List(Of datCntItem) From { _
                New datCntItem(CST_SEC_HSP, lbl009MAX020F010, chk008MAX020F010, 1, 0) _
                , New datCntItem(CST_SEC_HSP, lbl011MAX020F010, chk010MAX020F010, 2, 1) _
                , New datCntItem(CST_SEC_HSP, lbl014MAX020F010, chk013MAX020F010, 21, 0) _
                , New datCntItem(CST_SEC_HSP, lbl017MAX020F010, chk016MAX020F010, 22, 0) _
                , New datCntItem(CST_SEC_HSP, lbl020MAX020F010, chk019MAX020F010, 23, 0) _
                , New datCntItem(CST_SEC_HSP, lbl023MAX020F010, chk022MAX020F010, 6, 1) _
                , New datCntItem(CST_SEC_HSP, lbl026MAX020F010, chk025MAX020F010, 7, 1) _
                , New datCntItem(CST_SEC_HSP, lbl029MAX020F010, chk028MAX020F010, 8, 1) _
                , New datCntItem(CST_SEC_HSP, lbl032MAX020F010, chk031MAX020F010, 9, 1) _
                , New datCntItem(CST_SEC_HSP, lbl035MAX020F010, chk034MAX020F010, 10, 1) _
                , New datCntItem(CST_SEC_HSP, lbl038MAX020F010, chk037MAX020F010, 11, 1) _
                , New datCntItem(CST_SEC_HSP, lbl041MAX020F010, chk040MAX020F010, 12, 1) _
                , New datCntItem(CST_SEC_HSP, lbl044MAX020F010, chk043MAX020F010, 13, 1) _
                , New datCntItem(CST_SEC_HSP, lbl047MAX020F010, chk046MAX020F010, 14, 1) _
                , New datCntItem(CST_SEC_HSP, lbl050MAX020F010, chk049MAX020F010, 15, 1) _
                , New datCntItem(CST_SEC_HSP, lbl053MAX020F010, chk052MAX020F010, 16, 1) _
                , New datCntItem(CST_SEC_HSP, lbl057MAX020F010, chk056MAX020F010, 24, 0) _
                , New datCntItem(CST_SEC_HSP, lbl060MAX020F010, chk059MAX020F010, 25, 0) _
                , New datCntItem(CST_SEC_HSP, lbl064MAX020F010, chk062MAX020F010, 26, 0) _
                , New datCntItem(CST_SEC_HSP, lbl067MAX020F010, chk062MAX020F010, 27, 0) _
                , New datCntItem(CST_SEC_CH, lbl072MAX020F010, chk071MAX020F010, 31, 0) _
                , New datCntItem(CST_SEC_CH, lbl074MAX020F010, chk073MAX020F010, 32, 31) _
                , New datCntItem(CST_SEC_CH, lbl077MAX020F010, chk076MAX020F010, 33, 31) _
                , New datCntItem(CST_SEC_CH, lbl080MAX020F010, chk079MAX020F010, 34, 31) _
                , New datCntItem(CST_SEC_CH, lbl083MAX020F010, chk082MAX020F010, 35, 31) _
                , New datCntItem(CST_SEC_CH, lbl086MAX020F010, chk085MAX020F010, 36, 31) _
                , New datCntItem(CST_SEC_CH, lbl089MAX020F010, chk088MAX020F010, 37, 31) _
                , New datCntItem(CST_SEC_CH, lbl092MAX020F010, chk091MAX020F010, 38, 31) _
                , New datCntItem(CST_SEC_CH, lbl095MAX020F010, chk094MAX020F010, 39, 31) _
                , New datCntItem(CST_SEC_CH, lbl098MAX020F010, chk097MAX020F010, 40, 31) _
                , New datCntItem(CST_SEC_CH, lbl101MAX020F010, chk100MAX020F010, 41, 31) _
                , New datCntItem(CST_SEC_CH, lbl104MAX020F010, chk100MAX020F010, 42, 0) _
                , New datCntItem(CST_SEC_CH, lbl106MAX020F010, chk100MAX020F010, 43, 0) _
                , New datCntItem(CST_SEC_CH, lbl108MAX020F010, chk100MAX020F010, 44, 0) _
                , New datCntItem(CST_SEC_CH, lbl111MAX020F010, chk110MAX020F010, 45, 31) _
                , New datCntItem(CST_SEC_CH, lbl114MAX020F010, chk113MAX020F010, 46, 31) _
                , New datCntItem(CST_SEC_CH, lbl117MAX020F010, chk116MAX020F010, 47, 31) _
                , New datCntItem(CST_SEC_CH, lbl120MAX020F010, chk116MAX020F010, 48, 0) _
                , New datCntItem(CST_SEC_CH, lbl122MAX020F010, chk116MAX020F010, 49, 0) _
                , New datCntItem(CST_SEC_CH, lbl125MAX020F010, chk124MAX020F010, 50, 31) _
                , New datCntItem(CST_SEC_CH, lbl128MAX020F010, chk124MAX020F010, 51, 0) _
                , New datCntItem(CST_SEC_CH, lbl131MAX020F010, chk130MAX020F010, 53, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl136MAX020F010, chk135MAX020F010, 61, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl147MAX020F010, chk135MAX020F010, 62, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl149MAX020F010, chk135MAX020F010, 63, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl153MAX020F010, chk152MAX020F010, 65, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl156MAX020F010, chk155MAX020F010, 66, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl159MAX020F010, chk158MAX020F010, 67, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl162MAX020F010, chk161MAX020F010, 68, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl165MAX020F010, chk164MAX020F010, 69, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl168MAX020F010, chk167MAX020F010, 70, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl171MAX020F010, chk170MAX020F010, 71, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl144MAX020F010, chk143MAX020F010, 72, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl174MAX020F010, chk173MAX020F010, 73, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl177MAX020F010, chk176MAX020F010, 74, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl180MAX020F010, chk179MAX020F010, 75, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl183MAX020F010, chk182MAX020F010, 76, 62) _
                , New datCntItem(CST_SEC_DISEASE, lbl186MAX020F010, chk187MAX020F010, 77, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl188MAX020F010, chk187MAX020F010, 78, 77) _
                , New datCntItem(CST_SEC_DISEASE, lbl191MAX020F010, chk192MAX020F010, 79, 0) _
                , New datCntItem(CST_SEC_DISEASE, lbl193MAX020F010, chk192MAX020F010, 80, 79) _
                , New datCntItem(CST_SEC_OPE, lbl198MAX020F010, chk197MAX020F010, 91, 0) _
                , New datCntItem(CST_SEC_OPE, lbl208MAX020F010, chk207MAX020F010, 92, 91) _
                , New datCntItem(CST_SEC_OPE, lbl211MAX020F010, chk210MAX020F010, 93, 91) _
                , New datCntItem(CST_SEC_OPE, lbl214MAX020F010, chk213MAX020F010, 94, 91) _
                , New datCntItem(CST_SEC_OPE, lbl217MAX020F010, chk216MAX020F010, 95, 91) _
                , New datCntItem(CST_SEC_OPE, lbl220MAX020F010, chk219MAX020F010, 96, 91) _
                , New datCntItem(CST_SEC_OPE, lbl223MAX020F010, chk222MAX020F010, 97, 91) _
                , New datCntItem(CST_SEC_OPE, lbl226MAX020F010, chk225MAX020F010, 98, 91) _
                , New datCntItem(CST_SEC_OPE, lbl229MAX020F010, chk228MAX020F010, 99, 91) _
                , New datCntItem(CST_SEC_OPE, lbl232MAX020F010, chk231MAX020F010, 100, 91) _
                , New datCntItem(CST_SEC_OPE, lbl235MAX020F010, chk234MAX020F010, 101, 91) _
                , New datCntItem(CST_SEC_OPE, lbl238MAX020F010, chk237MAX020F010, 102, 91) _
                , New datCntItem(CST_SEC_OPE, lbl241MAX020F010, chk240MAX020F010, 103, 91) _
                , New datCntItem(CST_SEC_OPE, lbl205MAX020F010, chk204MAX020F010, 104, 91) _
                , New datCntItem(CST_SEC_OPE, lbl244MAX020F010, chk243MAX020F010, 105, 91) _
                , New datCntItem(CST_SEC_OPE, lbl247MAX020F010, chk246MAX020F010, 106, 91) _
                , New datCntItem(CST_SEC_OPE, lbl250MAX020F010, chk249MAX020F010, 107, 91) _
                , New datCntItem(CST_SEC_OPE, lbl253MAX020F010, chk252MAX020F010, 108, 91) _
                , New datCntItem(CST_SEC_OPE, lbl256MAX020F010, chk255MAX020F010, 109, 91) _
                , New datCntItem(CST_SEC_OPE, lbl259MAX020F010, chk258MAX020F010, 110, 91) _
                , New datCntItem(CST_SEC_OPE, lbl262MAX020F010, chk261MAX020F010, 111, 91) _
                , New datCntItem(CST_SEC_CARE, lbl267MAX020F010, chk266MAX020F010, 121, 0) _
                , New datCntItem(CST_SEC_CARE, lbl277MAX020F010, chk276MAX020F010, 122, 121) _
                , New datCntItem(CST_SEC_CARE, lbl280MAX020F010, chk279MAX020F010, 123, 121) _
                , New datCntItem(CST_SEC_CARE, lbl283MAX020F010, chk282MAX020F010, 124, 121) _
                , New datCntItem(CST_SEC_CARE, lbl286MAX020F010, chk285MAX020F010, 125, 121) _
                , New datCntItem(CST_SEC_CARE, lbl289MAX020F010, chk288MAX020F010, 126, 121) _
                , New datCntItem(CST_SEC_CARE, lbl292MAX020F010, chk291MAX020F010, 127, 121) _
                , New datCntItem(CST_SEC_CARE, lbl274MAX020F010, chk273MAX020F010, 128, 121) _
                , New datCntItem(CST_SEC_TEST, lbl297MAX020F010, chk296MAX020F010, 141, 0) _
                , New datCntItem(CST_SEC_TEST, lbl307MAX020F010, chk306MAX020F010, 142, 141) _
                , New datCntItem(CST_SEC_TEST, lbl310MAX020F010, chk309MAX020F010, 143, 141) _
                , New datCntItem(CST_SEC_TEST, lbl313MAX020F010, chk312MAX020F010, 144, 141) _
                , New datCntItem(CST_SEC_TEST, lbl316MAX020F010, chk315MAX020F010, 145, 141) _
                , New datCntItem(CST_SEC_TEST, lbl319MAX020F010, chk318MAX020F010, 146, 141) _
                , New datCntItem(CST_SEC_TEST, lbl322MAX020F010, chk321MAX020F010, 147, 141) _
                , New datCntItem(CST_SEC_TEST, lbl304MAX020F010, chk303MAX020F010, 148, 141) _
                , New datCntItem(CST_SEC_DEATH, lbl327MAX020F010, chk326MAX020F010, 161, 0) _
                , New datCntItem(CST_SEC_DEATH, lbl329MAX020F010, chk326MAX020F010, 162, 0) _
                , New datCntItem(CST_SEC_DEATH, lbl331MAX020F010, chk330MAX020F010, 163, 161) _
                , New datCntItem(CST_SEC_DEATH, lbl334MAX020F010, chk333MAX020F010, 164, 161) _
                , New datCntItem(CST_SEC_DEATH, lbl337MAX020F010, chk336MAX020F010, 165, 164) _
                , New datCntItem(CST_SEC_DEATH, lbl340MAX020F010, chk339MAX020F010, 166, 164) _
                , New datCntItem(CST_SEC_DEATH, lbl343MAX020F010, chk342MAX020F010, 167, 164) _
                , New datCntItem(CST_SEC_DEATH, lbl346MAX020F010, chk345MAX020F010, 168, 164) _
                , New datCntItem(CST_SEC_DEATH, lbl349MAX020F010, chk348MAX020F010, 169, 161) _
                , New datCntItem(CST_SEC_DEATH, lbl352MAX020F010, chk348MAX020F010, 170, 0) _
                , New datCntItem(CST_SEC_DEATH, lbl354MAX020F010, chk348MAX020F010, 171, 0) _
                , New datCntItem(CST_SEC_DEATH, lbl357MAX020F010, chk358MAX020F010, 172, 0) _
                , New datCntItem(CST_SEC_DEATH, lbl359MAX020F010, chk358MAX020F010, 173, 172) _
                , New datCntItem(CST_SEC_INTRO, lbl364MAX020F010, chk363MAX020F010, 181, 0) _
                , New datCntItem(CST_SEC_INTRO, lbl366MAX020F010, chk365MAX020F010, 182, 181) _
                , New datCntItem(CST_SEC_INTRO, lbl369MAX020F010, chk368MAX020F010, 183, 181) _
                , New datCntItem(CST_SEC_INTRO, lbl372MAX020F010, chk371MAX020F010, 184, 181) _
                , New datCntItem(CST_SEC_INTRO, lbl375MAX020F010, chk374MAX020F010, 185, 0) _
                , New datCntItem(CST_SEC_INTRO, lbl377MAX020F010, chk376MAX020F010, 186, 185) _
                , New datCntItem(CST_SEC_INTRO, lbl380MAX020F010, chk379MAX020F010, 187, 185) _
                , New datCntItem(CST_SEC_INTRO, lbl383MAX020F010, chk382MAX020F010, 188, 185) _
            }

            '件数ラベルと印刷ボタン（同じ並び）
            lblObjs_HSP = New Label() { _
                lbl011MAX020F010, lbl014MAX020F010, lbl017MAX020F010, lbl020MAX020F010, lbl023MAX020F010, lbl026MAX020F010 _
                , lbl029MAX020F010, lbl032MAX020F010, lbl035MAX020F010, lbl038MAX020F010, lbl041MAX020F010, lbl044MAX020F010 _
                , lbl047MAX020F010, lbl050MAX020F010, lbl053MAX020F010, lbl057MAX020F010, lbl060MAX020F010, lbl064MAX020F010 _
                , lbl067MAX020F010}
            ' Each label array and its button array are parallel: the button at index i prints the
            ' list behind the label at index i. Inserting into one therefore needs the same insert
            ' at the same place in the other.
            btnObjs_HSP = New Button() { _
                btn012MAX020F010, btn015MAX020F010, btn018MAX020F010, btn021MAX020F010, btn024MAX020F010, btn027MAX020F010 _
                , btn030MAX020F010, btn033MAX020F010, btn036MAX020F010, btn039MAX020F010, btn042MAX020F010, btn045MAX020F010 _
                , btn048MAX020F010, btn051MAX020F010, btn054MAX020F010, btn058MAX020F010, btn061MAX020F010, btn065MAX020F010 _
                , btn068MAX020F010}
            lblObjs_CH = New Label() { _
                lbl074MAX020F010, lbl077MAX020F010, lbl080MAX020F010, lbl083MAX020F010, lbl086MAX020F010, lbl089MAX020F010 _
                , lbl092MAX020F010, lbl095MAX020F010, lbl098MAX020F010, lbl101MAX020F010, lbl111MAX020F010, lbl114MAX020F010 _
                , lbl117MAX020F010, lbl125MAX020F010, lbl131MAX020F010}
            btnObjs_CH = New Button() { _
                btn075MAX020F010, btn078MAX020F010, btn081MAX020F010, btn084MAX020F010, btn087MAX020F010, btn090MAX020F010 _
                , btn093MAX020F010, btn096MAX020F010, btn099MAX020F010, btn102MAX020F010, btn112MAX020F010, btn115MAX020F010 _
                , btn118MAX020F010, btn126MAX020F010, btn132MAX020F010}
            lblObjs_DISEASE = New Label() { _
                lbl136MAX020F010, lbl153MAX020F010, lbl156MAX020F010, lbl159MAX020F010, lbl162MAX020F010, lbl165MAX020F010 _
                , lbl168MAX020F010, lbl171MAX020F010, lbl144MAX020F010, lbl174MAX020F010, lbl177MAX020F010, lbl180MAX020F010 _
                , lbl183MAX020F010, lbl188MAX020F010, lbl193MAX020F010}
            btnObjs_DISEASE = New Button() { _
                btn137MAX020F010, btn154MAX020F010, btn157MAX020F010, btn160MAX020F010, btn163MAX020F010, btn166MAX020F010 _
                , btn169MAX020F010, btn172MAX020F010, btn145MAX020F010, btn175MAX020F010, btn178MAX020F010, btn181MAX020F010 _
                , btn184MAX020F010, btn189MAX020F010, btn194MAX020F010}
            lblObjs_OPE = New Label() { _
                lbl208MAX020F010, lbl211MAX020F010, lbl214MAX020F010, lbl217MAX020F010, lbl220MAX020F010, lbl223MAX020F010 _
                , lbl226MAX020F010, lbl229MAX020F010, lbl232MAX020F010, lbl235MAX020F010, lbl238MAX020F010, lbl241MAX020F010 _
                , lbl205MAX020F010, lbl244MAX020F010, lbl247MAX020F010, lbl250MAX020F010, lbl253MAX020F010, lbl256MAX020F010 _
                , lbl259MAX020F010, lbl262MAX020F010}
            btnObjs_OPE = New Button() { _
                btn209MAX020F010, btn212MAX020F010, btn215MAX020F010, btn218MAX020F010, btn221MAX020F010, btn224MAX020F010 _
                , btn227MAX020F010, btn230MAX020F010, btn233MAX020F010, btn236MAX020F010, btn239MAX020F010, btn242MAX020F010 _
                , btn206MAX020F010, btn245MAX020F010, btn248MAX020F010, btn251MAX020F010, btn254MAX020F010, btn257MAX020F010 _
                , btn260MAX020F010, btn263MAX020F010}
            lblObjs_CARE = New Label() { _
                lbl277MAX020F010, lbl280MAX020F010, lbl283MAX020F010, lbl286MAX020F010, lbl289MAX020F010, lbl292MAX020F010, lbl274MAX020F010}
            btnObjs_CARE = New Button() { _
                btn278MAX020F010, btn281MAX020F010, btn284MAX020F010, btn287MAX020F010, btn290MAX020F010, btn293MAX020F010, btn275MAX020F010}
            lblObjs_TEST = New Label() { _
                lbl307MAX020F010, lbl310MAX020F010, lbl313MAX020F010, lbl316MAX020F010, lbl319MAX020F010, lbl322MAX020F010, lbl304MAX020F010}
            btnObjs_TEST = New Button() { _
                btn308MAX020F010, btn311MAX020F010, btn314MAX020F010, btn317MAX020F010, btn320MAX020F010, btn323MAX020F010, btn305MAX020F010}
            lblObjs_DEATH = New Label() { _
                lbl331MAX020F010, lbl334MAX020F010, lbl337MAX020F010, lbl340MAX020F010, lbl343MAX020F010, lbl346MAX020F010 _
                , lbl349MAX020F010, lbl359MAX020F010}
            btnObjs_DEATH = New Button() { _
                btn332MAX020F010, btn335MAX020F010, btn338MAX020F010, btn341MAX020F010, btn344MAX020F010, btn347MAX020F010 _
                , btn350MAX020F010, btn360MAX020F010}
            lblObjs_STINTRO = New Label() {lbl366MAX020F010, lbl369MAX020F010, lbl372MAX020F010}
            btnObjs_STINTRO = New Button() {btn367MAX020F010, btn370MAX020F010, btn373MAX020F010}
            lblObjs_ENINTRO = New Label() {lbl377MAX020F010, lbl380MAX020F010, lbl383MAX020F010}
            btnObjs_ENINTRO = New Button() {btn378MAX020F010, btn381MAX020F010, btn384MAX020F010}

            '印刷ボタンの付かない件数ラベル（参考件数）
            lblObjs_NOCLR = New Label() { _
                lbl009MAX020F010, lbl072MAX020F010, lbl104MAX020F010, lbl106MAX020F010, lbl108MAX020F010, lbl120MAX020F010 _
                , lbl122MAX020F010, lbl128MAX020F010, lbl147MAX020F010, lbl149MAX020F010, lbl151MAX020F010, lbl186MAX020F010 _
                , lbl191MAX020F010, lbl198MAX020F010, lbl267MAX020F010, lbl297MAX020F010, lbl327MAX020F010, lbl329MAX020F010 _
                , lbl352MAX020F010, lbl354MAX020F010, lbl357MAX020F010, lbl364MAX020F010, lbl375MAX020F010}

            '件数ラベルと印刷ボタンの対応（全体）
            Dim lstLbl As New List(Of Label)
            Dim lstBtn As New List(Of Button)
            ' Labels and buttons are flattened in the same group order, so an index into
            ' lblObjs_Cnt and btnObjs_Prt still names a matching pair. PrintReport depends on this
            ' to find the label for a clicked button.
            For Each arr As Label() In New Label()() {lblObjs_HSP, lblObjs_CH, lblObjs_DISEASE, lblObjs_OPE, lblObjs_CARE, lblObjs_TEST, lblObjs_DEATH, lblObjs_STINTRO, lblObjs_ENINTRO}
                lstLbl.AddRange(arr)
            Next
            For Each arr As Button() In New Button()() {btnObjs_HSP, btnObjs_CH, btnObjs_DISEASE, btnObjs_OPE, btnObjs_CARE, btnObjs_TEST, btnObjs_DEATH, btnObjs_STINTRO, btnObjs_ENINTRO}
                lstBtn.AddRange(arr)
            Next
            lblObjs_Cnt = lstLbl.ToArray()
            btnObjs_Prt = lstBtn.ToArray()

            '件数に応じて印刷ボタンを使用可にする
            For Each lbl As Label In lblObjs_Cnt
                ' Only labels that have a print button get this handler. Labels in lblObjs_NOCLR
                ' show reference counts and are left out.
                AddHandler lbl.TextChanged, AddressOf Label_TextChanged
            Next

            'タブごとの実行ボタン
            btnObjs_EXEC_TAB = New Button() {btn195MAX020F010, btn264MAX020F010, btn294MAX020F010, btn324MAX020F010, btn361MAX020F010, btn385MAX020F010}

            '前回値の対象（項目のチェックボックス）
            Dim lstLast As New List(Of String)
            ' Item checkboxes are collected once each by name, and the nine master checkboxes are
            ' appended afterwards without the duplicate check. LoadLastValue restores this name
            ' list on Shown, and SaveLastValue stores it on closing.
            For Each arr As BT_CheckBox() In New BT_CheckBox()() {chkObjs_HSP, chkObjs_CH, chkObjs_DISEASE, chkObjs_OPE, chkObjs_CARE, chkObjs_TEST, chkObjs_DEATH, chkObjs_STINTRO, chkObjs_ENINTRO}
                For Each chk As BT_CheckBox In arr
                    If Not lstLast.Contains(chk.Name) Then lstLast.Add(chk.Name)
                Next
            Next
            For Each chk As BT_CheckBox In New BT_CheckBox() {chk008MAX020F010, chk071MAX020F010, chk135MAX020F010, chk197MAX020F010, chk266MAX020F010, chk296MAX020F010, chk326MAX020F010, chk363MAX020F010, chk374MAX020F010}
                lstLast.Add(chk.Name)
            Next
            ' The ClearDsp call after this line must stay last in Load. Its override walks
            ' _initRadioBtn, btnObjs_EXEC_TAB and btnObjs_Prt, which would still be Nothing if it
            ' ran before they were built.
            strLastValues = lstLast.ToArray()

            '画面初期化（印刷ボタン・チェックボックスのイベント設定）
            ClearDsp(MAX000F020.ENUM_SET_CONTROL.ENUM_LOAD)

        Catch ex As Exception
            ' The error is reported first, then CancelProc runs for the screen whose setup did not
            ' finish.
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' 画面表示処理（前回値の復元）
    ''' </summary>
    Private Sub MAX020F010_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        log(clsSysMst.logLevel.logNML, "MAX020F010_Shown", "未入力チェック画面＿表示 Start")
        Try
            Cursor = Cursors.WaitCursor
            ' Previous values are restored on Shown, after Load has built every control array they
            ' depend on. The cursor returns to normal in Finally even when restoring fails.
            LoadLastValue(strLastValues, Nothing)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 画面破棄処理（前回値の保存）
    ''' </summary>
    Private Sub MAX020F010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "MAX020F010_FormClosing", "未入力チェック画面＿破棄 Start")
        Try
            ' Saving is skipped while cancelFlg is set. The combo tables are still released in
            ' Finally either way.
            If Not cancelFlg Then
                SaveLastValue(strLastValues, Nothing)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' These lines run even if saving throws. Each combo's DataTable is disposed and its
            ' DataSource cleared, so no control is left bound to a disposed table.
            For Each cmb As XCM.BT_MultiComboBox In New XCM.BT_MultiComboBox() {cmb002MAX020F010, cmb005MAX020F010, cmb141MAX020F010, cmb202MAX020F010, cmb271MAX020F010, cmb301MAX020F010}
                If cmb.DataSource IsNot Nothing Then
                    DirectCast(cmb.DataSource, DataTable).Dispose()
                    cmb.DataSource = Nothing
                End If
            Next
        End Try
    End Sub

    ''' <summary>
    ''' タブごとの実行ボタン
    ''' </summary>
    Private Sub btnExecTab_Click(sender As Object, e As EventArgs) Handles btn195MAX020F010.Click _
        , btn264MAX020F010.Click, btn294MAX020F010.Click, btn324MAX020F010.Click, btn361MAX020F010.Click, btn385MAX020F010.Click
        log(clsSysMst.logLevel.logNML, "btnExecTab_Click", "タブ実行ボタンクリック Start")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The clicked button's index in btnObjs_EXEC_TAB plus CST_SEC_DISEASE gives the
            ' section: btn195 at index 0 runs section 2, and btn385 at index 5 runs section 7. A
            ' sender not in the array gives -1 + 2 = 1, which SelTabProc rejects.
            Call SelTabProc(Array.IndexOf(btnObjs_EXEC_TAB, sender) + CST_SEC_DISEASE)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "検索"
    ''' <summary>
    ''' 検索処理（入退院歴・科歴の件数）
    ''' </summary>
    Protected Overrides Sub SelProc()
        log(clsSysMst.logLevel.logDBG, "SelProc", "データ検索処理 Start")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' AndAlso stops before getSearch when ChkData fails, so search conditions are only
            ' gathered from input that passed the checks.
            If Me.ChkData() AndAlso Me.cliSearch.getSearch(Me) Then
                Me.showMsgBar("I0021")
                Me.sst001frmBase.Refresh()

                grp004MAX000F020.Enabled = False

                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    ' One cache is shared by the admission and department counts, so a processing
                    ' id needed by both sections is queried only once per search.
                    Dim cnt As New Dictionary(Of Integer, Integer)

                    '入退院歴の条件がある場合だけ入退院歴を集計
                    If Me.chk025MAX000F020.Checked OrElse Me.chk029MAX000F020.Checked OrElse Me.chk031MAX000F020.Checked Then
                        sTBL_CD = "MTI_HSP"
                        Call SetSectionCnt(db, CST_SEC_HSP, cnt)
                    Else
                        sTBL_CD = "MTI_CH"
                    End If

                    ' The department-history section is counted on every successful search,
                    ' whichever table was chosen above.
                    Call SetSectionCnt(db, CST_SEC_CH, cnt)
                End Using

                'タブごとの実行を可能にする
                For Each btn As Button In btnObjs_EXEC_TAB
                    btn.Enabled = True
                Next

                Me.clearMsgBar()
                Me.showMsg("I0006", "検索")
            End If
        Catch ex As Exception
            ' Errors are rethrown to the caller, and Finally still clears the message bar and
            ' resets the cursor.
            Throw
        Finally
            Me.clearMsgBar()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' タブの検索処理（タブの項目の件数）
    ''' </summary>
    ''' <param name="section">項目区分</param>
    Private Sub SelTabProc(ByVal section As Integer)
        log(clsSysMst.logLevel.logDBG, "SelTabProc", "タブ検索処理 Start")
        Try
            '実行できるのは検索後だけ
            If section < CST_SEC_DISEASE OrElse btnObjs_EXEC_TAB(section - CST_SEC_DISEASE).Enabled = False Then
                Exit Sub
            End If

            'タブの区分の入力チェック
            Dim rdo As RadioButton = Nothing
            Dim cmb As ComboBox = Nothing
            ' Only disease, operation, care and test have a division radio and combo. For death
            ' and introduction, rdo stays Nothing and the division check below is skipped.
            Select Case section
                Case CST_SEC_DISEASE
                    rdo = rdo140MAX020F010 : cmb = cmb141MAX020F010
                Case CST_SEC_OPE
                    rdo = rdo201MAX020F010 : cmb = cmb202MAX020F010
                Case CST_SEC_CARE
                    rdo = rdo270MAX020F010 : cmb = cmb271MAX020F010
                Case CST_SEC_TEST
                    rdo = rdo300MAX020F010 : cmb = cmb301MAX020F010
            End Select
            ' When the specific-division radio is on, an empty combo is an error. It is queued
            ' with addErrList under a name built from the section name plus the division suffix,
            ' handed to nextErrForm, and nothing is counted.
            If rdo IsNot Nothing AndAlso rdo.Checked AndAlso String.IsNullOrEmpty(cmb.Text) Then
                Call addErrList("E0016", cmb.Name, CST_SEC_NM(section) & "区分", New String() {CST_SEC_NM(section) & "区分", Nothing})
                Call nextErrForm()
                Exit Sub
            End If

            ' getSearch runs again before counting; if it returns False, no count runs and the
            ' labels keep their text.
            If Me.cliSearch.getSearch(Me) Then
                Me.showMsgBar("I0021")
                Me.sst001frmBase.Refresh()

                Using db As New clsDB(clsSysMst.ctlConfigData, False)
                    ' A new cache is passed, so every count in the tab is queried again on each
                    ' run, while sTBL_CD keeps the table chosen by the last SelProc.
                    Call SetSectionCnt(db, section, New Dictionary(Of Integer, Integer))
                End Using

                Me.clearMsgBar()
                Me.showMsg("I0006", "検索")
            End If
        Catch ex As Exception
            Throw
        Finally
            Me.clearMsgBar()
        End Try
    End Sub

    ''' <summary>
    ''' 項目区分の件数を集計して件数ラベルに表示
    ''' </summary>
    ''' <param name="db">ＤＢ</param>
    ''' <param name="section">項目区分</param>
    ''' <param name="cnt">取得済の件数（処理区分ごと）</param>
    Private Sub SetSectionCnt(ByVal db As clsDB, ByVal section As Integer, ByVal cnt As Dictionary(Of Integer, Integer))
        log(clsSysMst.logLevel.logDBG, "SetSectionCnt", "件数集計 Start（" & CST_SEC_NM(section) & "）")

        ' The whole list is scanned and filtered by section, so an item only needs the right
        ' Section value, not a particular position in the list.
        For Each itm As datCntItem In lstCntItem
            If itm.Section <> section Then
                Continue For
            End If

            '全件（BaseId=0 の先頭チェック）は常に、それ以外はチェックされた項目だけ
            If Not itm.Chk.Checked AndAlso Not IsMasterChk(itm.Chk) Then
                itm.Lbl.Text = String.Empty
                Continue For
            End If

            ' The progress text names the section and the checkbox, so items that share a checkbox
            ' show the same text.
            Me.showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, CST_SEC_NM(section) & "：" & itm.Chk.Text)
            Me.sst001frmBase.Refresh()

            ' GetCnt reads through the cache. A base total, often the section master's id, is
            ' therefore queried once and reused by every item that subtracts from it, whatever
            ' order the items appear in.
            Dim intCnt As Integer = GetCnt(db, itm.PrcId, cnt)
            ' Worked example: item 32 has BaseId 31, with counts 31 → 120 and 32 → 35, so the
            ' label shows 120 - 35 = 85. If the entered count exceeds the total, say 10 - 12,
            ' Math.Max shows 0. The format writes 1234 as "1,234".
            If itm.BaseId <> 0 Then
                '未入力＝全件－入力済
                intCnt = Math.Max(0, GetCnt(db, itm.BaseId, cnt) - intCnt)
            End If
            itm.Lbl.Text = intCnt.ToString("#,##0")
            ' Refresh repaints the label at once, so counts appear one by one while the loop still
            ' holds the UI thread.
            itm.Lbl.Refresh()
        Next

    End Sub

    ''' <summary>
    ''' 件数の取得（処理区分ごとに１回）
    ''' </summary>
    Private Function GetCnt(ByVal db As clsDB, ByVal prcId As Integer, ByVal cnt As Dictionary(Of Integer, Integer)) As Integer
        ' The cache is keyed by processing id, so a repeated id returns without touching the
        ' database.
        If cnt.ContainsKey(prcId) Then
            Return cnt(prcId)
        End If

        Dim ret As Integer = 0
        Using dt As New DataTable
            ' setSQL is called with this id before the query runs, and the first row's COUNTER
            ' column is read. No rows or a DBNull gives 0, and that 0 is cached like any other
            ' value.
            setSQL(db, Nothing, prcId)
            db.execQueryDa(dt)
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("COUNTER")) Then
                ret = CInt(dt.Rows(0)("COUNTER"))
            End If
        End Using
        cnt(prcId) = ret
        Return ret
    End Function

    ''' <summary>
    ''' 区分の先頭（全件）のチェックボックスか
    ''' </summary>
    Private Function IsMasterChk(ByVal chk As CheckBox) As Boolean
        ' These are the nine master checkboxes. The same set appears as masters in CheckBox_Click
        ' and in the last-value list built on load, so a new master must be added in all three
        ' places.
        Return chk Is chk008MAX020F010 OrElse chk Is chk071MAX020F010 OrElse chk Is chk135MAX020F010 _
            OrElse chk Is chk197MAX020F010 OrElse chk Is chk266MAX020F010 OrElse chk Is chk296MAX020F010 _
            OrElse chk Is chk326MAX020F010 OrElse chk Is chk363MAX020F010 OrElse chk Is chk374MAX020F010
    End Function

    ''' <summary>
    ''' 検索条件SQL作成
    ''' </summary>
    ''' <param name="db">ＤＢ</param>
    ''' <param name="sql">SQL文（{0} に条件）</param>
    ''' <param name="addTblCd">追加する条件のテーブルコード（タブの区分）</param>
    Private Sub setSubSql(ByRef db As clsDB, ByVal sql As String, Optional ByVal addTblCd As String = Nothing)
        log(clsSysMst.logLevel.logDBG, "setSubSql", "SQL文作成 Start")
        Dim strCnd As String = Nothing
        Try
            ' Conditions for sTBL_CD come first and the tab's table (addTblCd) second. Parameters
            ' are bound below for the same table codes in the same order.
            strCnd = cliSearch.getSqlWhere(sTBL_CD, False)
            If addTblCd IsNot Nothing Then
                strCnd &= cliSearch.getSqlWhere(addTblCd, False)
            End If
            ' String.Format puts the combined condition into the {0} placeholder of sql. Any
            ' literal brace in sql must therefore be doubled.
            db.setSQLDa(String.Format(sql, strCnd), False)
            ' The final SQL text is printed only when a debugger is attached.
            If Debugger.IsAttached Then Debug.Print(String.Format(sql, strCnd))
            cliSearch.setDbParamDa(db, sTBL_CD)
            If addTblCd IsNot Nothing Then
                cliSearch.setDbParamDa(db, addTblCd)
            End If
        Catch ex As Exception
            Throw
        Finally
            strCnd = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 区分コンボボックスの一覧
    ''' </summary>
    Private Function getDivCombo(ByVal db As clsDB, ByVal sql As String) As DataTable
        ' The caller owns the returned table. Load binds it to a combo, and FormClosing disposes
        ' it.
        Dim dt As New DataTable
        db.setSQLDa(sql, False)
        db.execQueryDa(dt)
        Return dt
    End Function
#End Region

#Region "入力チェック"
    ''' <summary>
    ''' 入力チェック（診療科・病棟を追加）
    ''' </summary>
    Protected Overrides Function ChkData() As Boolean
        log(clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        ' A checked department or ward filter needs a combo value. These errors are queued before
        ' the base check runs, and the base result is what this method returns.
        If Me.chk001MAX020F010.Checked AndAlso String.IsNullOrEmpty(Me.cmb002MAX020F010.Text) Then
            Call addErrList("E0016", Me.cmb002MAX020F010.Name, Me.chk001MAX020F010.Text, New String() {Me.chk001MAX020F010.Text, Nothing})
        End If
        If Me.chk004MAX020F010.Checked AndAlso String.IsNullOrEmpty(Me.cmb005MAX020F010.Text) Then
            Call addErrList("E0016", Me.cmb005MAX020F010.Name, Me.chk004MAX020F010.Text, New String() {Me.chk004MAX020F010.Text, Nothing})
        End If

        Return MyBase.ChkData()
    End Function
#End Region

#Region "画面制御"
    ''' <summary>
    ''' 画面初期化
    ''' </summary>
    Protected Overrides Sub ClearDsp(Optional ByVal type As MAX000F020.ENUM_SET_CONTROL = MAX000F020.ENUM_SET_CONTROL.ENUM_CLEAR)
        log(clsSysMst.logLevel.logDBG, "ClearDsp", "画面初期化 Start")
        Try
            ' The base reset runs first, then this screen's own controls are reset.
            MyBase.ClearDsp(type)

            'タブの区分は全件に戻す
            For Each rdoNm As String In _initRadioBtn
                ' Radio buttons are stored by name and found anywhere in the control tree with
                ' Controls.Find(..., True); (0) takes the first match. Checking one radio button
                ' resets its tab to all divisions.
                DirectCast(Me.Controls.Find(rdoNm, True)(0), RadioButton).Checked = True
            Next

            'タブごとの実行は検索後
            For Each btn As Button In btnObjs_EXEC_TAB
                btn.Enabled = False
            Next

            For Each btn As Button In btnObjs_Prt
                btn.Enabled = False
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' チェックボックスクリック（区分の先頭は区分内を一括）
    ''' </summary>
    Protected Overrides Sub CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        log(clsSysMst.logLevel.logNML, "CheckBox_Click", "チェックボックスクリック Start")
        Try
            Dim groups As BT_CheckBox()() = {chkObjs_HSP, chkObjs_CH, chkObjs_DISEASE, chkObjs_OPE, chkObjs_CARE, chkObjs_TEST, chkObjs_DEATH, chkObjs_STINTRO, chkObjs_ENINTRO}
            Dim masters() As BT_CheckBox = {chk008MAX020F010, chk071MAX020F010, chk135MAX020F010, chk197MAX020F010, chk266MAX020F010, chk296MAX020F010, chk326MAX020F010, chk363MAX020F010, chk374MAX020F010}

            ' A master's index in masters selects the group at the same index in groups. The
            ' master sets every item in that group to its own state and returns without calling
            ' the base handler.
            Dim pos As Integer = Array.IndexOf(masters, sender)
            If pos >= 0 Then
                For Each objChk As BT_CheckBox In groups(pos)
                    objChk.Checked = masters(pos).Checked
                Next
                Exit Sub
            End If

            ' Unticking any item in a group unticks that group's master. Ticking an item never
            ' ticks the master back on, even when the whole group becomes ticked.
            For i As Integer = 0 To groups.Length - 1
                If Array.IndexOf(groups(i), sender) >= 0 AndAlso DirectCast(sender, CheckBox).Checked = False Then
                    masters(i).Checked = False
                End If
            Next

            ' Item checkboxes that are not masters fall through to the base click handling after
            ' the master has been updated.
            MyBase.CheckBox_Click(sender, e)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 検索条件文字列（診療科・病棟を追加）
    ''' </summary>
    Protected Overrides Function GetSearchCondString() As String
        ' Each added line is joined with vbCrLf only when earlier text exists. If the base returns
        ' "" and only the department filter is on, the result is just that line; if the base
        ' returns "A", the result is "A", a line break, then the line.
        Dim strRet As String = MyBase.GetSearchCondString()
        If Me.chk001MAX020F010.Checked Then
            strRet = If(String.IsNullOrEmpty(strRet), Nothing, strRet & vbCrLf) & Me.chk001MAX020F010.Text & "：" & Me.cmb002MAX020F010.Text & Space(1) & Me.lbl003MAX020F010.Text
        End If
        If Me.chk004MAX020F010.Checked Then
            strRet = If(String.IsNullOrEmpty(strRet), Nothing, strRet & vbCrLf) & Me.chk004MAX020F010.Text & "：" & Me.cmb005MAX020F010.Text & Space(1) & Me.lbl006MAX020F010.Text
        End If
        Return strRet
    End Function
#End Region

#Region "印刷"
    ''' <summary>
    ''' 一覧印刷処理
    ''' </summary>
    Protected Overrides Sub PrintReport(ByVal obtn As Button)
        log(clsSysMst.logLevel.logDBG, "PrintReport", "帳票出力処理 Start")

        ' The button's index in btnObjs_Prt is also its label's index in lblObjs_Cnt. That label
        ' leads to the datCntItem that supplies the section and item text.
        Dim pos As Integer = Array.IndexOf(btnObjs_Prt, obtn)
        If pos < 0 Then
            Exit Sub
        End If

        Dim itm As datCntItem = lstCntItem.Find(Function(x) x.Lbl Is lblObjs_Cnt(pos))
        Dim strItem As String = itm.Chk.Text
        ' Extra text tells apart items that share a checkbox: btn065 and btn068 add rank 1 and
        ' rank 2, and btn189 and btn194 prefix the caption of lbl185 or lbl190.
        If obtn Is btn065MAX020F010 Then strItem &= "（１位）"
        If obtn Is btn068MAX020F010 Then strItem &= "（２位）"
        If obtn Is btn189MAX020F010 Then strItem = lbl185MAX020F010.Text & "の" & strItem
        If obtn Is btn194MAX020F010 Then strItem = lbl190MAX020F010.Text & "の" & strItem
        ' Spaces are removed from Title, then the section name and item text are added in
        ' full-width brackets; section 3 with item X gives Title + "（手術：X）".
        Dim strTitle As String = Me.Title.Replace(Space(1), Nothing) & "（" & CST_SEC_NM(itm.Section) & "：" & strItem & "）"

        '条件（画面の条件＋タブの区分）
        Dim strWhere As String = GetSearchCondString()
        Dim strDiv As String = Nothing
        ' A division line is added only when the item's tab has its specific-division radio
        ' checked. The all-divisions choice adds nothing to the condition text.
        Select Case True
            Case itm.Section = CST_SEC_DISEASE AndAlso rdo140MAX020F010.Checked
                strDiv = cmb141MAX020F010.Text & Space(1) & lbl142MAX020F010.Text
            Case itm.Section = CST_SEC_OPE AndAlso rdo201MAX020F010.Checked
                strDiv = cmb202MAX020F010.Text & Space(1) & lbl203MAX020F010.Text
            Case itm.Section = CST_SEC_CARE AndAlso rdo270MAX020F010.Checked
                strDiv = cmb271MAX020F010.Text & Space(1) & lbl272MAX020F010.Text
            Case itm.Section = CST_SEC_TEST AndAlso rdo300MAX020F010.Checked
                strDiv = cmb301MAX020F010.Text & Space(1) & lbl302MAX020F010.Text
        End Select
        If strDiv IsNot Nothing Then
            strWhere = If(String.IsNullOrEmpty(strWhere), Nothing, strWhere & vbCrLf) & CST_SEC_NM(itm.Section) & "区分：" & strDiv
        End If

        '印刷（True）／プレビュー（False）
        Dim isPrint As Boolean = MyBase.rdo002MAX000F020.Checked

        ' Select Case True takes the first match. btn058 (an admission item) must therefore stay
        ' above the admission case, and btn132 above the generic case, or they would fall to
        ' MAX020R010 or MAX020R020.
        Select Case True
            Case obtn Is btn058MAX020F010
                '主病名（入退院歴）
                Using rep As New MAX020R030(Me, isPrint, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                    rep.exeReport()
                End Using
            Case itm.Section = CST_SEC_HSP
                Using rep As New MAX020R010(Me, isPrint, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                    rep.exeReport()
                End Using
            Case obtn Is btn132MAX020F010
                '主病名（科歴）
                Using rep As New MAX020R040(Me, isPrint, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                    rep.exeReport()
                End Using
            ' Death items use their own report. Disease, operation, care, test, introduction and
            ' the other department items all reach Case Else.
            Case itm.Section = CST_SEC_DEATH
                Using rep As New MAX020R050(Me, isPrint, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                    rep.exeReport()
                End Using
            Case Else
                Using rep As New MAX020R020(Me, isPrint, strTitle, strWhere, Me.cliSearch, sTBL_CD, obtn.Name)
                    rep.exeReport()
                End Using
        End Select

    End Sub
#End Region

#Region "キー押下処理"
    ''' <summary>
    ''' F8キー押下時処理（表示中のタブの実行）
    ''' </summary>
    Public Overrides Function F8KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F8KeyProc", "Ｆ８キー押下 Start")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The visible tab index plus CST_SEC_DISEASE is the section: tab 0 runs disease and
            ' tab 5 runs introduction. SelTabProc returns early if no search has run yet.
            Call SelTabProc(tab133MAX020F010.SelectedIndex + CST_SEC_DISEASE)
            ' True is returned whenever SelTabProc finishes without an exception, even when it
            ' counted nothing.
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

End Class
