''' <summary>
''' 文字列の一致条件（前方・後方・部分・完全）の選択。MatchingCriteria が選ばれている条件です。
''' 一覧から条件を選ぶと LinkNextFocusControl のコントロールへフォーカスを移します。
''' </summary>
Public Class BT_Like
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 一致条件（値は検索条件の保存値、SQL の条件番号と同じ）
    ''' </summary>
    Public Enum Enum_MatchingCriteria
        ''' <summary>
        ''' The values run 1 to 4 so that MatchingCriteria can map them to the list index by
        ''' subtracting 1. The order must match CRITERIA_NAMES.
        ''' </summary>
        cForward = 1        '前方一致
        cBackward = 2       '後方一致
        cBoth = 3           '部分一致
        cExact = 4          '完全一致
    End Enum

    '一致条件の表示（Enum_MatchingCriteria の順）
    Private Shared ReadOnly CRITERIA_NAMES As String() = New String() {"前方一致", "後方一致", "部分一致", "完全一致"}

    Private WithEvents cmbCriteria As ComboBox
    ''' <summary>
    ''' Holds the control name that is passed as is to BT_LinkControl.findControl after each
    ''' committed choice; Nothing means focus stays in the list.
    ''' </summary>
    Private _linkNextFocusControl As String = Nothing

    Public Sub New()
        MyBase.New()
        cmbCriteria = New ComboBox()
        cmbCriteria.Name = "cmbCriteria"
        cmbCriteria.DropDownStyle = ComboBoxStyle.DropDownList
        cmbCriteria.Items.AddRange(CRITERIA_NAMES)
        ' Index 0 is selected at start, so a new control reports cForward until the user or the
        ' setter changes it.
        cmbCriteria.SelectedIndex = 0
        cmbCriteria.Dock = DockStyle.Fill
        Me.Controls.Add(cmbCriteria)
        Me.Size = New Size(193, 22)
    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' 選ばれている一致条件
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property MatchingCriteria() As Enum_MatchingCriteria
        Get
            ' With no selection, the getter falls back to cForward, the same value as the initial
            ' index 0.
            If cmbCriteria.SelectedIndex < 0 Then
                Return Enum_MatchingCriteria.cForward
            End If
            ' Example: index 2 (部分一致) gives 2 + 1 = 3, which is cBoth.
            Return CType(cmbCriteria.SelectedIndex + 1, Enum_MatchingCriteria)
        End Get
        Set(ByVal value As Enum_MatchingCriteria)
            ' An out-of-range value, such as 0 from an unset saved condition, is clamped to
            ' cForward. Without this clamp, the SelectedIndex assignment would receive -1 or an
            ' index past the end of the list.
            If value < Enum_MatchingCriteria.cForward OrElse value > Enum_MatchingCriteria.cExact Then
                value = Enum_MatchingCriteria.cForward
            End If
            cmbCriteria.SelectedIndex = CInt(value) - 1
        End Set
    End Property

    ''' <summary>
    ''' 条件を選んだ後にフォーカスを移すコントロールの名前
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property LinkNextFocusControl() As String
        Get
            Return _linkNextFocusControl
        End Get
        Set(ByVal value As String)
            _linkNextFocusControl = value
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' When focus lands on the UserControl itself, for example by tabbing or from another control's
    ''' link, it is passed on to the inner list.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        '部品自体にフォーカスが来たら一覧へ
        cmbCriteria.Focus()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by a user choice, not when the MatchingCriteria
    ''' setter changes SelectedIndex. Setting the value from code therefore never moves focus.
    ''' </summary>
    Private Sub cmbCriteria_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCriteria.SelectionChangeCommitted
        Dim target As Control = BT_LinkControl.findControl(Me, _linkNextFocusControl)
        ' If the target is hidden, disabled or not found, focus stays in the list.
        If target IsNot Nothing AndAlso target.CanFocus Then
            target.Focus()
        End If
    End Sub
#End Region

End Class
