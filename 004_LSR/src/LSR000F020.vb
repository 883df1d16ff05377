' A form built on XCM.frmBase whose Title property shows a header caption in lbl002LSR000F020 and
' keeps pct003LSR000F020 the same size as that label, set 3 pixels below and to the right of it.
' Setting Title updates the backing field, the label and the picture box together. Closing the
' form clears the stored title.
Partial Public Class LSR000F020
    Inherits XCM.frmBase

#Region "API宣言"

#End Region

#Region "宣言"
    '参照設定５、追加、ツールボックス追加など他推奨項目

#End Region

#Region "定数"
    '定数宣言


#End Region

#Region "変数"
    '変数宣言
#End Region

#Region "プロパティ"
    Private _Title As String = "処理名称"
    <System.ComponentModel.DefaultValue("処理名称"), System.ComponentModel.Browsable(True), _
 System.ComponentModel.Category("病歴大将"), System.ComponentModel.Description("ヘッダーのタイトルを設定します。")> Public Property Title() As String
        Get
            Title = _Title
        End Get
        Set(ByVal Value As String)
            ' A null or empty value falls back to the same default named in DefaultValue, so the
            ' header is never set to blank text.
            If String.IsNullOrEmpty(Value) Then Value = "処理名称"

            _Title = Value
            Me.lbl002LSR000F020.Text = _Title
            Me.lbl002LSR000F020.Invalidate()
            ' The picture box copies the label's size as it is after the new text is set. For a
            ' label at (10, 20), it is placed at (13, 23).
            Me.pct003LSR000F020.Height = Me.lbl002LSR000F020.Height
            Me.pct003LSR000F020.Width = Me.lbl002LSR000F020.Width
            Me.pct003LSR000F020.Location = New System.Drawing.Point(Me.lbl002LSR000F020.Location.X + 3, Me.lbl002LSR000F020.Location.Y + 3)
            Me.pct003LSR000F020.Invalidate()
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "画面初期処理"

#End Region

#Region "画面終了処理"

    '****************************************************************************
    '名称:画面終了処理
    '機能:画面終了処理
    '返送:なし
    '引数:e.Cancel = True で、画面を消さずに処理を終了する事が可能
    '備考:
    '****************************************************************************
    ''' <summary>
    '''  画面終了処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR000F020_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

        Catch ex As Exception

        Finally

        End Try
    End Sub

    Private Sub LSR000F020_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This writes the field directly, so the setter's fallback does not apply and a later Get
        ' returns Nothing.
        _Title = Nothing
    End Sub

#End Region

End Class
