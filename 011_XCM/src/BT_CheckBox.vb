''' <summary>
''' チェックボックス。チェックを変えると、LinkControls のコントロールを チェック中だけ 使用可にします。
''' Comment は項目の説明（検索条件の表示名）、CanInput が False の間はチェックを変えられません。
''' </summary>
Public Class BT_CheckBox
    Inherits System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Starts as an empty array, so OnCheckedChanged has nothing to loop over until names are set.
    ''' </summary>
    Private _linkControls() As String = New String() {}
    Private _comment As String = Nothing
    Private _canInput As Boolean = True

    ''' <summary>
    ''' チェック中だけ使用可にするコントロールの名前
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property LinkControls() As String()
        Get
            Return _linkControls
        End Get
        Set(ByVal value As String())
            _linkControls = value
        End Set
    End Property

    ''' <summary>
    ''' 項目の説明
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Comment() As String
        Get
            Return _comment
        End Get
        Set(ByVal value As String)
            _comment = value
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
            ' With AutoCheck off, clicks and the space key no longer toggle the box, but code can
            ' still set Checked. The control also stays enabled, unlike BT_Button.
            Me.AutoCheck = value
        End Set
    End Property

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ' Runs for user clicks and for code that sets Checked. The linked controls are switched
        ' before the base raises CheckedChanged, so handlers already see their new Enabled state.
        BT_LinkControl.setEnabled(Me, _linkControls, Me.Checked)
        MyBase.OnCheckedChanged(e)
    End Sub

End Class

''' <summary>
''' チェックボックス・ラジオボタンが名前で指定する連動コントロールの操作
''' </summary>
Friend NotInheritable Class BT_LinkControl

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 同じ画面（無ければ一番上の親）から名前のコントロールを探します。
    ''' </summary>
    Friend Shared Function findControl(ByVal ctl As Control, ByVal name As String) As Control
        If String.IsNullOrEmpty(name) Then
            Return Nothing
        End If
        ' Searches from the form, or from the topmost parent when the control is not on a form
        ' yet.
        Dim root As Control = ctl.FindForm()
        If root Is Nothing Then
            root = ctl
            Do While root.Parent IsNot Nothing
                root = root.Parent
            Loop
        End If
        ' Find with True searches every descendant. If several controls share the name, the first
        ' match is used.
        Dim found() As Control = root.Controls.Find(name, True)
        If found.Length = 0 Then
            Return Nothing
        End If
        Return found(0)
    End Function

    ''' <summary>
    ''' 名前のコントロールの使用可否を設定します。
    ''' </summary>
    Friend Shared Sub setEnabled(ByVal ctl As Control, ByVal names() As String, ByVal enabled As Boolean)
        ' A Nothing list does nothing. Empty or unmatched names are skipped, because findControl
        ' returns Nothing for them.
        If names Is Nothing Then
            Exit Sub
        End If
        For Each name As String In names
            Dim target As Control = findControl(ctl, name)
            ' Skips the calling control itself, so a checkbox that lists its own name never
            ' disables itself.
            If target IsNot Nothing AndAlso target IsNot ctl Then
                target.Enabled = enabled
            End If
        Next
    End Sub

End Class
