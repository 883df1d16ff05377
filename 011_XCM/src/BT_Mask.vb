''' <summary>
''' マスク付き入力ボックス。MaskMode は入力の種類、IsNullOrEmpty は何も入力されていないことを表します。
''' CanInput が False の間は入力できません（読取り専用）。
''' </summary>
Public Class BT_Mask
    Inherits System.Windows.Forms.MaskedTextBox

    ''' <summary>
    ''' 入力の種類
    ''' </summary>
    Public Enum Enm_MaskMode
        Enable = 0              '通常
        Alpha = 1               '英字
        AlphaNumric = 2         '英数字
        ZenAlphaNum = 3         '全角英数字
        ZipCode = 4             '郵便番号
        Stuffing_mode = 5       '前詰め
        ePatternInputB = 6      'ID入力
        eFree = 7               '自由入力
        eNumberZero = 8         '前ゼロ数字
    End Enum

    ''' <summary>
    ''' The default Enable leaves Mask as it was set in the designer, because the setter only
    ''' rewrites the mask for three of the modes.
    ''' </summary>
    Private _maskMode As Enm_MaskMode = Enm_MaskMode.Enable
    Private _canInput As Boolean = True

    ''' <summary>
    ''' 入力の種類
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Enm_MaskMode), "Enable")> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property MaskMode() As Enm_MaskMode
        Get
            Return _maskMode
        End Get
        Set(ByVal value As Enm_MaskMode)
            ' Every other mode is stored without touching Mask, so the mask last set stays in
            ' effect.
            _maskMode = value
            '画面が検索の種類に合わせて切り替える種類は、その書式にします（ID：患者番号 10 桁、自由入力、伝票番号 E0000-0000）
            Select Case value
                Case Enm_MaskMode.ePatternInputB
                    ' In a mask, '9' is an optional digit or space, so this accepts up to ten
                    ' digits.
                    Me.Mask = "9999999999"
                Case Enm_MaskMode.eFree
                    ' An empty mask turns masking off, which allows free text.
                    Me.Mask = ""
                Case Enm_MaskMode.eNumberZero
                    ' 'E' and '-' are literals, and each '0' is a required digit, giving one
                    ' letter E, four digits, a hyphen and four digits.
                    Me.Mask = "E0000-0000"
            End Select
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
            ' ReadOnly is used rather than Enabled, so the value stays visible and selectable
            ' while edits are blocked.
            Me.ReadOnly = Not value
        End Set
    End Property

    ''' <summary>
    ''' 入力文字列（Nothing は空文字として設定します。Mono の MaskedTextBox は Nothing の設定で例外になるため）
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = If(value, String.Empty)
        End Set
    End Property

    ''' <summary>
    ''' 何も入力されていない（プロンプト・リテラル・空白を除くと空）なら True
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IsNullOrEmpty() As Boolean
        Get
            Dim provider As System.ComponentModel.MaskedTextProvider = Me.MaskedTextProvider
            If provider Is Nothing Then
                ' When there is no provider, only the raw text is checked, and whitespace alone
                ' counts as empty.
                Return String.IsNullOrEmpty(Me.Text) OrElse Me.Text.Trim.Length = 0
            End If
            ' ToString(False, False) leaves out both prompt characters and literals. Example: with
            ' the mask "E0000-0000" and nothing typed, "E" and "-" are dropped, the result is "",
            ' and the property returns True.
            Return provider.ToString(False, False).Trim.Length = 0
        End Get
    End Property

End Class
