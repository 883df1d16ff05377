Option Strict Off
Option Explicit On

Imports XCM
Imports XSP

Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

#Region "列挙体"
    ''' <summary>
    ''' 起動時に開く処理（タブ）。LSR の検索結果から開く場合に指定します。
    ''' </summary>
    Public Enum ENUM_PROCESS
        '指定なし（明細登録）
        eNone = 0
        '貸出
        eLending = 1
        '返却
        eReturn = 2
        '更新
        eUpdate = 3
    End Enum

    ''' <summary>
    ''' 更新状況
    ''' </summary>
    Enum ENUM_UPDATED
        '未更新
        UnUpdated = 0
        '更新済
        Updated = 1
        '更新エラー
        UpdateError = 9
    End Enum
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' メニューから開く場合
    ''' </summary>
    Public Sub New()
        ' Opening from the menu goes through the same constructor with search number 0, no process
        ' and no item code. All the setup below therefore runs on both paths.
        Me.New(0, ENUM_PROCESS.eNone, Nothing)
    End Sub

    ''' <summary>
    ''' 検索結果（LTT_RESULT_INFO）から開く場合
    ''' </summary>
    ''' <param name="iSearch_No">検索No（0 の場合はメニューからと同じ）</param>
    ''' <param name="eProcess">開く処理</param>
    ''' <param name="strMngItem_Cd">管理物コード（更新のみ）</param>
    Public Sub New(ByVal iSearch_No As Integer, ByVal eProcess As ENUM_PROCESS, ByVal strMngItem_Cd As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        piSearch_No = iSearch_No
        ' pProcess is read when the form is shown. It chooses the starting tab, and when
        ' piSearch_No is above 0 it also chooses which search results are loaded.
        pProcess = eProcess
        ' The item code is used only when pProcess is eUpdate. initScreen then selects it on the
        ' update tab's combo in place of the default.
        pstrMngItem_Cd = strMngItem_Cd

        '前回値を保存するコントロール
        LastValueCtl = New String() {"rdo067PRINELIN010F010", "rdo068PRINELIN010F010", "rdo074PRINELIN010F010", "rdo075PRINELIN010F010", _
                                     "rdo146PRINELIN010F010", "rdo147PRINELIN010F010", "rdo155PRINELIN010F010", "rdo156PRINELIN010F010", _
                                     "rdo191PRINELIN010F010", "rdo192PRINELIN010F010", "rdo198PRINELIN010F010", "rdo199PRINELIN010F010", _
                                     "rdo269PRINELIN010F010", "rdo270PRINELIN010F010", "rdo276PRINELIN010F010", "rdo277PRINELIN010F010", _
                                     "rdo339PRINELIN010F010", "rdo340PRINELIN010F010", "rdo348PRINELIN010F010", "rdo349PRINELIN010F010", _
                                     "rdo480PRINELIN010F010", "rdo481PRINELIN010F010", "rdo486PRINELIN010F010", "rdo487PRINELIN010F010", _
                                     "rdo489PRINELIN010F010", "rdo490PRINELIN010F010", "chk491PRINELIN010F010"}

        '名称列の並べ替えはコード列で行う（同じ位置が対になる）
        SortBefore = New String() {"BORROWER_NM", "DIV1_RNM", "DIV2_RNM", "LCT_NM", "LENDAIM_RNM", "MNGITEM_RNM", "MNGSTATUS_RNM", "STAFFDIV_RNM", "KEEPLCT_RNM", "STAFF_NM"}
        ' SortAfter is paired with SortBefore by index in setGridSortCriteria, so both arrays must
        ' keep the same length and order. For example, STAFF_NM at index 9 is sorted by DOCTOR_CD.
        SortAfter = New String() {"BORROWER_CD", "DIV1_CD", "DIV2_CD", "LCT_CD", "LENDAIM_CD", "MNGITEM_CD", "MNGSTATUS_CD", "STAFFDIV_CD", "KEEPLCT_CD", "DOCTOR_CD"}

        '表示項目選択で設定しない列（管理物・区分）
        NotSetClm_AddMeisai = New String() {COL_ADDM_MNGITEM_RNM, COL_ADDM_DIV1_RNM, COL_ADDM_DIV2_RNM}
        ' FormClosing passes each grid's list from here to exeUpdDispClm along with that grid. The
        ' receive, lend and update lists also name their trash-can column.
        NotSetClm_Rcv = New String() {COL_RECV_MNGITEM_RNM, COL_RECV_DIV1_RNM, COL_RECV_DIV2_RNM, COL_RECV_TRUSHCAN}
        NotSetClm_Lend = New String() {COL_LEND_MNGITEM_RNM, COL_LEND_DIV1_RNM, COL_LEND_DIV2_RNM, COL_LEND_TRUSHCAN}
        NotSetClm_Upd = New String() {COL_MUPD_MNGITEM_RNM, COL_MUPD_DIV1_RNM, COL_MUPD_DIV2_RNM, COL_MUPD_TRUSHCAN}
        NotSetClm_Mng = New String() {CST_CLM_DGV386_MNGITEM, CST_CLM_DGV386_KBN1, CST_CLM_DGV386_KBN2}

        'グリッドスタイル
        CR_DEFAULTFORECOLOR = SystemColors.ControlText
        ' These colours are used by the grid code in this form. setUpdatedColor uses
        ' CR_UPDATEDBACKCOLOR, CR_UPDATEERRORBACKCOLOR, CR_DISABLEFORECOLOR and
        ' CR_DEFAULTFORECOLOR as row text colours.
        CR_NEEDFORECOLOR = XCM.clsConst.CST_REQUIRED_COLOR
        CR_DISABLEFORECOLOR = SystemColors.ControlDark
        CR_CHKDISABLEDFORECOLOR = Color.DarkGray
        CR_DEFAULTBACKCOLOR = SystemColors.Control
        CR_UPDATEDBACKCOLOR = Color.Blue
        CR_UPDATEERRORBACKCOLOR = Color.Red
        CR_TRANSPARENTBACKCOLOR = XCM.clsConst.CST_AICON_COLOR
        CR_INPUTAGREEMENTBACKCOLOR = Color.LightGray

        ' ReDim gives csSelected three elements, indexes 0 to 2.
        ReDim csSelected(2)

        'イベントの接続
        AddHandler Me.Load, AddressOf PRINELIN010F010_Load
    End Sub
#End Region

End Class
