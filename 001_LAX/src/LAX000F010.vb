''' <summary>
''' Shows a settable heading: setting Title writes the text into a label, then sizes and places a
''' picture box to match it, shifted three pixels down and right. On closing, the form logs the
''' event and clears the stored title.
''' </summary>
Public Class LAX000F010

    Private _Title As String = "処理名称"

    ''' <summary>
    ''' ヘッダーのタイトルを設定します。
    ''' </summary>
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Category("病歴大将")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダーのタイトルを設定します。")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            ' Null or empty input falls back to the default heading, so this setter never leaves
            ' the label blank.
            If String.IsNullOrEmpty(Value) Then
                Value = "処理名称"
            End If
            _Title = Value
            Me.lbl002LAX000F010.Text = _Title
            Me.lbl002LAX000F010.Invalidate()
            ' The box is sized from the label after its text is set, so a label at (10,5) puts the
            ' box at (13,8).
            Me.pic003LAX000F010.Height = Me.lbl002LAX000F010.Height
            Me.pic003LAX000F010.Width = Me.lbl002LAX000F010.Width
            Me.pic003LAX000F010.Location = _
            New System.Drawing.Point( _
                Me.lbl002LAX000F010.Location.X + 3, _
                Me.lbl002LAX000F010.Location.Y + 3)
            Me.pic003LAX000F010.Invalidate()
        End Set
    End Property

    Private Sub LAX000F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(XCM.clsSysMst.logLevel.logNML, "LAX000F010_FormClosing", "フォームクローズ START")

        Try

        Catch ex As Exception
            '例外処理
            ErrorProc(ex, True)

        Finally
            'フォーム変数解放
            _Title = Nothing

        End Try

    End Sub

End Class
