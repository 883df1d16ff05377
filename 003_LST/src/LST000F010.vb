' A form header shows a title label with a picture box matched to the label's size and offset from
' it. Setting Title updates the label, then resizes and moves the picture box to match. The close
' button and the F12 key both end in EndProc, which turns off automatic validation and then closes
' the form. The button handler passes any error to ErrorProc, while F12KeyProc rethrows it to its
' caller.
Imports XCM.clsSysMst
Imports System.ComponentModel

Public Class LST000F010

#Region "定数"
    'カスタムプロパティカテゴリ名
    Private Const CST_PROPERTY_CUSTOM As String = "カスタムプロパティ"
    'デフォルトタイトル
    Private Const CST_DEF_TITLE As String = "処理名称"
    'プロパティ説明
    Private Const CST_PROPERTY_DESCRIPTION As String = "ヘッダー部のタイトルを設定します。"
#End Region

#Region "変数"
    'タイトル
    Private _title As String = CST_DEF_TITLE
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' DefaultValue matches the initial value of _title, so the designer treats the default title
    ''' as unchanged.
    ''' </summary>
    <DefaultValue(CST_DEF_TITLE), _
    Category(CST_PROPERTY_CUSTOM), _
    Description(CST_PROPERTY_DESCRIPTION), _
    Browsable(True)> _
    Public Property Title As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            ' An empty or Nothing title falls back to the default name.
            If String.IsNullOrEmpty(value) Then
                value = CST_DEF_TITLE
            End If
            _title = value
            Me.lbl002LST000F010.Text = _title
            Me.lbl002LST000F010.Invalidate()
            ' The label's size is read only after its text has changed, so the picture box takes
            ' whatever size the label has at that moment.
            Me.pct003LST000F010.Height = Me.lbl002LST000F010.Height
            Me.pct003LST000F010.Width = Me.lbl002LST000F010.Width
            ' With the label at (10, 5), the picture box goes to (13, 8).
            Me.pct003LST000F010.Location = New Point(Me.lbl002LST000F010.Location.X + 3, Me.lbl002LST000F010.Location.Y + 3)
            Me.pct003LST000F010.Invalidate()
        End Set
    End Property
#End Region

#Region "メソッド"

    Private Sub btn008LST000F010_Click(sender As System.Object, e As System.EventArgs) Handles btn008LST000F010.Click

        log(logLevel.logNML, "btn008LST000F010_Click", "終了ボタンクリック Start")

        Try
            ' Errors from EndProc are handled here, unlike F12KeyProc, which rethrows them.
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    '===============================================================================
    '機能      : 終了処理を行う。
    '===============================================================================
    Protected Sub EndProc()

        log(logLevel.logERR, "EndProc", "終了処理 Start")

        Try
            ' Validation is disabled before Close, so failing control validation cannot keep the
            ' form open.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable

            Me.Close()

        Catch ex As Exception
            Throw
        End Try


    End Sub

    '===============================================================================
    '機能     : F12キーを押下された場合の処理
    '
    '戻り値   : True  -  処理成功
    '===============================================================================
    Public Overrides Function F12KeyProc() As Boolean
        log(logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理 Start")

        Try
            EndProc()

            ' True is returned only if EndProc returned without throwing.
            Return True

        Catch ex As Exception
            Throw

        End Try
    End Function

#End Region

End Class
