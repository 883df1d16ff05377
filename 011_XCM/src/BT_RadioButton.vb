''' <summary>
''' ラジオボタン。選択を変えると、LinkControls のコントロールを選択中だけ使用可にし、
''' BackColorLinkControls のコントロールの背景色を選択中だけ LinkContorolBackColor にします。
''' CanInput が False の間は選択を変えられません。
''' </summary>
Public Class BT_RadioButton
    Inherits System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Each name is resolved with BT_LinkControl.findControl on every check change. An empty array
    ''' affects nothing.
    ''' </summary>
    Private _linkControls() As String = New String() {}
    Private _backColorLinkControls() As String = New String() {}
    Private _linkBackColor As Color = SystemColors.Control
    Private _canInput As Boolean = True
    '背景色を変える前の色
    Private _orgBackColors As New Dictionary(Of Control, Color)

    ''' <summary>
    ''' 選択中だけ使用可にするコントロールの名前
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
    ''' 選択中だけ背景色を変えるコントロールの名前
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property BackColorLinkControls() As String()
        Get
            Return _backColorLinkControls
        End Get
        Set(ByVal value As String())
            _backColorLinkControls = value
        End Set
    End Property

    ''' <summary>
    ''' 選択中の背景色
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property LinkContorolBackColor() As Color
        Get
            Return _linkBackColor
        End Get
        Set(ByVal value As Color)
            _linkBackColor = value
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
            ' With AutoCheck off, a click no longer changes the selection. Setting Checked from
            ' code still works and still runs OnCheckedChanged.
            Me.AutoCheck = value
        End Set
    End Property

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ' This runs both when the button becomes checked and when it loses the check, so the
        ' linked controls are enabled and then disabled again as the selection moves within the
        ' group.
        BT_LinkControl.setEnabled(Me, _linkControls, Me.Checked)
        If _backColorLinkControls IsNot Nothing Then
            For Each name As String In _backColorLinkControls
                Dim target As Control = BT_LinkControl.findControl(Me, name)
                If target Is Nothing Then
                    Continue For
                End If
                If Me.Checked Then
                    ' Only the first colour recorded is kept. Checking again therefore never saves
                    ' the highlight colour as the original.
                    If Not _orgBackColors.ContainsKey(target) Then
                        _orgBackColors.Add(target, target.BackColor)
                    End If
                    target.BackColor = _linkBackColor
                ElseIf _orgBackColors.ContainsKey(target) Then
                    target.BackColor = _orgBackColors(target)
                End If
            Next
        End If
        ' The base call raises CheckedChanged after the linked controls have been updated.
        MyBase.OnCheckedChanged(e)
    End Sub

End Class
