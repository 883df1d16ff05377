Imports XCM
Imports System.Collections.Specialized

''' <summary>
''' 並び順画面。一覧（DataGridView）の表示中の列から第１～第５キーと降順を選び、並び順の式を作ります。
''' 呼出し元の rcvData には、キー "XSP020F010"、確定時は処理結果 OK と値「列名,列名 DESC」の形の文字列
''' （列名は列の DataPropertyName、降順の列だけ " DESC" を付け、区切りは ","）、終了時は処理結果 CANCEL と値 Nothing を返します。
''' 固定キー（呼出し元が先頭に付ける列）は選べず、式にも入りません。
''' </summary>
Public Class XSP020F010

#Region "定数"
    ''' <summary>
    ''' This code is raised when getSortExpression yields no key, and the error is attached to the
    ''' first key combo.
    ''' </summary>
    Private Const CST_MSG_REQUIRED As String = "E0001"      '入力されていません。
    '列の一覧の列名
    Private Const CST_COL As String = "COL"
    ''' <summary>
    ''' COL holds a column's DataPropertyName and is each combo's value; NM holds its header text
    ''' and is what the combo shows.
    ''' </summary>
    Private Const CST_NM As String = "NM"
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>並べ替える一覧</summary>
    Private pGrid As DataGridView = Nothing
    ''' <summary>固定キー（DataPropertyName → 見出し）</summary>
    Private pFixedSort As OrderedDictionary = Nothing
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' pRetValue is set only from a non-empty expression, so OK is never returned with an empty
    ''' string.
    ''' </summary>
    Private pRetValue As String = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 並び順画面を作ります。
    ''' </summary>
    ''' <param name="grid">並べ替える一覧</param>
    ''' <param name="fixedSort">固定キー（DataPropertyName → 見出し。無ければ Nothing）</param>
    ''' <param name="prm">未使用（呼出し元は Nothing を渡します）</param>
    Public Sub New(ByVal grid As DataGridView, ByVal fixedSort As OrderedDictionary, Optional ByVal prm As Object = Nothing)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' The grid is only read here, to list its columns. This form does not reorder it; applying
        ' the returned expression is left to the caller.
        pGrid = grid
        ' Keys are DataPropertyNames, used to exclude columns from the choices. Values are labels,
        ' used only for the fixed-key caption.
        pFixedSort = fixedSort
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP020F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP020F010_Load", "並び順画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)

            '固定キーの表示
            If pFixedSort IsNot Nothing AndAlso pFixedSort.Count > 0 Then
                Dim names As New List(Of String)
                For Each de As DictionaryEntry In pFixedSort
                    names.Add(CStr(de.Value))
                Next
                lbl005XSP020F010.Text = "固定キー：" & String.Join("、", names.ToArray)
            End If

            'キーの選択肢（表示中の列）
            Dim tbl As DataTable = getColumnTable()
            For Each cmb As ComboBox In getKeyCombos()
                cmb.DisplayMember = CST_NM
                cmb.ValueMember = CST_COL
                ' Each combo gets its own copy of the table. Five combos bound to one DataTable
                ' would share one position through the form's BindingContext, so picking in one
                ' would change all five.
                cmb.DataSource = tbl.Copy()
                ' Index 0 is the blank row from getColumnTable, so all five keys start unselected.
                cmb.SelectedIndex = 0
            Next
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP020F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP020F010_FormClosing", "並び順画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' The key is the form's Name rather than a constructor argument, and the value is
                ' the expression or Nothing.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP020F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP020F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP020F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：選んだキーで確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        Dim expr As String = getSortExpression()
        If String.IsNullOrEmpty(expr) Then
            addErrList(CST_MSG_REQUIRED, cmb007XSP020F010.Name, lbl006XSP020F010.Text)
            nextErrForm()
            Return True
        End If
        pRetValue = expr
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "並び順"
    ''' <summary>
    ''' 一覧の表示中の列（見出しと DataPropertyName があり、チェックボックス列と固定キーを除く、表示順）と、先頭の空行
    ''' </summary>
    Private Function getColumnTable() As DataTable
        Dim tbl As New DataTable
        tbl.Columns.Add(CST_COL, GetType(String))
        tbl.Columns.Add(CST_NM, GetType(String))
        ' The blank first row is the "no key" choice. Its empty COL value is skipped by
        ' getSortExpression.
        tbl.Rows.Add(String.Empty, String.Empty)
        Dim cols As New List(Of DataGridViewColumn)
        For Each col As DataGridViewColumn In pGrid.Columns
            ' Only columns with a DataPropertyName can appear in the expression. Checkbox columns
            ' and fixed keys are also left out.
            If col.Visible AndAlso Not String.IsNullOrEmpty(col.DataPropertyName) AndAlso Not String.IsNullOrEmpty(col.HeaderText) _
               AndAlso Not TypeOf col Is DataGridViewCheckBoxColumn _
               AndAlso (pFixedSort Is Nothing OrElse Not pFixedSort.Contains(col.DataPropertyName)) Then
                cols.Add(col)
            End If
        Next
        ' Sorting by DisplayIndex makes the choices follow the on-screen order after the user has
        ' dragged columns, not the order of the Columns collection.
        cols.Sort(Function(a As DataGridViewColumn, b As DataGridViewColumn) a.DisplayIndex.CompareTo(b.DisplayIndex))
        For Each col As DataGridViewColumn In cols
            tbl.Rows.Add(col.DataPropertyName, col.HeaderText)
        Next
        Return tbl
    End Function

    ''' <summary>
    ''' 第１～第５キーのコンボボックス
    ''' </summary>
    Private Function getKeyCombos() As ComboBox()
        ' The array's order sets key priority 1 to 5 and pairs by index with the descs array in
        ' getSortExpression, so both arrays must stay aligned.
        Return New ComboBox() {cmb007XSP020F010, cmb010XSP020F010, cmb013XSP020F010, cmb016XSP020F010, cmb019XSP020F010}
    End Function

    ''' <summary>
    ''' 選んだキーの並び順の式（選んだ順、同じ列は最初のものだけ、降順は " DESC"）。キーが無ければ空文字。
    ''' </summary>
    Private Function getSortExpression() As String
        Dim descs() As CheckBox = {chk008XSP020F010, chk011XSP020F010, chk014XSP020F010, chk017XSP020F010, chk020XSP020F010}
        Dim combos() As ComboBox = getKeyCombos()
        Dim used As New List(Of String)
        Dim keys As New List(Of String)
        For i As Integer = 0 To combos.Length - 1
            Dim col As String = CStr(combos(i).SelectedValue)
            ' A blank key is skipped, and a repeated column is ignored together with its DESC box.
            ' For example, keys A, blank, B with DESC, and A with DESC give "A,B DESC".
            If String.IsNullOrEmpty(col) OrElse used.Contains(col) Then
                Continue For
            End If
            used.Add(col)
            keys.Add(If(descs(i).Checked, col & " DESC", col))
        Next
        ' With no keys, String.Join returns an empty string, which F7KeyProc treats as nothing
        ' chosen.
        Return String.Join(",", keys.ToArray)
    End Function
#End Region

End Class
