' Designer half of a form that inherits LST000F010 and declares constants and fields for building
' a lending-detail list report. It disposes the designer's component container before handing off
' to the base form's disposal. Constants supply date formats, date-range validation text, report
' labels, a CSV file-name template with replaceable tokens, and progress messages for preview,
' print, Excel and CSV output. Fields hold helper and master-table access objects, the print mode,
' the saved and previous aggregation definitions, and the vertical and horizontal aggregation axis
' data.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports XSP
Imports XCM

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LST010F010
    Inherits LST000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, meaning an explicit Dispose call.
        ' The Nothing check covers a form whose designer never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call is reached whether disposing is True or False, so the inherited form's
        ' cleanup always runs.
        MyBase.Dispose(disposing)
    End Sub

    '(ウィンドウ フォーム デザイナで必要)
    Private components As System.ComponentModel.IContainer

#Region "定数定義"
    Private Const CST_INT_ZERO As Integer = 0                                    ' 直値「0」
    Private Const CST_STR_COMMA As String = ","                                  ' 区切り文字「,」
    Private Const CST_STR_UNDERBAR As String = "_"

    Private Const CST_FMT_YYYY As String = "yyyy"                                ' 日付書式「yyyy」
    ''' <summary>
    ''' Gives a year and month with no separator, while the next constant gives the same parts
    ''' separated by a slash for display.
    ''' </summary>
    Private Const CST_FMT_YYYYMM As String = "yyyyMM"                            ' 日付書式「yyyyMM」
    Private Const CST_FMT_YYYYMM_AddSlash As String = "yyyy/MM"                  ' 日付書式「yyyy/MM」

    ''' <summary>
    ''' The initial date value is a String constant set to Nothing rather than a date.
    ''' </summary>
    Private Const DT_EMPTYDATE As String = Nothing                               ' 日付初期値

    Private Const MSG_PRM_FROM As String = "日付From"                       ' Fromパラメタ
    Private Const MSG_PRM_TO As String = "日付To"                          ' Toパラメタ
    Private Const MSG_PRM_FROM_TO As String = "日付From、日付To"         ' From-Toパラメタ
    ''' <summary>
    ''' Message parameter for the case where the period's From date is later than its To date.
    ''' </summary>
    Private Const MSG_PRM_DATE_COMP As String = "対象期間　日付From＞対象期間　日付To" ' From-Toパラメタ

    Private Const REP_STR_DATE As String = "日付"                        ' 日付の帳票文字
    Private Const REP_STR_INTERVAL As String = "対象期間"                  ' 期間の帳票文字

#End Region

#Region "フィールド定数宣言"
    Private Const CST_COL_SHEETNM As String = "SHEET_NM"                                 '定義_シート名

#End Region

#Region "CSV出力定義"
    ''' <summary>
    ''' Each of the three tokens defined below appears once in this template. Replacing each one in
    ''' turn yields a concrete file name, and because no token overlaps another, the replacement
    ''' order does not matter.
    ''' </summary>
    Private Const CST_CSV_FILENM As String = "帳票タイトル[管理物]_年月日時分秒.CSV"      ' CSVファイル名
    Private Const CST_CSV_TITLE As String = "帳票タイトル"                                ' ファイル名置換文字(帳票タイトル)
    Private Const CST_CSV_MNGITEM As String = "管理物"                                    ' ファイル名置換文字(管理物)
    Private Const CST_CSV_DATE As String = "年月日時分秒"                                 ' ファイル名置換文字(日時)

#End Region

#Region "実行中メッセージ"
    Private Const CST_MSG_EXEC_PREVIEW As String = "プレビュー実行中です。"
    Private Const CST_MSG_EXEC_PRINT As String = "印刷実行中です。"
    Private Const CST_MSG_EXEC_EXCEL As String = "EXCEL出力実行中です。"
    Private Const CST_MSG_EXEC_CSV As String = "CSV出力実行中です。"
#End Region

#Region "変数宣言"
    Private cliCom As XSP.clsCom                                                 ' 共通クラス
    Private cliCombo As XSP.clsComboCom                                          ' コンボボックスクラス
    Private cliExcelFunc As XSP.clsExcelFunc                                     ' エクセル関数クラス
    Private cliLTM_LENDAIM As XSP.clsLTM_LENDAIM                                 ' 貸出明細マスタアクセス用クラス
    Private cliLTM_MNGITEM As XSP.clsLTM_MNGITEM                                 ' 管理物マスタテーブルアクセスクラス
    Private cliXTM_STAFFDIV As XSP.clsXTM_STAFFDIV                               ' 担当部署マスタアクセス用クラス
    Private cliXTM_STAFF As XSP.clsXTM_STAFF                                     ' 担当者マスタアクセス用クラス

    Private cliLST010F010 As clsLST010F010                                       ' 貸出明細一覧表メイン画面クラス
    Private cliBmp As XCM.clsBmp                                                 ' ロゴクラス
    Private cliXTM_USER As XSP.clsXTM_USER                                       ' ユーザマスタアクセス用クラス

    ''' <summary>
    ''' Typed by an enum nested in clsLST010F010, so the valid print modes are those that enum
    ''' defines.
    ''' </summary>
    Private pPrintMode As clsLST010F010.Enum_PrintMode                                           ' 印刷モード
    Private pRepZeroChr As String                                                                ' 帳票ゼロ埋め文字宣言
    ''' <summary>
    ''' Holds the current aggregation definition, while the next field keeps the previous one, so
    ''' both can be held at the same time.
    ''' </summary>
    Private datDefinitionSave As datLST010F010_STATISTICS_DEFINITION                             ' 定義_集計定義データ
    Private datDefinitionBefore As datLST010F010_STATISTICS_DEFINITION                           ' 定義_前回集計定義データ
    Private dtSheetNmCmbData As DataTable                                                        ' 定義_シート名のコンボボックスデータ格納用
    ''' <summary>
    ''' Vertical and horizontal axis data are stored as lists of nested clsLST010F010 types.
    ''' </summary>
    Private cliTate As List(Of clsLST010F010.clsTate)                                            ' 集計縦軸データ
    Private cliYoko As List(Of clsLST010F010.clsYoko)                                            ' 集計横軸データ
    Private pCntYoko As Integer                                                                  ' 集計横データのレコード件数
    Private pCntTate As Integer                                                                  ' 集計縦データのレコード件数
    Private pEvent As Enum_Event                                                                 ' イベント設定用

#End Region

#Region "C_XSP240F010実行"

    ''' <summary>
    ''' Identifier string for the XSP240F010 form, whose instance is held in the field below.
    ''' </summary>
    Private Const C_XSP240F010_ID As String = "XSP240F010"
    Private frmXSP240F010 As XSP.XSP240F010
#End Region

End Class
