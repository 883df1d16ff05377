''' <summary>
''' 一覧。イメージ付きボタンの列（DataGridViewImageButtonColumn）を持ちます。
''' </summary>
Public Class BT_DataGridView
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>
    ''' イメージ付きボタンの列。ImageIdx のイメージ（clsBmp）をボタンの中央に描きます。
    ''' </summary>
    Public Class DataGridViewImageButtonColumn
        Inherits System.Windows.Forms.DataGridViewButtonColumn

        Private _imageIdx As clsBmp.Enum_BmpType = clsBmp.Enum_BmpType.BMP_NONE
        ''' <summary>
        ''' Holds the image loaded from clsBmp. getImage fills it on first use, and the ImageIdx
        ''' setter clears it.
        ''' </summary>
        Private _image As Image = Nothing

        Public Sub New()
            MyBase.New()
            ' The template makes each new cell in this column a DataGridViewImageButtonCell, whose
            ' Paint reads the image back through getImage.
            Me.CellTemplate = New DataGridViewImageButtonCell()
        End Sub

        ''' <summary>
        ''' ボタンのイメージ
        ''' </summary>
        <System.ComponentModel.Category("病歴大将")> _
        Public Property ImageIdx() As clsBmp.Enum_BmpType
            Get
                Return _imageIdx
            End Get
            Set(ByVal value As clsBmp.Enum_BmpType)
                _imageIdx = value
                ' Clearing the cache makes getImage reload the image for the new index.
                ' InvalidateColumn repaints the cells already shown. DataGridView is Nothing until
                ' the column is added to a grid.
                _image = Nothing
                If Me.DataGridView IsNot Nothing Then
                    Me.DataGridView.InvalidateColumn(Me.Index)
                End If
            End Set
        End Property

        ''' <summary>
        ''' ボタンに描くイメージ（無しは Nothing）
        ''' </summary>
        Friend Function getImage() As Image
            ' Loads at most once for each ImageIdx. BMP_NONE returns Nothing, so the cells paint
            ' as plain buttons.
            If _image Is Nothing AndAlso _imageIdx <> clsBmp.Enum_BmpType.BMP_NONE Then
                _image = New clsBmp().getBmp(_imageIdx)
            End If
            Return _image
        End Function

        Public Overrides Function Clone() As Object
            Dim col As DataGridViewImageButtonColumn = CType(MyBase.Clone(), DataGridViewImageButtonColumn)
            ' The base Clone copies only the button column settings. ImageIdx is copied here so
            ' the copy shows the same image. The copy loads its own cached image.
            col.ImageIdx = Me.ImageIdx
            Return col
        End Function
    End Class

    ''' <summary>
    ''' イメージ付きボタンのセル
    ''' </summary>
    Public Class DataGridViewImageButtonCell
        Inherits System.Windows.Forms.DataGridViewButtonCell

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
                                      ByVal rowIndex As Integer, ByVal elementState As DataGridViewElementStates,
                                      ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String,
                                      ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle,
                                      ByVal paintParts As DataGridViewPaintParts)
            ' The base draws the button face and its text first, and the image is drawn on top of
            ' them.
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText,
                         cellStyle, advancedBorderStyle, paintParts)
            Dim col As DataGridViewImageButtonColumn = TryCast(Me.OwningColumn, DataGridViewImageButtonColumn)
            ' Only cells in an image-button column that have a row get an image.
            If col Is Nothing OrElse rowIndex < 0 Then
                Exit Sub
            End If
            Dim img As Image = col.getImage()
            If img Is Nothing Then
                Exit Sub
            End If
            ' Shrinks the image to leave 2 px on each side, then centres it. Example: a 16x16
            ' image in a 30x20 cell gives w=16 and h=min(16,16)=16, drawn at X+7, Y+2.
            Dim w As Integer = Math.Min(img.Width, cellBounds.Width - 4)
            Dim h As Integer = Math.Min(img.Height, cellBounds.Height - 4)
            ' A cell with 4 px or less of width or height draws no image.
            If w <= 0 OrElse h <= 0 Then
                Exit Sub
            End If
            graphics.DrawImage(img, New Rectangle(cellBounds.X + (cellBounds.Width - w) \ 2,
                                                  cellBounds.Y + (cellBounds.Height - h) \ 2, w, h))
        End Sub
    End Class

#Region "チェックボックス列（Mono）"
    ''' <summary>
    ''' Mono の DataGridViewCheckBoxCell は TrueValue／FalseValue を見ません（Boolean でない値は未チェックと描き、
    ''' クリック・スペースでは値によらずチェックにして 1 を書きます）。parent の中の一覧の、TrueValue を持つ
    ''' チェックボックス列を、描画・切替え・確定とも TrueValue／FalseValue で扱うようにします（.NET Framework では何もしません）。
    ''' </summary>
    Public Shared Sub setCheckBoxValue(ByVal parent As Control)
        ' The type Mono.Runtime exists only under Mono, so on .NET Framework the method returns
        ' here.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Exit Sub
        End If
        ' Walks down through nested containers. Grids are handled, and the walk does not go into
        ' their children. Each call adds another set of handlers, so one parent should be passed
        ' only once.
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is DataGridView Then
                Dim grid As DataGridView = CType(ctl, DataGridView)
                ' .NET Framework では一覧が ReadOnly の間は列の ReadOnly が外れ、設定も効きません。Mono は列の設定を残すので、
                ' 画面が後で一覧の ReadOnly を外してもチェックボックス列が編集できません。.NET Framework と同じにします。
                If grid.ReadOnly Then
                    For Each col As DataGridViewColumn In grid.Columns
                        col.ReadOnly = False
                    Next
                End If
                ' Prepares the cell on mouse down, before the click toggles it.
                AddHandler grid.CellMouseDown, Sub(sender, e) prepareCheck(grid, e.ColumnIndex, e.RowIndex)
                ' Mono は EditOnEnter の一覧を、フォーカスが無くても（表の AcceptChanges などで行を作り直したときも）編集中にします。
                ' 編集中のまま表の行が消えると確定できずに消えた行を現在のセルに残し、次のバインドで例外になります。
                ' .NET Framework と同じく、フォーカスのある一覧だけ編集を始めます。
                AddHandler grid.CellBeginEdit, Sub(sender, e) If grid.ContainsFocus Then prepareCheck(grid, e.ColumnIndex, e.RowIndex) Else e.Cancel = True
                ' Mono は元の表の行が消えた後で一覧の行を消し、それが現在の行だと、現在のセルを外す前に選択を外して（SelectionChanged）消えた行を現在の行に見せ、
                ' 外すときも古い行番号で動くので値の無い行に移ったり、編集中の値を別の行に確定したり、確定できずに消えた行を現在のセルに残したりします。
                ' .NET Framework と同じく、表の行が消える前に、その行の編集をやめて現在のセルを外します。
                AddHandler grid.DataSourceChanged, Sub(sender, e) If TypeOf grid.DataSource Is DataTable Then AddHandler CType(grid.DataSource, DataTable).RowDeleting,
                    Sub(s, ev) If grid.CurrentRow IsNot Nothing AndAlso TypeOf grid.CurrentRow.DataBoundItem Is DataRowView AndAlso
                        CType(grid.CurrentRow.DataBoundItem, DataRowView).Row Is ev.Row AndAlso grid.CancelEdit() Then grid.CurrentCell = Nothing
                ' Prepares the current cell before the grid handles Space and toggles it.
                AddHandler grid.KeyDown, Sub(sender, e) If e.KeyCode = Keys.Space AndAlso grid.CurrentCell IsNot Nothing Then prepareCheck(grid, grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex)
                AddHandler grid.CellValueChanged, AddressOf checkValueChanged
                AddHandler grid.CellPainting, AddressOf checkPainting
            Else
                setCheckBoxValue(ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' TrueValue を持つ（3 状態でない）チェックボックス列のセル（ほかは Nothing）
    ''' </summary>
    Private Shared Function getCheckCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer) As DataGridViewCheckBoxCell
        ' Events report -1 for header rows and columns, so indexes outside the grid give Nothing.
        If col < 0 OrElse row < 0 OrElse col >= grid.Columns.Count OrElse row >= grid.Rows.Count Then
            Return Nothing
        End If
        Dim cell As DataGridViewCheckBoxCell = TryCast(grid.Rows(row).Cells(col), DataGridViewCheckBoxCell)
        ' Only two-state cells that have a TrueValue are handled. Other cells keep the default
        ' behaviour.
        If cell Is Nothing OrElse cell.TrueValue Is Nothing OrElse cell.ThreeState Then
            Return Nothing
        End If
        Return cell
    End Function

    Private Shared Function isValue(ByVal value As Object, ByVal flg As Object) As Boolean
        ' Compares by ToString, so an Integer 1 matches a String "1" TrueValue. Nothing and DBNull
        ' never match, so they count as unchecked.
        Return value IsNot Nothing AndAlso flg IsNot Nothing AndAlso Not IsDBNull(value) AndAlso value.ToString = flg.ToString
    End Function

    ''' <summary>
    ''' 編集の開始（EditOnEnter で入っただけのときも、編集の終わりに確定されます）とクリック・スペースの前に、
    ''' 切替えの元を「値が TrueValue か」にします（確定前の切替え中と、画面が値を切り替える読取り専用のセルはそのまま）。
    ''' </summary>
    Private Shared Sub prepareCheck(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer)
        Dim cell As DataGridViewCheckBoxCell = getCheckCell(grid, col, row)
        ' Read-only cells are left for the screen to switch. A cell already toggled and waiting to
        ' commit is not reset, so a later mouse down or Space keeps the pending state.
        If cell Is Nothing OrElse cell.ReadOnly OrElse cell.EditingCellValueChanged Then
            Exit Sub
        End If
        ' Starts the toggle from the real value. For example, with TrueValue "1" and Value "1"
        ' this gives True, so the next click unchecks the cell. Marking the cell as changed makes
        ' the end of the edit commit, even when the cell was only entered.
        cell.EditingCellFormattedValue = isValue(cell.Value, cell.TrueValue)
        cell.EditingCellValueChanged = True
    End Sub

    ''' <summary>
    ''' 確定で書かれた 1／True（0／False）を TrueValue（FalseValue）に置き換え、行の編集を終えて一覧の元の表に書きます
    ''' （Mono は一覧を離れても行の編集を終えないので、表の Select などに映りません）。
    ''' </summary>
    Private Shared Sub checkValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim cell As DataGridViewCheckBoxCell = getCheckCell(CType(sender, DataGridView), e.ColumnIndex, e.RowIndex)
        If cell Is Nothing OrElse cell.Value Is Nothing Then
            Exit Sub
        End If
        ' Replacing the value below raises CellValueChanged again, and that second pass lands
        ' here. Example: with TrueValue "Y", the commit writes 1, then "Y" is set, and the second
        ' pass calls EndEdit so the DataRowView writes the row to the table.
        If isValue(cell.Value, cell.TrueValue) OrElse isValue(cell.Value, cell.FalseValue) Then
            Dim item As System.ComponentModel.IEditableObject = TryCast(cell.OwningRow.DataBoundItem, System.ComponentModel.IEditableObject)
            If item IsNot Nothing Then
                item.EndEdit()
            End If
            Exit Sub
        End If
        Select Case cell.Value.ToString
            Case "1", Boolean.TrueString
                cell.Value = cell.TrueValue
            Case "0", Boolean.FalseString
                ' With no FalseValue, the written 0 or False stays as it is.
                If cell.FalseValue IsNot Nothing Then
                    cell.Value = cell.FalseValue
                End If
        End Select
    End Sub

    ''' <summary>
    ''' チェックボックスを TrueValue（切替え中はその状態）で描きます。
    ''' </summary>
    Private Shared Sub checkPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        Dim cell As DataGridViewCheckBoxCell = getCheckCell(CType(sender, DataGridView), e.ColumnIndex, e.RowIndex)
        If cell Is Nothing Then
            Exit Sub
        End If
        ' Uses the pending toggle state while an edit is in progress. Otherwise it compares the
        ' displayed value with TrueValue.
        Dim checked As Boolean = If(cell.EditingCellValueChanged, CBool(cell.EditingCellFormattedValue), isValue(e.Value, cell.TrueValue))
        ' Paints background, borders and selection, but not the default check glyph.
        e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
        ' Draws a 13 px box centred in the cell. Example: a 40x22 cell places it at X+13, Y+4.
        CheckBoxRenderer.DrawCheckBox(e.Graphics, New Point(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2),
                                      If(checked, VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        ' Handled stops the grid from painting the cell again over this drawing.
        e.Handled = True
    End Sub
#End Region

End Class
