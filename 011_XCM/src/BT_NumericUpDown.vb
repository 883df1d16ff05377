''' <summary>
''' 数値の上下ボタン付き入力。Required は必須入力の項目であることを示します。
''' </summary>
Public Class BT_NumericUpDown
    Inherits System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' This is a stored marker only. Setting it changes neither the value range nor how this
    ''' control accepts input; its effect depends on the code that reads it.
    ''' </summary>
    Private _required As Boolean = False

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

End Class
