' Declares the state of a form class derived from LSR000C010: the XCM input controls it handles
' events from, the XSP client objects used to read master tables, the DataTables holding those
' master rows, the tab layout arrays, and constants for search bounds and for the XSP240F010 and
' XSP250F010 forms. The class is Partial and marked DesignerGenerated, so these fields belong to
' the whole class rather than to any one method. Option Explicit On requires every variable to be
' declared before use.
Option Explicit On

Imports XSP
Imports XCM
Imports PRINELIN

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LSR010C010
    Inherits LSR000C010

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents so methods can bind to its events with Handles clauses
    ''' and the binding follows whatever control the field holds.
    ''' </summary>
    Friend WithEvents lik061LSR010C010 As XCM.BT_Like
    Friend WithEvents lik078LSR010C010 As XCM.BT_Like
    ''' <summary>
    ''' Date controls come in pairs with a label numbered between them (097, 098, 099), and the same
    ''' pairing repeats at 068 to 070, 085 to 087 and 258 to 260.
    ''' </summary>
    Friend WithEvents dte099LSR010C010 As XCM.BT_Date
    Friend WithEvents dte097LSR010C010 As XCM.BT_Date
    Friend WithEvents lbl098LSR010C010 As System.Windows.Forms.Label
    Friend WithEvents dte070LSR010C010 As XCM.BT_Date
    Friend WithEvents dte068LSR010C010 As XCM.BT_Date
    Friend WithEvents lbl069LSR010C010 As System.Windows.Forms.Label
    Friend WithEvents dte087LSR010C010 As XCM.BT_Date
    Friend WithEvents dte085LSR010C010 As XCM.BT_Date
    Friend WithEvents lbl086LSR010C010 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panels and check boxes pair by adjacent numbers: pnl058 with chk059, pnl066 with chk067,
    ''' pnl075 with chk076 and pnl083 with chk084.
    ''' </summary>
    Friend WithEvents pnl058LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents pnl066LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents chk067LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents chk059LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents pnl054LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents dte171LSR010C010 As XCM.BT_Date
    Friend WithEvents pnl083LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents chk084LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents pnl075LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents chk076LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents pnl071LSR010C010 As System.Windows.Forms.Panel
    Friend WithEvents dte260LSR010C010 As XCM.BT_Date
    Friend WithEvents dte258LSR010C010 As XCM.BT_Date
    Friend WithEvents lbl259LSR010C010 As System.Windows.Forms.Label
    Friend WithEvents chk257LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents msk005LSR010C010 As XCM.BT_Mask
    Friend WithEvents msk003LSR010C010 As XCM.BT_Mask
    Friend WithEvents msk163LSR010C010 As XCM.BT_Mask
    Friend WithEvents msk161LSR010C010 As XCM.BT_Mask
    Friend WithEvents chk258LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents txt259LSR010C010 As XCM.BT_TextBox
    Friend WithEvents lik260LSR010C010 As XCM.BT_Like
    Friend WithEvents chk265LSR010C010 As XCM.BT_CheckBox
    Friend WithEvents txt266LSR010C010 As XCM.BT_TextBox
    Friend WithEvents lik267LSR010C010 As XCM.BT_Like
    Friend WithEvents btn268LSR010C010 As System.Windows.Forms.Button
    Friend WithEvents btn270LSR010C010 As System.Windows.Forms.Button
    Friend WithEvents btn269LSR010C010 As System.Windows.Forms.Button
    Friend WithEvents chk271LSR010C010 As XCM.BT_CheckBox
    ''' <summary>
    ''' cmb272 is the only BT_MultiComboBox field, so code written for the other combo types does
    ''' not apply to it.
    ''' </summary>
    Friend WithEvents cmb272LSR010C010 As XCM.BT_MultiComboBox

#Region "クライアントクラス"

#Region "マスタクラス"
    ''' <summary>
    ''' The master clients are held as fields, so one instance can serve lookups from any method of
    ''' the class.
    ''' </summary>
    Private cliGender As XSP.clsXTM_GENDER
    Private cliMngItem As XSP.clsLTM_MNGITEM
    Private cliStaff As XSP.clsXTM_STAFF
    Private cliLendAim As XSP.clsLTM_LENDAIM
    Private cliMngItemLct As XSP.clsLTM_MNGITEMLCT
    Private cliLendCmb As XSP.clsLTM_LENDCMB
    Private cliStaffDiv As XSP.clsXTM_STAFFDIV
    Private cliDiv1 As XSP.clsLTM_DIV1
    Private cliDiv2 As XSP.clsLTM_DIV2
    Private cliMngStatus As XSP.clsLTM_MNGITEMMNGSTATUS
    Private clikeepLct As XSP.clsLTM_MNGITEMKEEPLCT
    Private cliLFI As XSP.clsLTM_LENDFREEITEM
#End Region

#Region "その他クラス"
    ''' <summary>
    ''' cliStaffButton and cliCom are typed apart from the master clients, as clsStaff and clsCom.
    ''' </summary>
    Private cliStaffButton As XSP.clsStaff
    Private cliCom As XSP.clsCom
#End Region

#End Region

#Region "データテーブル"
#Region "マスタデータテーブル"
    ''' <summary>
    ''' There is one DataTable per list. pdtDoctor, pdtLendClerk, pdtBorrower, pdtTaker,
    ''' pdtPersonOfBack and pdtBackClerk have no client field of their own above.
    ''' </summary>
    Private pdtGender As DataTable
    Private pdtMngItem As DataTable
    Private pdtDoctor As DataTable
    Private pdtStaff As DataTable
    Private pdtCondition1 As DataTable
    Private pdtCondition2 As DataTable
    Private pdtLendAim As DataTable
    Private pdtMngItemLct As DataTable
    Private pdtLendClerk As DataTable
    Private pdtBorrower As DataTable
    Private pdtBorrowerDiv As DataTable
    Private pdtTaker As DataTable
    Private pdtTakerDiv As DataTable
    Private pdtPersonOfBack As DataTable
    Private pdtBackClerk As DataTable
    Private pdtLendCmb As DataTable
    Private pdtLendCmb3 As DataTable
    Private pdtLendCmb4 As DataTable
    Private pdtMngCheck1 As DataTable
    Private pdtMngCheck2 As DataTable
    Private pdtMngCheck3 As DataTable
    Private pdtMngCheck4 As DataTable
    Private pdtCheck1 As DataTable
    Private pdtCheck2 As DataTable
    Private pdtDiv1 As DataTable
    Private pdtDiv2 As DataTable
    Private pdtMngStatus As DataTable
    Private pdtKeepLct As DataTable
    Private pdtLendFreeItem As DataTable
#End Region
#End Region

#Region "定数宣言"
#Region "配列"

    ''' <summary>画面コントロールの状態保持配列の添え字（マスタ情報）</summary>
    Private _CondCount As Integer

    ''' <summary>
    ''' An ArrayList stores its elements as Object, so each control read from it must be cast back
    ''' to its type.
    ''' </summary>
    Private All_Controls As ArrayList
#End Region

#Region "フォーム"
    ''' <summary>
    ''' The two XSP form instances are kept as fields so the same instance can be reused. Their form
    ''' IDs are the constants C_XSP240F010_ID and C_XSP250F010_ID.
    ''' </summary>
    Private frmXSP240F010 As XSP.XSP240F010
    Private frmXSP250F010 As XSP.XSP250F010

#End Region

#End Region

#Region "TabControl用配列"
    '表示順。項目設定(Layout)のN_TAB_ORDER-1をキーとする。0始まり
    Public C_TABLE_CD() As Integer

    'C_LAYOUT_NAMESに基づいて値を取得する。配列はC_TABLE_CDの添え字
    Public C_TAB_TITLE() As String

    '項目設定(Layout)でのコントロール名
    Private Const C_DIV1TITLE As String = "区分１"
    ''' <summary>
    ''' These titles are compared against control names stored in the layout settings, so a title
    ''' must match its stored name character for character.
    ''' </summary>
    Private Const C_DIV2TITLE As String = "区分２"
    Private Const C_DATE1TITLE As String = "日付１"
    Private Const C_DATE2TITLE As String = "日付２"
    Private Const C_MNGITEMCMB1TITLE As String = "コンボ１"
    Private Const C_MNGITEMCMB2TITLE As String = "コンボ２"
    Private Const C_MNGITEMTEXT1TITLE As String = "テキスト１"
    Private Const C_MNGITEMTEXT2TITLE As String = "テキスト２"
    Private Const C_MNGITEMCHK1TITLE As String = "チェック１"
    Private Const C_MNGITEMCHK2TITLE As String = "チェック２"
    Private Const C_MNGITEMCHK3TITLE As String = "チェック３"
    Private Const C_MNGITEMCHK4TITLE As String = "チェック４"
    Private Const C_BYOREKITITLE As String = "物番号"
    Private Const C_MNGITEMTEXT3TITLE As String = "テキスト３"
#End Region

    '患者マスタの診療申請情報画面のコピー
#Region "定数"
    ''' <summary>
    ''' The patient number bounds are ten-character strings, so any range check on them compares
    ''' text. For example, "123" sorts above "0000000000" by its first character, not by its numeric
    ''' value.
    ''' </summary>
    Private Const CST_MIN_PATIENT_NO As String = "0000000000"             '診療申請.患者管理番号コードの最小値
    Private Const CST_MAX_PATIENT_NO As String = "9999999999"             '診療申請.患者管理番号コードの最大値
    Private Const CST_MIN_SLIP_CD As String = ""                          '診療申請.伝票コードの最小値
    ''' <summary>
    ''' The slip code bound is also text, so a code beginning with F sorts above E9999-9999.
    ''' </summary>
    Private Const CST_MAX_SLIP_CD As String = "E9999-9999"                '診療申請.伝票コードの最大値
    Private Const CST_MIN_BYOREKI_NO As String = ""          '診療申請.物番号の最小値
    ''' <summary>
    ''' The upper bound is ten repeated characters, acting as a text ceiling for the item number.
    ''' </summary>
    Private Const CST_MAX_BYOREKI_NO As String = "黑黑黑黑黑黑黑黑黑黑"  '診療申請.物番号の最大値
    ''' <summary>
    ''' The value is stored as yyyy/MM/dd text, so it must be converted before it can be used as a
    ''' date.
    ''' </summary>
    Private Const CST_SQL_MIN_DATE As String = "1753/01/01"               'SQLServerのDateTime型の最小値
    Private Const C_XSP240F010_ID As String = "XSP240F010"       '貸出物品の項目設定画面(XSP240F010)のフォームID
    Private Const C_XSP250F010_ID As String = "XSP250F010"       '貸出予約自由項目設定画面(XSP250F010)のフォームID
#End Region

End Class
