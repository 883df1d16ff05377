''' <summary>
''' 検索条件の定義 1 件。チェックボックス（条件を使う指定）、テーブルコード、条件にする列（"表.列"）、
''' 条件の種類と、値を入力するコントロール（名前・役割・DB の型）の並びです。
''' </summary>
Public Class datSearchInput

    ''' <summary>
    ''' 値を入力するコントロール
    ''' </summary>
    Public Class clsLinkControls
        'コントロールの名前
        Public ControlName As String = Nothing
        '条件での役割
        Public SqlCType As clsSearch.ENUM_SQL_CTYPE = clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION
        'パラメータの型
        Public DbType As clsDB.Enum_dbType = clsDB.Enum_dbType.STRING

        ''' <summary>
        ''' Stores the control name, its role in the condition and the parameter type. Nothing is
        ''' checked here, so a wrong control name only shows up where the name is looked up.
        ''' </summary>
        Public Sub New(ByVal controlName As String, ByVal sqlCType As clsSearch.ENUM_SQL_CTYPE, ByVal dbType As clsDB.Enum_dbType)
            Me.ControlName = controlName
            Me.SqlCType = sqlCType
            Me.DbType = dbType
        End Sub
    End Class

    'チェックボックスの名前
    Public CheckBoxName As String = Nothing
    'テーブルコード（getSqlWhere・setDbParam の選択に使います）
    Public TableCd As String = Nothing
    '条件にする列（"表.列"）
    Public ColumnName As String = Nothing
    '条件の種類
    Public SearchType As clsSearch.ENUM_SEARCH_TYPE = clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL
    '値を入力するコントロール
    Public LinkControls() As clsLinkControls = Nothing

    ''' <summary>
    ''' The only constructor takes arguments, so this class has no parameterless constructor and
    ''' cannot be built by Activator.CreateInstance, as modXSPDb.toRec does.
    ''' </summary>
    Public Sub New(ByVal checkBoxName As String, ByVal tableCd As String, ByVal columnName As String,
                   ByVal searchType As clsSearch.ENUM_SEARCH_TYPE, ByVal linkControls() As clsLinkControls)
        Me.CheckBoxName = checkBoxName
        Me.TableCd = tableCd
        Me.ColumnName = columnName
        Me.SearchType = searchType
        ' Arrays are reference types, so the caller's linkControls array itself is kept, not a
        ' copy. Later changes to that array's elements appear here.
        Me.LinkControls = linkControls
    End Sub

End Class
