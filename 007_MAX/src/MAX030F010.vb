' Declares the designer side of a Windows form derived from MAX000F020: warning texts for date
' checks on surgery and delivery records, a few string fields, the constructor, disposal and its
' label, check box and button controls. The constructor calls InitializeComponent to build the
' controls, and Dispose releases the component container before the base form.
Imports System
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math
Imports XSP
Imports XCM


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MAX030F010
    Inherits MAX000F020


#Region " 定数宣言 "


    ''==========================================================================
    '名称    :手術受けタグ関連
    ''==========================================================================
    Private Const strOPE_WORD_STARTEND1 As String = "１）手術開始日が科開始日より過去である"      '編集チェックワーニング用文字列（手術開始日）
    ''' <summary>
    ''' The surgery texts come in numbered pairs: the first pair compares against the department
    ''' period, the second against the admission and discharge dates.
    ''' </summary>
    Private Const strOPE_WORD_STARTEND2 As String = "２）手術終了日が科終了日より未来である"      '編集チェックワーニング用文字列（手術終了日）
    Private Const strOPE_WORD_HSPOUT1 As String = "１）手術開始日が入院日より過去である"      '編集チェックワーニング用文字列（手術開始日）
    Private Const strOPE_WORD_HSPOUT2 As String = "２）手術終了日が退院日より未来である"      '編集チェックワーニング用文字列（手術終了日）

    ''' <summary>
    ''' The delivery texts mirror the surgery pairs, with the delivery date taking the place of both
    ''' the start and end dates.
    ''' </summary>
    Private Const strCB_WORD_STARTEND1 As String = "１）分娩日が科開始日より過去である"       '分娩開始日が科開始日より過去である 
    Private Const strCB_WORD_STARTEND2 As String = "２）分娩日が科終了日より未来である"       '分娩開始日が科終了日より未来である 
    Private Const strCB_WORD_HSPOUT1 As String = "１）分娩日が入院日より過去である"           '分娩開始日が分娩入院より過去である
    Private Const strCB_WORD_HSPOUT2 As String = "２）分娩日が退院日より未来である"           '分娩開始日が分娩退院より未来である

#End Region

#Region "   変数宣言"


    Private strENV0005 As String
    Private strENV0067 As String
    Private strENV0071 As String

    ''' <summary>
    ''' Dim at class level is private in Visual Basic, so this field has the same access as its
    ''' neighbours.
    ''' </summary>
    Dim strENV0078 As String
    Private strENV0079 As String

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the container when no component was added or when called from
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, whatever the flag.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lbl048MAX030F010 As System.Windows.Forms.Label
    Friend WithEvents chk047MAX030F010 As XCM.BT_CheckBox
    Friend WithEvents lbl046MAX030F010 As System.Windows.Forms.Label
    Friend WithEvents chk045MAX030F010 As XCM.BT_CheckBox
    Friend WithEvents btn044MAX030F010 As System.Windows.Forms.Button
    Friend WithEvents lbl043MAX030F010 As System.Windows.Forms.Label
    Friend WithEvents chk042MAX030F010 As XCM.BT_CheckBox
    Friend WithEvents btn041MAX030F010 As System.Windows.Forms.Button
    Friend WithEvents lbl040MAX030F010 As System.Windows.Forms.Label
    Friend WithEvents chk039MAX030F010 As XCM.BT_CheckBox
    Friend WithEvents btn038MAX030F010 As System.Windows.Forms.Button
    Friend WithEvents lbl037MAX030F010 As System.Windows.Forms.Label
    Friend WithEvents chk036MAX030F010 As XCM.BT_CheckBox

End Class
