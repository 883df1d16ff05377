'CLASS_DESCRIPTION:PRINELIN010F010画面 e-文書・ドキュメント管理システムにおける登録貸出画面を定義します
'UPDATE: 2012/11/30 自動印刷機能の追加
'UPDATE: 2012/12/3 ラジオボタン初期表示（編集か表示かの判断）と初期表示処理の連携
'UPDATE: 2013/6/17 分冊操作履歴１行だけ選択できるよう、複数選択禁止の設定を追加
'UPDATE: 2013/7/4 追加、貸出の選択値の設定でcmb026PRINELIN010F010_SelectedValueChanged内で代入していた処理をDefaultText_GotFocus内に移動
'UPDATE: 2013/7/23 印刷形式初期表示 HIDEの場合は常に印刷無し、HIDE以外は残す
'                  がん連携対応[PrevBeforeValue]
'                  データグリッドプロパティの固定
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Its name equals COL_LEND_TRUSHCAN, so looking up that constant in the lending grid's Columns
    ''' collection returns this column. Without WithEvents, its events can only be wired with
    ''' AddHandler, not with a Handles clause.
    ''' </summary>
    Friend c14104PRINELIN010F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    ''' <summary>
    ''' Declared without WithEvents like c14104PRINELIN010F010, so Handles cannot name it.
    ''' COL_BACK_TRUSHCAN points at it. In this grid the image button sits at position 15 of the
    ''' name, not 14 as in the other grids.
    ''' </summary>
    Friend c15178PRINELIN010F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    ''' <summary>
    ''' Its name equals COL_MUPD_TRUSHCAN. It is the image button column of the volume operation
    ''' history grid (grid number 220), and it is also declared without WithEvents.
    ''' </summary>
    Friend c14220PRINELIN010F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    ''' <summary>
    ''' Its name equals COL_LUPD_TRUSHCAN, the image button column of the lending history grid (grid
    ''' number 297).
    ''' </summary>
    Friend c14297PRINELIN010F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    ''' <summary>
    ''' Its name equals COL_RECV_TRUSHCAN, the image button column of the return grid (grid number
    ''' 420).
    ''' </summary>
    Friend c14420PRINELIN010F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    ''' <summary>
    ''' Its name equals COL_RECV_RCVLAST_DATE. Unlike the image button columns above, it is declared
    ''' WithEvents, so a Handles clause can name it.
    ''' </summary>
    Friend WithEvents c29420PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Its name equals COL_RECV_RCVSTAFF_NM. Columns c28 to c30 exist only in the return grid's
    ''' constants; no other grid defines them.
    ''' </summary>
    Friend WithEvents c30420PRINELIN010F010 As System.Windows.Forms.DataGridViewTextBoxColumn

    'Manager
    Private cliCom As XSP.clsCom
    ''' <summary>
    ''' Same type as cliPRINELIN_MNGITEM but a separate field. Assigning one leaves the other
    ''' unchanged.
    ''' </summary>
    Private cliMngItem As XSP.clsLTM_MNGITEM
    ''' <summary>
    ''' cliXTMStaff and cliStaff have different types (clsXTM_STAFF and clsStaff), so one cannot be
    ''' swapped for the other.
    ''' </summary>
    Private cliXTMStaff As XSP.clsXTM_STAFF
    Private cliStaff As XSP.clsStaff
    Private cliLFI As XSP.clsLTM_LENDFREEITEM
    Private cliLendCmb As XSP.clsLTM_LENDCMB
    Private cliMngItemMngStatus As XSP.clsLTM_MNGITEMMNGSTATUS
    Private cliLendAim As XSP.clsLTM_LENDAIM
    Private cliMngItemLct As XSP.clsLTM_MNGITEMLCT
    ''' <summary>
    ''' cliStatus has the same type as cliMngItemMngStatus but is a separate field. An object
    ''' assigned to one is not seen through the other.
    ''' </summary>
    Private cliStatus As XSP.clsLTM_MNGITEMMNGSTATUS
    Private cliKeepLct As XSP.clsLTM_MNGITEMKEEPLCT
    Private cliDiv1 As XSP.clsLTM_DIV1
    Private cliDiv2 As XSP.clsLTM_DIV2
    ''' <summary>
    ''' This is one of two manager fields typed from the XCM namespace rather than XSP; cliBmp is
    ''' the other.
    ''' </summary>
    Private cliBasicInfo As XCM.clsXTI_BASICINFO
    Private cliMngItemInfo As XSP.clsLTI_MNGITEMINFO
    Private cliGridSort As XSP.clsGridSort
    Private cliBmp As XCM.clsBmp
    Private cliXTM_ITMSEL_LIST As XSP.clsXTM_ITMSEL_LIST
    Private cliComboCom As XSP.clsComboCom
    ''' <summary>
    ''' It is paired with frmPRINELIN010F020. Both stay Nothing until assigned, so any access needs
    ''' a Nothing check or a prior assignment.
    ''' </summary>
    Private cliPRINELIN010F020 As clsPRINELIN010F020
    Private pMngItmNone As Boolean                  '管理項目なしの場合はTrue
    Private frmPRINELIN010F020 As PRINELIN010F020
    Private frmXSP070F010 As XSP.XSP070F010
    Private frmPRINELIN010F050 As PRINELIN010F050
    Private frmPRINELIN010F060 As PRINELIN010F060
    Private frmPRINELIN010F110 As PRINELIN010F110
    Private frmXSP040F010 As XSP.XSP040F010
    Private frmBCP020F010 As BCP.BCP020F010
    ''' <summary>
    ''' It is an untyped ArrayList, so each element comes back as Object and must be cast by whoever
    ''' reads it.
    ''' </summary>
    Private retArData As ArrayList '戻り値
    ''' <summary>
    ''' As a field of enum type, it holds the enum's zero value until it is assigned.
    ''' </summary>
    Private retStrExeFlg As XCM.frmBase.Enum_FormReturn '戻り値
    ''' <summary>
    ''' Booleans start as False. pbProcDivUpd and pbCheckSkip therefore have no effect until
    ''' something sets them.
    ''' </summary>
    Private pbProcDivUpd As Boolean 'I-022
    Private pbCheckSkip As Boolean 'I-022

#Region "追加メンバー"
    ''' <summary>
    ''' This is a separate field from pstrMngItem_Cd and rMngItem_CD. VB names are case-insensitive,
    ''' so a new field that differs from any of these only by letter case would not compile.
    ''' </summary>
    Private pstrSaveMngItem_CD As String  'UPDATE 2012/11/30

    '分冊押下時の項目格納用のデータテーブル
    Private pdtAddMeisai As DataTable

    '返却押下時の項目格納用のデータテーブル
    Private pdtRcv As DataTable

    '貸出押下時の項目格納用のデータテーブル
    Private pdtLend As DataTable

    '次貸出押下時の項目格納用のデータテーブル
    Private pdtBack As DataTable
    ''' <summary>
    ''' Unlike pdtAddMeisai, pdtRcv, pdtLend and pdtBack, it has no comment of its own. Its name
    ''' matches the arXTM_ITEMLIST_Upd and arXTM_SELECTLIST_Upd pair.
    ''' </summary>
    Private pdtUpd As DataTable
    ''' <summary>
    ''' It is kept apart from pdtLend, so changes to one table are not reflected in the other.
    ''' </summary>
    Private pdtLendUpd As DataTable

    ''' <summary>
    ''' It stays Nothing until assigned. Reading Rows or Columns before then raises
    ''' NullReferenceException.
    ''' </summary>
    Private pdtMngItem As DataTable
    'UPDATE 2012/11/1
    'DataTable管理事項拡張のため
    Private pdtDoctor As DataTable
    ''' <summary>
    ''' It is a separate table from pdtDoctor, even though both are DataTables loaded for staff-like
    ''' lookups by name.
    ''' </summary>
    Private pdtStaff As DataTable

    ''' <summary>
    ''' Its name mirrors the manager field cliLFI of type clsLTM_LENDFREEITEM.
    ''' </summary>
    Private pdtLendFreeItem As DataTable
    ''' <summary>
    ''' pdtLendCmb3, pdtLendCmb4 and pdtLendCmb are three independent tables, and all share the
    ''' single manager field cliLendCmb by name.
    ''' </summary>
    Private pdtLendCmb3 As DataTable
    ''' <summary>
    ''' It is independent of pdtLendCmb3. Filling one does not fill the other.
    ''' </summary>
    Private pdtLendCmb4 As DataTable
    ''' <summary>
    ''' Its name matches the clsLTM_MNGITEMMNGSTATUS managers, cliMngItemMngStatus and cliStatus.
    ''' </summary>
    Private pdtMngStatus As DataTable
    ''' <summary>
    ''' Its name mirrors cliLendAim of type clsLTM_LENDAIM.
    ''' </summary>
    Private pdtLendAim As DataTable
    ''' <summary>
    ''' Its name mirrors cliMngItemLct of type clsLTM_MNGITEMLCT.
    ''' </summary>
    Private pdtMngItemLct As DataTable
    ''' <summary>
    ''' It is paired by name with cliDiv1, and pdtDiv2 is paired with cliDiv2.
    ''' </summary>
    Private pdtDiv1 As DataTable
    Private pdtDiv2 As DataTable
    ''' <summary>
    ''' It is a distinct table from pdtLendCmb3 and pdtLendCmb4 despite the shared prefix.
    ''' </summary>
    Private pdtLendCmb As DataTable
    ''' <summary>
    ''' Its name mirrors cliKeepLct of type clsLTM_MNGITEMKEEPLCT.
    ''' </summary>
    Private pdtKeepLct As DataTable
    'UPDATE 2012/11/07 キープ場所対応
    Private piSerial_No As Integer
    ''' <summary>
    ''' It starts as False, like every Boolean field here.
    ''' </summary>
    Private pbPatientEnter As Boolean
    ''' <summary>
    ''' Both enum fields come from XCM.clsConst and start at the enum's zero member until assigned.
    ''' </summary>
    Private pUseLendBarcode As XCM.clsConst.Enum_UseLendBarcode
    Private pDspLendBarcodePrint As XCM.clsConst.Enum_DspLendBarcodePrint
    ''' <summary>
    ''' An Integer field starts at 0, which is also a valid list index. A 0 here cannot be told
    ''' apart from a real first-item choice.
    ''' </summary>
    Private piDef_MngItemIndex As Integer
    'UPDATE 2012/10/17 分冊用前回値
    Private piPrevIndex As Integer

    ''' <summary>
    ''' pstrLendAim_Cd and pstrIssue_DT have Upd counterparts, pstrUpdLendAim_Cd and
    ''' pstrUpdIssue_DT, so the plain and update values are held separately.
    ''' </summary>
    Private pstrLendAim_Cd As String
    Private pstrIssue_DT As String
    ''' <summary>
    ''' It is kept apart from pstrLendAim_Cd, so each value must be set on its own.
    ''' </summary>
    Private pstrUpdLendAim_Cd As String
    Private pstrUpdIssue_DT As String
    '1000293 2012/07/06
    '有料品追加用の画面間受け渡し項目
    Friend rMngItem_CD As String
    ''' <summary>
    ''' It is Friend like rMngItem_CD. As an Integer it reads 0 until assigned.
    ''' </summary>
    Friend rSerial_NO As Integer

    Private pdatLendBarcode As XSP.datLENDBARCODE 'UPDATE 2012/10/25
    ''' <summary>
    ''' As an array field without bounds, it is Nothing until ReDim or assignment. Indexing it first
    ''' raises NullReferenceException.
    ''' </summary>
    Private LastValueCtl() As String 'UPDATE 2012/11/30 画面項目ごとの最終値を格納し退避するためのメンバー
    'I-022 start
    Private ReadOnly SortBefore() As String
    ''' <summary>
    ''' A ReadOnly field can be assigned only in its declaration or in a constructor. Neither
    ''' SortBefore nor SortAfter has an initializer here.
    ''' </summary>
    Private ReadOnly SortAfter() As String
    'I-022 end

    '貸出データ
    Private datLendUpd As datPRINELIN010F010_KasidasiUpd

    ''' <summary>
    ''' The array is Nothing until it is dimensioned.
    ''' </summary>
    Private csSelected() As DataGridViewCellStyle
    ''' <summary>
    ''' These cs ArrayLists are untyped. Elements read from them are Object and need casting to
    ''' their real type.
    ''' </summary>
    Private csMngStatusIndex As ArrayList
    Private csMngStatus As ArrayList
    Private csRowIndex As ArrayList
    Private csRowEnabled As ArrayList
    Private csRowDisabled As ArrayList

#End Region

    '追加部分
    Private piSearch_No As Integer
    ''' <summary>
    ''' It holds ENUM_PROCESS's zero member until assigned.
    ''' </summary>
    Private pProcess As ENUM_PROCESS
    ''' <summary>
    ''' It is the third management-item code field, alongside pstrSaveMngItem_CD and rMngItem_CD.
    ''' Each must be kept up to date on its own.
    ''' </summary>
    Private pstrMngItem_Cd As String
    Private pbExclusive As Boolean

    '追加部分
    Private pbLoadLastValue As Boolean
    ''' <summary>
    ''' It starts as False, like pbLoadLastValue.
    ''' </summary>
    Private pbSetData As Boolean

    '追加部分
    Private phtMngItemRetValue As Hashtable
    ''' <summary>
    ''' It starts as False, so the first check sees "not executed".
    ''' </summary>
    Private pbAddMeisaiExecuted As Boolean

    '追加部分
    Private arXTM_ITEMLIST_AddMeisai As ArrayList
    ''' <summary>
    ''' Every screen area uses an ITEMLIST/SELECTLIST pair of ArrayLists: AddMeisai, Rcv, Lend, Upd
    ''' and Mng.
    ''' </summary>
    Private arXTM_SELECTLIST_AddMeisai As ArrayList

    ''' <summary>
    ''' This is the Rcv pair, separate from the AddMeisai pair above it.
    ''' </summary>
    Private arXTM_ITEMLIST_Rcv As ArrayList
    Private arXTM_SELECTLIST_Rcv As ArrayList

    ''' <summary>
    ''' This is the Lend pair; there is no pair named for pdtBack.
    ''' </summary>
    Private arXTM_ITEMLIST_Lend As ArrayList
    Private arXTM_SELECTLIST_Lend As ArrayList

    ''' <summary>
    ''' This is the Upd pair, matching pdtUpd by name.
    ''' </summary>
    Private arXTM_ITEMLIST_Upd As ArrayList
    Private arXTM_SELECTLIST_Upd As ArrayList

    ''' <summary>
    ''' Both Require fields are Strings and stay Nothing until assigned.
    ''' </summary>
    Private pstrBorrower_Cd_Require As String
    Private pstrLct_Cd_Require As String

    Private cliPRINELIN_MNGITEM As XSP.clsLTM_MNGITEM

    '追加部分
    Private arXTM_ITEMLIST_Mng As ArrayList
    ''' <summary>
    ''' It completes the Mng ITEMLIST/SELECTLIST pair.
    ''' </summary>
    Private arXTM_SELECTLIST_Mng As ArrayList

#Region "スプリットコンテナ関連"
    'フォームサイズ変更前のパネル2ディスタンス値
    Private piPanel2MinSize As Integer

    'フォーム表示時保持スプリットコンテナディスタンス値格納用
    Private piSplitterDistance As Integer
    ''' <summary>
    ''' pSelValuePatientNo and pSelValueMngitemCd are Strings, while pSelValueSerialNo is an
    ''' Integer, so the three have different defaults: Nothing versus 0.
    ''' </summary>
    Private pSelValuePatientNo As String
    Private pSelValueMngitemCd As String
    Private pSelValueSerialNo As Integer
    ''' <summary>
    ''' piSavedSplitterDistance, piIniSplitterDistance and piSplitterDistance are three independent
    ''' distance values.
    ''' </summary>
    Private piSavedSplitterDistance As Integer
    Private piIniSplitterDistance As Integer
    Private piIniSelBtnLocation As Integer
#End Region

    'SpecialItems用メンバー
    Private SpecialItems As ArrayList

    ''' <summary>
    ''' データセットを基に帳票出力するか否かのフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private pPutReport As Boolean

    'UPDATE 2012/11/30 登録処理履歴タブ一覧　８０ピクセル高さ拡張対応
    Private pDgv420Height As Integer

    'UPDATE 2013/6/17 前回値選択時の前回値内容記憶エリア
    Private m_RcvMngItemCmbBeforeValue As String

    'アプリケーション内共通定数・列挙体をDEFINEした際の名称に合わせたもの
    'UPDATE 2013/09/02 外部キーID登録対応
    Private Const CST_PRIMESES_MEIINS_NO As Integer = 1            'DB登録実行時のメインセッション識別名（明細登録処理で使用）
    ''' <summary>
    ''' The five PRIMESES constants take the distinct values 1 to 5, so each of them names a
    ''' different session.
    ''' </summary>
    Private Const CST_PRIMESES_LED_NO As Integer = 2 'DB登録実行時のメインセッション識別名（貸出）
    Private Const CST_PRIMESES_BAK_NO As Integer = 3 'DB登録実行時のメインセッション識別名（返却）
    Private Const CST_PRIMESES_MEIUPD_NO As Integer = 4         'DB登録実行時のメインセッション識別名（明細更新処理で使用）
    ''' <summary>
    ''' This is the highest of the values, 5. A new session constant would need a value not already
    ''' taken.
    ''' </summary>
    Private Const CST_PRIMESES_LEDUPD_NO As Integer = 5            'DB登録実行時のメインセッション識別名（貸出更新処理で使用）

    'この画面から立ち上げる可能性のある子画面の画面ID（親子関係を保持する画面IDとして使用）
    Private Const CST_SHOW_PRINELIN010F020_ID As String = "PRINELIN010F020"   '明細画面
    ''' <summary>
    ''' Each ID is spelled the same as the form class it names, for example PRINELIN010F020 and
    ''' XSP.XSP070F010. They are plain strings, so renaming a form class does not change them.
    ''' </summary>
    Private Const CST_SHOW_XSP070F010_ID As String = "XSP070F010"   '検索画面
    ''' <summary>
    ''' It is paired with the frmPRINELIN010F050 field declared above.
    ''' </summary>
    Private Const CST_SHOW_PRINELIN010F050_ID As String = "PRINELIN010F050"   '貸出画面
    Private Const CST_SHOW_PRINELIN010F060_ID As String = "PRINELIN010F060"   '返却確認画面
    ''' <summary>
    ''' Unlike F050, F060 and F110, this class declares no form field of type PRINELIN010F090.
    ''' </summary>
    Private Const CST_SHOW_PRINELIN010F090_ID As String = "PRINELIN010F090"   '返却画面
    ''' <summary>
    ''' This class also declares no form field of type XSP020F010.
    ''' </summary>
    Private Const CST_SHOW_XSP020F010_ID As String = "XSP020F010"   '参照画面
    Private Const CST_SHOW_PRINELIN010F110_ID As String = "PRINELIN010F110"   '自動検索画面
    ''' <summary>
    ''' It is paired with the frmXSP040F010 field.
    ''' </summary>
    Private Const CST_SHOW_XSP040F010_ID As String = "XSP040F010"   '有料品追加画面

    '色決定　共通色定義
    '通常
    Private CR_DEFAULTFORECOLOR As Color
    '必須
    Private CR_NEEDFORECOLOR As Color
    '無効
    Private CR_DISABLEFORECOLOR As Color
    'チェックボックス無効 'IMP 20140729
    Private CR_CHKDISABLEDFORECOLOR As Object
    '通常
    Private CR_DEFAULTBACKCOLOR As Color
    '更新済
    Private CR_UPDATEDBACKCOLOR As Color        'この画面内で使用
    '更新エラー    'この画面内で使用
    Private CR_UPDATEERRORBACKCOLOR As Color
    '透明色
    Private CR_TRANSPARENTBACKCOLOR As Color

    '共通使用 UPDATE 2013/09/02　コントロールテキスト定数
    Private Const DIV1_TEXT As String = "区分１"
    Private Const DIV2_TEXT As String = "区分２"
    Private Const DATE1_TEXT As String = "日付１"
    Private Const DATE2_TEXT As String = "日付２"
    ''' <summary>
    ''' BYOREKI_NO_TEXT and BYOREKITITLE_INIT are separate constants that hold the same text, "物番号".
    ''' Changing one does not change the other.
    ''' </summary>
    Private Const BYOREKI_NO_TEXT As String = "物番号"
    Private Const MNG_CMB1_TEXT As String = "コンボ１"
    Private Const MNG_CMB2_TEXT As String = "コンボ２"
    Private Const MNG_TEXT1_TEXT As String = "テキスト１"
    Private Const MNG_TEXT2_TEXT As String = "テキスト２"
    Private Const MNG_TEXT3_TEXT As String = "テキスト３"
    Private Const MNG_CHK1_TEXT As String = "チェック１"
    Private Const MNG_CHK2_TEXT As String = "チェック２"
    Private Const MNG_CHK3_TEXT As String = "チェック３"
    Private Const MNG_CHK4_TEXT As String = "チェック４"

    ''' <summary>
    ''' These circled digits ①–④ are short labels alongside the MNG_CHK texts.
    ''' </summary>
    Private Const MNG_CHK1_TEXT1 As String = "①"
    Private Const MNG_CHK2_TEXT1 As String = "②"
    Private Const MNG_CHK3_TEXT1 As String = "③"
    Private Const MNG_CHK4_TEXT1 As String = "④"

    '明細に使用  UPDATE 2013/09/02　コントロールテキスト定数の見直し
    Private Const BUTTON_LEND As String = "貸出" + vbNewLine + "(F7)"
    ''' <summary>
    ''' It shares the "(F7)" suffix with BUTTON_LEND. vbNewLine splits each label onto two lines.
    ''' </summary>
    Private Const BUTTON_NEXTLEND As String = "次貸出" + vbNewLine + "(F7)"
    Private Const BUTTON_ADDMEISAI As String = "↓登録"
    Private Const BUTTON_BUNSATSU As String = "分冊"

    '更新  UPDATE 2013/09/02
    Private Const C_PROCDIV_UPD As String = "更"

    '共通使用 UPDATE 2013/09/02
    Private Const CL_FIXED_CD1 As String = "FIXED_CD1"
    ''' <summary>
    ''' This is the second of the two fixed-code column names.
    ''' </summary>
    Private Const CL_FIXED_CD2 As String = "FIXED_CD2"

    Private Const VOLUMEKEY_NONE As String = ""

    Private Const GRID_TITLE As String = "一覧"
    Private Const STAFF_TEXT_TITLE As String = "氏名"
    ''' <summary>
    ''' It is a title string like STAFF_TEXT_TITLE.
    ''' </summary>
    Private Const LCT_TEXT_TITLE As String = "名"

    '追加グリッド関連の定数
    Private Const COL_ADDM_SELECTED As String = "c01063PRINELIN010F010"
    ''' <summary>
    ''' Every column name follows "c" + two-digit column + three-digit grid number +
    ''' "PRINELIN010F010". This add grid is number 063.
    ''' </summary>
    Private Const COL_ADDM_MNGITEM_RNM As String = "c02063PRINELIN010F010"
    Private Const COL_ADDM_PATIENT_NO As String = "c03063PRINELIN010F010"
    Private Const COL_ADDM_BYOREKI_NO As String = "c04063PRINELIN010F010"
    Private Const COL_ADDM_DIV1_RNM As String = "c06063PRINELIN010F010"
    Private Const COL_ADDM_DIV2_RNM As String = "c07063PRINELIN010F010"
    Private Const COL_ADDM_DATE1 As String = "c08063PRINELIN010F010"
    Private Const COL_ADDM_DATE2 As String = "c09063PRINELIN010F010"
    Private Const COL_ADDM_STAFF_NM As String = "c10063PRINELIN010F010"
    Private Const COL_ADDM_MNGSTATUS_RNM As String = "c11063PRINELIN010F010"
    ''' <summary>
    ''' In this grid MNGITEM_CD is c14 and SERIAL_NO is c15. In the volume history grid MNGITEM_CD
    ''' is c15 and SERIAL_NO is c17, so column numbers differ between grids.
    ''' </summary>
    Private Const COL_ADDM_MNGITEM_CD As String = "c14063PRINELIN010F010"
    Private Const COL_ADDM_SERIAL_NO As String = "c15063PRINELIN010F010"
    Private Const COL_ADDM_UPDATED As String = "c16063PRINELIN010F010"
    Private Const COL_ADDM_MNGSTATUS_CD As String = "c17063PRINELIN010F010"
    ''' <summary>
    ''' The combo, text and check columns run from c21 to c29 here. The numbering skips 05, 12, 13
    ''' and 18 to 20.
    ''' </summary>
    Private Const COL_ADDM_MNGITEMCMB1 As String = "c21063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMCMB2 As String = "c22063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMTEXT1 As String = "c23063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMTEXT2 As String = "c24063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMCHK1 As String = "c25063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMCHK2 As String = "c26063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMCHK3 As String = "c27063PRINELIN010F010"
    Private Const COL_ADDM_MNGITEMCHK4 As String = "c28063PRINELIN010F010"
    Private Const COL_ADDM_REMARKS As String = "c29063PRINELIN010F010"

    ''' <summary>
    ''' This is grid 386. Its check columns (c10–c13) come before its combo columns (c16–c17), which
    ''' is the reverse of the other grids.
    ''' </summary>
    Private Const COL_ADDED_BYOREKI_NO As String = "c02386PRINELIN010F010"
    Private Const COL_ADDED_DIV1_RNM As String = "c03386PRINELIN010F010"
    Private Const COL_ADDED_DIV2_RNM As String = "c04386PRINELIN010F010"
    Private Const COL_ADDED_MNGSTATUS_RNM As String = "c05386PRINELIN010F010"
    Private Const COL_ADDED_DATE1 As String = "c07386PRINELIN010F010"
    Private Const COL_ADDED_DATE2 As String = "c08386PRINELIN010F010"
    Private Const COL_ADDED_STAFF_NM As String = "c09386PRINELIN010F010"
    ''' <summary>
    ''' COL_ADDED_MNGITEMCMB1 is c16, but the add grid's COL_ADDM_MNGITEMCMB1 is c21.
    ''' </summary>
    Private Const COL_ADDED_MNGITEMCMB1 As String = "c16386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMCMB2 As String = "c17386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMTEXT1 As String = "c18386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMTEXT2 As String = "c19386PRINELIN010F010"
    ''' <summary>
    ''' The check columns are declared after the text columns, but their numbers, c10 to c13, are
    ''' lower.
    ''' </summary>
    Private Const COL_ADDED_MNGITEMCHK1 As String = "c10386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMCHK2 As String = "c11386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMCHK3 As String = "c12386PRINELIN010F010"
    Private Const COL_ADDED_MNGITEMCHK4 As String = "c13386PRINELIN010F010"
    Private Const COL_ADDED_REMARKS As String = "c14386PRINELIN010F010"

    '返却グリッド関連の定数
    Private Const COL_RECV_SELECTED As String = "c01420PRINELIN010F010"
    Private Const COL_RECV_MNGITEM_RNM As String = "c02420PRINELIN010F010"
    Private Const COL_RECV_PATIENT_NO As String = "c03420PRINELIN010F010"
    Private Const COL_RECV_BYOREKI_NO As String = "c04420PRINELIN010F010"
    Private Const COL_RECV_DIV1_RNM As String = "c06420PRINELIN010F010"
    Private Const COL_RECV_DIV2_RNM As String = "c07420PRINELIN010F010"
    Private Const COL_RECV_DATE1 As String = "c08420PRINELIN010F010"
    Private Const COL_RECV_DATE2 As String = "c09420PRINELIN010F010"
    Private Const COL_RECV_STAFF_NM As String = "c10420PRINELIN010F010"
    Private Const COL_RECV_MNGSTATUS_RNM As String = "c11420PRINELIN010F010"
    ''' <summary>
    ''' It equals the name of the c14420PRINELIN010F010 field declared above.
    ''' </summary>
    Private Const COL_RECV_TRUSHCAN As String = "c14420PRINELIN010F010"
    Private Const COL_RECV_MNGITEM_CD As String = "c15420PRINELIN010F010"
    Private Const COL_RECV_UPDATED As String = "c16420PRINELIN010F010"
    ''' <summary>
    ''' SERIAL_NO here is c17, with MNGSTATUS_CD after it at c18. The add grid has SERIAL_NO at c15.
    ''' </summary>
    Private Const COL_RECV_SERIAL_NO As String = "c17420PRINELIN010F010"
    Private Const COL_RECV_MNGSTATUS_CD As String = "c18420PRINELIN010F010"
    ''' <summary>
    ''' In this grid the two combo columns are c19 and c20. The lending, volume history and add
    ''' grids use c21 and c22, and dgv386 uses c16 and c17. For example, MNGITEMCMB1 is
    ''' "c19420PRINELIN010F010" here but "c21104PRINELIN010F010" for lending. A name cannot be built from
    ''' another grid's name by swapping only the grid number.
    ''' </summary>
    Private Const COL_RECV_MNGITEMCMB1 As String = "c19420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMCMB2 As String = "c20420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMTEXT1 As String = "c21420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMTEXT2 As String = "c22420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMCHK1 As String = "c23420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMCHK2 As String = "c24420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMCHK3 As String = "c25420PRINELIN010F010"
    Private Const COL_RECV_MNGITEMCHK4 As String = "c26420PRINELIN010F010"
    Private Const COL_RECV_REMARKS As String = "c27420PRINELIN010F010"
    ''' <summary>
    ''' Columns c28 to c30 exist only in the return grid; c29 and c30 are the WithEvents text
    ''' columns.
    ''' </summary>
    Private Const COL_RECV_RCVFIRST_DATE As String = "c28420PRINELIN010F010"
    Private Const COL_RECV_RCVLAST_DATE As String = "c29420PRINELIN010F010"
    Private Const COL_RECV_RCVSTAFF_NM As String = "c30420PRINELIN010F010"

    '貸出グリッド関連の定数
    Private Const COL_LEND_SELECTED As String = "c01104PRINELIN010F010"
    ''' <summary>
    ''' The lending grid skips c02, so MNGITEM_RNM is c03 and PATIENT_NO is c04. The return grid has
    ''' them at c02 and c03.
    ''' </summary>
    Private Const COL_LEND_MNGITEM_RNM As String = "c03104PRINELIN010F010"
    Private Const COL_LEND_PATIENT_NO As String = "c04104PRINELIN010F010"
    Private Const COL_LEND_BYOREKI_NO As String = "c05104PRINELIN010F010"
    Private Const COL_LEND_DIV1_RNM As String = "c07104PRINELIN010F010"
    Private Const COL_LEND_DIV2_RNM As String = "c08104PRINELIN010F010"
    Private Const COL_LEND_DATE1 As String = "c09104PRINELIN010F010"
    Private Const COL_LEND_DATE2 As String = "c10104PRINELIN010F010"
    ''' <summary>
    ''' There is no staff-name constant for this grid, and MNGSTATUS_RNM takes c11.
    ''' </summary>
    Private Const COL_LEND_MNGSTATUS_RNM As String = "c11104PRINELIN010F010"
    Private Const COL_LEND_TRUSHCAN As String = "c14104PRINELIN010F010"
    Private Const COL_LEND_MNGITEM_CD As String = "c15104PRINELIN010F010"
    Private Const COL_LEND_UPDATED As String = "c16104PRINELIN010F010"
    ''' <summary>
    ''' LENDCAP is defined only in the lending grid.
    ''' </summary>
    Private Const COL_LEND_LENDCAP As String = "c17104PRINELIN010F010"
    Private Const COL_LEND_MNGSTATUS_CD As String = "c18104PRINELIN010F010"
    ''' <summary>
    ''' SERIAL_NO here is c19, after MNGSTATUS_CD at c18.
    ''' </summary>
    Private Const COL_LEND_SERIAL_NO As String = "c19104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCMB1 As String = "c21104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCMB2 As String = "c22104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMTEXT1 As String = "c23104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMTEXT2 As String = "c24104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCHK1 As String = "c25104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCHK2 As String = "c26104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCHK3 As String = "c27104PRINELIN010F010"
    Private Const COL_LEND_MNGITEMCHK4 As String = "c28104PRINELIN010F010"
    Private Const COL_LEND_REMARKS As String = "c29104PRINELIN010F010"

    '返却確認グリッド関連の定数
    Private Const COL_BACK_SELECTED As String = "c01178PRINELIN010F010"
    ''' <summary>
    ''' The return-confirm grid (178) defines only eight columns. BYOREKI_NO is c05, as in the
    ''' lending grid.
    ''' </summary>
    Private Const COL_BACK_BYOREKI_NO As String = "c05178PRINELIN010F010"
    Private Const COL_BACK_DIV1_RNM As String = "c07178PRINELIN010F010"
    Private Const COL_BACK_DIV2_RNM As String = "c08178PRINELIN010F010"
    ''' <summary>
    ''' MNGSTATUS_RNM is c13 here, but c11 in the return, lending, add and volume history grids.
    ''' </summary>
    Private Const COL_BACK_MNGSTATUS_RNM As String = "c13178PRINELIN010F010"
    Private Const COL_BACK_TRUSHCAN As String = "c15178PRINELIN010F010"
    ''' <summary>
    ''' MNGITEM_CD is c16 here because TRUSHCAN takes c15.
    ''' </summary>
    Private Const COL_BACK_MNGITEM_CD As String = "c16178PRINELIN010F010"
    Private Const COL_BACK_UPDATED As String = "c17178PRINELIN010F010"
    Private Const COL_BACK_MNGSTATUS_CD As String = "c18178PRINELIN010F010"

    '分冊操作履歴グリッド関連の定数
    Private Const COL_MUPD_SELECTED As String = "c01220PRINELIN010F010"
    ''' <summary>
    ''' Volume history (220) uses the same column numbers as the add grid from c02 to c11 and from
    ''' c21 to c29. Only the middle block differs.
    ''' </summary>
    Private Const COL_MUPD_MNGITEM_RNM As String = "c02220PRINELIN010F010"
    Private Const COL_MUPD_PATIENT_NO As String = "c03220PRINELIN010F010"
    Private Const COL_MUPD_BYOREKI_NO As String = "c04220PRINELIN010F010"
    Private Const COL_MUPD_DIV1_RNM As String = "c06220PRINELIN010F010"
    Private Const COL_MUPD_DIV2_RNM As String = "c07220PRINELIN010F010"
    Private Const COL_MUPD_DATE1 As String = "c08220PRINELIN010F010"
    Private Const COL_MUPD_DATE2 As String = "c09220PRINELIN010F010"
    Private Const COL_MUPD_STAFF_NM As String = "c10220PRINELIN010F010"
    Private Const COL_MUPD_MNGSTATUS_RNM As String = "c11220PRINELIN010F010"
    Private Const COL_MUPD_TRUSHCAN As String = "c14220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEM_CD As String = "c15220PRINELIN010F010"
    Private Const COL_MUPD_UPDATED As String = "c16220PRINELIN010F010"
    ''' <summary>
    ''' SERIAL_NO is c17 here and MNGSTATUS_CD is c18, while the add grid has them at c15 and c17.
    ''' </summary>
    Private Const COL_MUPD_SERIAL_NO As String = "c17220PRINELIN010F010"
    Private Const COL_MUPD_MNGSTATUS_CD As String = "c18220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCMB1 As String = "c21220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCMB2 As String = "c22220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMTEXT1 As String = "c23220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMTEXT2 As String = "c24220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCHK1 As String = "c25220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCHK2 As String = "c26220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCHK3 As String = "c27220PRINELIN010F010"
    Private Const COL_MUPD_MNGITEMCHK4 As String = "c28220PRINELIN010F010"
    Private Const COL_MUPD_REMARKS As String = "c29220PRINELIN010F010"

    '貸出操作履歴グリッド関連の定数
    Private Const COL_LUPD_SELECTED As String = "c01297PRINELIN010F010"
    ''' <summary>
    ''' SLIP_CD takes c02 in lending history (297), which moves MNGITEM_RNM to c03, as in the
    ''' lending grid.
    ''' </summary>
    Private Const COL_LUPD_SLIP_CD As String = "c02297PRINELIN010F010"
    Private Const COL_LUPD_MNGITEM_RNM As String = "c03297PRINELIN010F010"
    Private Const COL_LUPD_PATIENT_NO As String = "c04297PRINELIN010F010"
    Private Const COL_LUPD_BYOREKI_NO As String = "c05297PRINELIN010F010"
    Private Const COL_LUPD_DIV1_RNM As String = "c07297PRINELIN010F010"
    Private Const COL_LUPD_DIV2_RNM As String = "c08297PRINELIN010F010"
    Private Const COL_LUPD_TRUSHCAN As String = "c14297PRINELIN010F010"
    Private Const COL_LUPD_MNGITEM_CD As String = "c15297PRINELIN010F010"
    Private Const COL_LUPD_UPDATED As String = "c16297PRINELIN010F010"
    ''' <summary>
    ''' Lending history stops at SERIAL_NO (c17) and has no combo, text or check columns.
    ''' </summary>
    Private Const COL_LUPD_SERIAL_NO As String = "c17297PRINELIN010F010"
    'UPDATE 2012/11/30 登録処理履歴のリターンサイン表示対応 START
    Private Const CST_PRINELIN010E020_Template As String = "PRINELIN010E020.xls"
    ''' <summary>
    ''' Both template names are plain .xls file names.
    ''' </summary>
    Private Const CST_PRINELIN010E030_Template As String = "PRINELIN010E030.xls"
    'UPDATE 2012/11/30 登録処理履歴のリターンサイン表示対応 END
    ''' <summary>
    ''' 伝票種類部外病歴登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_SLIP_CD_1 As String = "E"

#Region "グリッド設定関連"

    ''' <summary>
    ''' 分冊回収時設定なし列名一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_AddMeisai() As String

    ''' <summary>
    ''' 返却設定なし列名一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Rcv() As String

    ''' <summary>
    ''' 貸出設定なし列名一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Lend() As String

    ''' <summary>
    ''' 分冊名変更設定なし列名一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Upd() As String

    '共通色定義
    Private CR_INPUTAGREEMENTBACKCOLOR As Object
    '選択行(ライトグレー)

#End Region

#Region "追加項目列名"

    ''' <summary>
    ''' These values repeat the COL_ADDED_ constants column for column. CST_CLM_DGV386_KBN1 and
    ''' COL_ADDED_DIV1_RNM are both "c03386PRINELIN010F010", and CST_CLM_DGV386_COMBO1 and
    ''' COL_ADDED_MNGITEMCMB1 are both "c16386PRINELIN010F010". Renaming a column of this grid means
    ''' changing it in both sets.
    ''' </summary>
    Private Const CST_CLM_DGV386_KBN1 As String = "c03386PRINELIN010F010"
    Private Const CST_CLM_DGV386_KBN2 As String = "c04386PRINELIN010F010"
    Private Const CST_CLM_DGV386_DATE1 As String = "c07386PRINELIN010F010"
    Private Const CST_CLM_DGV386_DATE2 As String = "c08386PRINELIN010F010"
    Private Const CST_CLM_DGV386_STAFF_NM As String = "c09386PRINELIN010F010"
    Private Const CST_CLM_DGV386_CHK1 As String = "c10386PRINELIN010F010"
    Private Const CST_CLM_DGV386_CHK2 As String = "c11386PRINELIN010F010"
    Private Const CST_CLM_DGV386_CHK3 As String = "c12386PRINELIN010F010"
    Private Const CST_CLM_DGV386_CHK4 As String = "c13386PRINELIN010F010"
    Private Const CST_CLM_DGV386_REMARKS As String = "c14386PRINELIN010F010"
    Private Const CST_CLM_DGV386_COMBO1 As String = "c16386PRINELIN010F010"
    Private Const CST_CLM_DGV386_COMBO2 As String = "c17386PRINELIN010F010"
    Private Const CST_CLM_DGV386_TEXT1 As String = "c18386PRINELIN010F010"
    Private Const CST_CLM_DGV386_TEXT2 As String = "c19386PRINELIN010F010"
    ''' <summary>
    ''' MNGITEM at c01 has no COL_ADDED_ counterpart, and neither do c20–c22 below.
    ''' </summary>
    Private Const CST_CLM_DGV386_MNGITEM As String = "c01386PRINELIN010F010"
    Private Const CST_CLM_DGV386_MNGSTATUS As String = "c05386PRINELIN010F010"
    ''' <summary>
    ''' Columns c20 to c22 appear only in the CST_CLM_DGV386 set.
    ''' </summary>
    Private Const CST_CLM_DGV386_MNGITEM_CD As String = "c20386PRINELIN010F010"
    Private Const CST_CLM_DGV386_SERIAL_NO As String = "c21386PRINELIN010F010"
    Private Const CST_CLM_DGV386_PATIENT_NO As String = "c22386PRINELIN010F010"

#End Region

#Region "グリッド設定関連"

    ''' <summary>管理一覧設定なし一覧</summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Mng() As String

#End Region

    ''' <summary>
    ''' The leading space lets it be appended directly to a column name. For example, "A" &amp;
    ''' CST_IS_NOT_NULL gives "A IS NOT NULL".
    ''' </summary>
    Private Const CST_IS_NOT_NULL As String = " IS NOT NULL"

    ''' <summary>
    ''' C_WIDTH_PATIENT_NO, C_WIDTH_BYOREKI_NO and C_WIDTH_SLIP_CD all equal 86 but are separate
    ''' constants.
    ''' </summary>
    Private Const C_WIDTH_PATIENT_NO As Integer = 86
    Private Const C_WIDTH_BYOREKI_NO As Integer = 86

    Private Const C_WIDTH_SLIP_CD As Integer = 86

    Private Const BYOREKITITLE_INIT As String = "物番号"

    ''' <summary>
    ''' The four SEL_IND_PTN constants take the distinct values 1 to 4.
    ''' </summary>
    Private Const SEL_IND_PTN_1 As Integer = 1
    Private Const SEL_IND_PTN_2 As Integer = 2
    Private Const SEL_IND_PTN_3 As Integer = 3
    Private Const SEL_IND_PTN_4 As Integer = 4
    Private Const DGV_HIGH As Integer = 89
End Class
