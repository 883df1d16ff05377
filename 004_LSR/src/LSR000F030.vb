''' <summary>
''' A form whose header label shows a settable title, with a picture box laid over it at a small
''' offset. Load creates the cliCom object and sets the search button's image. Clicking that button
''' hands the form and the file text box to cliCom.setFileDialog. Closing clears the title and
''' cliCom, so the button depends on Load having run first.
''' </summary>
Public Class LSR000F030

#Region "プロパティ"
    ''' <summary>
    ''' Only the Title setter writes to the label, so until Title is set the label keeps whatever
    ''' text the designer gave it.
    ''' </summary>
    Private _Title As String = "結果出力"
    ''' <summary>
    ''' ヘッダーの処理名称を設定・取得します。
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダーのタイトルを設定します。")> _
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            ' An empty or Nothing title falls back to the same default named in the DefaultValue
            ' attribute.
            If String.IsNullOrEmpty(Value) Then Value = "処理名称"
            Me._Title = Value
            ' ヘッダー部タイトルの設置
            lbl002LSR000F030.Text = Me._Title
            lbl002LSR000F030.Invalidate()
            ' ロゴマークの再設置
            pct003LSR000F030.Height = lbl002LSR000F030.Height
            pct003LSR000F030.Width = lbl002LSR000F030.Width
            pct003LSR000F030.Location = New Point(lbl002LSR000F030.Location.X + 3, lbl002LSR000F030.Location.Y + 3)
            pct003LSR000F030.Invalidate()
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
#End Region

#Region "フォーム処理"
    ''' <summary>
    ''' フォーム Load
    ''' </summary>
    Private Sub LSR000F030_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bmp As XCM.clsBmp

        Try

            '--------------------------------------------------------
            ' グローバル変数・クラス等生成
            '--------------------------------------------------------
            Me.cliCom = New XSP.clsCom

            '--------------------------------------------------------
            ' ボタンイメージセット
            '--------------------------------------------------------
            bmp = New XCM.clsBmp
            Me.btn022LSR000F030.Image = bmp.getBmp(XCM.clsBmp.Enum_BmpType.SEARCH)

        Catch ex As Exception
            ' Errors raised while loading go to ErrorProc with True.
            Me.ErrorProc(ex, True)

        Finally
            bmp = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' フォームクロージング
    ''' </summary>
    Private Sub LSR000F030_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
        Catch ex As Exception
        Finally
            ' フォーム上で宣言されたモジュールレベル変数を解放します
            Me._Title = Nothing
            ' This sits in Finally, so it runs even though the Try block is empty.
            Me.cliCom = Nothing
        End Try
    End Sub
#End Region

#Region "ボタンイベント"
    ''' <summary>
    ''' ファイル選択：ファイル選択ボタンクリック
    ''' </summary>
    Private Sub btn022LSR000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn022LSR000F030.Click
        Call Me.log(XCM.clsSysMst.logLevel.logDBG, "btn022LSR000F030_Click", "ファイルダイアログイベント START")

        Dim strFileName As String = Nothing

        Try
            ' The form is passed in with the text box and the INPUT_FILE dialog type, and any
            ' exception is routed to ErrorProc.
            Me.cliCom.setFileDialog(Me, Me.txt021LSR000F030, XSP.clsCom.Enum_FileDialogType.INPUT_FILE)

        Catch ex As Exception
            Me.ErrorProc(ex, True)

        Finally
            strFileName = Nothing

        End Try
    End Sub
#End Region

    Private cliCom As XSP.clsCom
End Class
