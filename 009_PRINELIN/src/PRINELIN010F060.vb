' Declares the designer-side state of a form that inherits PRINELIN000F010. It covers disposal of
' the designer component container, a dozen text box, button and check box controls, and constants
' for related form IDs and button captions. The remaining fields hold values for the parent form,
' instances of derived forms, data-access objects with their loaded records, and status flags.
Option Explicit On
Option Strict On
Option Compare Binary
Imports System
Imports System.Collections
Imports System.Windows
Imports System.Windows.Forms
Imports XSP
Imports XCM
Imports XCM.DataGridViewTracking
Imports XCM.MultiColumn_ComboClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRINELIN010F060
	Inherits PRINELIN.PRINELIN000F010

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Finally block makes MyBase.Dispose run even if disposing the components throws, so
		' base-class cleanup is never skipped.
		Try
			' Components are released only on an explicit Dispose call, when disposing is True. On
			' the finalizer path they are left alone, and a form that never created a container
			' leaves components as Nothing.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	''' <summary>
	''' Owns the designer-created components. It may be Nothing, which is why Dispose checks it
	''' first.
	''' </summary>
	Private components As System.ComponentModel.IContainer

    Friend WithEvents txt037PRINELIN010F060 As XCM.BT_TextBox
    Friend WithEvents txt029PRINELIN010F060 As XCM.BT_TextBox
    Friend WithEvents txt052PRINELIN010F060 As XCM.BT_TextBox
    Friend WithEvents txt016PRINELIN010F060 As XCM.BT_TextBox
    Friend WithEvents btn044PRINELIN010F060 As XCM.BT_Button
    Friend WithEvents btn048PRINELIN010F060 As XCM.BT_Button
    ''' <summary>
    ''' Unlike the other buttons, which are XCM.BT_Button, this one is a plain Windows Forms Button.
    ''' </summary>
    Friend WithEvents btn003PRINELIN010F060 As Button
    Friend WithEvents chk087PRINELIN010F060 As XCM.BT_CheckBox
    Friend WithEvents chk081PRINELIN010F060 As XCM.BT_CheckBox
    Friend WithEvents chk047PRINELIN010F060 As XCM.BT_CheckBox
    Friend WithEvents chk038PRINELIN010F060 As XCM.BT_CheckBox
    Friend WithEvents chk030PRINELIN010F060 As XCM.BT_CheckBox
    Friend WithEvents chk022PRINELIN010F060 As XCM.BT_CheckBox

	'--------------------------------------------------------------------------------------------------------------------------------------------
	'	共通定数
	'--------------------------------------------------------------------------------------------------------------------------------------------
#Region "定数定義"
    Private Const CST_FRM_PRINELIN010F050_ID As String = "PRINELIN010F050"
    Private Const CST_FRM_PRINELIN010F070_ID As String = "PRINELIN010F070"
    Private Const CST_FRM_XSP070F010_ID As String = "XSP070F010"

    ''' <summary>
    ''' vbCrLf splits each caption so the function-key hint sits on a second line of the button.
    ''' </summary>
    Private Const CST_BTN_DEL_TEXT As String = "削除" + vbCrLf + "(F5)"
    Private Const CST_BTN_UPD_TEXT As String = "更新" + vbCrLf + "(F7)"

    Private Const CST_BTN_LEND_TEXT As String = "貸出履歴"
#End Region
	'--------------------------------------------------------------------------------------------------------------------------------------------
	'	共通変数
	'--------------------------------------------------------------------------------------------------------------------------------------------
#Region "変数定義"
	'親フォームの
	Dim pFrm As XCM.frmBase
    Dim pValuePatientNo As String
    Dim pValueMngInfo As String
    Dim pValueSerialNo As Integer


    Dim pValueFuncFlg As Enum_ShowMode


	'派生先フォームの
	Dim fXSP030F010 As XSP.XSP030F010
	Dim fPRINELIN010F070 As PRINELIN010F070
    Dim fXSP070F010 As XSP.XSP070F010

	Dim cliLTM_MNGITEMMNGSTATUS As XSP.clsLTM_MNGITEMMNGSTATUS
	Dim cliXTI_BASICINFO As XCM.clsXTI_BASICINFO
	Dim cliLTI_MNGITEMINFO As XSP.clsLTI_MNGITEMINFO
	Dim cliStaff As XSP.clsStaff
	Dim cliLTI_LENDINFO As XSP.clsLTI_LENDINFO

    Dim datXTI_BASICINFO As XCM.datXTI_BASICINFO_OneRec
    Dim datMainMngInfo As datPRINELIN010F060_MngInfo
    Dim datMngInfo As XSP.datLTM_MNGITEM_OneRec
    Dim datLTI_LENDINFO As XSP.datLTI_LENDINFO_OneRec_Join

	Private CST_DEFAULT_COLOR As Color '初期値格納用変数

    Dim retArData As ArrayList
    Dim retStrExeFlg As frmBase.Enum_FormReturn

    Dim Shown_Byoreki_no As String
    Dim Shown_Status_Data As XSP.datLTM_MNGITEMMNGSTATUS_Kbn

    Dim flgLastReceiving As Boolean

    Dim flgStatus As Boolean

    Private CST_DEFAULT_FRMSIZE As Size

    Private pbExclusive As Boolean  '排他ロック中フラグ

#End Region

End Class
