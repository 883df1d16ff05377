' Declares the designer half of form LSR010F060, a subclass of LSR000F020, with grid column
' fields, the column-name constants that address them, header caption strings, and the state the
' form shares with its caller. Each constant holds a column name of the form cNNN001LSR010F060,
' grouped by logical field. Most groups are code, name, short name and display-order columns with
' consecutive numbers. Two caption sets are kept side by side: short grid headers (CST_RTITLE_*)
' and longer titles (CST_TITLE_*). Helper objects and other form instances are held as private
' fields, and values are kept separately for what is passed out (pShownValue*) and what comes in
' (pSelValue*, pReturnValue).
Imports System.ComponentModel
Imports PRINELIN
Imports XCM
Imports XSP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LSR010F060
    Inherits LSR000F020

    'Designer で必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The text columns declared from here on have field names equal to the strings in the lending
    ''' and LCmb/LText constants below, c70001 through ca4001. Code that looks a column up by
    ''' constant and code that uses the field therefore reach the same column.
    ''' </summary>
    Friend WithEvents c70001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c71001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c72001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c73001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c74001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c75001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c76001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c77001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c78001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c79001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c80001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c81001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c82001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c83001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c84001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c85001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c86001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c87001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c88001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c89001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c90001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c91001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c92001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c93001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c94001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c95001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c96001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c97001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c98001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c99001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca0001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca1001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca2001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca3001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ca4001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' ca5001 and ca6001 are the only checkbox columns declared here, and they match CST_CLM_LCHK1
    ''' and CST_CLM_LCHK2. Their cells carry check states rather than text.
    ''' </summary>
    Friend WithEvents ca5001LSR010F060 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ca6001LSR010F060 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' ca7001 is the last field and matches CST_CLM_LENDREMARKS, the lending remarks column.
    ''' </summary>
    Friend WithEvents ca7001LSR010F060 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "　★定数の定義"

    'メイン処理：グリッドのみ

    'Div1
    Public Const CST_CLM_DIV1_CD = "c17001LSR010F060"
    ''' <summary>
    ''' Each division group takes four consecutive numbers in code, name, short name, display order
    ''' order. Div1 uses c17001 to c20001.
    ''' </summary>
    Public Const CST_CLM_DIV1_NM = "c18001LSR010F060"
    Public Const CST_CLM_DIV1_RNM = "c19001LSR010F060"
    Public Const CST_CLM_DIV1_DSP = "c20001LSR010F060"
    'Div2
    Public Const CST_CLM_DIV2_CD = "c21001LSR010F060"
    ''' <summary>
    ''' Div2 continues the run directly after Div1, from c21001 to c24001, in the same four-part
    ''' layout.
    ''' </summary>
    Public Const CST_CLM_DIV2_NM = "c22001LSR010F060"
    Public Const CST_CLM_DIV2_RNM = "c23001LSR010F060"
    Public Const CST_CLM_DIV2_DSP = "c24001LSR010F060"
    'Date1
    Public Const CST_CLM_DATE1 = "c25001LSR010F060"
    'Date2
    Public Const CST_CLM_DATE2 = "c26001LSR010F060"
    'MCmb1
    Public Const CST_CLM_MCMB1_CD = "c43001LSR010F060"
    ''' <summary>
    ''' The managed-item combo group MCmb1 runs from c43001 to c46001 with the same four-part layout
    ''' as the divisions.
    ''' </summary>
    Public Const CST_CLM_MCMB1_NM = "c44001LSR010F060"
    Public Const CST_CLM_MCMB1_RNM = "c45001LSR010F060"
    Public Const CST_CLM_MCMB1_DSP = "c46001LSR010F060"
    'MCmb2
    Public Const CST_CLM_MCMB2_CD = "c47001LSR010F060"
    ''' <summary>
    ''' MCmb2 follows MCmb1 immediately, from c47001 to c50001.
    ''' </summary>
    Public Const CST_CLM_MCMB2_NM = "c48001LSR010F060"
    Public Const CST_CLM_MCMB2_RNM = "c49001LSR010F060"
    Public Const CST_CLM_MCMB2_DSP = "c50001LSR010F060"
    'MText1
    Public Const CST_CLM_MTEXT1 = "c51001LSR010F060"
    'MText2
    Public Const CST_CLM_MTEXT2 = "c52001LSR010F060"
    'MChk1
    Public Const CST_CLM_MCHK1 = "c53001LSR010F060"
    'MChk2
    Public Const CST_CLM_MCHK2 = "c54001LSR010F060"
    'MChk3
    Public Const CST_CLM_MCHK3 = "c55001LSR010F060"
    'MChk4
    Public Const CST_CLM_MCHK4 = "c56001LSR010F060"
    'LCmb1
    Public Const CST_CLM_LCMB1_CD = "c95001LSR010F060"
    ''' <summary>
    ''' LCmb1 runs from c95001 to c98001, and each of these four names has a WithEvents field in
    ''' this file.
    ''' </summary>
    Public Const CST_CLM_LCMB1_NM = "c96001LSR010F060"
    Public Const CST_CLM_LCMB1_RNM = "c97001LSR010F060"
    Public Const CST_CLM_LCMB1_DSP = "c98001LSR010F060"
    'LCmb2
    Public Const CST_CLM_LCMB2_CD = "c99001LSR010F060"
    ''' <summary>
    ''' After c99001 the numbering continues as ca0001, ca1001 and ca2001, so LCmb2 spans c99001 to
    ''' ca2001.
    ''' </summary>
    Public Const CST_CLM_LCMB2_NM = "ca0001LSR010F060"
    Public Const CST_CLM_LCMB2_RNM = "ca1001LSR010F060"
    Public Const CST_CLM_LCMB2_DSP = "ca2001LSR010F060"
    'LText1
    Public Const CST_CLM_LTEXT1 = "ca3001LSR010F060"
    'LText2
    Public Const CST_CLM_LTEXT2 = "ca4001LSR010F060"
    'LChk1
    Public Const CST_CLM_LCHK1 = "ca5001LSR010F060"
    'LChk2
    Public Const CST_CLM_LCHK2 = "ca6001LSR010F060"

    '物番号
    Public Const CST_CLM_BYOREKI = "c03001LSR010F060"

    ''' <summary>
    ''' MTEXT3 uses c58001, apart from the MText1 and MText2 pair at c51001 and c52001. Its
    ''' neighbours in number order are the checkbox run c53001 to c56001.
    ''' </summary>
    Public Const CST_CLM_MTEXT3 = "c58001LSR010F060"

    'Doctor
    Public Const CST_CLM_DOCTOR_CD = "c40001LSR010F060"
    ''' <summary>
    ''' CST_CLM_DOCTOR_DSPORDER holds the same string, c42001, as the private CST_CLM_DOCTOR_DSP
    ''' further down. Both constants address one column, so a change to either value must be made to
    ''' both.
    ''' </summary>
    Public Const CST_CLM_DOCTOR_NM = "c41001LSR010F060"
    Public Const CST_CLM_DOCTOR_DSPORDER = "c42001LSR010F060"

#Region " ツール設定(XSP010T010:汎用コード一覧) "

    ''' <summary>
    ''' These private constants are visible only inside this class. The selected flag and the
    ''' patient number open the numbering at c01001 and c02001.
    ''' </summary>
    Private Const CST_CLM_SELECTED = "c01001LSR010F060"
    Private Const CST_CLM_PATIENT_NO = "c02001LSR010F060"
    ''' <summary>
    ''' The management status group uses the four-part layout from c32001 to c35001.
    ''' </summary>
    Private Const CST_CLM_MNGSTATUS_CD = "c32001LSR010F060"
    Private Const CST_CLM_MNGSTATUS_NM = "c33001LSR010F060"
    Private Const CST_CLM_MNGSTATUS_RNM = "c34001LSR010F060"
    Private Const CST_CLM_MNGSTATUS_DSPORDER = "c35001LSR010F060"
    ''' <summary>
    ''' The slip code c59001 sits between the MText3 column and the lending columns.
    ''' </summary>
    Private Const CST_CLM_SLIP_CD = "c59001LSR010F060"
    ''' <summary>
    ''' The lending aim group has code, name, short name and display order columns, c60001 to
    ''' c63001.
    ''' </summary>
    Private Const CST_CLM_LENDAIM_CD = "c60001LSR010F060"
    Private Const CST_CLM_LENDAIM_NM = "c61001LSR010F060"
    Private Const CST_CLM_LENDAIM_RNM = "c62001LSR010F060"
    Private Const CST_CLM_LENDAIM_DSP = "c63001LSR010F060"
    ''' <summary>
    ''' The lending location group has only code, name and display constants, which hold c64001,
    ''' c65001 and c67001.
    ''' </summary>
    Private Const CST_CLM_LENDLCT_CD = "c64001LSR010F060"
    Private Const CST_CLM_LENDLCT_NM = "c65001LSR010F060"
    Private Const CST_CLM_LENDLCT_DSP = "c67001LSR010F060"
    ''' <summary>
    ''' Four date columns follow in sequence: issue, expected return, urged return and return,
    ''' c68001 to c71001. The last two match the fields c70001 and c71001.
    ''' </summary>
    Private Const CST_CLM_ISSUE_DT = "c68001LSR010F060"
    Private Const CST_CLM_EXPECTBACK_DT = "c69001LSR010F060"
    Private Const CST_CLM_URGEDBACK_DT = "c70001LSR010F060"
    Private Const CST_CLM_BACK_DT = "c71001LSR010F060"
    ''' <summary>
    ''' The borrower division uses the four-part layout, c72001 to c75001.
    ''' </summary>
    Private Const CST_CLM_BORROWER_DIV_CD = "c72001LSR010F060"
    Private Const CST_CLM_BORROWER_DIV_NM = "c73001LSR010F060"
    Private Const CST_CLM_BORROWER_DIV_RNM = "c74001LSR010F060"
    Private Const CST_CLM_BORROWER_DIV_DSP = "c75001LSR010F060"
    ''' <summary>
    ''' The borrower itself has code, name and display columns only, c76001 to c78001.
    ''' </summary>
    Private Const CST_CLM_BORROWER_CD = "c76001LSR010F060"
    Private Const CST_CLM_BORROWER_NM = "c77001LSR010F060"
    Private Const CST_CLM_BORROWER_DSP = "c78001LSR010F060"
    ''' <summary>
    ''' The taker division and taker repeat the borrower pattern, from c79001 to c85001.
    ''' </summary>
    Private Const CST_CLM_TAKER_DIV_CD = "c79001LSR010F060"
    Private Const CST_CLM_TAKER_DIV_NM = "c80001LSR010F060"
    Private Const CST_CLM_TAKER_DIV_RNM = "c81001LSR010F060"
    Private Const CST_CLM_TAKER_DIV_DSP = "c82001LSR010F060"
    Private Const CST_CLM_TAKER_CD = "c83001LSR010F060"
    Private Const CST_CLM_TAKER_NM = "c84001LSR010F060"
    Private Const CST_CLM_TAKER_DSP = "c85001LSR010F060"
    ''' <summary>
    ''' The lending clerk, person of return and return clerk each take three columns (code, name,
    ''' display), from c86001 to c94001.
    ''' </summary>
    Private Const CST_CLM_LENDCLERK_CD = "c86001LSR010F060"
    Private Const CST_CLM_LENDCLERK_NM = "c87001LSR010F060"
    Private Const CST_CLM_LENDCLERK_DSP = "c88001LSR010F060"
    Private Const CST_CLM_PERSONOFBACK_CD = "c89001LSR010F060"
    Private Const CST_CLM_PERSONOFBACK_NM = "c90001LSR010F060"
    Private Const CST_CLM_PERSONOFBACK_DSP = "c91001LSR010F060"
    Private Const CST_CLM_BACKCLERK_CD = "c92001LSR010F060"
    Private Const CST_CLM_BACKCLERK_NM = "c93001LSR010F060"
    Private Const CST_CLM_BACKCLERK_DSP = "c94001LSR010F060"
    ''' <summary>
    ''' The remarks column ca7001 ends the lending block and is bound to the text field
    ''' ca7001LSR010F060.
    ''' </summary>
    Private Const CST_CLM_LENDREMARKS = "ca7001LSR010F060"

#End Region

#Region " ツール設定(PRINELIN010F060:備品概要) "

#Region " メニュー一覧 "

    ''' <summary>
    ''' These are the display-order columns used by the menu list, for the managed item (c16001),
    ''' the recipient (c31001) and the keep location (c39001).
    ''' </summary>
    Private Const CST_CLM_MNGITEM_DSP = "c16001LSR010F060"
    Private Const CST_CLM_RECIPIENT_DSP = "c31001LSR010F060"
    Private Const CST_CLM_MNGITEMKEEPLCT_DSP = "c39001LSR010F060"
    ''' <summary>
    ''' This constant repeats c42001, the same value as the public CST_CLM_DOCTOR_DSPORDER.
    ''' </summary>
    Private Const CST_CLM_DOCTOR_DSP = "c42001LSR010F060"

#End Region

#End Region

#End Region

#Region "　★画面遷移先指定"

#End Region

#Region "　★グリッドのヘッダタイトル定義"

#Region " ツール設定(XSP010T010:汎用コード一覧) "

    ''' <summary>
    ''' ヘッダー文字列定数宣言（コード）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（コード）</remarks>
    Private Const CST_HEDDER_CD = "コード"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（正式）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（正式）</remarks>
    Private Const CST_HEDDER_NM = "正式"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（名称）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（名称）</remarks>
    Private Const CST_TOOL_NM = "名称"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（順）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（順）</remarks>
    Private Const CST_HEDDER_DSP = "順"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（表示順）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（表示順）</remarks>
    Private Const CST_TOOL_DSP = "表示順"

#End Region

#Region " ツール設定(PRINELIN010F060:備品概要) "

#Region " メニュー一覧 "

    ''' <summary>
    ''' ヘッダー文字列定数宣言（区分１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（区分１）</remarks>
    Private Const CST_RTITLE_DIV1 = "区分１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（区分２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（区分２）</remarks>
    Private Const CST_RTITLE_DIV2 = "区分２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（日付１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（日付１）</remarks>
    Private Const CST_RTITLE_DATE1 = "日付１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（日付２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（日付２）</remarks>
    Private Const CST_RTITLE_DATE2 = "日付２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（コンボ１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（コンボ１）</remarks>
    Private Const CST_RTITLE_MCMB1 = "コンボ１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（コンボ２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（コンボ２）</remarks>
    Private Const CST_RTITLE_MCMB2 = "コンボ２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（テキスト１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（テキスト１）</remarks>
    Private Const CST_RTITLE_MTXT1 = "テキスト１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（テキスト２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（テキスト２）</remarks>
    Private Const CST_RTITLE_MTXT2 = "テキスト２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（丸数字）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（丸数字）</remarks>
    Private Const CST_RTITLE_MCHK1 = "①"

    ''' <summary>
    ''' The check columns 2 to 4 follow MCHK1 and take bare circled numerals as short headers, which
    ''' keeps the grid columns narrow.
    ''' </summary>
    Private Const CST_RTITLE_MCHK2 = "②"

    Private Const CST_RTITLE_MCHK3 = "③"

    Private Const CST_RTITLE_MCHK4 = "④"

    ''' <summary>
    ''' The short header for the third managed-item text follows the テキスト１ and テキスト２ naming.
    ''' </summary>
    Private Const CST_RTITLE_MTXT3 = "テキスト３"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（物番号）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（物番号）</remarks>
    Private Const CST_RTITLE_BYOREKI = "物番号"

#End Region

#End Region

#End Region

#Region "　★ヘッダータイトル定義"

#Region " ツール設定(XSP010T010:汎用コード一覧) "

#End Region

#Region " ツール設定(PRINELIN010F060:備品概要) "

#Region " メニュー一覧 "

    ''' <summary>
    ''' ヘッダー文字列定数宣言（区分１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（区分１）</remarks>
    Private Const CST_TITLE_DIV1 = "区分１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（区分２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（区分２）</remarks>
    Private Const CST_TITLE_DIV2 = "区分２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（日付１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（日付１）</remarks>
    Private Const CST_TITLE_DATE1 = "日付１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（日付２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（日付２）</remarks>
    Private Const CST_TITLE_DATE2 = "日付２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（管理物コンボ１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（管理物コンボ１）</remarks>
    Private Const CST_TITLE_MCMB1 = "管理物コンボ１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（管理物コンボ２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（管理物コンボ２）</remarks>
    Private Const CST_TITLE_MCMB2 = "管理物コンボ２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（管理物テキスト１）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（管理物テキスト１）</remarks>
    Private Const CST_TITLE_MTXT1 = "管理物テキスト１"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（管理物テキスト２）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（管理物テキスト２）</remarks>
    Private Const CST_TITLE_MTXT2 = "管理物テキスト２"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（丸数字）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（丸数字）</remarks>
    Private Const CST_TITLE_MCHK1 = "管理物チェック①"

    ''' <summary>
    ''' The long titles add the 管理物チェック prefix to the same circled numerals used by the short
    ''' headers.
    ''' </summary>
    Private Const CST_TITLE_MCHK2 = "管理物チェック②"

    Private Const CST_TITLE_MCHK3 = "管理物チェック③"

    Private Const CST_TITLE_MCHK4 = "管理物チェック④"

    ''' <summary>
    ''' The long title for the third text carries the 管理物 prefix, as the other managed-item titles
    ''' do.
    ''' </summary>
    Private Const CST_TITLE_MTXT3 = "管理物テキスト３"

    ''' <summary>
    ''' ヘッダー文字列定数宣言（物番号）
    ''' </summary>
    ''' <remarks>ヘッダー文字列定数宣言（物番号）</remarks>
    Private Const CST_TITLE_BYOREKI = "物番号"

#End Region

#End Region

#End Region

    ''' <summary>
    ''' コントロールの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private cliXTM_ITMSEL_LIST As clsXTM_ITMSEL_LIST
    ''' <summary>
    ''' The helper objects are typed by library classes, and each stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Private cliXTM_GENDER As clsXTM_GENDER
    Private cliLTI_MNGITEMINFO As clsLTI_MNGITEMINFO
    Private cliGridSort As clsGridSort
    Private cliCom As clsCom
    ''' <summary>
    ''' Both lists are untyped ArrayList, so their elements come back as Object and must be cast by
    ''' the reader.
    ''' </summary>
    Private arXTM_ITEMLIST As System.Collections.ArrayList
    Private arXTM_SELECTLIST As System.Collections.ArrayList
    ''' <summary>
    ''' This field holds a single lending free-item record, not a collection.
    ''' </summary>
    Private datLTM_FREEITEM As datLTM_LENDFREEITEMOneRec
    ''' <summary>
    ''' mFrm is typed as the XCM base form, so it can refer to any form derived from frmBase.
    ''' </summary>
    Private mFrm As frmBase
    ''' <summary>
    ''' These fields are references to other screens, qualified by namespace even where the
    ''' namespace is imported.
    ''' </summary>
    Private fLSR010F070 As LSR010F070
    Private fPRINELIN010F060 As PRINELIN.PRINELIN010F060
    Private fXSP040F010 As XSP.XSP040F010
    Private fXSP020F010 As XSP.XSP020F010
    ''' <summary>
    ''' System.Drawing.Color is a structure, so both fields start as Color.Empty until assigned, not
    ''' as Nothing.
    ''' </summary>
    Private colorBack As System.Drawing.Color
    Private colorFore As System.Drawing.Color

    '呼び出し元に渡す値
    ''' <summary>
    ''' Until assigned, the String fields here are Nothing and the Integer fields are 0.
    ''' </summary>
    Private pShownValuePatientNo As String
    ''' <summary>
    ''' Together with the patient number above, this managed-item value is passed out to the caller.
    ''' </summary>
    Private pShownValueMngitem As String
    ''' <summary>
    ''' This uses PRINELIN010F060's own Enum_ShowMode, so it can only hold a mode defined by that form.
    ''' </summary>
    Private pShownValueFuncMode As PRINELIN.PRINELIN010F060.Enum_ShowMode

    '呼び出し元から来る値
    Private pSelValuePatientNo As String
    ''' <summary>
    ''' The patient number and managed-item code arrive from the caller and stay Nothing until they
    ''' are set.
    ''' </summary>
    Private pSelValueMngCd As String
    ''' <summary>
    ''' As an enum field, this holds the member with value zero until assigned, whichever member of
    ''' Enum_FormReturn that is.
    ''' </summary>
    Private pReturnValue As XCM.frmBase.Enum_FormReturn

    '項目表示・非表示管理

#Region "ユーザーの排他レベル"
#End Region
End Class
