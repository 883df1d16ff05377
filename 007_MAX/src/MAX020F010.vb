' Declares, in one part of a partial form class built on MAX000F020, the form's controls and its
' working state. That state is rows of button, label and BT_CheckBox controls, constants holding
' qualified column names, and arrays that gather labels and buttons into named categories. Option
' Strict On forbids implicit narrowing conversions and late binding. With Option Infer Off as
' well, every variable needs an explicit As clause, and a String field such as strENV0059 must be
' converted explicitly before any numeric use.
Option Explicit On
Option Infer Off
Option Strict On

Imports XSP
Imports XCM.clsComFnc
Imports XCM.clsComDec

''' <summary>
''' 調査(入院・経過)
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MAX020F010
    Inherits MAX000F020

    'コンポーネントは、Windows フォーム デザイナに必要なものです。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls come in runs of three with consecutive numbers that count down in declaration
    ''' order: a button, then a label, then a check box, for example btn257, lbl256 and chk255.
    ''' WithEvents lets methods with Handles clauses on these fields receive the controls' events.
    ''' Assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents btn257MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl256MAX020F010 As System.Windows.Forms.Label
    ''' <summary>
    ''' BT_CheckBox comes from the XCM library rather than from Windows Forms, unlike the Button and
    ''' Label fields around it.
    ''' </summary>
    Friend WithEvents chk255MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn254MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl253MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk252MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn251MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl250MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk249MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn248MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl247MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk246MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn245MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl244MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk243MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn242MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl241MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk240MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn239MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl238MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk237MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn236MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl235MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk234MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn233MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl232MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk231MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn230MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl229MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk228MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn227MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl226MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk225MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn224MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl223MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk222MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn221MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl220MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk219MAX020F010 As XCM.BT_CheckBox
    ''' <summary>
    ''' From here the run-of-three order breaks. lbl203 stands alone, and chk192 and lbl190 follow
    ''' without a button or label numbered next to them.
    ''' </summary>
    Friend WithEvents lbl203MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents btn206MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl205MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk204MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents chk192MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents lbl190MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl185MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl148MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl146MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents btn194MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl193MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents btn145MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl144MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk143MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents lbl191MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents btn189MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl188MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk187MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents lbl186MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents btn184MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl183MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk182MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn181MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl180MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk179MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn178MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl177MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk176MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn175MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl174MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk173MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn172MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl171MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk170MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn169MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl168MAX020F010 As System.Windows.Forms.Label
    Friend WithEvents chk167MAX020F010 As XCM.BT_CheckBox
    Friend WithEvents btn166MAX020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl165MAX020F010 As System.Windows.Forms.Label

    '定数
    Private Const CST_HSP_DEPT_CD As String = "MTI_HSP.DEPT_CD"         '診療料②
    ''' <summary>
    ''' Each constant is a TABLE.COLUMN string. The HSP and CH pairs name the same column in two
    ''' different tables, so only the table prefix before the dot tells them apart, and comparing
    ''' just the column part would treat them as equal.
    ''' </summary>
    Private Const CST_CH_DEPT_CD As String = "MTI_CH.DEPT_CD"          '診療料②
    Private Const CST_HSP_WARD_CD As String = "MTI_HSP.WARD_CD"        '病棟(入院)
    Private Const CST_CH_WARD_CD As String = "MTI_CH.WARD_CD"         '病棟(入院)
    ''' <summary>
    ''' These four constants share their suffixes, DISEASE, OPE, CARE and TEST, with the label and
    ''' button arrays declared below.
    ''' </summary>
    Private Const CST_DISEASE_DIV As String = "MTI_DISEASE.DISEASE_DIV"    '区分(入院)病(状)態等
    Private Const CST_OPE_DIV As String = "MTI_OPE.OPE_DIV"        '区分(入院)手術等
    Private Const CST_CARE_DIV As String = "MTI_CARE.CARE_DIV"       '区分(入院)看護度等
    Private Const CST_TEST_DIV As String = "MTI_TEST.TEST_DIV"       '区分(入院)検査・診断
    ''' <summary>
    ''' Although it holds a count, it is typed as String. Under Option Strict On, using it in
    ''' arithmetic or comparing it as a number needs an explicit conversion such as CInt.
    ''' </summary>
    Private strENV0059 As String        '診療科数
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until an array is assigned to it. Reading its
    ''' Length or an element before then throws NullReferenceException.
    ''' </summary>
    Private _initRadioBtn() As String   'ラジオボタン項目初期化用

    'Labelの配列
    Private lblObjs_NOCLR() As Label    '背景色変更対象外
    ''' <summary>
    ''' Label is a reference type, so these arrays hold the form's own controls rather than copies.
    ''' Setting a property through an array element, for example BackColor, changes the control
    ''' shown on the form.
    ''' </summary>
    Private lblObjs_HSP() As Label    '背景色変更対象(患者分類)病床種別
    Private lblObjs_CH() As Label    '背景色変更対象診療科
    Private lblObjs_DISEASE() As Label    '背景色変更対象(患者分類)病(状)態等
    Private lblObjs_OPE() As Label    '背景色変更対象(患者分類)手術等
    Private lblObjs_CARE() As Label   '背景色変更対象(患者分類)看護度等
    Private lblObjs_TEST() As Label    '背景色変更対象(患者分類)検査・診断
    Private lblObjs_DEATH() As Label    '背景色変更対象(患者分類)死亡場所
    Private lblObjs_STINTRO() As Label    '背景色変更対象(転帰)開始状態他導入
    Private lblObjs_ENINTRO() As Label    '背景色変更対象(転帰)終了状態他導入
    'Buttonの配列
    Private btnObjs_HSP() As Button     '病床種別
    ''' <summary>
    ''' The button arrays reuse the label arrays' category suffixes, but the labels add NOCLR and
    ''' the buttons add EXEC_TAB. The two sets therefore do not pair up one for one as a whole, only
    ''' category by category.
    ''' </summary>
    Private btnObjs_CH() As Button     '診療科
    Private btnObjs_DISEASE() As Button     '病(状)態等
    Private btnObjs_OPE() As Button     '手術他
    Private btnObjs_CARE() As Button     '看護度他
    Private btnObjs_TEST() As Button     '検査・診断
    Private btnObjs_DEATH() As Button     '死亡場所
    Private btnObjs_STINTRO() As Button     '開始状態他導入
    Private btnObjs_ENINTRO() As Button     '終了状態他導入
    ''' <summary>
    ''' This array has no label array with the same suffix, unlike every other button array here.
    ''' </summary>
    Private btnObjs_EXEC_TAB() As Button     '前ページ・次ページ実行用Button()
    'Check 検索時参照項目
    Private chkObjs_SEARCH() As XCM.BT_CheckBox

    '単位
    Private eUNIT_CD As XCM.clsConst.Enum_LendUnit

    '検索条件
    Private ReadOnly clsScInpSucAhead() As XSP.datSearchInput

End Class
