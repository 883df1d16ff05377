' Holds the description of one search row that clsLSR000CFnc turns into conditions: the check box
' name, the column name or tab-joined names, the search kind and the linked input controls. Each
' linked control carries its role, SQL parameter name and database type.
Imports XCM
Imports XCM.clsDB
Public NotInheritable Class clsLSR000CInp
    Inherits Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    ''' <summary>
    ''' Looked up with findControl; the control must be a BT_CheckBox with digits as the fourth to
    ''' sixth characters of its name.
    ''' </summary>
    Public CheckBoxControl As String                'チェックボックス名
    ''' <summary>
    ''' For Search_Patient_Spe this holds three column names joined by tabs.
    ''' </summary>
    Public Item_Name As String                      '検索項目名
    Public Func As String                           '検索区分
    ''' <summary>
    ''' getLinkControl takes the first entry per role, and a Nothing array makes it throw.
    ''' </summary>
    Public LinkControls() As clsLinkControls        '検索条件コントロールデータ

    Public Sub Dispose(ByVal disposing As Boolean)
        Me.CheckBoxControl = Nothing
        Me.Item_Name = Nothing
        Me.Func = Nothing
        Me.LinkControls = Nothing
    End Sub
    ''' <summary>
    ''' Dispose(True) sets the four fields to Nothing, then the base finalizer is called directly
    ''' and finalization is suppressed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub
    '' <summary>clsLSR000CInpクラスコンストラクタ</summary>
    ''
    ''' <param name="strCheckBox">string：チェックボックス名</param>
    ''' <param name="strItem_Name">string：検索項目名</param>
    ''' <param name="strFunc">string：検索区分</param>
    ''' <param name="LinkControl">clsLinkControls()：検索条件コントロールデータ</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strCheckBox As String, _
                   ByVal strItem_Name As String, _
                   ByVal strFunc As String, _
                   ByVal LinkControl() As clsLinkControls)

        Me.CheckBoxControl = strCheckBox
        Me.Item_Name = strItem_Name
        Me.Func = strFunc
        Me.LinkControls = LinkControl

    End Sub

    '' <summary>clsLinkControlsクラス</summary>
    Public NotInheritable Class clsLinkControls
        Public LinkControl As String                            'コントロール名
        Public LinkControlType As LSR000C010.ENUM_CTYPE         'コントロールタイプ
        ''' <summary>
        ''' Appears in the SQL text in place of the value, and is replaced by the quoted value in
        ''' the displayed condition.
        ''' </summary>
        Public ParameterName As String                          'パラメータ。DBへの引き渡し名
        Public DbType As clsDB.Enum_dbType                      'コントロールのデータタイプ（数値量など）

        '' <summary>clsLinkControlsコンストラクタ</summary>
        ''
        ''' <param name="strLinkControl">string：検索条件コントロールコントロール名</param>
        ''' <param name="typLinkControlType">ENUM_CTYPE：検索条件コントロールタイプ</param>
        ''' <param name="strParameterName">string：ParameterName　DBへの引渡し名</param>
        ''' <param name="DbTyp">Enum_dbType：DbType　データのタイプ（数値量など）</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal strLinkControl As String, _
                       ByVal typLinkControlType As LSR000C010.ENUM_CTYPE, _
                       ByVal strParameterName As String, _
                       ByVal DbTyp As clsDB.Enum_dbType)

            Me.LinkControl = strLinkControl
            Me.LinkControlType = typLinkControlType
            Me.ParameterName = strParameterName
            Me.DbType = DbTyp

        End Sub
    End Class

End Class
