' Option Strict On makes implicit narrowing conversions and late binding compile errors, and
' Option Explicit On requires every variable to be declared. LSR010F080 is a designer-generated
' partial form class derived from LSR000F020. It gives symbolic names to the columns of a record
' grid and holds the header texts, related-form codes, helper objects and search and selection
' state that the form works with. Each CST_CLM_ constant holds a column identifier of the form
' cNN001LSR010F080. The 37 columns c70001 through ca6001 are also declared here as WithEvents
' fields whose identifiers equal those strings. The pValue, pShownValue and pSelValue fields carry
' the search input, the patient, item and history values picked in the data forms, and the form's
' return value.
Option Strict On
Option Explicit On

Imports XCM.CIM
Imports XCM.CASTCommon
Imports XCM.ClsComFnc
Imports XCM.My.Resources
Imports XCM.ClsRecordset


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LSR010F080
    Inherits LSR000F020

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These WithEvents column fields are the lending-side columns named by the constants c70001
    ''' through ca6001 below. Because they are WithEvents, any Handles clause on a column's events
    ''' follows the field, and assigning a different column object to the field moves those handlers
    ''' to it.
    ''' </summary>
    Friend WithEvents c70001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c71001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c72001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c73001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c74001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c75001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c76001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c77001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c78001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c79001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c80001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c81001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c82001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c83001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c84001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c85001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c86001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c87001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c88001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c89001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c90001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c91001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c92001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c93001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c94001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c95001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c96001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c97001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c98001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c99001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca0001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca1001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca2001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca3001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ca4001 and ca5001 are the only check box columns in this list, and they match CST_CLM_LCHK1
    ''' and CST_CLM_LCHK2. A cell in these columns holds a check state, not text.
    ''' </summary>
    Friend WithEvents ca4001LSR010F080 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ca5001LSR010F080 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' ca6001 is the text column for the lending remarks named by CST_CLM_LENDREMARKS.
    ''' </summary>
    Friend WithEvents ca6001LSR010F080 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "定数定義"

    'セルの定数を定義
    Private Const CST_CLM_SELECTED As String = "c01001LSR010F080"   'チェックボックス
    ''' <summary>
    ''' Public constants can be read from outside the class, so changing their string values also
    ''' changes the column that any outside reader addresses. Private ones are visible only within
    ''' LSR010F080.
    ''' </summary>
    Private Const CST_CLM_PATIENT_NO As String = "c02001LSR010F080" '患者ID
    ''' <summary>
    ''' Lookup items use a repeated group of four columns: code (CD), formal name (NM), abbreviated
    ''' name (RNM) and display order (DSP). DIV1 uses c17001 to c20001 and DIV2 uses c21001 to
    ''' c24001, and the same layout recurs for the MCMB, LCMB, BORROWER_DIV, TAKER_DIV and LENDAIM
    ''' groups.
    ''' </summary>
    Public Const CST_CLM_DIV1_CD As String = "c17001LSR010F080"    '区分１（CD）
    Public Const CST_CLM_DIV1_NM As String = "c18001LSR010F080"    '区分１（NM）
    Public Const CST_CLM_DIV1_RNM As String = "c19001LSR010F080"    '区分１（RNM）
    Public Const CST_CLM_DIV1_DSP As String = "c20001LSR010F080"   '区分１順
    Public Const CST_CLM_DIV2_CD As String = "c21001LSR010F080"    '区分２（CD）
    Public Const CST_CLM_DIV2_NM As String = "c22001LSR010F080"    '区分２（NM）
    Public Const CST_CLM_DIV2_RNM As String = "c23001LSR010F080"    '区分２（RNM）
    Public Const CST_CLM_DIV2_DSP As String = "c24001LSR010F080"   '区分２順
    Public Const CST_CLM_DATE1 As String = "c25001LSR010F080"   '日付１
    Public Const CST_CLM_DATE2 As String = "c26001LSR010F080"   '日付２
    ''' <summary>
    ''' The managed-item status group also has four columns, but its order column is named DSPORDER
    ''' rather than DSP.
    ''' </summary>
    Private Const CST_CLM_MNGSTATUS_CD As String = "c32001LSR010F080"   '管理物品状態
    Private Const CST_CLM_MNGSTATUS_NM As String = "c33001LSR010F080"     '管理物品状態（名称）
    Private Const CST_CLM_MNGSTATUS_RNM As String = "c34001LSR010F080"     '管理物品状態（略称）
    Private Const CST_CLM_MNGSTATUS_DSPORDER As String = "c35001LSR010F080"   '管理物品状態順
    ''' <summary>
    ''' The doctor group has no abbreviated-name column, only code, name and display order in c40001
    ''' to c42001.
    ''' </summary>
    Public Const CST_CLM_DOCTOR_CD As String = "c40001LSR010F080"   '担当医
    Public Const CST_CLM_DOCTOR_NM As String = "c41001LSR010F080"   '担当医名
    ''' <summary>
    ''' CST_CLM_DOCTOR_DSP, defined in the lending-only region, holds the same string
    ''' c42001LSR010F080, so both constants refer to the same column.
    ''' </summary>
    Public Const CST_CLM_DOCTOR_DSPORDER As String = "c42001LSR010F080"   '担当医順

    ''' <summary>
    ''' The managed-item custom columns run without gaps from c43001 to c57001. They are two
    ''' four-column combo groups, text columns, and four check columns marked as check box cells.
    ''' </summary>
    Public Const CST_CLM_MCMB1_CD As String = "c43001LSR010F080"    '管理物コンボ１（CD）
    Public Const CST_CLM_MCMB1_NM As String = "c44001LSR010F080"    '管理物コンボ１（NM）
    Public Const CST_CLM_MCMB1_RNM As String = "c45001LSR010F080"    '管理物コンボ１（RNM）
    Public Const CST_CLM_MCMB1_DSP As String = "c46001LSR010F080"   '管理物コンボ１順
    Public Const CST_CLM_MCMB2_CD As String = "c47001LSR010F080"    '管理物コンボ２（CD）
    Public Const CST_CLM_MCMB2_NM As String = "c48001LSR010F080"    '管理物コンボ２（NM）
    Public Const CST_CLM_MCMB2_RNM As String = "c49001LSR010F080"    '管理物コンボ２（RNM）
    Public Const CST_CLM_MCMB2_DSP As String = "c50001LSR010F080"   '管理物コンボ２順
    Public Const CST_CLM_MTEXT1 As String = "c51001LSR010F080"   '管理物テキスト１
    Public Const CST_CLM_MTEXT2 As String = "c52001LSR010F080"   '管理物テキスト２
    Public Const CST_CLM_MCHK1 As String = "c53001LSR010F080"  'DataGridViewCheckBoxCell 
    Public Const CST_CLM_MCHK2 As String = "c54001LSR010F080"  'DataGridViewCheckBoxCell 
    Public Const CST_CLM_MCHK3 As String = "c55001LSR010F080"  'DataGridViewCheckBoxCell 
    Public Const CST_CLM_MCHK4 As String = "c56001LSR010F080"  'DataGridViewCheckBoxCell 

    ''' <summary>
    ''' The lending-item custom columns c94001 to ca6001 mirror the managed-item set. After c99001
    ''' the identifiers continue as ca0001 and onward.
    ''' </summary>
    Public Const CST_CLM_LCMB1_CD As String = "c94001LSR010F080"    '貸出物コンボ１（CD）
    Public Const CST_CLM_LCMB1_NM As String = "c95001LSR010F080"    '貸出物コンボ１（NM）
    Public Const CST_CLM_LCMB1_RNM As String = "c96001LSR010F080"    '貸出物コンボ１（RNM）
    Public Const CST_CLM_LCMB1_DSP As String = "c97001LSR010F080"    '貸出物コンボ１順
    Public Const CST_CLM_LCMB2_CD As String = "c98001LSR010F080"    '貸出物コンボ２（CD）
    Public Const CST_CLM_LCMB2_NM As String = "c99001LSR010F080"    '貸出物コンボ２（NM）
    Public Const CST_CLM_LCMB2_RNM As String = "ca0001LSR010F080"    '貸出物コンボ２（RNM）
    Public Const CST_CLM_LCMB2_DSP As String = "ca1001LSR010F080"    '貸出物コンボ２順
    Public Const CST_CLM_LTEXT1 As String = "ca2001LSR010F080"   '貸出物テキスト１
    Public Const CST_CLM_LTEXT2 As String = "ca3001LSR010F080"   '貸出物テキスト２
    Public Const CST_CLM_LCHK1 As String = "ca4001LSR010F080"  'チェック１
    Public Const CST_CLM_LCHK2 As String = "ca5001LSR010F080"  'チェック２
    Private Const CST_CLM_LENDREMARKS As String = "ca6001LSR010F080"    '備考欄

    ''' <summary>
    ''' c03001 sits outside the numbering of its neighbours. The header constants for this column
    ''' are CST_RTITLE_BYOREKI and CST_TITLE_BYOREKI.
    ''' </summary>
    Public Const CST_CLM_BYOREKI As String = "c03001LSR010F080" '物品履歴
    Public Const CST_CLM_MTEXT3 As String = "c57001LSR010F080" '管理物テキスト3
    Private Const CST_CLM_SLIP_CD As String = "c58001LSR010F080"   '伝票
    Private Const CST_CLM_LENDAIM_CD As String = "c59001LSR010F080"   '貸出目的（コード）
    Private Const CST_CLM_LENDAIM_NM As String = "c60001LSR010F080"   '貸出目的（名称）
    Private Const CST_CLM_LENDAIM_RNM As String = "c61001LSR010F080"   '貸出目的（略称）
    Private Const CST_CLM_LENDAIM_DSP As String = "c62001LSR010F080"   '貸出目的表示順
    ''' <summary>
    ''' The lending location group has only code, name and display order. No constant holds c65001,
    ''' so the sequence skips from c64001 to c66001.
    ''' </summary>
    Private Const CST_CLM_LENDLCT_CD As String = "c63001LSR010F080"   '貸出場所（コード）
    Private Const CST_CLM_LENDLCT_NM As String = "c64001LSR010F080"   '貸出場所（名称）
    Private Const CST_CLM_LENDLCT_DSP As String = "c66001LSR010F080"   '貸出場所表示順
    ''' <summary>
    ''' The four date columns c67001 to c70001 cover issue, expected return, reminder and return
    ''' dates. c70001 is the first column that is also declared as a field above.
    ''' </summary>
    Private Const CST_CLM_ISSUE_DT As String = "c67001LSR010F080"   '発行日付
    Private Const CST_CLM_EXPECTBACK_DT As String = "c68001LSR010F080"   '返却予定日付
    Private Const CST_CLM_URGEDBACK_DT As String = "c69001LSR010F080"   '返却督促日付
    Private Const CST_CLM_BACK_DT As String = "c70001LSR010F080"   '返却日付
    Private Const CST_CLM_BORROWER_DIV_CD As String = "c71001LSR010F080"   '借受区分
    Private Const CST_CLM_BORROWER_DIV_NM As String = "c72001LSR010F080"     '借受区分（名称)
    Private Const CST_CLM_BORROWER_DIV_RNM As String = "c73001LSR010F080"     '借受区分（略称)
    Private Const CST_CLM_BORROWER_DIV_DSP As String = "c74001LSR010F080"   '借受区分順
    ''' <summary>
    ''' Borrower, taker, lending clerk, person of return and return clerk each use three columns
    ''' (code, name, display order), running from c75001 to c93001.
    ''' </summary>
    Private Const CST_CLM_BORROWER_CD As String = "c75001LSR010F080"   '借受（コード）
    Private Const CST_CLM_BORROWER_NM As String = "c76001LSR010F080"   '借受（名称）
    Private Const CST_CLM_BORROWER_DSP As String = "c77001LSR010F080"   '貸受順
    Private Const CST_CLM_TAKER_DIV_CD As String = "c78001LSR010F080"   '貸出（コード）
    Private Const CST_CLM_TAKER_DIV_NM As String = "c79001LSR010F080"    '貸出区分
    Private Const CST_CLM_TAKER_DIV_RNM As String = "c80001LSR010F080"     '貸出区分（略称)
    Private Const CST_CLM_TAKER_DIV_DSP As String = "c81001LSR010F080"   '貸出区分順
    Private Const CST_CLM_TAKER_CD As String = "c82001LSR010F080"   '貸出先（コード）
    Private Const CST_CLM_TAKER_NM As String = "c83001LSR010F080"   '貸出先（名称）
    Private Const CST_CLM_TAKER_DSP As String = "c84001LSR010F080"   '貸出先順
    Private Const CST_CLM_LENDCLERK_CD As String = "c85001LSR010F080"   '借受者
    Private Const CST_CLM_LENDCLERK_NM As String = "c86001LSR010F080"   '借受者名
    Private Const CST_CLM_LENDCLERK_DSP As String = "c87001LSR010F080"   '借受者順
    Private Const CST_CLM_PERSONOFBACK_CD As String = "c88001LSR010F080" '返却者
    Private Const CST_CLM_PERSONOFBACK_NM As String = "c89001LSR010F080" '返却者名
    Private Const CST_CLM_PERSONOFBACK_DSP As String = "c90001LSR010F080" '返却者順
    Private Const CST_CLM_BACKCLERK_CD As String = "c91001LSR010F080"   '返却職員
    Private Const CST_CLM_BACKCLERK_NM As String = "c92001LSR010F080"   '返却職員名
    Private Const CST_CLM_BACKCLERK_DSP As String = "c93001LSR010F080"   '返却職員順

    '貸出のみで使用する定数を、下記に定義
#Region "貸出データフォーム　貸出のみ使用定数"
    '''<summary>貸出データフォーム　貸出のみ使用定数（管理物品順）</summary>
    Private Const CST_CLM_MNGITEM_DSP As String = "c16001LSR010F080"
    '''<summary>貸出データフォーム　貸出のみ使用定数（交付先順）</summary>
    Private Const CST_CLM_RECIPIENT_DSP As String = "c31001LSR010F080"
    '''<summary>貸出データフォーム　貸出のみ使用定数（保管場所順）</summary>
    Private Const CST_CLM_MNGITEMKEEPLCT_DSP As String = "c39001LSR010F080"
    '''<summary>貸出データフォーム　貸出のみ使用定数（担当医順）</summary>
    Private Const CST_CLM_DOCTOR_DSP As String = "c42001LSR010F080"
#End Region


#End Region

#Region "変数定義"
    'フォーム[起動元]のコード
    Private Const CST_SHOW_XSP040F010 As String = "XSP040F010"  '管理区分検索
    Private Const CST_SHOW_XSP020F010 As String = "XSP020F010"  '部署保管場所検索
    ''' <summary>
    ''' CST_SHOW_LSR010F090 has no comment of its own. The field fLSR010F090 declared below has the
    ''' matching form type.
    ''' </summary>
    Private Const CST_SHOW_LSR010F090 As String = "LSR010F090"
    Private Const CST_SHOW_PRINELIN010F060 As String = "PRINELIN010F060"  '貸出データフォーム

    '項目の見出し
    Private Const CST_HEDDER_CD As String = "コード"
    ''' <summary>
    ''' The name header and its tooltip-named constant hold different strings, as do the
    ''' display-order pair that follows. Each pair therefore gives two different texts for the same
    ''' column.
    ''' </summary>
    Private Const CST_HEDDER_NM As String = "正式"
    Private Const CST_TOOL_NM As String = "名称"
    Private Const CST_HEDDER_DSP As String = "順"
    Private Const CST_TOOL_DSP As String = "表示順"
    'カスタムの見出し
    Private Const CST_RTITLE_DIV1 As String = "区分１"
    ''' <summary>
    ''' The custom headers are short. For the combo, text and check columns they omit the 管理物 prefix
    ''' that the manual headers carry, and the check columns use only the circled numbers ① to ④.
    ''' </summary>
    Private Const CST_RTITLE_DIV2 As String = "区分２"
    Private Const CST_RTITLE_DATE1 As String = "日付１"
    Private Const CST_RTITLE_DATE2 As String = "日付２"
    Private Const CST_RTITLE_MCMB1 As String = "コンボ１"
    Private Const CST_RTITLE_MCMB2 As String = "コンボ２"
    Private Const CST_RTITLE_MTXT1 As String = "テキスト１"
    Private Const CST_RTITLE_MTXT2 As String = "テキスト２"
    Private Const CST_RTITLE_MCHK1 As String = "①"
    Private Const CST_RTITLE_MCHK2 As String = "②"
    Private Const CST_RTITLE_MCHK3 As String = "③"
    Private Const CST_RTITLE_MCHK4 As String = "④"
    Private Const CST_RTITLE_MTXT3 As String = "テキスト３"
    Private Const CST_RTITLE_BYOREKI As String = "物番号"

    'マニュアルの見出し
    Private Const CST_TITLE_DIV1 As String = "区分１"
    ''' <summary>
    ''' DIV1, DIV2, DATE1, DATE2 and BYOREKI hold the same text in both header sets. The other
    ''' manual headers add the 管理物 prefix, and the check headers add チェック, so only those columns
    ''' show different headers between the two sets.
    ''' </summary>
    Private Const CST_TITLE_DIV2 As String = "区分２"
    Private Const CST_TITLE_DATE1 As String = "日付１"
    Private Const CST_TITLE_DATE2 As String = "日付２"
    Private Const CST_TITLE_MCMB1 As String = "管理物コンボ１"
    Private Const CST_TITLE_MCMB2 As String = "管理物コンボ２"
    Private Const CST_TITLE_MTXT1 As String = "管理物テキスト１"
    Private Const CST_TITLE_MTXT2 As String = "管理物テキスト２"
    Private Const CST_TITLE_MCHK1 As String = "管理物チェック①"
    Private Const CST_TITLE_MCHK2 As String = "管理物チェック②"
    Private Const CST_TITLE_MCHK3 As String = "管理物チェック③"
    Private Const CST_TITLE_MCHK4 As String = "管理物チェック④"
    Private Const CST_TITLE_MTXT3 As String = "管理物テキスト３"
    Private Const CST_TITLE_BYOREKI As String = "物番号"

    '変数定義
    Private cliXTM_ITMSEL_LIST As XSP.clsXTM_ITMSEL_LIST
    ''' <summary>
    ''' Helper objects from the XSP library are held for the form's lifetime. Each stays Nothing
    ''' until it is assigned.
    ''' </summary>
    Private cliXTM_GENDER As XSP.clsXTM_GENDER
    Private cliLTI_MNGITEMINFO As XSP.clsLTI_MNGITEMINFO
    Private cliGridSort As XSP.clsGridSort
    Private cliCom As XSP.clsCom
    ''' <summary>
    ''' The ArrayList fields are untyped, so their elements come back as Object. Under Option Strict
    ''' On, reading an element as a specific type requires an explicit cast.
    ''' </summary>
    Private arXTM_ITEMLIST As System.Collections.ArrayList
    Private arXTM_SELECTLIST As System.Collections.ArrayList
    ''' <summary>
    ''' datLTM_FREEITEM holds a single record of the datLTM_LENDFREEITEMOneRec type.
    ''' </summary>
    Private datLTM_FREEITEM As XSP.datLTM_LENDFREEITEMOneRec

#End Region

#Region "プロパティー"

    'フォームオブジェクト操作用
    ''' <summary>
    ''' There is one field per related form. Its type matches the form code of the same name in the
    ''' constants above.
    ''' </summary>
    Private fLSR010F090 As LSR010F090
    ''' <summary>
    ''' fPRINELIN010F060 is typed from the PRINELIN namespace. Its nested Enum_ShowMode is also the
    ''' type of pShownValueFuncMode, which ties the show-mode field to that form.
    ''' </summary>
    Private fPRINELIN010F060 As PRINELIN.PRINELIN010F060
    Private fXSP040F010 As XSP.XSP040F010
    Private fXSP020F010 As XSP.XSP020F010

    '色の変数（デバッグ時）
    '背景色
    Private colorBack As Color
    '文字色
    Private colorFore As Color


#Region "公開"
    '検索番号
    Private pValueSearchNo As Integer

    '起動区分
    Private pValueSearchMode As Enum_LSR010F080_SearchMode

    '検索時の初期表示項目患者ID
    Private pShownValuePatientNo As String

    '検索時の初期表示項目管理物コード
    Private pShownValueMngitem As String

    '検索時の初期表示項目物品履歴
    Private pShownValueSerialNo As Integer


    '管理物データフォーム選択後の患者ID
    Private pSelValuePatientNo As String

    '管理物データフォーム選択後の管理物コード
    Private pSelValueMngCd As String

    '管理物データフォーム選択後の物品履歴
    Private pSelValueSerialNo As Integer
    '貸出データフォーム選択後の貸出物品履歴
    Private pSelValueLendSerialNo As Integer

    '起動区分作成用
    Private pShownValueFuncMode As PRINELIN.PRINELIN010F060.Enum_ShowMode

    'フォームからの戻り値
    Private pReturnValue As XCM.frmBase.Enum_FormReturn
#End Region

#Region "プロパティー：定数定義プロパティー（HideColumn ）"

#End Region

    'マニ項目変数宣言

    '確定しているカラー定数のカラー

#End Region

End Class
