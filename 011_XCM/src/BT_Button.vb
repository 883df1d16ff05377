''' <summary>
''' ボタン。ButtonText はボタンの表示文字、CanInput が False の間は押せません。
''' </summary>
Public Class BT_Button
    Inherits System.Windows.Forms.Button

    ''' <summary>
    ''' Defaults to True, which matches the DefaultValue attribute on CanInput, so a new button
    ''' starts clickable.
    ''' </summary>
    Private _canInput As Boolean = True

    ''' <summary>
    ''' ボタンの表示文字
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property ButtonText() As String
        Get
            ' ButtonText reads and writes Text itself, so both properties always show the same
            ' string.
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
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
            ' The button is disabled while CanInput is False, so it cannot be clicked or focused.
            ' _canInput keeps the value that CanInput reports.
            Me.Enabled = value
        End Set
    End Property

End Class
