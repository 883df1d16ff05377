''' <summary>
''' 入力エラーの1件（frmBase.addErrList）
''' </summary>
Friend NotInheritable Class datErrList
    ''' <summary>
    ''' All fields are read-only and set only in the constructor.
    ''' </summary>
    Public ReadOnly MSG_ID As String        'メッセージID
    ''' <summary>
    ''' On close, this name is passed to the owner's selectControl.
    ''' </summary>
    Public ReadOnly CTRL_NM As String       'エラーのコントロール名
    Public ReadOnly CAPTION As String       '項目名
    Public ReadOnly MSG_TEXT As String      'メッセージ

    Public Sub New(ByVal msgId As String, ByVal ctlName As String, ByVal caption As String, ByVal text As String)
        Me.MSG_ID = msgId
        Me.CTRL_NM = ctlName
        Me.CAPTION = caption
        Me.MSG_TEXT = text
    End Sub
End Class

''' <summary>
''' 入力エラー一覧画面（frmBase.nextErrForm）。
''' 閉じると呼出し元の rcvData に、キー "XCM020F010"、値 nextErrForm の引数が返り、
''' 選んでいた（無ければ先頭の）エラーのコントロールにフォーカスが移ります。
''' </summary>
Friend Class XCM020F010
    Inherits frmBase

    Private WithEvents lbl001XCM020F010 As Label
    Private WithEvents dgv002XCM020F010 As DataGridView
    Private WithEvents btn003XCM020F010 As Button

    'エラー一覧
    Private _errList() As datErrList
    '呼出し元へ返す値
    Private _retValue As String

    ''' <summary>
    ''' errList may be Nothing; both Load and FormClosing check for it. retValue is handed back to
    ''' the owner unchanged.
    ''' </summary>
    Friend Sub New(ByVal errList() As datErrList, ByVal retValue As String)
        MyBase.New()
        _errList = errList
        _retValue = retValue
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lbl001XCM020F010 = New Label()
        Me.dgv002XCM020F010 = New DataGridView()
        Me.btn003XCM020F010 = New Button()
        CType(Me.dgv002XCM020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl001XCM020F010
        '
        Me.lbl001XCM020F010.AutoSize = True
        Me.lbl001XCM020F010.Location = New Point(12, 12)
        Me.lbl001XCM020F010.Name = "lbl001XCM020F010"
        Me.lbl001XCM020F010.Text = "入力内容に誤りがあります。エラーの項目を確認してください。"
        '
        'dgv002XCM020F010
        '
        Me.dgv002XCM020F010.AllowUserToAddRows = False
        Me.dgv002XCM020F010.AllowUserToDeleteRows = False
        Me.dgv002XCM020F010.AllowUserToResizeRows = False
        Me.dgv002XCM020F010.Anchor = CType(AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, AnchorStyles)
        Me.dgv002XCM020F010.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv002XCM020F010.BackgroundColor = SystemColors.Window
        Me.dgv002XCM020F010.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv002XCM020F010.Location = New Point(12, 36)
        Me.dgv002XCM020F010.MultiSelect = False
        Me.dgv002XCM020F010.Name = "dgv002XCM020F010"
        Me.dgv002XCM020F010.ReadOnly = True
        Me.dgv002XCM020F010.RowHeadersVisible = False
        Me.dgv002XCM020F010.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dgv002XCM020F010.Size = New Size(560, 240)
        Me.dgv002XCM020F010.TabIndex = 0
        Me.dgv002XCM020F010.Columns.Add("NO", "No")
        Me.dgv002XCM020F010.Columns.Add("CAPTION", "項目")
        Me.dgv002XCM020F010.Columns.Add("MSG_TEXT", "エラー内容")
        Me.dgv002XCM020F010.Columns(0).Width = 40
        Me.dgv002XCM020F010.Columns(1).Width = 150
        Me.dgv002XCM020F010.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.dgv002XCM020F010.Columns(2).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        For Each col As DataGridViewColumn In Me.dgv002XCM020F010.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '
        'btn003XCM020F010
        '
        Me.btn003XCM020F010.Anchor = CType(AnchorStyles.Bottom Or AnchorStyles.Right, AnchorStyles)
        Me.btn003XCM020F010.Location = New Point(472, 284)
        Me.btn003XCM020F010.Name = "btn003XCM020F010"
        Me.btn003XCM020F010.Size = New Size(100, 30)
        Me.btn003XCM020F010.TabIndex = 1
        Me.btn003XCM020F010.Text = "閉じる(F12)"
        '
        'XCM020F010
        '
        Me.ClientSize = New Size(584, 344)
        Me.Controls.Add(Me.lbl001XCM020F010)
        Me.Controls.Add(Me.dgv002XCM020F010)
        Me.Controls.Add(Me.btn003XCM020F010)
        Me.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XCM020F010"
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "入力エラー一覧"
        CType(Me.dgv002XCM020F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub XCM020F010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logDBG, "XCM020F010_Load", "入力エラー一覧 START")
        Try
            If _errList IsNot Nothing Then
                ' Rows are added in list order and numbered from 1. Grid row i therefore matches
                ' _errList(i), which FormClosing relies on.
                For i As Integer = 0 To _errList.Length - 1
                    dgv002XCM020F010.Rows.Add((i + 1).ToString, _errList(i).CAPTION, _errList(i).MSG_TEXT)
                Next
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XCM020F010_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Focusing the grid lets Enter and the arrow keys act on the list straight away.
        dgv002XCM020F010.Focus()
    End Sub

    Private Sub XCM020F010_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logDBG, "XCM020F010_FormClosing", "入力エラー一覧 閉じる")
        Dim ctlName As String = Nothing
        Try
            setCloseFlg()
            '選んでいたエラーのコントロール
            If _errList IsNot Nothing AndAlso _errList.Length > 0 Then
                ' The first error is the default target, and the current grid row replaces it when
                ' one is selected.
                ctlName = _errList(0).CTRL_NM
                ' The bound check keeps the lookup inside the list even if the current row index
                ' exceeds it.
                If dgv002XCM020F010.CurrentRow IsNot Nothing AndAlso dgv002XCM020F010.CurrentRow.Index < _errList.Length Then
                    ctlName = _errList(dgv002XCM020F010.CurrentRow.Index).CTRL_NM
                End If
            End If
            ' Only a frmBase owner is notified. A form shown without such an owner simply closes.
            If TypeOf Me.Owner Is frmBase Then
                Dim frmOwner As frmBase = CType(Me.Owner, frmBase)
                frmOwner.backForm(False, Enum_FormReturn.CLOSE, New DictionaryEntry(Me.Name, _retValue))
                ' selectControl is called after backForm, so focus moves only after the owner has
                ' received the return value.
                frmOwner.selectControl(ctlName)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn003XCM020F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn003XCM020F010.Click
        Me.Close()
    End Sub

    Private Sub dgv002XCM020F010_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv002XCM020F010.CellDoubleClick
        ' Double-clicking the header (row index -1) does not close the form.
        If e.RowIndex >= 0 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 一覧で Enter を押すと、選んだエラーの項目へ戻ります。
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        ' Enter closes the form only while the grid has focus. Elsewhere, for example on the
        ' button, the base handling applies.
        If dgv002XCM020F010.Focused Then
            Me.Close()
            Return True
        End If
        Return MyBase.EnterProc()
    End Function

End Class
