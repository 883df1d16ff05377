' Declares part of a Windows Forms screen class derived from LMS000F010. It holds twenty-three
' grid text columns, fixed label and report ID strings, and per-form state: helper objects, cached
' DataTables, a previous-selection code and a load-success flag. The constructor only runs
' InitializeComponent, so the designer-built controls exist once the form is constructed.
Option Strict Off
Option Explicit On

Imports XCM
Imports XSP
Imports XMS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LMS110F010
    Inherits LMS000F010

    ''' <summary>
    ''' Grid columns 03 through 25 are declared WithEvents, so methods in this class can attach to
    ''' their events through Handles clauses.
    ''' </summary>
    Friend WithEvents c03140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c17140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25140LMS110F010 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " *** 定数宣言領域 *** "

    '文言定数
    Private Const CST_DISPNM_IMP As String = "(連携)"
    Private Const CST_DISPNM_BYOREKI As String = "病歴番号"
    '帳票ID
    Private Const CST_PRT_ID As String = "LMS110R010"

#End Region

#Region " *** フォームモジュール変数 *** "

    Private m_pFrm As XCM.frmBase           'frmBase型フォームクラス変数(ここにフォームコレクションから取得したフォームをｾｯﾄする)
    Private m_cliCom As clsCom
    Private m_cliGridStyle As clsGridStyle

    ''' <summary>
    ''' These helper objects have no initializers, so each one stays Nothing until it is assigned,
    ''' and any code that calls into them must run after that assignment.
    ''' </summary>
    Private m_cliLTM_MNGITEM As clsLTM_MNGITEM
    Private m_cliComboCom As clsComboCom
    Private m_cliDiv1 As clsLTM_DIV1
    Private m_cliDiv2 As clsLTM_DIV2
    Private m_cliMngKeepLct As clsLTM_MNGITEMKEEPLCT
    Private m_cliMngStatus As clsLTM_MNGITEMMNGSTATUS
    Private m_cliStaff As clsStaff
    Private m_cliLendCmb As clsLTM_LENDCMB
    Private m_cliXtm_Staff As clsXTM_STAFF

    ''' <summary>
    ''' Like the helpers above, these cached tables are Nothing until they are filled, so code that
    ''' reads their rows has to come after loading.
    ''' </summary>
    Private m_dtDiv1 As DataTable                       '画面上部　分類１テーブル
    Private m_dtDiv2 As DataTable                       '画面上部　分類２テーブル
    Private m_dtMngItem As DataTable                    '画面上部　患者属性項目テーブル 
    Private m_dtDoctor As DataTable                     '画面上部　全スタッフテーブル//2011/11/25
    Private m_dtMngStatus As DataTable                  '画面下部　※画面下部のコンボボックスのアイテムをデータから拡張可能に（管理項目テーブル参照）
    Private m_dtMngKeepLct As DataTable                 '持出場所要マスタテーブルをキャッシュする（画面上部コンボ用）
    Private m_dtLendCmb As DataTable                    '貸出テーブル（画面下部コンボ用）

    ''' <summary>
    ''' Starts as Nothing, which means no earlier combo selection has been recorded yet.
    ''' </summary>
    Private m_preMngItemCd As String = Nothing          'コンボボックスチェンジ時、選択変更されているのか判定するための変数　2007/09/26　システム室要求追加

    ''' <summary>
    ''' Starts True, so the load counts as successful unless some step explicitly sets it to False.
    ''' </summary>
    Private m_Load As Boolean = True                     'フォームロードの成功可否を格納するフラグ

#End Region

    ''' <summary>
    ''' The base LMS000F010 parameterless constructor runs implicitly before this body, and
    ''' InitializeComponent then creates the designer controls, including the grid columns declared
    ''' above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
