' Declares the designer-side half of a form derived from PRINELIN000F010: its paired like, text
' and check controls, private state flags and codes, cached DataTables, XSP client objects and
' fixed string constants, plus a Dispose override that releases designer components before the
' base form.
Option Explicit On
Option Strict On
Option Infer Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRINELIN010F020
    Inherits PRINELIN000F010

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; the 094–096 and 101–103
    ''' fields form two like/text/check groups.
    ''' </summary>
    Friend WithEvents lik096PRINELIN010F020 As XCM.BT_Like
    Friend WithEvents txt095PRINELIN010F020 As XCM.BT_TextBox
    Friend WithEvents chk094PRINELIN010F020 As XCM.BT_CheckBox
    Friend WithEvents lik103PRINELIN010F020 As XCM.BT_Like
    Friend WithEvents txt102PRINELIN010F020 As XCM.BT_TextBox
    Friend WithEvents chk101PRINELIN010F020 As XCM.BT_CheckBox

	''' <summary>
	''' Until assigned, these start at Nothing, False, or the enum's zero value.
	''' </summary>
	Private rForm As Form
	Private rBasicInfo As Boolean
	Private rMngItemInfo As Boolean
	Private rLendINfo As Boolean
	Private rBack As Boolean
	Private rMngItem_Cd As String
	Private rFormReturn As XCM.frmBase.Enum_FormReturn

    ''' <summary>
    ''' Every table field starts as Nothing, so reading one before it is filled raises a null
    ''' reference.
    ''' </summary>
    Private rdtSelect As DataTable
    Private pdtMngItem As DataTable
    Private pdtDoctor As DataTable
    Private pdtStaff As DataTable
    Private pdtLendFreeItem As DataTable
    Private pdtLendCmb3 As DataTable
    Private pdtLendCmb4 As DataTable
	Private pdtDiv1 As DataTable
	Private pdtDiv2 As DataTable
    Private pdtMngStatus As DataTable
    Private pdtKeepLct As DataTable

    Private cliCom As XSP.clsCom
    Private cliMngItem As XSP.clsLTM_MNGITEM
    Private cliXTMStaff As XSP.clsXTM_STAFF
	Private cliStaff As XSP.clsStaff
	Private cliGender As XSP.clsXTM_GENDER
	Private cliLendAim As XSP.clsLTM_LENDAIM
	Private cliLct As XSP.clsLTM_MNGITEMLCT
    Private cliMIKeepLct As XSP.clsLTM_MNGITEMKEEPLCT
    Private cliMngStatus As XSP.clsLTM_MNGITEMMNGSTATUS
    Private cliDiv1 As XSP.clsLTM_DIV1
    Private cliDiv2 As XSP.clsLTM_DIV2

    Private Const FIXED_CD1 As String = "FIXED_CD1"
    Private Const FIXED_CD2 As String = "FIXED_CD2"

    ''' <summary>
    ''' Japanese label texts kept as fixed strings.
    ''' </summary>
    Private Const DIV1_TEXT As String = "区分１"
    Private Const DIV2_TEXT As String = "区分２"
    Private Const DATE1_TEXT As String = "日付１"
    Private Const DATE2_TEXT As String = "日付２"
    Private Const BYOREKI_NO_TEXT As String = "物番号"

    ''' <summary>
    ''' Screen identifiers held as plain strings.
    ''' </summary>
    Private Const CST_PRINELIN010F010_ID As String = "PRINELIN010F010"
    Private Const CST_PRINELIN020F010_ID As String = "PRINELIN020F010"

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose (disposing True) and only if the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, the base form is disposed even when releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
