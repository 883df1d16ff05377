''' <summary>
''' 日付入力。DateValue が日付（未入力は Date.MinValue）、Text が表示中の文字です。
''' 入力は "20250115"、"250115"、"2025/1/15"、和暦 "R070115"・"令和7/1/15" などを受け付け、
''' 項目を離れるときに DateStyle の形式で表示し直します（日付にならない入力は元に戻します）。
''' CanInput が False の間は入力できません（読取り専用）。
''' </summary>
Public Class BT_Date
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 表示形式
    ''' </summary>
    Public Enum Enum_DateStyle
        SEIREKI = 0         '西暦（yyyy/MM/dd）
        JADate = 1          '和暦（令和07/01/15）
        YYYYMM = 2          '年月（yyyy/MM）
        ''' <summary>
        ''' formatDate sends this value to Case Else, so it displays the same as SEIREKI.
        ''' </summary>
        ShortDateYMD = 3    '短い日付（yyyy/MM/dd）
    End Enum

    '元号（開始日の新しい順）
    Private Shared ReadOnly ERA_NAMES As String() = New String() {"令和", "平成", "昭和", "大正", "明治"}
    Private Shared ReadOnly ERA_CHARS As String() = New String() {"R", "H", "S", "T", "M"}
    ''' <summary>
    ''' The three arrays run in parallel by index, newest era first. The formatDate loop therefore
    ''' takes the first era starting on or before the date. For example, 2019/04/30 falls to 平成.
    ''' </summary>
    Private Shared ReadOnly ERA_STARTS As Date() = New Date() {New Date(2019, 5, 1), New Date(1989, 1, 8), New Date(1926, 12, 25), New Date(1912, 7, 30), New Date(1868, 10, 23)}

    Private WithEvents txtDate As TextBox
    ''' <summary>
    ''' Date.MinValue stands for no date entered.
    ''' </summary>
    Private _dateValue As Date = Date.MinValue
    Private _dateStyle As Enum_DateStyle = Enum_DateStyle.SEIREKI
    Private _toDateLinkControl As String = Nothing
    Private _canInput As Boolean = True

    Public Sub New()
        MyBase.New()
        txtDate = New TextBox()
        txtDate.Name = "txtDate"
        ' With IME off, typing gives narrow digits directly. OnImeModeChanged forwards later
        ' changes to this box.
        txtDate.ImeMode = ImeMode.Disable
        txtDate.MaxLength = 12
        txtDate.Location = New Point(0, 0)
        Me.Controls.Add(txtDate)
        Me.Size = New Size(103, 24)
    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' 日付（未入力は Date.MinValue）
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property DateValue() As Date
        Get
            Return _dateValue
        End Get
        Set(ByVal value As Date)
            If _dateStyle = Enum_DateStyle.YYYYMM AndAlso value <> Date.MinValue Then
                ' In YYYYMM only the year and month are kept. For example, 2025/01/15 becomes
                ' 2025/01/01 and shows as "2025/01".
                value = New Date(value.Year, value.Month, 1)
            End If
            _dateValue = value
            ' Writing the text raises this control's TextChanged through txtDate_TextChanged.
            txtDate.Text = formatDate(value)
        End Set
    End Property

    ''' <summary>
    ''' 表示中の文字（設定した文字は日付として読み取ります）
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Overrides Property Text() As String
        Get
            Return txtDate.Text
        End Get
        Set(ByVal value As String)
            Dim dt As Date
            ' Blank or whitespace-only text clears the date.
            If String.IsNullOrEmpty(value) OrElse value.Trim.Length = 0 Then
                Me.DateValue = Date.MinValue
            ElseIf parseDate(value, dt) Then
                Me.DateValue = dt
            Else
                ' Text that cannot be parsed stays visible while DateValue is MinValue. On the
                ' next Validating, parsing fails again and the stored MinValue clears the text.
                _dateValue = Date.MinValue
                txtDate.Text = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 表示形式
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property DateStyle() As Enum_DateStyle
        Get
            Return _dateStyle
        End Get
        Set(ByVal value As Enum_DateStyle)
            _dateStyle = value
            ' Setting DateValue again reformats the text in the new style. Switching to YYYYMM
            ' also drops the day.
            Me.DateValue = _dateValue
        End Set
    End Property

    ''' <summary>
    ''' 期間の終了日を入力するコントロールの名前
    ''' </summary>
    <System.ComponentModel.Category("病歴大将")> _
    Public Property ToDateLinkControl() As String
        Get
            Return _toDateLinkControl
        End Get
        Set(ByVal value As String)
            _toDateLinkControl = value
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
            ' Uses ReadOnly rather than Enabled, so the box can still take focus and its text can
            ' be selected.
            txtDate.ReadOnly = Not value
        End Set
    End Property

    ''' <summary>
    ''' 入力欄にフォーカスがあれば True
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Shadows ReadOnly Property Focused() As Boolean
        Get
            ' Shadows the UserControl member so callers see the focus state of the inner box.
            Return txtDate.Focused
        End Get
    End Property

    ''' <summary>
    ''' 入力欄にフォーカスを移します。
    ''' </summary>
    Public Shadows Function Focus() As Boolean
        ' Sends focus straight to the inner box.
        Return txtDate.Focus()
    End Function
#End Region

#Region "イベント"
    Protected Overrides Sub OnImeModeChanged(ByVal e As EventArgs)
        txtDate.ImeMode = Me.ImeMode
        MyBase.OnImeModeChanged(e)
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        txtDate.Location = New Point(Me.Padding.Left, Me.Padding.Top)
        ' Fills the width inside Padding. Math.Max stops a negative width when the control is
        ' narrower than its padding.
        txtDate.Width = Math.Max(0, Me.ClientSize.Width - Me.Padding.Horizontal)
        MyBase.OnLayout(e)
    End Sub

    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        ' The height follows the inner box plus padding. The width stays as it is.
        Return New Size(Me.Width, txtDate.Height + Me.Padding.Vertical)
    End Function

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        '部品自体にフォーカスが来たら入力欄へ
        txtDate.Focus()
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        ' Selects the whole text on entry, so typing replaces the date.
        txtDate.SelectAll()
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim dt As Date
        Dim str As String = txtDate.Text.Trim
        If str.Length = 0 Then
            Me.DateValue = Date.MinValue
        ElseIf parseDate(str, dt) Then
            Me.DateValue = dt
        Else
            '日付にならない入力は元に戻す
            System.Media.SystemSounds.Beep.Play()
            ' Writes the previous value back over the bad input. e is not cancelled, so focus
            ' still leaves the field.
            Me.DateValue = _dateValue
        End If
        MyBase.OnValidating(e)
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate.TextChanged
        ' Lets subscribers of this control's TextChanged see edits made in the inner box.
        Me.OnTextChanged(e)
    End Sub
#End Region

#Region "日付の変換"
    ''' <summary>
    ''' 表示形式の文字（Date.MinValue は空）
    ''' </summary>
    Private Function formatDate(ByVal value As Date) As String
        ' The invariant culture keeps "/" as the separator whatever the machine's culture is.
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        If value = Date.MinValue Then
            Return String.Empty
        End If
        Select Case _dateStyle
            Case Enum_DateStyle.YYYYMM
                Return value.ToString("yyyy/MM", inv)
            Case Enum_DateStyle.JADate
                For i As Integer = 0 To ERA_STARTS.Length - 1
                    If value >= ERA_STARTS(i) Then
                        ' Example: 2025/01/15 is on or after 2019/05/01, and 2025-2019+1 = 7, so
                        ' it shows as "令和07/01/15".
                        Return ERA_NAMES(i) & (value.Year - ERA_STARTS(i).Year + 1).ToString("00") & value.ToString("/MM/dd", inv)
                    End If
                Next
                ' Dates before 1868/10/23 match no era and fall back to the western form.
                Return value.ToString("yyyy/MM/dd", inv)
            Case Else
                Return value.ToString("yyyy/MM/dd", inv)
        End Select
    End Function

    ''' <summary>
    ''' 入力された文字を日付にします。
    ''' </summary>
    Private Function parseDate(ByVal value As String, ByRef dt As Date) As Boolean
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        ' Narrow turns full-width input into half-width. For example, "２０２５／１／１５" becomes
        ' "2025/1/15".
        Dim str As String = StrConv(value, VbStrConv.Narrow).Trim
        Dim formats As String()

        '和暦
        For i As Integer = 0 To ERA_NAMES.Length - 1
            Dim rest As String = Nothing
            ' For each era the name is tried before the letter. Once any era prefix matches, its
            ' result is final, and the western formats are not tried.
            If str.StartsWith(ERA_NAMES(i)) Then
                rest = str.Substring(ERA_NAMES(i).Length)
            ElseIf str.StartsWith(ERA_CHARS(i), StringComparison.OrdinalIgnoreCase) Then
                ' The letter matches in either case, so "r070115" is read as 令和.
                rest = str.Substring(1)
            End If
            If rest IsNot Nothing Then
                Return parseJaDate(i, rest.Trim, dt)
            End If
        Next

        If _dateStyle = Enum_DateStyle.YYYYMM Then
            ' YYYYMM also accepts full dates, and the DateValue setter later drops the day.
            formats = New String() {"yyyy/M", "yyyyMM", "yyyy-M", "yyyy.M", "yyyy/M/d", "yyyyMMdd", "yyyy-M-d"}
        Else
            ' The yy formats map two-digit years by the invariant calendar's two-digit-year rule.
            ' For example, "250115" becomes 2025/01/15.
            formats = New String() {"yyyy/M/d", "yyyyMMdd", "yyMMdd", "yyyy-M-d", "yyyy.M.d", "yy/M/d"}
        End If
        ' The whole string must match one of the formats. M and d also accept two digits, so
        ' "2025/01/15" matches "yyyy/M/d".
        Return Date.TryParseExact(str, formats, inv, Globalization.DateTimeStyles.None, dt)
    End Function

    ''' <summary>
    ''' 元号の後ろ（"070115"、"7/1/15"、"7年1月15日"）を日付にします。
    ''' </summary>
    Private Function parseJaDate(ByVal era As Integer, ByVal str As String, ByRef dt As Date) As Boolean
        Dim parts As String()
        Dim y As Integer
        Dim m As Integer
        Dim d As Integer = 1
        ' Normalises separators. "7年1月15日" becomes "7/1/15", and the trailing slash is trimmed so
        ' "7年1月" becomes "7/1".
        str = str.Replace("年", "/").Replace("月", "/").Replace("日", "").Replace(".", "/").Replace("-", "/").TrimEnd("/"c)
        If str.Contains("/") Then
            parts = str.Split("/"c)
        ElseIf str.Length = 6 OrElse (str.Length = 4 AndAlso _dateStyle = Enum_DateStyle.YYYYMM) Then
            ' Splits fixed-width digits. "070115" gives 07, 01 and 15. In YYYYMM, "0701" gives 07
            ' and 01, with day 1.
            parts = New String() {str.Substring(0, 2), str.Substring(2, 2), If(str.Length = 6, str.Substring(4, 2), "1")}
        Else
            Return False
        End If
        ' Only two or three numeric parts are accepted.
        If parts.Length < 2 OrElse parts.Length > 3 OrElse
           Not Integer.TryParse(parts(0), y) OrElse Not Integer.TryParse(parts(1), m) OrElse
           (parts.Length = 3 AndAlso Not Integer.TryParse(parts(2), d)) Then
            Return False
        End If
        ' Year and month alone are accepted only in YYYYMM style.
        If parts.Length = 2 AndAlso _dateStyle <> Enum_DateStyle.YYYYMM Then
            Return False
        End If
        ' Year 1 of an era is its start year. For example, 令和07 gives 2019+7-1 = 2025.
        y = ERA_STARTS(era).Year + y - 1
        ' OrElse stops at the first failed check, so DaysInMonth is never called with a year or
        ' month out of range, where it would throw.
        If y < 1 OrElse y > 9999 OrElse m < 1 OrElse m > 12 OrElse d < 1 OrElse d > Date.DaysInMonth(y, m) Then
            Return False
        End If
        dt = New Date(y, m, d)
        Return True
    End Function
#End Region

End Class
