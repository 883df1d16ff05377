<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "定数定義（コントロール）"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_KBN1 As String = "c03013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_KBN2 As String = "c04013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_DATE1 As String = "c07013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_DATE2 As String = "c08013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_STAFF_NM As String = "c09013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_CHK1 As String = "c10013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_CHK2 As String = "c11013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_CHK3 As String = "c12013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_CHK4 As String = "c13013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_REMARKS As String = "c14013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_COMBO1 As String = "c16013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_COMBO2 As String = "c17013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_TEXT1 As String = "c18013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_TEXT2 As String = "c19013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_MNGITEM As String = "c01013PRINELIN010F050"

    ''' <summary>
    ''' 管理項目マスタ下段ｸﾞﾘｯﾄﾞ
    ''' </summary>
    Private Const CST_CLM_DGV013_MNGSTATUS As String = "c05013PRINELIN010F050"

    ''' <summary>
    ''' 管理備品グリッド
    ''' </summary>
    Private Const CST_CLM_DGV017_KBN1 As String = "c03017PRINELIN010F050"
    ''' <summary>
    ''' Column names for the lent-equipment grid dgv017PRINELIN010F050. The middle digits 017 tie each
    ''' name to that grid, just as the 013 names above belong to dgv013PRINELIN010F050. Each value is
    ''' spelled exactly like a column field declared at the end of this class. For example,
    ''' CST_CLM_DGV017_KBN2 is "c04017PRINELIN010F050" and matches the field c04017PRINELIN010F050. If a
    ''' column field is renamed, the constant must be renamed with it, or lookups by this name will
    ''' stop finding the column.
    ''' </summary>
    Private Const CST_CLM_DGV017_KBN2 As String = "c04017PRINELIN010F050"
    ''' <summary>
    ''' Points at c11017PRINELIN010F050, which is declared as a DataGridViewTextBoxColumn, not as a combo
    ''' box column.
    ''' </summary>
    Private Const CST_CLM_DGV017_COMBO1 As String = "c11017PRINELIN010F050"
    ''' <summary>
    ''' Points at c12017PRINELIN010F050, which is also declared as a DataGridViewTextBoxColumn.
    ''' </summary>
    Private Const CST_CLM_DGV017_COMBO2 As String = "c12017PRINELIN010F050"
    ''' <summary>
    ''' Points at c16017PRINELIN010F050, a DataGridViewCheckBoxColumn, so its cells carry check states
    ''' rather than text.
    ''' </summary>
    Private Const CST_CLM_DGV017_CHK1 As String = "c16017PRINELIN010F050"
    ''' <summary>
    ''' Points at c17017PRINELIN010F050, the second DataGridViewCheckBoxColumn in this grid.
    ''' </summary>
    Private Const CST_CLM_DGV017_CHK2 As String = "c17017PRINELIN010F050"
    ''' <summary>
    ''' In this grid the c01 column is a DataGridViewTextBoxColumn. The c01 column of
    ''' dgv013PRINELIN010F050 is a DataGridViewButtonColumn instead, so code that handles the
    ''' managed-item column cannot treat both grids alike.
    ''' </summary>
    Private Const CST_CLM_DGV017_MNGITEM As String = "c01017PRINELIN010F050"

#End Region

#Region "定数定義（遷移元フォームID)"

    ''' <summary>
    ''' 条件選択を遷移元とする
    ''' </summary>
    Private Const CST_SHOW_PRINELIN010F030_ID As String = "PRINELIN010F030"

    ''' <summary>
    ''' 条件（カレ）を遷移元とする
    ''' </summary>
    Private Const CST_SHOW_XSP070F010_ID As String = "XSP070F010"

    ''' <summary>
    ''' 管理備品一覧パネルを遷移元とする
    ''' </summary>
    Private Const CST_SHOW_PRINELIN010F070_ID As String = "PRINELIN010F070"

    ''' <summary>
    ''' 管備整備伝票を遷移元とする
    ''' </summary>
    Private Const CST_SHOW_PRINELIN010F060_ID As String = "PRINELIN010F060"

    ''' <summary>
    ''' 管理項目の検索ポップアップを遷移元とする
    ''' </summary>
    Private Const CST_SHOW_XSP170F010_ID As String = "XSP170F010"

    ''' <summary>
    ''' 選択項目毎の選択リストポップアップを遷移元とする
    ''' </summary>
    Private Const CST_SHOW_XSP040F010_ID As String = "XSP040F010"

#End Region

#Region "定数定義（遷移先フォームID)"

    ''' <summary>
    ''' カレンダーモードを遷移先とする
    ''' </summary>
    Private Const CST_BACK_PRINELIN010F010_ID As String = "PRINELIN010F010"
#End Region

#Region "定数定義（フォームタイトル）"

    ''' <summary>
    ''' フォームタイトル(PRINELIN010F010)
    ''' </summary>
    Private Const CST_TITLE_PRINELIN010F010 As String = "分 冊 元 選 択"

    ''' <summary>
    ''' フォームタイトル(PRINELIN010F090)
    ''' </summary>
    Private Const CST_TITLE_PRINELIN010F090 As String = "明 細 一 覧"

#End Region

#Region "定数定義（フォーム名）"

    ''' <summary>
    ''' フォーム名(PRINELIN010F010)
    ''' </summary>
    Private Const CST_NAME_PRINELIN010F010 As String = "分冊元選択"

    ''' <summary>
    ''' フォーム名(PRINELIN010F090)
    ''' </summary>
    Private Const CST_NAME_PRINELIN010F090 As String = "明細一覧"

#End Region

#Region "定数定義（備品グリッド用）"

    ''' <summary>
    ''' 最終来院日のカラムタイトル
    ''' </summary>
    Private Const CST_TITLE_LASTHSPVST_DT As String = "最終来院日"

    ''' <summary>
    ''' 最終退院日のカラムタイトル
    ''' </summary>
    Private Const CST_TITLE_LASTLEFTHSP_DT As String = "最終退院日"

#End Region
#Region "定数定義（ボタン）"

    ''' <summary>
    ''' 閉じる（表示モード用）
    ''' </summary>
    Private Const CST_BTNTEXT_CLOSE As String = "閉じる" & vbCrLf & "(F12)"

    ''' <summary>
    ''' 取消
    ''' </summary>
    Private Const CST_BTNTEXT_END As String = "取消" & vbCrLf & "(F12)"

#End Region


    '初期化処理にて値を格納する
    '分冊の管理項目一覧(現在の管理項目とマスタとのチェックに使用)

#Region "変数定義（遷移元フォームから渡された値）"

    ''' <summary>
    ''' 遷移元フォーム
    ''' </summary>
    Private mFrm As XCM.frmBase

    ''' <summary>
    ''' パラメータ（患者番号)
    ''' </summary>
    Private pValuePatientNo As String

    ''' <summary>
    ''' パラメータ（フォームモード)
    ''' </summary>
    Private pValueMode As Enum_PRINELIN010F050_Mode

    ''' <summary>
    ''' パラメータ（管理項目コード)
    ''' </summary>
    Private pValueMngItemCd As String

    ''' <summary>
    ''' パラメータ（選択した管理項目コード)
    ''' </summary>
    Private pValueSelMngItemCd As String

#End Region

#Region "変数定義（クラスがインスタンス化されたIndexを格納）"

    ''' <summary>
    ''' stXTI_BASICINFOを操作するCLSのインスタンス
    ''' </summary>
    Private cliLNM_BASICINFO As XCM.clsXTI_BASICINFO

    ''' <summary>
    ''' stXTM_GENDERを操作するCLSのインスタンス
    ''' </summary>
    Private cliXTM_GENDER As XSP.clsXTM_GENDER

    ''' <summary>
    ''' stPRINELIN_CALENDERを操作するCLSのインスタンス
    ''' </summary>
    Private cliPRINELIN_CALENDER As XSP.clsCalender

    ''' <summary>
    ''' PRINELIN_LENDFREEITEMを操作するCLSのインスタンス
    ''' </summary>
    Private cliPRINELIN_LENDFREEITEM As XSP.clsLTM_LENDFREEITEM

    ''' <summary>
    ''' stPRINELIN_MNGITEMを操作するCLSのインスタンス
    ''' </summary>
    Private cliPRINELIN_MNGITEM As XSP.clsLTM_MNGITEM

    ''' <summary>
    ''' stXTM_GRIDSORTを操作するCLSのインスタンス
    ''' </summary>
    Private cliGridSort As XSP.clsGridSort

    ''' <summary>
    ''' stXTM_ITMSEL_LISTを操作するCLSのインスタンス
    ''' </summary>
    Private cliXTM_ITMSEL_LIST As XSP.clsXTM_ITMSEL_LIST
#End Region

#Region "変数定義（遷移先フォーム）"

    ''' <summary>
    ''' 管理備品一覧パネル
    ''' </summary>
    Private fPRINELIN010F070 As PRINELIN010F070

    ''' <summary>
    ''' Form instance for PRINELIN010F030, whose form ID is held in CST_SHOW_PRINELIN010F030_ID.
    ''' </summary>
    Private fPRINELIN010F030 As PRINELIN010F030
    ''' <summary>
    ''' Form instance for PRINELIN010F060, whose form ID is held in CST_SHOW_PRINELIN010F060_ID.
    ''' </summary>
    Private fPRINELIN010F060 As PRINELIN010F060


    ''' <summary>
    ''' 条件（カレ）
    ''' </summary>
    Private fXSP070F010 As XSP.XSP070F010

    ''' <summary>
    ''' 管理項目の検索ポップアップ
    ''' </summary>
    Private fXSP170F010 As XSP.XSP170F010

    ''' <summary>
    ''' 選択項目毎の選択リストポップアップ
    ''' </summary>
    Private fXSP040F010 As XSP.XSP040F010

#End Region

#Region "変数定義（その他）"

    ''' <summary>
    ''' 画面遷移時パラメータ
    ''' </summary>
    Private retArData As System.Collections.ArrayList

    ''' <summary>
    ''' 選択行背景
    ''' </summary>
    Private colorSelectBack As Color

    ''' <summary>
    ''' 選択行前景
    ''' </summary>
    Private colorSelectFore As Color

    ''' <summary>
    ''' 未選択行背景
    ''' </summary>
    Private colorBack As Color

    ''' <summary>
    ''' 未選択行前景
    ''' </summary>
    Private colorFore As Color

    ''' <summary>
    ''' 排他制御用レコード
    ''' </summary>
    Private datPRINELIN_BASICINFO As XCM.datXTI_BASICINFO_OneRec

    ''' <summary>
    ''' 選択レコードキー（対象者ID）
    ''' </summary>
    Private pSelValuePatientNo As String

    ''' <summary>
    ''' 選択レコードキー（管理項目コード）
    ''' </summary>
    Private pSelValueMngitemCd As String

#End Region

    'ｸﾞﾘｯﾄﾞ上でのCheckBoxによる選択対応..
    'ArrayListの初期化は初期処理にて行う

    ''' <summary>
    ''' グリッド上のチェックボックスによる選択用（管理項目マスタ）
    ''' </summary>
    Private arXTM_ITEMLIST_Mng As System.Collections.ArrayList

    ''' <summary>
    ''' グリッド上のコンボボックスによる選択用（管理項目マスタ）
    ''' </summary>
    Private arXTM_SELECTLIST_Mng As System.Collections.ArrayList

    ''' <summary>
    ''' グリッド上のチェックボックスによる選択用（貸出物品マスタ）
    ''' </summary>
    Private arXTM_ITEMLIST_Lend As System.Collections.ArrayList

    ''' <summary>
    ''' グリッド上のコンボボックスによる選択用（貸出物品マスタ）
    ''' </summary>
    Private arXTM_SELECTLIST_Lend As System.Collections.ArrayList

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class Dispose still runs if disposing the
        ' components container throws.
        Try
            ' When disposing is False, the call comes from finalization, and managed objects such
            ' as the container must not be touched. components is Nothing when the designer has
            ' added no components.
            If disposing AndAlso components IsNot Nothing Then
                ' Releases everything the designer placed in the components container.
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag on to PRINELIN000F010 so that the inherited form releases
            ' its own resources on both paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region "コントロール定義（バインド用）"


    ''' <summary>分割コンテナ</summary>
    Friend WithEvents spl008PRINELIN010F050 As System.Windows.Forms.SplitContainer
    ''' <summary>パネル</summary>
    Friend WithEvents pnl001PRINELIN010F050 As System.Windows.Forms.Panel
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl006PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl004PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl007PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl005PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl003PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>テーブルレイアウト</summary>
    Friend WithEvents tlp009PRINELIN010F050 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl011PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>テーブルレイアウト</summary>
    Friend WithEvents tlp014PRINELIN010F050 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>データグリッドビュー</summary>
    Friend WithEvents dgv017PRINELIN010F050 As System.Windows.Forms.DataGridView
    ''' <summary>ラベル</summary>
    Friend WithEvents lbl016PRINELIN010F050 As System.Windows.Forms.Label
    ''' <summary>ボタン</summary>
    Friend WithEvents btn012PRINELIN010F050 As System.Windows.Forms.Button
    ''' <summary>データグリッドビュー</summary>
    Friend WithEvents dgv013PRINELIN010F050 As System.Windows.Forms.DataGridView
    ''' <summary>パネル</summary>
    Friend WithEvents pnl010PRINELIN010F050 As System.Windows.Forms.Panel
    ''' <summary>パネル</summary>
    Friend WithEvents pnl015PRINELIN010F050 As System.Windows.Forms.Panel
    ''' <summary>ボタン</summary>
    Friend WithEvents btn002PRINELIN010F050 As System.Windows.Forms.Button
    ''' <summary>ボタン</summary>
    Friend WithEvents btn018PRINELIN010F050 As System.Windows.Forms.Button
    ''' <summary>ボタン</summary>
    Friend WithEvents btn019PRINELIN010F050 As System.Windows.Forms.Button
    ''' <summary>データグリッドビューボタンカラム</summary>
    Friend WithEvents c01013PRINELIN010F050 As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c02013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c03013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c04013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c05013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c06013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c07013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c08013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c09013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c16013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c17013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c18013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c19013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c10013PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c11013PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c12013PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c13013PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c14013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c15013PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c01017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c02017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c03017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c04017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c05017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c06017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c07017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c08017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c09017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c10017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c11017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c12017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c14017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c15017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c16017PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューチェックボックスカラム</summary>
    Friend WithEvents c17017PRINELIN010F050 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>データグリッドビューテキストボックスカラム</summary>
    Friend WithEvents c13017PRINELIN010F050 As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region

End Class
