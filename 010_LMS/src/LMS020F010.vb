' Partial form class, inheriting LMS000F010, that holds the designer-managed controls, text
' constants and working fields. The controls are custom XCM text, multi-combo and number boxes,
' standard labels, check boxes and group boxes, and a set of grid text columns. Dispose first
' releases the designer's component container, if one was created, and then always hands off to
' the base form's Dispose. The constants are column-name strings, heading texts, a code value and
' a pair of 0/1 flags; the private fields hold a base-form reference, three string slots and a
' grid-style object.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LMS020F010
    Inherits LMS000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose (disposing True), not from
        ' finalization. The null check covers forms where the designer created no container, since
        ' components stays Nothing in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the inherited form still releases its own resources
        ' even when disposing is False or no container exists.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach to these controls'
    ''' events with Handles clauses. Each field is Nothing until the controls are created and
    ''' assigned.
    ''' </summary>
    Friend WithEvents txt081LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt088LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt054LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt052LMS020F010 As XCM.BT_TextBox
    ''' <summary>
    ''' These two combo fields use the XCM multi-column combo type rather than the standard
    ''' ComboBox.
    ''' </summary>
    Friend WithEvents cmb102LMS020F010 As XCM.BT_MultiComboBox
    Friend WithEvents cmb104LMS020F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl103LMS020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl105LMS020F010 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each check box is declared next to a group box; the pairing by number is only a naming
    ''' pattern here, and nothing in these declarations links them.
    ''' </summary>
    Friend WithEvents chk110LMS020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents grp111LMS020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents chk112LMS020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents grp113LMS020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents txt109LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt107LMS020F010 As XCM.BT_TextBox
    Friend WithEvents lbl108LMS020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl106LMS020F010 As System.Windows.Forms.Label
    Friend WithEvents txt117LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt115LMS020F010 As XCM.BT_TextBox
    Friend WithEvents lbl116LMS020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl114LMS020F010 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the text fields around it, this one uses the XCM numeric input control.
    ''' </summary>
    Friend WithEvents num096LMS020F010 As XCM.BT_Number
    Friend WithEvents txt049LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt073LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt085LMS020F010 As XCM.BT_TextBox
    Friend WithEvents txt092LMS020F010 As XCM.BT_TextBox
    ''' <summary>
    ''' Grid text columns. Their declaration order does not set their display order; the column
    ''' numbers already skip values (c18 follows c16) and are out of sequence further down (c44,
    ''' c48, c46, c47).
    ''' </summary>
    Friend WithEvents c01101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c44101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c48101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c26101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c27101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c28101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c29101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c30101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c31101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c32101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c33101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c34101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c35101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c36101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c37101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c38101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c46101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c47101LMS020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These use the unqualified DataGridViewTextBoxColumn name, which resolves only because
    ''' System.Windows.Forms is imported. It is the same type as the fully qualified columns above.
    ''' </summary>
    Friend WithEvents c39101LMS020F010 As DataGridViewTextBoxColumn
    Friend WithEvents c40101LMS020F010 As DataGridViewTextBoxColumn
    Friend WithEvents c41101LMS020F010 As DataGridViewTextBoxColumn
    Friend WithEvents c42101LMS020F010 As DataGridViewTextBoxColumn
    Friend WithEvents c43101LMS020F010 As DataGridViewTextBoxColumn

#Region "定数"

    ''' <summary>
    ''' タイトル項目定数宣言
    ''' </summary>
    Private Const Titles As String = "項目名"

    ''' <summary>
    ''' Heading texts for the abbreviation and one-character abbreviation, alongside the item-name
    ''' heading above.
    ''' </summary>
    Private Const TitleRNM As String = "略称"

    Private Const TitleChar As String = "１文字略称"

    ''' <summary>
    ''' Mng_CD条件分岐用定数宣言XX
    ''' </summary>
    Private Const Mng_CD_XX As String = "XX"

    ''' <summary>
    ''' 各特殊列設定用定数宣言
    ''' </summary>
    Private Const Row_NM_COLOR_CD_R As String = "c39101LMS020F010"

    ''' <summary>
    ''' These constants are plain strings that equal the names of the c39101, c40101 and c41101
    ''' column fields. Renaming those fields will not update these literals, so any lookup by name
    ''' would silently stop matching.
    ''' </summary>
    Private Const Row_NM_COLOR_CD_G As String = "c40101LMS020F010"

    Private Const Row_NM_COLOR_CD_B As String = "c41101LMS020F010"

    ''' <summary>
    ''' セルのEnabledの設定用定数宣言
    ''' </summary>
    Private Const DivType_Enable_True As Integer = 0


    ''' <summary>
    ''' Paired with the value 0 above. Callers should compare against these constants rather than
    ''' the literal values 0 and 1.
    ''' </summary>
    Private Const DivType_Enable_False As Integer = 1

#End Region

#Region "変数"

    ''' <summary>使用中のbaseとなるForm。</summary>
    Private pFrm As XCM.frmBase

    ''' <summary>
    ''' Three untyped-purpose string slots that start as Nothing. Nothing in this part of the class
    ''' assigns them, so any code that reads them must handle Nothing.
    ''' </summary>
    Private MngItem_tmp As String

    ''' <summary>
    ''' Same pattern as MngItem_tmp; it is Nothing until something assigns it.
    ''' </summary>
    Private Div1_Nm_tmp As String

    ''' <summary>
    ''' Same pattern as the two fields above; it is Nothing until something assigns it.
    ''' </summary>
    Private Div2_Nm_tmp As String

    ''' <summary>画面内のGridの描画を行うオブジェクト。</summary>
    Private cliGridStyle As XSP.clsGridStyle
#End Region

End Class
