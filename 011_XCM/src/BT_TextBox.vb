''' <summary>
''' 文字入力ボックス。CanInput が False の間は入力できません（読取り専用）。
''' </summary>
Public Class BT_TextBox
    Inherits System.Windows.Forms.TextBox

    Private _canInput As Boolean = True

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
            ' ReadOnly is used rather than Enabled, so the text stays readable and copyable and
            ' the box can still take focus.
            Me.ReadOnly = Not value
        End Set
    End Property

End Class
