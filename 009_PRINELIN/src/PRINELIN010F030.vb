' Declares the designer-side part of a Windows Forms form derived from PRINELIN000F010. It covers
' the form's label, text boxes and buttons with their event wiring, the disposal of its component
' container, and the constants and private fields the rest of the class works with. The fields
' hold business-logic objects, two separate datPRINELIN010F030_MngInfo values, identifying strings
' for a managed item, and a return list with a result flag. A further field holds an XSP070F010
' instance, the same screen ID that CST_SHOW_XSP070F010 names as text.
Imports XCM.frmBase
Imports XSP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PRINELIN010F030
    Inherits PRINELIN000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws, so the
        ' inherited form is torn down in either case.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and the
            ' Nothing check covers a form that never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal comes after this form's container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lbl087PRINELIN010F030 As System.Windows.Forms.Label
    Friend WithEvents txt045PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents txt022PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents txt030PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents txt069PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents txt061PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents txt084PRINELIN010F030 As XCM.BT_TextBox
    Friend WithEvents btn076PRINELIN010F030 As XCM.BT_Button
    Friend WithEvents btn037PRINELIN010F030 As XCM.BT_Button
    Friend WithEvents btn041PRINELIN010F030 As XCM.BT_Button
    Friend WithEvents btn080PRINELIN010F030 As XCM.BT_Button
    ''' <summary>
    ''' Unlike the four buttons above, which are XCM.BT_Button, this one is a standard Button.
    ''' </summary>
    Friend WithEvents btn002PRINELIN010F030 As System.Windows.Forms.Button


#Region " Const定義 "

    '---------------------------------------
    '   Cmb用コード（コンボボックス_ビジネスロジック用）
    '---------------------------------------
    Private Const CST_CMB1_CD As String = "1"       ' [Cmb用コード]［1．空白］
    Private Const CST_CMB2_CD As String = "2"       ' [Cmb用コード]［2．（空白以外の）BTコード］

#End Region

#Region " Share定義 "

    '---------------------------------------
    '   開く画面ID
    '---------------------------------------
    Private Const CST_SHOW_XSP070F010 As String = "XSP070F010"              '画面一覧（共通用）

#End Region

#Region "Private変数（フォーム内で使用するもの）"

    '無作為抽出画面（一覧からの戻り用）用の定数
    Private Const CST_FIXED_CD1 As String = "FIXED_CD1"                     ' [固定コード1]

    '---------------------------------------
    '   rtn用モジュール変数
    '---------------------------------------
    Private mFrm As XCM.frmBase

    'フォーム間受渡データ用
    Private cliMngInfo As clsLTM_MNGITEM                                    'LTM_MNGITEM用BizLogic
    Private cliXTM_STAFF As clsXTM_STAFF
    Private cliLTM_MNGITEMMNGSTATUS As clsLTM_MNGITEMMNGSTATUS              'LTM_MNGITEMMNGSTATUS用BizLogic
    Private cliLTM_MNGITEMKEEPLCT As clsLTM_MNGITEMKEEPLCT                  'LTM_MNGITEMKEEPLCT用BizLogic
    Private cliLTM_LENDCMB As clsLTM_LENDCMB                                'LTM_LENDCMB用BizLogic
    ''' <summary>
    ''' Typed as datLTM_MNGITEM_OneRec, unlike the cls-typed fields around it.
    ''' </summary>
    Private cliLTI_MNGINFO As datLTM_MNGITEM_OneRec                         'LTI_MNGINFO用BizLogic
    Private cliStaff As clsStaff                                            'Staff用Bizlogic
    Private cliLTI_LENDINFO As clsLTI_LENDINFO
    Private cliCom As clsCom
    Private datMainMngInfo As datPRINELIN010F030_MngInfo
    ''' <summary>
    ''' Both fields share the same type, but they are independent variables, so assigning one leaves
    ''' the other unchanged.
    ''' </summary>
    Private datBunMngInfo As datPRINELIN010F030_MngInfo

    Private Shown_Status_Data As datLTM_MNGITEMMNGSTATUS_Kbn

    '管理物情報
    Private pValuePatientNo As String                                       '患者番号
    ''' <summary>
    ''' Read together with the patient number above and the serial number below.
    ''' </summary>
    Private pValueMngcd As String                                           '管理物コード
    ''' <summary>
    ''' Like the patient number and item code, this starts as Nothing until assigned, so string
    ''' operations need a null check before then.
    ''' </summary>
    Private pValueSerialno As String                                        '通し番号

    '色

    'フォーム表示後のフォーカス指定（再描画フラグON時は設定なし）

    Private retArData As ArrayList
    ''' <summary>
    ''' Until assigned, this holds the enum's zero value and retArData holds Nothing.
    ''' </summary>
    Private retStrExeFlg As Enum_FormReturn

#End Region

#Region "Private変数（フォーム内で使用するもの）"
    '*******************************************************************************
    '** 変数の宣言                                                                 **
    '*******************************************************************************
    Private datPRINELIN_BASICINFO As XCM.datXTI_BASICINFO_OneRec
    ''' <summary>
    ''' At class level, Dim declares a private field; it stays Nothing until an instance is created.
    ''' </summary>
    Dim fXSP070F010 As XSP070F010                                              '部品一覧画面（共通用）

#End Region


End Class
