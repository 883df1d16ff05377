' Declares the designer half of a Windows Forms screen that derives from MAX000F010. It holds one
' button, one panel, two group boxes and 45 labels, plus two sets of name constants and two
' working fields. The constants come in two parallel sets of 22, one of CSV file base names and
' one of table names, matched by the suffix after CSV_FILENM_ or TBLNM_ (MTIHSP, MTICH and so on).
' Code that uses lblDsp or plBtnTme has to assign them first, because nothing here gives them a
' value.
Imports COM.CmnDatabase
Imports COM.CmnConst

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MAX050F010
    Inherits MAX000F010

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so handlers elsewhere in the partial class can
    ''' attach through Handles clauses. Assigning a different control to a field moves those
    ''' handlers over to the new control.
    ''' </summary>
    Friend WithEvents btn001MAX050F010 As System.Windows.Forms.Button
    Friend WithEvents pnl002MAX050F010 As System.Windows.Forms.Panel
    ''' <summary>
    ''' grp004 and grp027 are the only group boxes, and their numbers are the two that are missing
    ''' from the label sequence of 003 to 049.
    ''' </summary>
    Friend WithEvents grp004MAX050F010 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The order of these declarations does not decide where the labels appear or their tab order,
    ''' so lbl046 to lbl049 being listed last changes nothing on screen.
    ''' </summary>
    Friend WithEvents lbl003MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl008MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl005MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl045MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl044MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl043MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl042MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl041MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl040MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl039MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl038MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl037MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl036MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl035MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl034MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl033MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl032MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl031MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl030MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl029MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl028MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl026MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl025MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl024MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl023MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl022MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl021MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl020MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl019MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl018MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl017MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl016MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl015MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl014MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl013MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl012MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl011MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl010MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl049MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl048MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl047MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl046MAX050F010 As System.Windows.Forms.Label
    Friend WithEvents grp027MAX050F010 As System.Windows.Forms.GroupBox

#Region "定数"
    ''' <summary>
    ''' Each file base name has no extension. Each one pairs with the TBLNM_ constant that has the
    ''' same suffix, so a new target needs both constants added under one suffix to keep the two
    ''' sets aligned.
    ''' </summary>
    Private Const CSV_FILENM_MTIHSP As String = "入退院矛盾データ"
    Private Const CSV_FILENM_MTICH As String = "科歴矛盾データ抽出"
    Private Const CSV_FILENM_MTIWARD As String = "病棟矛盾データ抽出"
    Private Const CSV_FILENM_MTIDOCTOR As String = "医師矛盾データ抽出"
    Private Const CSV_FILENM_MTIMEDCOST As String = "医療費矛盾データ抽出"
    Private Const CSV_FILENM_MTIOTHERDEPT As String = "対診科矛盾データ抽出"
    Private Const CSV_FILENM_MTIDEATH As String = "死亡矛盾データ抽出"
    Private Const CSV_FILENM_MTIDISEASE As String = "病名矛盾データ抽出"
    Private Const CSV_FILENM_MTIOPE As String = "手術矛盾データ抽出"
    Private Const CSV_FILENM_MTIOPEDOCTOR As String = "手術医師矛盾データ抽出"
    Private Const CSV_FILENM_MTITEST As String = "検査矛盾データ抽出"
    Private Const CSV_FILENM_MTICARE As String = "治療処置矛盾データ抽出"
    Private Const CSV_FILENM_MTIASST1 As String = "補足項目１矛盾データ抽出"
    Private Const CSV_FILENM_MTIASST2 As String = "補足項目２矛盾データ抽出"
    Private Const CSV_FILENM_MTIEMERGENCY As String = "救命救急矛盾データ抽出"
    Private Const CSV_FILENM_MTICB As String = "分娩矛盾データ抽出"
    Private Const CSV_FILENM_MTICBCHILD As String = "分娩子矛盾データ抽出"
    Private Const CSV_FILENM_MTICBCHILDSB As String = "分娩子流死産矛盾データ抽出"
    Private Const CSV_FILENM_MTILENDITM As String = "貸出物矛盾データ抽出"
    Private Const CSV_FILENM_MTILEND As String = "貸出矛盾データ抽出"
    Private Const CSV_FILENM_MTIINSPECT As String = "監査矛盾データ抽出"
    Private Const CSV_FILENM_MTIPATH As String = "パス矛盾データ抽出"

    ''' <summary>
    ''' This set lists the same 22 targets in the same order as the CSV set above. Keeping the two
    ''' orders identical lets code match a file name to its table name by position as well as by
    ''' suffix.
    ''' </summary>
    Private Const TBLNM_MTIHSP As String = "入退院情報テーブル"
    Private Const TBLNM_MTICH As String = "科歴情報テーブル"
    Private Const TBLNM_MTIWARD As String = "病棟情報テーブル"
    Private Const TBLNM_MTIDOCTOR As String = "医師情報テーブル"
    Private Const TBLNM_MTIMEDCOST As String = "医療費情報テーブル"
    Private Const TBLNM_MTIOTHERDEPT As String = "対診科情報テーブル"
    Private Const TBLNM_MTIDEATH As String = "死亡情報テーブル"
    Private Const TBLNM_MTIDISEASE As String = "病名情報テーブル"
    Private Const TBLNM_MTIOPE As String = "手術情報テーブル"
    Private Const TBLNM_MTIOPEDOCTOR As String = "手術医師情報テーブル"
    Private Const TBLNM_MTITEST As String = "検査情報テーブル"
    Private Const TBLNM_MTICARE As String = "治療処置情報テーブル"
    Private Const TBLNM_MTIASST1 As String = "補足項目１情報テーブル"
    Private Const TBLNM_MTIASST2 As String = "補足項目２情報テーブル"
    Private Const TBLNM_MTIEMERGENCY As String = "救命救急情報テーブル"
    Private Const TBLNM_MTICB As String = "分娩情報テーブル"
    Private Const TBLNM_MTICBCHILD As String = "分娩子情報テーブル"
    Private Const TBLNM_MTICBCHILDSB As String = "分娩子流死産情報テーブル"
    Private Const TBLNM_MTILENDITM As String = "貸出物情報テーブル"
    Private Const TBLNM_MTILEND As String = "貸出情報テーブル"
    Private Const TBLNM_MTIINSPECT As String = "監査情報テーブル"
    Private Const TBLNM_MTIPATH As String = "パス情報テーブル"

#End Region

#Region "変数"
    ''' <summary>
    ''' The timestamp is held as a String, not a Date, so comparing or doing arithmetic with it
    ''' needs a parse first. It is Nothing until code assigns it, so reading it before the button
    ''' path runs returns Nothing.
    ''' </summary>
    Private plBtnTme As String   'ボタン入力日時

    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until code assigns it. Indexing it
    ''' before then throws NullReferenceException. Its length has to cover every index the count
    ''' display uses.
    ''' </summary>
    Private lblDsp() As Label  'csvデータ件数表示用ラベル
#End Region

End Class
