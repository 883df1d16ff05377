''' <summary>
''' マスタ保守画面（XMS000F020／XMS000F030）の1項目の定義。
''' 一覧（明細）の列と、詳細の入力コントロール（Control）、更新時の扱い（PrimaryKey、Required、UpdateItem）を表します。
''' 画面のデザイナで設定し、Columns に追加します。
''' </summary>
Public Class clsColumn

#Region "列挙"
    ''' <summary>
    ''' 一覧の並び順
    ''' </summary>
    Public Enum ENUM_SORT_ORDER
        ''' <summary>
        ''' NONE is 0 and the field default, so a column the designer never touches is in this
        ''' state.
        ''' </summary>
        NONE = 0        '指定なし（並び順に使う場合は昇順）
        ASC = 1         '昇順
        DESC = 2        '降順
    End Enum
#End Region

#Region "変数"
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so reading ColumnName or Caption before it
    ''' is set gives "" instead of a null reference.
    ''' </summary>
    Private _columnName As String = String.Empty
    Private _caption As String = String.Empty
    ''' <summary>
    ''' STRING is the parameter type for any column whose DbType is never set.
    ''' </summary>
    Private _dbType As XCM.clsDB.Enum_dbType = XCM.clsDB.Enum_dbType.STRING
    ''' <summary>
    ''' Both widths start at 0 and stay there until set in the designer.
    ''' </summary>
    Private _byteLength As Integer = 0
    Private _headerByteLength As Integer = 0
    ''' <summary>
    ''' The initial values of _primaryKey, _required, _sortItemNo, _updateItem, _visible,
    ''' _searchItem and _control equal the DefaultValue attributes on their properties (False,
    ''' False, 0, True, True, False, Nothing). The Windows Forms designer compares against the
    ''' attribute, so it does not write an unchanged value into the form's code. If a field default
    ''' and its attribute differ, an untouched property can be omitted from the designer code and
    ''' load with the field value instead.
    ''' </summary>
    Private _primaryKey As Boolean = False
    Private _required As Boolean = False
    Private _sortItemNo As Integer = 0
    ''' <summary>
    ''' SortOrder has no DefaultValue attribute, unlike the seven properties listed above, so the
    ''' designer does not treat NONE as a value it can omit.
    ''' </summary>
    Private _sortOrder As ENUM_SORT_ORDER = ENUM_SORT_ORDER.NONE
    ''' <summary>
    ''' MiddleLeft is the list alignment unless TextAlign is set.
    ''' </summary>
    Private _textAlign As ContentAlignment = ContentAlignment.MiddleLeft
    Private _toolTipText As String = String.Empty
    ''' <summary>
    ''' True means a column takes part in updates unless the designer sets UpdateItem to False.
    ''' </summary>
    Private _updateItem As Boolean = True
    Private _visible As Boolean = True
    Private _searchItem As Boolean = False
    ''' <summary>
    ''' Holds a reference to the detail input control itself. That control also belongs to the
    ''' form's control tree.
    ''' </summary>
    Private _control As System.Windows.Forms.Control = Nothing
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 列名（SelectText の結果の列名。更新時は TableName の列名）
    ''' </summary>
    Public Property ColumnName() As String
        Get
            Return _columnName
        End Get
        Set(ByVal value As String)
            _columnName = value
        End Set
    End Property

    ''' <summary>
    ''' 項目名（一覧の見出し、入力エラーの項目名）
    ''' </summary>
    Public Property Caption() As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
        End Set
    End Property

    ''' <summary>
    ''' 更新時のパラメータの型
    ''' </summary>
    Public Property DbType() As XCM.clsDB.Enum_dbType
        Get
            Return _dbType
        End Get
        Set(ByVal value As XCM.clsDB.Enum_dbType)
            _dbType = value
        End Set
    End Property

    ''' <summary>
    ''' 値のバイト数（一覧の列幅）
    ''' </summary>
    Public Property ByteLength() As Integer
        Get
            Return _byteLength
        End Get
        Set(ByVal value As Integer)
            _byteLength = value
        End Set
    End Property

    ''' <summary>
    ''' 見出しのバイト数（一覧の列幅。ByteLength と大きい方）
    ''' </summary>
    Public Property HeaderByteLength() As Integer
        Get
            Return _headerByteLength
        End Get
        Set(ByVal value As Integer)
            _headerByteLength = value
        End Set
    End Property

    ''' <summary>
    ''' 主キー（更新・削除の条件）
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property PrimaryKey() As Boolean
        Get
            Return _primaryKey
        End Get
        Set(ByVal value As Boolean)
            _primaryKey = value
        End Set
    End Property

    ''' <summary>
    ''' 必須入力
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal value As Boolean)
            _required = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧の並び順の順位（1 から。0 は並び順に使わない）
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property SortItemNo() As Integer
        Get
            Return _sortItemNo
        End Get
        Set(ByVal value As Integer)
            ' The value is stored as given; nothing here keeps it at 0 or above.
            _sortItemNo = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧の並び順の方向（NONE は見出しのクリックで並べ替えない）
    ''' </summary>
    Public Property SortOrder() As ENUM_SORT_ORDER
        Get
            Return _sortOrder
        End Get
        Set(ByVal value As ENUM_SORT_ORDER)
            ' Any ENUM_SORT_ORDER member is accepted; there is no cross-check against SortItemNo.
            _sortOrder = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧の文字の配置
    ''' </summary>
    Public Property TextAlign() As ContentAlignment
        Get
            Return _textAlign
        End Get
        Set(ByVal value As ContentAlignment)
            _textAlign = value
        End Set
    End Property

    ''' <summary>
    ''' 入力コントロールのツールチップ
    ''' </summary>
    Public Property ToolTipText() As String
        Get
            Return _toolTipText
        End Get
        Set(ByVal value As String)
            _toolTipText = value
        End Set
    End Property

    ''' <summary>
    ''' 更新する項目（False は表示だけの項目）
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property UpdateItem() As Boolean
        Get
            Return _updateItem
        End Get
        Set(ByVal value As Boolean)
            _updateItem = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧に表示する
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value
        End Set
    End Property

    ''' <summary>
    ''' 検索キー（XMS000F030：入力値で一覧を絞り込みます）
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property SearchItem() As Boolean
        Get
            Return _searchItem
        End Get
        Set(ByVal value As Boolean)
            _searchItem = value
        End Set
    End Property

    ''' <summary>
    ''' 詳細の入力コントロール（BT_TextBox、BT_Number、BT_MultiComboBox、Label など）
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Control), Nothing)> _
    Public Property Control() As System.Windows.Forms.Control
        Get
            Return _control
        End Get
        Set(ByVal value As System.Windows.Forms.Control)
            ' Only the reference is stored, so later changes to the control are seen through this
            ' property.
            _control = value
        End Set
    End Property
#End Region

End Class
