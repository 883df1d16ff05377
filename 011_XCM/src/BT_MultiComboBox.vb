''' <summary>
''' 複数列のコンボボックス。一覧にはコード（DisplayMember）と名称（DisplayMemberEx）を ColWidths（半角文字数）の幅で並べ、
''' 選んだ行の名称を LinkControl のラベルに表示します。入力したコードは項目を離れるときに一覧から選び直します。
''' SelectedRowValue は選ばれている行、StaffCombo・DoctorFlg は職員検索（Ｆ１）の対象と医師のみの指定です。
''' CanInput が False の間は使用できません。
''' </summary>
Public Class BT_MultiComboBox
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' When this column name is Nothing or empty, getItemName returns "", so both the second list
    ''' column and the linked label show nothing.
    ''' </summary>
    Private _displayMemberEx As String = Nothing
    ''' <summary>
    ''' Each entry is parsed with Integer.TryParse in getColWidth. Only indices 0 and 1 are read,
    ''' and a non-numeric or non-positive entry counts as width 0.
    ''' </summary>
    Private _colWidths() As String = New String() {}
    ''' <summary>
    ''' The name is looked up again with BT_LinkControl.findControl each time the selection or the
    ''' data source changes.
    ''' </summary>
    Private _linkControl As String = Nothing
    Private _linkControlClearFlg As Boolean = True
    Private _staffCombo As Boolean = False
    Private _doctorFlg As Boolean = False
    Private _required As Boolean = False
    Private _canInput As Boolean = True
    Private _firstValue As String = Nothing
    ''' <summary>
    ''' This flag is read only in OnValidating. When it is False, typed text is left as it is and is
    ''' not matched against the list.
    ''' </summary>
    Private _findChk As Boolean = True

    '列の間隔
    Private Const CST_COL_MARGIN As Integer = 4

#Region "プロパティ"
    ''' <summary>
    ''' 一覧の2列目（名称）の列名。選んだ行のこの列を LinkControl に表示します。
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property DisplayMemberEx() As String
        Get
            Return _displayMemberEx
        End Get
        Set(ByVal value As String)
            _displayMemberEx = value
        End Set
    End Property

    ''' <summary>
    ''' 一覧の列幅（半角文字数。1列目がコード、2列目が名称。0 の列は表示しません）
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property ColWidths() As String()
        Get
            Return _colWidths
        End Get
        Set(ByVal value As String())
            _colWidths = value
        End Set
    End Property

    ''' <summary>
    ''' 選んだ行の名称を表示するコントロールの名前
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property LinkControl() As String
        Get
            Return _linkControl
        End Get
        Set(ByVal value As String)
            _linkControl = value
        End Set
    End Property

    ''' <summary>
    ''' 選択が無くなったときに LinkControl の表示を消す
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property LinkControlClearFlg() As Boolean
        Get
            Return _linkControlClearFlg
        End Get
        Set(ByVal value As Boolean)
            _linkControlClearFlg = value
        End Set
    End Property

    ''' <summary>
    ''' 職員コンボ（Ｆ１キーで職員検索）
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property StaffCombo() As Boolean
        Get
            Return _staffCombo
        End Get
        Set(ByVal value As Boolean)
            _staffCombo = value
        End Set
    End Property

    ''' <summary>
    ''' 職員検索で医師のみを対象にする
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property DoctorFlg() As Boolean
        Get
            Return _doctorFlg
        End Get
        Set(ByVal value As Boolean)
            _doctorFlg = value
        End Set
    End Property

    ''' <summary>
    ''' 必須入力
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Required() As Boolean
        Get
            Return _required
        End Get
        Set(ByVal value As Boolean)
            _required = value
        End Set
    End Property

    ''' <summary>
    ''' 入力可否
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property CanInput() As Boolean
        Get
            Return _canInput
        End Get
        Set(ByVal value As Boolean)
            _canInput = value
            ' A ComboBox has no ReadOnly property, so input is blocked by disabling the whole
            ' control.
            Me.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' 初期値（検索用に設定しておく値）
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property FirstValue() As String
        Get
            Return _firstValue
        End Get
        Set(ByVal value As String)
            _firstValue = value
        End Set
    End Property

    ''' <summary>
    ''' 入力したコードを一覧から選び直す
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property FindChk() As Boolean
        Get
            Return _findChk
        End Get
        Set(ByVal value As Boolean)
            _findChk = value
        End Set
    End Property

    ''' <summary>
    ''' 選ばれている行（一覧が DataTable でない、または選択が無い場合は Nothing）
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SelectedRowValue() As DataRow
        Get
            ' Items bound from a DataTable or DataView arrive as DataRowView. Any other item type
            ' gives Nothing even when a row is selected.
            If Me.SelectedIndex >= 0 AndAlso TypeOf Me.SelectedItem Is DataRowView Then
                Return CType(Me.SelectedItem, DataRowView).Row
            End If
            Return Nothing
        End Get
    End Property
#End Region

#Region "一覧の幅"
    ''' <summary>
    ''' ドロップダウンの幅を ColWidths の列幅の合計にします（コンボボックスの幅より狭くはしません）。
    ''' </summary>
    Public Sub setDropDownWidth()
        ' The width starts with the vertical scrollbar width plus one margin, so the last column
        ' is not hidden under the scrollbar.
        Dim w As Integer = SystemInformation.VerticalScrollBarWidth + CST_COL_MARGIN
        For i As Integer = 0 To 1
            w += getColWidth(i)
        Next
        ' Example: with ColWidths {"4","20"}, a character width of 7 and a 17-pixel scrollbar, the
        ' widths are 17+4 + (28+4) + (140+4) = 197. A 150-pixel-wide box gets a 197-pixel
        ' drop-down.
        Me.DropDownWidth = Math.Max(Me.Width, w)
    End Sub

    ''' <summary>
    ''' 列の幅（ピクセル）
    ''' </summary>
    Private Function getColWidth(ByVal col As Integer) As Integer
        Dim n As Integer = 0
        ' This returns 0 for a missing, non-numeric or non-positive entry. OnDrawItem and
        ' setDropDownWidth treat 0 as a column that is not shown.
        If _colWidths Is Nothing OrElse col >= _colWidths.Length OrElse Not Integer.TryParse(_colWidths(col), n) OrElse n <= 0 Then
            Return 0
        End If
        ' The character count times the measured character width is rounded up, then one column
        ' margin is added.
        Return CInt(Math.Ceiling(n * getCharWidth())) + CST_COL_MARGIN
    End Function

    ''' <summary>
    ''' 半角1文字の幅
    ''' </summary>
    Private Function getCharWidth() As Single
        Using g As Graphics = Me.CreateGraphics()
            ' Ten half-width digits are measured and divided by 10, which gives a per-character
            ' width. GenericTypographic leaves out the padding that MeasureString adds by default.
            Return g.MeasureString("0000000000", Me.Font, PointF.Empty, StringFormat.GenericTypographic).Width / 10.0F
        End Using
    End Function
#End Region

#Region "描画"
    ''' <summary>
    ''' This method runs only when DrawMode is an owner-draw mode.
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        e.DrawBackground()
        ' Index -1 (nothing to draw, for example an empty edit area) skips the text, but the
        ' background and focus rectangle are still drawn.
        If e.Index >= 0 AndAlso e.Index < Me.Items.Count Then
            Dim item As Object = Me.Items(e.Index)
            Dim code As String = Me.GetItemText(item)
            Dim name As String = getItemName(item)
            ' Selected rows use the highlight text colour so the text contrasts with the highlight
            ' background drawn by DrawBackground.
            Dim foreColor As Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, Me.ForeColor)
            Dim codeWidth As Integer = getColWidth(0)
            Dim flags As TextFormatFlags = TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            ' The code column is hidden only when ColWidths has entries and the first one gives
            ' width 0. An empty ColWidths instead shows the code across the full row.
            Dim hideCode As Boolean = (_colWidths IsNot Nothing AndAlso _colWidths.Length > 0 AndAlso codeWidth = 0)

            ' The ComboBoxEdit state is the closed box's own display area, which shows a single
            ' value.
            If (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit Then
                '選択中の表示：コード（コード列を表示しない場合は名称）
                TextRenderer.DrawText(e.Graphics, If(hideCode, name, code), e.Font, e.Bounds, foreColor, flags)
            ElseIf hideCode Then
                TextRenderer.DrawText(e.Graphics, name, e.Font, e.Bounds, foreColor, flags)
            Else
                ' With no usable code width, the code takes the whole row and the name rectangle
                ' gets width 0, so the name is not drawn.
                If codeWidth = 0 Then
                    codeWidth = e.Bounds.Width
                End If
                Dim rectCode As New Rectangle(e.Bounds.X, e.Bounds.Y, codeWidth, e.Bounds.Height)
                ' Example: bounds width 197 and codeWidth 32 give a name rectangle starting at
                ' X+32 that is 165 pixels wide.
                Dim rectName As New Rectangle(e.Bounds.X + codeWidth, e.Bounds.Y, Math.Max(0, e.Bounds.Width - codeWidth), e.Bounds.Height)
                TextRenderer.DrawText(e.Graphics, code, e.Font, rectCode, foreColor, flags)
                If rectName.Width > 0 Then
                    TextRenderer.DrawText(e.Graphics, name, e.Font, rectName, foreColor, flags)
                End If
            End If
        End If
        e.DrawFocusRectangle()
        ' The base call raises DrawItem after this drawing, so handlers can draw over it.
        MyBase.OnDrawItem(e)
    End Sub

    ''' <summary>
    ''' 行の名称（DisplayMemberEx の列）
    ''' </summary>
    Private Function getItemName(ByVal item As Object) As String
        If item Is Nothing OrElse String.IsNullOrEmpty(_displayMemberEx) Then
            Return String.Empty
        End If
        If TypeOf item Is DataRowView Then
            Dim drv As DataRowView = CType(item, DataRowView)
            ' Checking for the column first avoids an exception when DisplayMemberEx names a
            ' column the bound table does not have.
            If drv.DataView.Table.Columns.Contains(_displayMemberEx) Then
                Return drv(_displayMemberEx).ToString
            End If
            Return String.Empty
        End If
        ' Plain string items have no named member, so they return "" rather than repeating the
        ' string as a name.
        If TypeOf item Is String Then
            Return String.Empty
        End If
        Dim val As Object = Me.FilterItemOnProperty(item, _displayMemberEx)
        ' A result that is the item itself is treated as "no such member", so the item's ToString
        ' is never shown as its name.
        If val Is Nothing OrElse val Is item Then
            Return String.Empty
        End If
        Return val.ToString
    End Function
#End Region

#Region "選択と連動ラベル"
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
        ' The index is read before the base call, because the base handling can move the
        ' selection.
        Dim idx As Integer = Me.SelectedIndex
        ' The linked label is updated before the base raises SelectedIndexChanged, so handlers
        ' already see the new name.
        setLinkControl()
        MyBase.OnSelectedIndexChanged(e)
        'Mono は選択なし（-1）をデータソースの位置に写すと位置が 0 になり、その位置から先頭行を選び直すので、選択なしに戻す
        If idx < 0 Then Me.SelectedIndex = -1
    End Sub

    Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
        MyBase.OnDataSourceChanged(e)
        ' After rebinding, the selected row may differ, so the label is refreshed. With no
        ' selection and LinkControlClearFlg set, the label is cleared.
        setLinkControl()
    End Sub

    ''' <summary>
    ''' 入力したコードを一覧から選び直します（一覧に無いコードは選択なし、入力はそのまま）。
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Matching is skipped when DropDownList prevents typing or when no DataSource is bound.
        If _findChk AndAlso Me.DropDownStyle <> ComboBoxStyle.DropDownList AndAlso Me.DataSource IsNot Nothing Then
            Dim str As String = Me.Text
            Dim idx As Integer = -1
            If Not String.IsNullOrEmpty(str) Then
                ' FindStringExact compares the whole displayed text of each item, ignoring case.
                ' Example: typing "012" selects the row shown as "012", but "12" does not match
                ' it.
                idx = Me.FindStringExact(str)
            End If
            ' The selection is only reassigned when it actually changes, so unchanged input raises
            ' no extra selection events.
            If idx <> Me.SelectedIndex Then
                Me.SelectedIndex = idx
                If idx < 0 Then
                    ' Setting SelectedIndex to -1 clears the text, so the typed string is put
                    ' back. It stays shown with no row selected, and setLinkControl clears the
                    ' label when LinkControlClearFlg is set.
                    Me.Text = str
                End If
            End If
        End If
        MyBase.OnValidating(e)
    End Sub

    ''' <summary>
    ''' LinkControl に選んだ行の名称を表示します。
    ''' </summary>
    Private Sub setLinkControl()
        Dim target As Control = BT_LinkControl.findControl(Me, _linkControl)
        ' If the link resolved to this control, writing the name would overwrite the typed code,
        ' so it is skipped.
        If target Is Nothing OrElse target Is Me Then
            Exit Sub
        End If
        If Me.SelectedIndex >= 0 AndAlso Me.SelectedIndex < Me.Items.Count Then
            target.Text = getItemName(Me.Items(Me.SelectedIndex))
        ElseIf _linkControlClearFlg Then
            target.Text = String.Empty
        End If
    End Sub
#End Region

End Class
