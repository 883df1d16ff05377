' Overrides the base class's per-tab properties with values held in this class's arrays: a default
' indexed condition flag backed by _Condition, a count of flagged tabs, and per-tab table codes
' and titles. CondCount recomputes from _Condition on every read, so it reflects all Condition
' writes made before it.
Option Explicit On
Option Strict On

Imports XCM.XCMUtil
Imports XCM.XRecord
Imports XCM.XBtnCtrl
Imports XCM.XGestalt
Imports XCM.XControl
Imports XCM.XCBGroup
Imports XCM.XComboBox
Imports XCM.XArrayList
Imports XCM.XCMDataset
Imports XCM.XTableInfoRec
Imports XCM.XCM_C_KOJINKENSAKU

Partial Public Class LSR010C010
    Inherits LSR000C010

#Region "変数"

    <System.ComponentModel.Description("タブ毎の条件有無を取得します。"), _
     System.ComponentModel.Category("カスタムプロパティ"), _
     System.ComponentModel.Browsable(False)> _
    Default Public Overrides Property [Condition](ByVal iTabIndex As Integer) As Boolean
        Get
            Return _Condition(iTabIndex)
        End Get
        Set(ByVal Value As Boolean)
            _Condition(iTabIndex) = Value
        End Set
    End Property

#End Region

#Region "変更有無を調査する"

    ' ************************************************
    '  機能      : 条件有りのタブ数を取得する
    ' 
    '  返り値    : Integer
    ' 
    '  機能説明  : 
    ' 
    '  備考      : 
    ' ************************************************
    <System.ComponentModel.Category("カスタムプロパティ"), _
     System.ComponentModel.Browsable(False), _
     System.ComponentModel.Description("タブ毎の条件有り数を取得します。")> _
    Public Overrides ReadOnly Property [CondCount]() As Integer
        Get

            ' カウントクリア
            _CondCount = 0
            ' Each element is one tab's flag, and only True entries are counted: flags {True,
            ' False, True} give 2, and an empty array gives 0; each read also overwrites
            ' _CondCount.
            Dim iCnt As Boolean

            ' タブ配列が存在するとき
            For Each iCnt In _Condition

                ' 条件が存在するなら
                If iCnt = True Then
                    ' カウンタ加算
                    _CondCount = _CondCount + 1
                End If
            Next

            ' カウント数を返却
            Return _CondCount

        End Get

    End Property
#End Region

#Region "インデクサー"

    Public Overrides Overloads ReadOnly Property Table_Cd(ByVal iIdx As Integer) As Integer
        Get
            Return Me.C_TABLE_CD(iIdx)
        End Get
    End Property

    ''' <summary>
    ''' The setter discards the value, so reads always return the C_TAB_TITLE entry for that index.
    ''' </summary>
    Public Overrides Overloads Property Tab_Title(ByVal iIdx As Integer) As String
        Set(ByVal value As String)
            '処理なし
        End Set
        Get
            Return Me.C_TAB_TITLE(iIdx)
        End Get
    End Property

#End Region
End Class
