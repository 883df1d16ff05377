''' <summary>
''' 数値入力ボックス。数字（Minimum が負なら "-" も）だけを受け付け、確定時に Minimum～Maximum に収めます。
''' DblValue は入力値（空なら 0）、CanInput が False の間は入力できません（読取り専用）。
''' </summary>
Public Class BT_Number
    Inherits System.Windows.Forms.TextBox

    Private _maximum As String = Nothing
    Private _minimum As String = Nothing
    Private _canInput As Boolean = True

    ''' <summary>
    ''' 最大値（空は制限なし）
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Maximum() As String
        Get
            Return _maximum
        End Get
        Set(ByVal value As String)
            _maximum = value
        End Set
    End Property

    ''' <summary>
    ''' 最小値（空は制限なし）
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Minimum() As String
        Get
            Return _minimum
        End Get
        Set(ByVal value As String)
            _minimum = value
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
            Me.ReadOnly = Not value
        End Set
    End Property

    ''' <summary>
    ''' 入力値（空または数値でなければ 0）
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property DblValue() As Double
        Get
            Dim d As Double = 0
            If Not toDouble(Me.Text, d) Then
                Return 0
            End If
            Return d
        End Get
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Control characters such as backspace and clipboard shortcuts pass through, as do digits.
        ' Every other key is blocked, including the decimal point.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            Dim minVal As Double = 0
            ' Example: with Minimum "-10", '-' is accepted; with Minimum "" or "0", it is blocked.
            ' The check does not limit where the '-' is placed.
            If Not (e.KeyChar = "-"c AndAlso toDouble(_minimum, minVal) AndAlso minVal < 0) Then
                e.Handled = True
            End If
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim val As Double = 0
        Dim limit As Double = 0
        ' Empty text is left empty, and DblValue then reads 0.
        If Me.Text.Length > 0 Then
            ' Text that does not parse, such as "1-2", is cleared.
            If Not toDouble(Me.Text, val) Then
                Me.Text = String.Empty
            ElseIf toDouble(_maximum, limit) AndAlso val > limit Then
                ' Example: with Maximum "99" and input "150", the text becomes "99". The maximum
                ' is tested first, and the minimum is only tested when the maximum did not apply.
                Me.Text = _maximum
            ElseIf toDouble(_minimum, limit) AndAlso val < limit Then
                Me.Text = _minimum
            End If
        End If
        MyBase.OnValidating(e)
    End Sub

    Private Shared Function toDouble(ByVal str As String, ByRef d As Double) As Boolean
        If String.IsNullOrEmpty(str) Then
            Return False
        End If
        ' NumberStyles.Float allows a leading sign, a decimal point and an exponent.
        ' InvariantCulture makes '.' the decimal separator regardless of the machine's locale.
        Return Double.TryParse(str.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d)
    End Function

End Class
