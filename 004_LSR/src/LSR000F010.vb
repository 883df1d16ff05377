''' <summary>
''' Provides a header form, derived from XCM.frmBase, that shows a title label and up to five header
''' buttons. Setting Title writes the text to the label and sizes and places a picture box to match
''' the label, offset by 3 pixels. HeaderButtonCount and the handle-creation handler both call
''' SetButtonStyle, which decides which buttons are visible from the stored count. The count is
''' stored before SetButtonStyle runs, because that method reads it back through the property. When
''' the form closes, a log entry is written and both backing fields are reset.
''' </summary>
Public Class LSR000F010
    Inherits XCM.frmBase

    '*************************************
    '* PROPERTY DECLARE AREA             *
    '************************************* 
    ' * <summary>フォームタイトル</summary>
    Private _Title As String = "処理名称"
    <System.ComponentModel.Description("ヘッダーのタイトルを設定します。")>
    <System.ComponentModel.DefaultValue("処理名称")>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Category("病歴大将")>
    Public Property Title() As String
        ' * <summary>フォームタイトル</summary>
        Get
            Return _Title
        End Get

        Set(ByVal value As String)

            ' A null or empty title falls back to the same default as DefaultValue, so the label
            ' never shows blank text.
            If String.IsNullOrEmpty(value) Then value = "処理名称"
            _Title = value

            Me.lbl002LSR000F010.Text = _Title
            Me.lbl002LSR000F010.Invalidate()

            ' The picture box takes the label's size after the new text is assigned, so it follows
            ' whatever size the label has at that moment.
            Me.pct008LSR000F010.Height = lbl002LSR000F010.Height
            Me.pct008LSR000F010.Width = lbl002LSR000F010.Width
            ' The picture box is shifted 3 pixels right and down from the label; a label at (10,
            ' 5) puts it at (13, 8).
            Me.pct008LSR000F010.Location = New Point(lbl002LSR000F010.Location.X + 3, lbl002LSR000F010.Location.Y + 3)
            Me.pct008LSR000F010.Invalidate()

        End Set

    End Property


    Private _HeaderButtonCount As Integer = 2
    <System.ComponentModel.DefaultValue(2)>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.Description("ヘッダーのボタン数を設定します。")>
    <System.ComponentModel.Category("病歴大将")>
    Public Property HeaderButtonCount() As Integer
        Get
            Return _HeaderButtonCount
        End Get

        Set(ByVal value As Integer)

            ' Values outside 0 to 5 match no Case in SetButtonStyle, so button visibility stays as
            ' it was.
            _HeaderButtonCount = value

            SetButtonStyle()

        End Set

    End Property

    '**************************************
    '*  INITIAL IZE AREA                  *
    '**************************************

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '*************************************
    '* PRIVATE メソッド定義部            *
    '*************************************
    Private Sub LSR000F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        log(XCM.clsSysMst.logLevel.logNML, _
            "LSR000F010_FormClosing", "フォームクローズ START")

        Try

        Catch ex As Exception
            'キャッチした例外の処理
            Call ErrorProc(ex, True)

        Finally

            ' After closing, Title returns Nothing, and HeaderButtonCount reads 0 because Nothing
            ' becomes zero for an Integer.
            Me._Title = Nothing
            Me._HeaderButtonCount = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Reapplies the stored count once the window handle exists, so a count set before then still
    ''' takes effect.
    ''' </summary>
    Private Sub frmBase_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        'ウインドウハンドル生成時処理
        Call SetButtonStyle()

    End Sub

    ''' <summary>
    ''' Buttons are shown in the order btn007, btn006, btn005, btn004, btn003, and a count of n
    ''' shows the first n of them. For example, a count of 3 shows btn007, btn006 and btn005 and
    ''' hides btn004 and btn003.
    ''' </summary>
    Private Sub SetButtonStyle()
        Select Case Me.HeaderButtonCount
            Case 5
                btn007LSR000F010.Visible = True
                btn006LSR000F010.Visible = True
                btn005LSR000F010.Visible = True
                btn004LSR000F010.Visible = True
                btn003LSR000F010.Visible = True
            Case 4
                btn007LSR000F010.Visible = True
                btn006LSR000F010.Visible = True
                btn005LSR000F010.Visible = True
                btn004LSR000F010.Visible = True
                btn003LSR000F010.Visible = False
            Case 3
                btn007LSR000F010.Visible = True
                btn006LSR000F010.Visible = True
                btn005LSR000F010.Visible = True
                btn004LSR000F010.Visible = False
                btn003LSR000F010.Visible = False
            Case 2
                btn007LSR000F010.Visible = True
                btn006LSR000F010.Visible = True
                btn005LSR000F010.Visible = False
                btn004LSR000F010.Visible = False
                btn003LSR000F010.Visible = False
            Case 1
                btn007LSR000F010.Visible = True
                btn006LSR000F010.Visible = False
                btn005LSR000F010.Visible = False
                btn004LSR000F010.Visible = False
                btn003LSR000F010.Visible = False

            Case 0
                btn007LSR000F010.Visible = False
                btn006LSR000F010.Visible = False
                btn005LSR000F010.Visible = False
                btn004LSR000F010.Visible = False
                btn003LSR000F010.Visible = False
        End Select
    End Sub
End Class
