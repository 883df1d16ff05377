Imports System.ComponentModel

''' <summary>
''' マスタ保守画面の基底（一覧＋詳細）。
''' 派生画面のデザイナで Columns（clsColumn）、SelectText、TableName、ReportID、DetailLocation、DetailRowCount を設定します。
''' 一覧（明細）は SelectText の結果を SortItemNo の順に並べて表示し、行を選ぶと各列の値を Control に表示します。
''' 保存(F7) は主キーが表示中の行と同じなら TableName の行を更新、違えば追加して、保存した行を表示します。削除(F5) は表示中のキーの行を削除します。
''' どちらも1つのトランザクションの中で行い、同じトランザクションで modifyDataExUpdate / modifyDataExDelete を呼びます。
''' Ｆ１１ は新規入力状態（詳細を消す）にします。
''' </summary>
Public Class XMS000F020

#Region "定数"
    '一覧の列幅の余白
    Private Const CST_COL_MARGIN As Integer = 8
    '最終更新者・最終更新日時の列
    Private Const CST_LASTUPDUSER_CD As String = "LASTUPDUSER_CD"
    ''' <summary>
    ''' insData and updData always write these two columns, so every TableName must have
    ''' LASTUPDUSER_CD and LASTUPD_DT.
    ''' </summary>
    Private Const CST_LASTUPD_DT As String = "LASTUPD_DT"
#End Region

#Region "変数"
    ''' <summary>
    ''' ReadOnly keeps the list instance fixed. The designer fills its contents through the Content
    ''' serialization on Columns instead of replacing the list.
    ''' </summary>
    Private ReadOnly _columns As New List(Of clsColumn)
    Private _selectText As String = String.Empty
    Private _tableName As String = String.Empty
    ''' <summary>
    ''' Until the designer sets it, the report ID holds the enum's zero value.
    ''' </summary>
    Private _reportID As XSP.clsReportMastFunc.Enum_ReportId
    ''' <summary>
    ''' Defaults for a screen whose designer does not set DetailLocation or DetailRowCount.
    ''' </summary>
    Private _detailLocation As Point = New Point(12, 140)
    Private _detailRowCount As Integer = 10

    '一覧のデータ
    Private _dtList As DataTable = Nothing
    '詳細に表示中の行の主キー（Nothing は新規入力状態）
    Private _selectedKeys() As String = Nothing
    '詳細のコントロールに値を設定中
    Private _settingFlg As Boolean = False
#End Region

#Region "データクラス"
    ''' <summary>
    ''' 件数
    ''' </summary>
    Private NotInheritable Class datCount
        ''' <summary>
        ''' Filled by execQuery from the column aliased CNT in existData.
        ''' </summary>
        Public CNT As Integer = 0
    End Class
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 項目の定義（一覧の列と詳細の入力コントロール）
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    <Category("カスタムプロパティ")> _
    Public ReadOnly Property Columns() As List(Of clsColumn)
        Get
            ' Returns the live list, so changes made through the property change the screen's
            ' definition.
            Return _columns
        End Get
    End Property

    ''' <summary>
    ''' 一覧を取得する SELECT 文（並び順は SortItemNo で指定します）
    ''' </summary>
    <Category("カスタムプロパティ")> _
    Public Property SelectText() As String
        Get
            Return _selectText
        End Get
        Set(ByVal value As String)
            _selectText = value
        End Set
    End Property

    ''' <summary>
    ''' 更新するテーブル名
    ''' </summary>
    <Category("カスタムプロパティ")> _
    Public Property TableName() As String
        Get
            Return _tableName
        End Get
        Set(ByVal value As String)
            _tableName = value
        End Set
    End Property

    ''' <summary>
    ''' ﾌﾟﾚﾋﾞｭｰ・印刷のレポートID
    ''' </summary>
    <Category("カスタムプロパティ")> _
    Public Property ReportID() As XSP.clsReportMastFunc.Enum_ReportId
        Get
            Return _reportID
        End Get
        Set(ByVal value As XSP.clsReportMastFunc.Enum_ReportId)
            _reportID = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧（明細）の位置
    ''' </summary>
    <Category("カスタムプロパティ")> _
    Public Property DetailLocation() As Point
        Get
            Return _detailLocation
        End Get
        Set(ByVal value As Point)
            _detailLocation = value
            ' The grid moves at once, so the designer shows the new position without waiting for
            ' OnLoad.
            Me.dgv001XMS000F020.Location = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧（明細）の表示行数
    ''' </summary>
    <Category("カスタムプロパティ")> _
    Public Property DetailRowCount() As Integer
        Get
            Return _detailRowCount
        End Get
        Set(ByVal value As Integer)
            _detailRowCount = value
            ' The height is recalculated at once. For example, a 23 px header and 10 rows of 22 px
            ' give 246 px.
            setGridHeight()
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' ロード：一覧の列を作り、一覧を表示してから派生画面の Load を呼びます。
    ''' 一覧を表示できなかった場合は画面の表示を取り止めます。
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Errors are only noted here, because CancelProc must run after MyBase.OnLoad has raised
        ' Load for the derived screen.
        Dim loadErr As Boolean = False
        ' In the designer nothing touches the database; only the base OnLoad runs.
        If Not Me.DesignMode Then
            log(clsSysMst.logLevel.logNML, "OnLoad", "マスタ保守画面＿初期設定 START")
            Try
                setGrid()
                setList()
            Catch ex As Exception
                ErrorProc(ex, True)
                loadErr = True
            End Try
        End If
        MyBase.OnLoad(e)
        ' The IsDisposed check skips cancelling a screen that has already been closed while Load
        ' ran.
        If loadErr AndAlso Not Me.IsDisposed Then
            CancelProc()
        End If
    End Sub

    ''' <summary>
    ''' 一覧のクリック：その行を詳細に表示します。
    ''' </summary>
    Private Sub dgv001XMS000F020_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001XMS000F020.CellClick
        Try
            ' RowIndex -1 is the header row, so clicking a header to sort does not change the
            ' detail.
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            log(clsSysMst.logLevel.logNML, "dgv001XMS000F020_CellClick", "一覧選択 START")
            ' Clicking a row replaces the detail even when inputs were being edited.
            setRowToDetail(e.RowIndex)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' ﾌﾟﾚﾋﾞｭｰボタンクリック
    ''' </summary>
    Private Sub btn004XMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XMS000F010.Click
        log(clsSysMst.logLevel.logNML, "btn004XMS000F010_Click", "ﾌﾟﾚﾋﾞｭｰボタンクリック START")
        Try
            ' False means preview; the print button passes True.
            printProc(False)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 印刷ボタンクリック
    ''' </summary>
    Private Sub btn005XMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XMS000F010.Click
        log(clsSysMst.logLevel.logNML, "btn005XMS000F010_Click", "印刷ボタンクリック START")
        Try
            ' Same report path as the preview, with printFlg True.
            printProc(True)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "キー"
    ''' <summary>
    ''' Ｆ７キー：保存
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 START")
        ' The key acts only while the save button is visible and enabled. A derived screen turns
        ' saving off by hiding or disabling the button, and F7 follows the same rule. True is
        ' returned in every case.
        If Me.btn006XMS000F010.Visible AndAlso Me.btn006XMS000F010.Enabled Then
            updProc()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Ｆ５キー：削除
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 START")
        ' Same rule for delete: the F5 key is ignored while the delete button is hidden or
        ' disabled.
        If Me.btn007XMS000F010.Visible AndAlso Me.btn007XMS000F010.Enabled Then
            delProc()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Ｆ１１キー：新規入力状態（詳細を消し、一覧の選択を外します）
    ''' </summary>
    Public Overrides Function F11KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F11KeyProc", "Ｆ１１キー押下 START")
        ' False clears the key inputs too, so the screen starts a fresh record. The filter is then
        ' applied again for screens that override setListFilter.
        clearDetail(False)
        setListFilter()
        Return True
    End Function

    ''' <summary>
    ''' Enter キー：一覧上では選んでいる行を詳細に表示します。
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        ' Enter acts on the grid only when it has focus and a current row. Every other case keeps
        ' the base behaviour.
        If Me.dgv001XMS000F020.ContainsFocus AndAlso Me.dgv001XMS000F020.CurrentRow IsNot Nothing Then
            setRowToDetail(Me.dgv001XMS000F020.CurrentRow.Index)
            Return True
        End If
        Return MyBase.EnterProc()
    End Function
#End Region

#Region "派生画面用"
    ''' <summary>
    ''' 保存時、TableName の追加・更新と同じトランザクションで行う処理（派生画面でオーバーライドします）
    ''' </summary>
    ''' <param name="db">トランザクション中の接続</param>
    Public Overridable Sub modifyDataExUpdate(ByVal db As XCM.clsDB)
    End Sub

    ''' <summary>
    ''' 削除時、TableName の削除と同じトランザクションで行う処理（派生画面でオーバーライドします）
    ''' </summary>
    ''' <param name="db">トランザクション中の接続</param>
    Public Overridable Sub modifyDataExDelete(ByVal db As XCM.clsDB)
    End Sub

    ''' <summary>
    ''' 保存後のフォーカス設定（既定は最初の入力項目）
    ''' </summary>
    Public Overridable Sub setUpdAfterFocusControl()
        ' The default focus goes to the first focusable input that is not a Label, in Columns
        ' order.
        focusFirstControl()
    End Sub

    ''' <summary>
    ''' 削除後のフォーカス設定（既定は最初の入力項目）
    ''' </summary>
    Public Overridable Sub setDelAfterFocusControl()
        ' After deleting, focus goes to the same first input as after saving, unless overridden.
        focusFirstControl()
    End Sub

    ''' <summary>
    ''' 入力値による行の選択をしてよいか（この画面が詳細に値を設定している間は False）
    ''' </summary>
    Public Function isEnableRowSelect() As Boolean
        ' Derived screens call this from their own input handlers before calling
        ' selectRowFromData.
        Return Not _settingFlg
    End Function
#End Region

#Region "XMS内の画面用"
    ''' <summary>
    ''' 保存前の入力チェックの追加分（エラーは addErrList で追加します）
    ''' </summary>
    ''' <param name="updFlg">True：表示中の行の更新、False：追加</param>
    Friend Overridable Sub chkDataEx(ByVal updFlg As Boolean)
    End Sub

    ''' <summary>
    ''' 詳細に行を表示した後（row が Nothing の場合は詳細を消した後）の処理
    ''' </summary>
    Friend Overridable Sub setDetailEx(ByVal row As DataRow)
    End Sub

    ''' <summary>
    ''' 新規入力状態にするときに消すコントロールか（ラベルはコンボボックスの連動表示なので消しません）
    ''' </summary>
    Friend Overridable Function isClearControl(ByVal col As clsColumn) As Boolean
        ' By default every control except a Label is cleared and can take the first focus.
        Return Not TypeOf col.Control Is Label
    End Function

    ''' <summary>
    ''' 一覧の絞込み（XMS000F030 で検索キーによる絞込みを行います）
    ''' </summary>
    Friend Overridable Sub setListFilter()
    End Sub

    ''' <summary>
    ''' 一覧の DataView
    ''' </summary>
    Friend Function getListView() As DataView
        ' Nothing before setList has bound the grid, or when the data source is not a DataView.
        Return TryCast(Me.dgv001XMS000F020.DataSource, DataView)
    End Function

    ''' <summary>
    ''' 詳細のキーに一致する一覧の行を詳細に表示します。一致しない場合、表示中の行があれば新規入力状態に戻します（キーは残します）。
    ''' </summary>
    Friend Sub selectRowFromData()
        log(clsSysMst.logLevel.logDBG, "selectRowFromData", "データ一致行選択 START")
        ' The keys are read in Columns order, the same order getRowKeys uses, so the arrays match
        ' position by position.
        Dim keys() As String = getDetailKeys()
        ' If the typed keys equal the shown row's keys, nothing reloads. For example, retyping key
        ' "A" while row A is shown keeps edits in the other fields.
        If sameKeys(keys, _selectedKeys) Then
            '既に表示中の行（入力中の値は残す）
            Exit Sub
        End If
        ' findRow gives Nothing while any key input is blank, so a partly typed key never selects
        ' a row.
        Dim row As DataRow = findRow(keys)
        If row IsNot Nothing Then
            setDetail(row)
        ElseIf _selectedKeys IsNot Nothing Then
            clearDetail(True)
        End If
    End Sub

    ''' <summary>
    ''' 詳細の入力コントロールと一覧の使用可否を enabled にします。ctrls（コントロール名 → 使用可否）のコントロールはその値にします。
    ''' </summary>
    Friend Sub setEnabled(ByVal enabled As Boolean, ByVal ctrls As Hashtable)
        ' Every column control and the grid are set first. The entries in ctrls then override
        ' single controls, so the order of these two steps matters.
        For Each col As clsColumn In _columns
            If col.Control IsNot Nothing Then
                col.Control.Enabled = enabled
            End If
        Next
        Me.dgv001XMS000F020.Enabled = enabled
        If ctrls Is Nothing Then
            Exit Sub
        End If
        For Each de As DictionaryEntry In ctrls
            ' Find searches child containers too (True), so nested controls are found. A name with
            ' no match returns no controls and is skipped, and every control with that name is
            ' set.
            For Each ctl As Control In Me.Controls.Find(CStr(de.Key), True)
                ' Each value must convert with CBool; a value such as "abc" throws.
                ctl.Enabled = CBool(de.Value)
            Next
        Next
    End Sub
#End Region

#Region "一覧"
    ''' <summary>
    ''' Columns から一覧の列を作ります。
    ''' </summary>
    Private Sub setGrid()
        ' The average character width is measured from ten zeros in the grid's font and used per
        ' byte of length.
        Dim charWidth As Single = TextRenderer.MeasureText("0000000000", Me.dgv001XMS000F020.Font).Width / 10.0F
        Dim width As Integer = 0
        Me.dgv001XMS000F020.Columns.Clear()
        For Each col As clsColumn In _columns
            Dim gc As New DataGridViewTextBoxColumn
            gc.Name = col.ColumnName
            gc.DataPropertyName = col.ColumnName
            gc.HeaderText = col.Caption
            ' The width is the larger of data and header byte length times the character width,
            ' plus the margin. For example, a width of 7, ByteLength 10 and HeaderByteLength 8
            ' give Ceiling(70) + 8 = 78.
            gc.Width = CInt(Math.Ceiling(Math.Max(col.ByteLength, col.HeaderByteLength) * charWidth)) + CST_COL_MARGIN
            gc.Visible = col.Visible
            ' The cast keeps the numeric value, so the values of TextAlign must equal those of
            ' DataGridViewContentAlignment.
            gc.DefaultCellStyle.Alignment = CType(CInt(col.TextAlign), DataGridViewContentAlignment)
            ' A column with sort order NONE cannot be sorted by clicking its header; any other
            ' column sorts automatically.
            If col.SortOrder = clsColumn.ENUM_SORT_ORDER.NONE Then
                gc.SortMode = DataGridViewColumnSortMode.NotSortable
            Else
                gc.SortMode = DataGridViewColumnSortMode.Automatic
            End If
            Me.dgv001XMS000F020.Columns.Add(gc)
            ' Hidden columns take no width in the grid's total.
            If col.Visible Then
                width += gc.Width
            End If
            If col.Control IsNot Nothing AndAlso Not String.IsNullOrEmpty(col.ToolTipText) Then
                Me.tip002XMS000F020.SetToolTip(col.Control, col.ToolTipText)
            End If
        Next
        ' The width is the sum of the visible column widths plus room for the vertical scroll bar
        ' and 3 px. For example, 78 + 120 + 17 + 3 = 218.
        Me.dgv001XMS000F020.Width = width + SystemInformation.VerticalScrollBarWidth + 3
        setGridHeight()
    End Sub

    ''' <summary>
    ''' 一覧の高さ（見出しと DetailRowCount 行）
    ''' </summary>
    Private Sub setGridHeight()
        ' The header height plus DetailRowCount rows of template height plus 3 px. The row count
        ' is only a display size, not a limit on data.
        Me.dgv001XMS000F020.Height = Me.dgv001XMS000F020.ColumnHeadersHeight + _detailRowCount * Me.dgv001XMS000F020.RowTemplate.Height + 3
    End Sub

    ''' <summary>
    ''' SelectText で一覧を読み直します。
    ''' </summary>
    Private Sub setList()
        log(clsSysMst.logLevel.logDBG, "setList", "一覧取得 START")
        Dim tbl As New DataTable
        ' Each load opens and closes its own connection and sends no parameters, so SelectText
        ' must be a complete SQL statement.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(_selectText, False)
            db.execQueryDa(tbl)
        End Using
        ' The table is stored before the grid is bound, so findRow already sees the new data when
        ' later steps run.
        _dtList = tbl
        Dim dv As New DataView(tbl)
        ' The view's sort decides the grid order. An empty sort string keeps the row order that
        ' the SELECT returned.
        dv.Sort = getSortText(tbl)
        Me.dgv001XMS000F020.DataSource = dv
        setListFilter()
        ' The selection is cleared after binding, because the grid otherwise marks its first row
        ' even though the detail shows nothing.
        Me.dgv001XMS000F020.ClearSelection()
    End Sub

    ''' <summary>
    ''' 一覧の並び順（SortItemNo の順、SortOrder が DESC なら降順）
    ''' </summary>
    Private Function getSortText(ByVal tbl As DataTable) As String
        Dim sortCols As New List(Of clsColumn)
        For Each col As clsColumn In _columns
            ' Only columns with SortItemNo greater than 0 that exist in the result take part.
            If col.SortItemNo > 0 AndAlso tbl.Columns.Contains(col.ColumnName) Then
                sortCols.Add(col)
            End If
        Next
        ' List.Sort is not stable, so two columns with the same SortItemNo can swap places. Sort
        ' numbers must be distinct.
        sortCols.Sort(Function(a, b) a.SortItemNo.CompareTo(b.SortItemNo))
        Dim items As New List(Of String)
        For Each col As clsColumn In sortCols
            ' For example, CD (1, ASC) and NM (2, DESC) give "[CD] ASC, [NM] DESC". The brackets
            ' allow column names that need quoting.
            items.Add("[" & col.ColumnName & "]" & If(col.SortOrder = clsColumn.ENUM_SORT_ORDER.DESC, " DESC", " ASC"))
        Next
        Return String.Join(", ", items.ToArray)
    End Function

    ''' <summary>
    ''' 一覧の行（row）を選択状態にします（詳細は変えません）。
    ''' </summary>
    Private Sub selectGridRow(ByVal row As DataRow)
        ' The selection is always cleared first, so a Nothing row, or a row not in the view,
        ' leaves nothing selected.
        Me.dgv001XMS000F020.ClearSelection()
        If row Is Nothing Then
            Exit Sub
        End If
        For Each gr As DataGridViewRow In Me.dgv001XMS000F020.Rows
            Dim drv As DataRowView = TryCast(gr.DataBoundItem, DataRowView)
            ' Rows are matched by reference. This works because the view wraps the _dtList rows,
            ' and a row hidden by the filter is not found.
            If drv IsNot Nothing AndAlso drv.Row Is row Then
                For Each cell As DataGridViewCell In gr.Cells
                    ' CurrentCell can only be set to a visible cell, so the first visible cell in
                    ' the row is used. Setting it also scrolls the row into view.
                    If cell.Visible Then
                        Me.dgv001XMS000F020.CurrentCell = cell
                        Exit For
                    End If
                Next
                gr.Selected = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 主キーが keys の一覧の行（キーに空があれば、または無ければ Nothing）
    ''' </summary>
    Private Function findRow(ByVal keys() As String) As DataRow
        ' Nothing is returned before any data is loaded.
        If _dtList Is Nothing OrElse keys Is Nothing Then
            Return Nothing
        End If
        For Each key As String In keys
            ' One empty key is enough to return no match, so a half-typed compound key selects
            ' nothing.
            If String.IsNullOrEmpty(key) Then
                Return Nothing
            End If
        Next
        ' A linear scan over every loaded row, including rows hidden by the view's filter.
        For Each row As DataRow In _dtList.Rows
            If sameKeys(getRowKeys(row), keys) Then
                Return row
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 一覧の行の主キー
    ''' </summary>
    Private Function getRowKeys(ByVal row As DataRow) As String()
        ' Key order follows the order of Columns. Detail keys and row keys must come from the same
        ' list to line up.
        Dim keys As New List(Of String)
        For Each col As clsColumn In _columns
            If col.PrimaryKey Then
                If row.Table.Columns.Contains(col.ColumnName) Then
                    keys.Add(toText(row(col.ColumnName)))
                Else
                    ' A key column missing from the result counts as empty. Because findRow
                    ' rejects empty search keys, such a row never matches.
                    keys.Add(String.Empty)
                End If
            End If
        Next
        Return keys.ToArray
    End Function

    Private Shared Function sameKeys(ByVal a() As String, ByVal b() As String) As Boolean
        ' Nothing or a different length counts as unequal, so a Nothing _selectedKeys never
        ' matches typed keys.
        If a Is Nothing OrElse b Is Nothing OrElse a.Length <> b.Length Then
            Return False
        End If
        For i As Integer = 0 To a.Length - 1
            ' Texts are compared exactly as toText and the controls produce them, so "001" and "1"
            ' are different keys.
            If a(i) <> b(i) Then
                Return False
            End If
        Next
        Return True
    End Function
#End Region

#Region "詳細"
    ''' <summary>
    ''' 一覧の rowIndex 行目を詳細に表示します。
    ''' </summary>
    Private Sub setRowToDetail(ByVal rowIndex As Integer)
        ' An index outside the grid's rows is ignored.
        If rowIndex < 0 OrElse rowIndex >= Me.dgv001XMS000F020.Rows.Count Then
            Exit Sub
        End If
        Dim drv As DataRowView = TryCast(Me.dgv001XMS000F020.Rows(rowIndex).DataBoundItem, DataRowView)
        ' A grid row without a bound DataRowView changes nothing.
        If drv IsNot Nothing Then
            setDetail(drv.Row)
        End If
    End Sub

    ''' <summary>
    ''' 行の値を詳細のコントロールに設定し、表示中の行にします。
    ''' </summary>
    Private Sub setDetail(ByVal row As DataRow)
        ' The flag is on while values are written, and Finally resets it even when a control or
        ' setDetailEx throws.
        _settingFlg = True
        Try
            For Each col As clsColumn In _columns
                If col.Control Is Nothing Then
                    Continue For
                End If
                If row.Table.Columns.Contains(col.ColumnName) Then
                    setControlValue(col.Control, row(col.ColumnName))
                Else
                    ' A column missing from the result still clears its control, so no value from
                    ' the previous row is left behind.
                    setControlValue(col.Control, DBNull.Value)
                End If
            Next
            ' The keys are stored before setDetailEx runs, so an override already sees the new
            ' selection.
            _selectedKeys = getRowKeys(row)
            setDetailEx(row)
        Finally
            _settingFlg = False
        End Try
        ' The grid row is selected after the flag is reset.
        selectGridRow(row)
    End Sub

    ''' <summary>
    ''' 新規入力状態にします（詳細を消し、一覧の選択を外します）。
    ''' </summary>
    ''' <param name="keepKeys">True なら主キーの入力は残します</param>
    Private Sub clearDetail(ByVal keepKeys As Boolean)
        _settingFlg = True
        Try
            For Each col As clsColumn In _columns
                ' Skipped are columns without a control, key inputs when keepKeys is True, and
                ' controls that isClearControl excludes (Labels by default).
                If col.Control Is Nothing OrElse (keepKeys AndAlso col.PrimaryKey) OrElse Not isClearControl(col) Then
                    Continue For
                End If
                setControlValue(col.Control, DBNull.Value)
            Next
            ' Nothing marks the new-entry state, so the next save becomes an INSERT.
            _selectedKeys = Nothing
            setDetailEx(Nothing)
        Finally
            _settingFlg = False
        End Try
        Me.dgv001XMS000F020.ClearSelection()
        ' CurrentCell is cleared as well, so Enter on the grid no longer shows the previous row.
        Me.dgv001XMS000F020.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' 詳細の主キーの入力値
    ''' </summary>
    Private Function getDetailKeys() As String()
        Dim keys As New List(Of String)
        For Each col As clsColumn In _columns
            If col.PrimaryKey Then
                ' Blank inputs stay in the array as empty strings, and findRow then returns no
                ' match.
                keys.Add(getColumnText(col))
            End If
        Next
        Return keys.ToArray
    End Function

    ''' <summary>
    ''' 項目の入力値（コントロールが無ければ空）
    ''' </summary>
    Private Function getColumnText(ByVal col As clsColumn) As String
        If col.Control Is Nothing Then
            Return String.Empty
        End If
        Return getControlText(col.Control)
    End Function

    ''' <summary>
    ''' コントロールの値（コンボボックスは選ばれている行の値、無ければ入力文字）
    ''' </summary>
    Friend Shared Function getControlText(ByVal ctl As Control) As String
        If TypeOf ctl Is ComboBox Then
            Dim cmb As ComboBox = DirectCast(ctl, ComboBox)
            ' A bound combo with ValueMember and a selection returns its value, not its display
            ' text. For example, an item shown as "内科" with value "01" returns "01".
            If cmb.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb.ValueMember) AndAlso
               cmb.SelectedIndex >= 0 AndAlso cmb.SelectedValue IsNot Nothing Then
                Return cmb.SelectedValue.ToString
            End If
        End If
        ' Any other control, or a combo without a selection, returns its text, with Nothing turned
        ' into an empty string.
        Return If(ctl.Text, String.Empty)
    End Function

    ''' <summary>
    ''' コントロールに値を表示します（コンボボックスは値の行を選びます）。
    ''' </summary>
    Private Shared Sub setControlValue(ByVal ctl As Control, ByVal val As Object)
        ' The value is turned into text first, in the same format toText gives the row keys, so
        ' shown values and key comparisons agree.
        Dim str As String = toText(val)
        If TypeOf ctl Is ComboBox Then
            Dim cmb As ComboBox = DirectCast(ctl, ComboBox)
            If cmb.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb.ValueMember) Then
                ' Empty text removes the combo's selection instead of searching for an empty
                ' value.
                If str.Length = 0 Then
                    cmb.SelectedIndex = -1
                Else
                    cmb.SelectedValue = str
                End If
                ' If no item matches and the combo accepts typing, the text is shown anyway. A
                ' DropDownList cannot show free text and is left with no selection.
                If cmb.SelectedIndex < 0 AndAlso cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    cmb.Text = str
                End If
            Else
                cmb.Text = str
            End If
        Else
            ctl.Text = str
        End If
    End Sub

    ''' <summary>
    ''' 値の表示文字（NULL は空）
    ''' </summary>
    Private Shared Function toText(ByVal val As Object) As String
        ' NULL and Nothing show as empty. Dates use one fixed format, and numbers use the
        ' invariant culture, so 1.5 shows as "1.5".
        If val Is Nothing OrElse IsDBNull(val) Then
            Return String.Empty
        End If
        If TypeOf val Is DateTime Then
            Return CType(val, DateTime).ToString("yyyy/MM/dd HH:mm:ss")
        End If
        Return Convert.ToString(val, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' 最初の入力項目にフォーカスを移します。
    ''' </summary>
    Private Sub focusFirstControl()
        For Each col As clsColumn In _columns
            ' CanFocus is False for hidden or disabled controls, so those are passed over. When
            ' none qualifies, focus does not move.
            If col.Control IsNot Nothing AndAlso isClearControl(col) AndAlso col.Control.CanFocus Then
                col.Control.Focus()
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "保存・削除"
    ''' <summary>
    ''' 保存：入力チェックの後、表示中の行なら更新、それ以外は追加します（主キーが既にあればエラー）。
    ''' </summary>
    Private Sub updProc()
        log(clsSysMst.logLevel.logDBG, "updProc", "保存処理 START")

        '入力中の項目の検証（キーの入力による行選択）
        Me.Validate()

        ' The keys are read after Validate, so handlers that ran during validation (such as
        ' selectRowFromData) have already set _selectedKeys.
        Dim keys() As String = getDetailKeys()
        ' Update only when the typed keys equal the shown row's keys. Changing a key turns the
        ' save into an INSERT of a new row, and the old row stays.
        Dim updFlg As Boolean = sameKeys(keys, _selectedKeys)
        ' Checks run before any connection is opened, so failed input never touches the database.
        If Not chkData(updFlg) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                    If updFlg Then
                        ' Zero updated rows means the row is gone. The transaction is rolled back,
                        ' the list reloaded and the key inputs kept, so the user can save again as
                        ' a new row.
                        If updData(db) = 0 Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                            ' The cursor is reset before the message box; Finally resets it again
                            ' on exit.
                            Me.Cursor = Cursors.Default
                            showMsg("E0003", "他の端末で削除された", "更新")
                            setList()
                            clearDetail(True)
                            Exit Sub
                        End If
                    Else
                        ' The key is checked inside the same transaction as the insert that
                        ' follows.
                        If existData(db) Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                            Me.Cursor = Cursors.Default
                            ' The error points at the first key column's control and caption, even
                            ' for a compound key.
                            Dim keyCol As clsColumn = getFirstKeyColumn()
                            addErrList("E0034", If(keyCol.Control IsNot Nothing, keyCol.Control.Name, Nothing), keyCol.Caption, "既に", Nothing)
                            nextErrForm()
                            Exit Sub
                        End If
                        insData(db)
                    End If
                    ' The derived work runs in the same transaction after the main write. If it
                    ' throws, the main write is rolled back too.
                    modifyDataExUpdate(db)
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)
                Catch ex As Exception
                    ' Rollback only while a transaction is still open. The exception is then
                    ' rethrown to the button or key handler, which passes it to ErrorProc.
                    If db.statTran() Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw
                End Try
            End Using

            '一覧を読み直し、保存した行を表示する（一覧に無ければ新規入力状態）
            setList()
            ' The keys read before saving are used to find the row again. If the reloaded list
            ' does not contain it (for example, SelectText excludes it), the screen goes to
            ' new-entry state.
            Dim row As DataRow = findRow(keys)
            If row IsNot Nothing Then
                setDetail(row)
            Else
                clearDetail(False)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Runs only after a completed save. The early Exit Sub paths (row deleted elsewhere,
        ' duplicate key) leave focus where it was.
        setUpdAfterFocusControl()
    End Sub

    ''' <summary>
    ''' 削除：表示中のキーの行を、確認の後に削除します。
    ''' </summary>
    Private Sub delProc()
        log(clsSysMst.logLevel.logDBG, "delProc", "削除処理 START")

        Me.Validate()

        ' The check uses the key inputs, not _selectedKeys, and delData deletes by the same
        ' inputs, so deletion follows whatever keys are typed.
        If findRow(getDetailKeys()) Is Nothing Then
            showMsg("E0004")
            Exit Sub
        End If
        ' Button2 (No) is the default, so pressing Enter does not confirm the delete.
        If confMsg("Q0005", MessageBoxDefaultButton.Button2, "削除", Nothing) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                    ' Zero deleted rows means another terminal removed the row first. The reload
                    ' with keys kept shows the current list.
                    If delData(db) = 0 Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Me.Cursor = Cursors.Default
                        showMsg("E0003", "他の端末で削除された", "削除")
                        setList()
                        clearDetail(True)
                        Exit Sub
                    End If
                    modifyDataExDelete(db)
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)
                Catch ex As Exception
                    If db.statTran() Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw
                End Try
            End Using

            setList()
            ' After a successful delete the detail is cleared completely, keys included.
            clearDetail(False)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        setDelAfterFocusControl()
    End Sub

    ''' <summary>
    ''' 入力チェック（必須入力と chkDataEx）。エラーがあれば入力エラー一覧を表示して False。
    ''' </summary>
    Private Function chkData(ByVal updFlg As Boolean) As Boolean
        For Each col As clsColumn In _columns
            ' A required column with only spaces counts as empty. Each such column adds its own
            ' error, and all errors are shown together.
            If col.Required AndAlso col.Control IsNot Nothing AndAlso getColumnText(col).Trim.Length = 0 Then
                addErrList("E0001", col.Control.Name, col.Caption)
            End If
        Next
        ' chkDataEx runs even after required-field errors, so its errors join the same list.
        chkDataEx(updFlg)
        ' The count covers every addErrList call made during this check.
        If getErrCount() > 0 Then
            nextErrForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 主キーの行が TableName にあるか
    ''' </summary>
    Private Function existData(ByVal db As clsDB) As Boolean
        Dim lst As New ArrayList
        ' For example, key columns CD and SUB give "CD=@CD AND SUB=@SUB". The parameters come from
        ' the typed keys.
        db.setSQL("SELECT COUNT(*) AS CNT FROM " & _tableName & " WHERE " & getWhereText(), False)
        setKeyParams(db)
        db.execQuery(GetType(datCount), lst, False)
        ' COUNT(*) always returns one row, so lst(0) exists.
        Return CType(lst(0), datCount).CNT > 0
    End Function

    ''' <summary>
    ''' 追加（主キーと更新項目、最終更新者・日時）
    ''' </summary>
    Private Function insData(ByVal db As clsDB) As Integer
        Dim cols As New List(Of clsColumn)
        For Each col As clsColumn In _columns
            ' Only columns that have a control and are keys or update items are written; a column
            ' without a control is never inserted.
            If col.Control IsNot Nothing AndAlso (col.PrimaryKey OrElse col.UpdateItem) Then
                cols.Add(col)
            End If
        Next
        Dim names As New List(Of String)
        Dim prms As New List(Of String)
        For Each col As clsColumn In cols
            names.Add(col.ColumnName)
            prms.Add("@" & col.ColumnName)
        Next
        names.Add(CST_LASTUPDUSER_CD)
        prms.Add("@" & CST_LASTUPDUSER_CD)
        names.Add(CST_LASTUPD_DT)
        prms.Add("@" & CST_LASTUPD_DT)
        ' For example, key CD and item NM give "INSERT INTO T (CD, NM, LASTUPDUSER_CD, LASTUPD_DT)
        ' VALUES (@CD, @NM, @LASTUPDUSER_CD, @LASTUPD_DT)".
        db.setSQL("INSERT INTO " & _tableName & " (" & String.Join(", ", names.ToArray) & ") VALUES (" & String.Join(", ", prms.ToArray) & ")", False)
        For Each col As clsColumn In cols
            setColumnParam(db, col)
        Next
        setLastUpdParams(db)
        ' Runs on the caller's transaction; False is passed to execNonQuery.
        Return db.execNonQuery(False)
    End Function

    ''' <summary>
    ''' 更新（主キー以外の更新項目、最終更新者・日時）
    ''' </summary>
    Private Function updData(ByVal db As clsDB) As Integer
        Dim cols As New List(Of clsColumn)
        Dim sets As New List(Of String)
        For Each col As clsColumn In _columns
            ' Key columns are left out of SET, so an update never changes a key. Keys appear only
            ' in the WHERE clause.
            If col.Control IsNot Nothing AndAlso col.UpdateItem AndAlso Not col.PrimaryKey Then
                cols.Add(col)
                sets.Add(col.ColumnName & "=@" & col.ColumnName)
            End If
        Next
        sets.Add(CST_LASTUPDUSER_CD & "=@" & CST_LASTUPDUSER_CD)
        sets.Add(CST_LASTUPD_DT & "=@" & CST_LASTUPD_DT)
        ' For example, "UPDATE T SET NM=@NM, LASTUPDUSER_CD=@LASTUPDUSER_CD,
        ' LASTUPD_DT=@LASTUPD_DT WHERE CD=@CD".
        db.setSQL("UPDATE " & _tableName & " SET " & String.Join(", ", sets.ToArray) & " WHERE " & getWhereText(), False)
        For Each col As clsColumn In cols
            setColumnParam(db, col)
        Next
        setLastUpdParams(db)
        ' Key parameters are added after the SET parameters. Their names never clash, because keys
        ' are excluded from SET.
        setKeyParams(db)
        Return db.execNonQuery(False)
    End Function

    ''' <summary>
    ''' 削除
    ''' </summary>
    Private Function delData(ByVal db As clsDB) As Integer
        ' Deletes every row matching the typed keys and returns that count.
        db.setSQL("DELETE FROM " & _tableName & " WHERE " & getWhereText(), False)
        setKeyParams(db)
        Return db.execNonQuery(False)
    End Function

    ''' <summary>
    ''' 主キーの条件（COL=@COL AND …）
    ''' </summary>
    Private Function getWhereText() As String
        Dim conds As New List(Of String)
        For Each col As clsColumn In _columns
            If col.PrimaryKey Then
                conds.Add(col.ColumnName & "=@" & col.ColumnName)
            End If
        Next
        ' Columns must mark at least one PrimaryKey; otherwise the text after WHERE is empty.
        Return String.Join(" AND ", conds.ToArray)
    End Function

    Private Sub setKeyParams(ByVal db As clsDB)
        For Each col As clsColumn In _columns
            If col.PrimaryKey Then
                setColumnParam(db, col)
            End If
        Next
    End Sub

    Private Sub setLastUpdParams(ByVal db As clsDB)
        ' The login ID and the local clock are written on every insert and update, whatever the
        ' inputs hold.
        db.setParam("@" & CST_LASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
        db.setParam("@" & CST_LASTUPD_DT, clsDB.Enum_dbType.DATE)
        db.setVal("@" & CST_LASTUPDUSER_CD, clsSysMst.getLoginId())
        db.setVal("@" & CST_LASTUPD_DT, DateTime.Now)
    End Sub

    ''' <summary>
    ''' 項目の入力値をパラメータ（@列名）に設定します（空、または型に合わない値は NULL）。
    ''' </summary>
    Private Sub setColumnParam(ByVal db As clsDB, ByVal col As clsColumn)
        Dim name As String = "@" & col.ColumnName
        ' Values are trimmed before conversion, so " 12 " is stored as 12, and text values are
        ' sent without surrounding spaces.
        Dim text As String = getColumnText(col).Trim
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        db.setParam(name, col.DbType)
        Select Case col.DbType
            Case clsDB.Enum_dbType.INTEGER
                Dim n As Integer
                ' Integer style accepts a sign but no thousands separator, so "1,000", "12a" and
                ' "" all become NULL.
                If Integer.TryParse(text, Globalization.NumberStyles.Integer, inv, n) Then
                    db.setVal(name, n, False)
                Else
                    db.setVal(name)
                End If
            Case clsDB.Enum_dbType.NUMBER
                Dim d As Decimal
                ' Number style allows thousands separators and a decimal point under the invariant
                ' culture, so "1,000.5" becomes 1000.5.
                If Decimal.TryParse(text, Globalization.NumberStyles.Number, inv, d) Then
                    db.setVal(name, d, False)
                Else
                    db.setVal(name)
                End If
            Case clsDB.Enum_dbType.DATE
                Dim dt As DateTime
                ' TryParse without a culture uses the current culture, unlike the invariant
                ' parsing for numbers. Text that does not parse becomes NULL.
                If DateTime.TryParse(text, dt) Then
                    db.setVal(name, dt, False)
                Else
                    db.setVal(name)
                End If
            Case Else
                db.setVal(name, text)
        End Select
    End Sub

    ''' <summary>
    ''' The first key column in Columns order, or Nothing when no column is a key.
    ''' </summary>
    Private Function getFirstKeyColumn() As clsColumn
        For Each col As clsColumn In _columns
            If col.PrimaryKey Then
                Return col
            End If
        Next
        Return Nothing
    End Function
#End Region

#Region "印刷"
    ''' <summary>
    ''' ReportID のマスタ一覧をﾌﾟﾚﾋﾞｭｰ（printFlg=False）または印刷します。
    ''' </summary>
    Private Function printProc(ByVal printFlg As Boolean) As Boolean
        log(clsSysMst.logLevel.logDBG, "printProc", "印刷・プレビュー処理 START")
        ' True prints and False previews. Using disposes the report object once exeReport returns,
        ' and its result is returned.
        Using rep As New XSP.clsReportMastFunc(Me, _reportID, Me.Name, printFlg)
            Return rep.exeReport()
        End Using
    End Function
#End Region

End Class
