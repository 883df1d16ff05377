<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN020F010
    Inherits PRINELIN.PRINELIN000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tab001PRINELIN020F010 As System.Windows.Forms.TabControl
    Friend WithEvents tpg002PRINELIN020F010 As System.Windows.Forms.TabPage
    Friend WithEvents grp004PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp012PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo014PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo013PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl003PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents chk007PRINELIN020F010 As XCM.BT_CheckBox
    Friend WithEvents chk005PRINELIN020F010 As XCM.BT_CheckBox
    Friend WithEvents btn030PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn029PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn028PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn027PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn026PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl034PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl032PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl033PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl031PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents dgv035PRINELIN020F010 As XCM.BT_DataGridView
    Friend WithEvents lbl040PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents btn045PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn046PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents btn044PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents rdo043PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo042PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl051PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents grp052PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo054PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo053PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl047PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents grp048PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo050PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo049PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents btn038PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl020PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents grp021PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo024PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo025PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo023PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl036PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents btn011PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents dte010PRINELIN020F010 As XCM.BT_Date
    Friend WithEvents dte008PRINELIN020F010 As XCM.BT_Date
    Friend WithEvents dte037PRINELIN020F010 As XCM.BT_Date
    Friend WithEvents rdo022PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents btn019PRINELIN020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl055PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl056PRINELIN020F010 As System.Windows.Forms.Label
    Friend WithEvents grp057PRINELIN020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo059PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo058PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents pnl062PRINELIN020F010 As System.Windows.Forms.Panel
    Friend WithEvents pnl061PRINELIN020F010 As System.Windows.Forms.Panel
    Friend WithEvents nud006PRINELIN020F010 As XCM.BT_NumericUpDown
    Friend WithEvents msk015PRINELIN020F010 As XCM.BT_Mask
    Friend WithEvents rdo016PRINELIN020F010 As System.Windows.Forms.RadioButton
    Friend WithEvents c01035PRINELIN020F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend c16035PRINELIN020F010 As XCM.BT_DataGridView.DataGridViewImageButtonColumn
    Friend WithEvents c17035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19035PRINELIN020F010 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private cliGridSort As XSP.clsGridSort
    Private cliCom As XSP.clsCom
    Private cliMngItem As XSP.clsLTM_MNGITEM
    Private cliMngItemMngStatus As XSP.clsLTM_MNGITEMMNGSTATUS
    ' (PRINELIN020F010.vb で宣言済み) Private cliPRINELIN010F020 As clsPRINELIN010F020
    Private cliBmp As XCM.clsBmp
    ' (PRINELIN020F010.vb で宣言済み) Private frmPRINELIN010F020 As PRINELIN010F020
    ' (PRINELIN020F010.vb で宣言済み) Private pMngItmNone As Boolean
    Private pdtSelData As System.Data.DataTable
    Private pdtMngItem As System.Data.DataTable
    Private pdtMngStatus As System.Data.DataTable
    ' (PRINELIN020F010.vb で宣言済み) Private LastValueCtl As String()
    ' (PRINELIN020F010.vb で宣言済み) Private ReadOnly SortBefore As String()
    ' (PRINELIN020F010.vb で宣言済み) Private ReadOnly SortAfter As String()
    ' (PRINELIN020F010.vb で宣言済み) Private csSelected As System.Windows.Forms.DataGridViewCellStyle()
    Private csMngStatusIndex As System.Collections.ArrayList
    Private csMngStatus As System.Collections.ArrayList
    Private csRowIndex As System.Collections.ArrayList
    Private csRowEnabled As System.Collections.ArrayList
    Private csRowDisabled As System.Collections.ArrayList
    Private datHenkyakuUpd As datPRINELIN020F010_HenkyakuUpd
    ' (PRINELIN020F010.vb で宣言済み) Private piSearch_No As Integer
    ' (PRINELIN020F010.vb で宣言済み) Private pbByoreki_No As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private pbDiv1 As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private pbDiv2 As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private pbDate1 As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private pbDate2 As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private DisplayChangeCtl As String()
    ' (PRINELIN020F010.vb で宣言済み) Private pbExclusive As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private pbLoadLastValue As Boolean
    ' (PRINELIN020F010.vb で宣言済み) Private CR_DEFAULTFORECOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private CR_DISABLEFORECOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private CR_CHKDISABLEDFORECOLOR As Object
    ' (PRINELIN020F010.vb で宣言済み) Private CR_DEFAULTBACKCOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private CR_UPDATEDBACKCOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private CR_UPDATEERRORBACKCOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private CR_TRANSPARENTBACKCOLOR As System.Drawing.Color
    ' (PRINELIN020F010.vb で宣言済み) Private DT_MINDATE As String
    ' (PRINELIN020F010.vb で宣言済み) Private DT_MAXDATE As String
    ' (PRINELIN020F010.vb で宣言済み) Private DT_EMPTYDATE As String

    Private Const DIV1_TEXT As String = "区分１"
    Private Const DIV2_TEXT As String = "区分２"
    Private Const DATE1_TEXT As String = "日付１"
    Private Const DATE2_TEXT As String = "日付２"
    Private Const BYOREKI_NO_TEXT As String = "物番号"
    Private Const CST_PRINELIN010F020 As String = "PRINELIN010F020"
    Private Const CST_XSP020F010 As String = "XSP020F010"
    Private Const CST_PRIMESES_BAKUPD_NO As Integer = 1
    Private Const CST_CLM_STAFFDIV_RNM As String = "c10035PRINELIN020F010"
    Private Const CST_CLM_BORROWER_NM As String = "c11035PRINELIN020F010"
    Private Const CST_CLM_LCT_NM As String = "c09035PRINELIN020F010"
    Private Const GRID_TITLE As String = "一覧"
    Private Const COL_SELECTED As String = "c01035PRINELIN020F010"
    Private Const COL_BYOREKI_NO As String = "c04035PRINELIN020F010"
    Private Const COL_DIV1_RNM As String = "c05035PRINELIN020F010"
    Private Const COL_DIV2_RNM As String = "c06035PRINELIN020F010"
    Private Const COL_DATE1_RNM As String = "c20035PRINELIN020F010"
    Private Const COL_DATE2_RNM As String = "c21035PRINELIN020F010"
    Private Const COL_MNGSTATUS_RNM As String = "c14035PRINELIN020F010"
    Private Const COL_TRUSHCAN As String = "c16035PRINELIN020F010"
    Private Const COL_MNGITEM_CD As String = "c17035PRINELIN020F010"
    Private Const COL_UPDATED As String = "c18035PRINELIN020F010"
    Private Const COL_MNGSTATUS_CD As String = "c19035PRINELIN020F010"
    Private Const CST_PRINELIN020E010_TEMPLATE As String = "PRINELIN020E010.xls"
    Private Const C_WIDTH_PATIENT_NO As Integer = 86
    Private Const C_WIDTH_BYOREKI_NO As Integer = 86
    Private Const C_WIDTH_SLIP_CD As Integer = 86
End Class
