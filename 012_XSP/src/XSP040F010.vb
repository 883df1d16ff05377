Imports XCM

''' <summary>
''' 表示項目画面。一覧（DataGridView）の列の表示の有無と並び順を選び、確定するとその一覧に反映します
''' （保存は呼出し元が clsXTM_ITMSEL_LIST.exeUpdDispClm で行います）。
''' 選べる列は既定の設定（datXTM_ITMSEL_LIST の ArrayList）にある列、既定の設定が無ければ見出しのある全列で、
''' 既定値（F3）で既定の設定の表示・並び順に戻せます。
''' 呼出し元の rcvData には、キー "XSP040F010"、確定時は処理結果 OK、終了時は CANCEL、値は Nothing を返します。
''' </summary>
Public Class XSP040F010

#Region "定数"
    Private Const CST_MSG_REQUIRED As String = "E0001"      '入力されていません。
#End Region

#Region "データクラス"
    ''' <summary>
    ''' 一覧の1列（表示は見出し）
    ''' </summary>
    Private NotInheritable Class datColumn
        ''' <summary>
        ''' ColumnName holds the grid column's Name, not its DataPropertyName. It is matched against
        ''' COLUMN_NM in F3KeyProc and used to index pGrid.Columns in applyGrid.
        ''' </summary>
        Public ColumnName As String = Nothing
        Public HeaderText As String = Nothing
        ''' <summary>
        ''' CheckedListBox displays items through ToString, so the list shows header text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return HeaderText
        End Function
    End Class
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>対象の一覧</summary>
    Private pGrid As DataGridView = Nothing
    ''' <summary>既定の設定</summary>
    Private pDefault As ArrayList = Nothing
    ''' <summary>親画面に返す処理結果</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 表示項目画面を作ります。
    ''' </summary>
    ''' <param name="grid">対象の一覧</param>
    ''' <param name="defaultList">既定の設定（datXTM_ITMSEL_LIST の ArrayList。無ければ Nothing）</param>
    Public Sub New(ByVal grid As DataGridView, ByVal defaultList As ArrayList)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' The grid is changed directly by applyGrid when F7 is pressed, not by the caller.
        pGrid = grid
        ' Whether this is Nothing decides which columns are listed (isTarget) and whether F3 is
        ' enabled.
        pDefault = defaultList
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP040F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP040F010_Load", "表示項目画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)
            ' Without a default setting the F3 button is disabled, and F3KeyProc also returns at
            ' once.
            btn003XSP040F010.Enabled = (pDefault IsNot Nothing)

            '選べる列を今の表示順・表示の有無で並べる
            Dim cols As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In pGrid.Columns
                If isTarget(col) Then
                    cols.Add(col)
                End If
            Next
            ' Sorting by DisplayIndex, with each item checked from col.Visible, makes the dialog
            ' open showing the grid's current order and visibility.
            cols.Sort(Function(a As DataGridViewColumn, b As DataGridViewColumn) a.DisplayIndex.CompareTo(b.DisplayIndex))
            clb006XSP040F010.Items.Clear()
            For Each col As DataGridViewColumn In cols
                clb006XSP040F010.Items.Add(New datColumn With {.ColumnName = col.Name, .HeaderText = col.HeaderText}, col.Visible)
            Next
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP040F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP040F010_FormClosing", "表示項目画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' The value is always Nothing; the caller reads the changed grid itself.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, Nothing))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP040F010.Click
        Try
            F3KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP040F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn005XSP040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XSP040F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn007XSP040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007XSP040F010.Click
        Try
            moveItem(-1)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn008XSP040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn008XSP040F010.Click
        Try
            moveItem(1)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ３キー：既定の設定の表示・並び順に戻す</summary>
    Public Overrides Function F3KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F3KeyProc", "既定値 START")
        If pDefault Is Nothing Then
            Return True
        End If
        ' Copying into a List lets the items be sorted without reordering the caller's ArrayList.
        Dim items As New List(Of datXTM_ITMSEL_LIST)
        For Each dat As datXTM_ITMSEL_LIST In pDefault
            items.Add(dat)
        Next
        items.Sort(Function(a As datXTM_ITMSEL_LIST, b As datXTM_ITMSEL_LIST) a.DSPORDER.CompareTo(b.DSPORDER))
        ' pos is the next slot from the top. For list [C,A,B] and defaults A, B, C in DSPORDER
        ' with DSP_FLG 1, 0, 1: A moves to 0 giving [A,C,B]; B moves to 1 giving [A,B,C]
        ' unchecked; C stays at 2, checked.
        Dim pos As Integer = 0
        For Each dat As datXTM_ITMSEL_LIST In items
            ' The search starts at pos, so a repeated COLUMN_NM in the defaults finds nothing and
            ' is ignored. Items already placed are not moved again.
            For i As Integer = pos To clb006XSP040F010.Items.Count - 1
                If CType(clb006XSP040F010.Items(i), datColumn).ColumnName = dat.COLUMN_NM Then
                    Dim item As Object = clb006XSP040F010.Items(i)
                    clb006XSP040F010.Items.RemoveAt(i)
                    clb006XSP040F010.Items.Insert(pos, item)
                    ' A nonzero DSP_FLG means shown.
                    clb006XSP040F010.SetItemChecked(pos, dat.DSP_FLG <> 0)
                    pos += 1
                    Exit For
                End If
            Next
        Next
        Return True
    End Function

    ''' <summary>Ｆ７キー：一覧に反映して確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        ' At least one column must stay shown before the grid is changed.
        If clb006XSP040F010.CheckedItems.Count = 0 Then
            addErrList(CST_MSG_REQUIRED, clb006XSP040F010.Name, lbl002XSP040F010.Text)
            nextErrForm()
            Return True
        End If
        applyGrid()
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "列"
    ''' <summary>
    ''' 選べる列（既定の設定があればそこにある列、無ければ見出しのある列）
    ''' </summary>
    Private Function isTarget(ByVal col As DataGridViewColumn) As Boolean
        ' With no default setting, any column with header text can be chosen.
        If pDefault Is Nothing Then
            Return Not String.IsNullOrEmpty(col.HeaderText)
        End If
        For Each dat As datXTM_ITMSEL_LIST In pDefault
            ' Matching is by column Name, with a linear scan of the defaults for each column.
            If dat.COLUMN_NM = col.Name Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 選んでいる列を上（-1）・下（1）に動かします。
    ''' </summary>
    Private Sub moveItem(ByVal offset As Integer)
        Dim idx As Integer = clb006XSP040F010.SelectedIndex
        Dim newIdx As Integer = idx + offset
        ' An index of -1 means nothing is selected. Moving the top item up or the bottom item down
        ' does nothing.
        If idx < 0 OrElse newIdx < 0 OrElse newIdx >= clb006XSP040F010.Items.Count Then
            Exit Sub
        End If
        Dim item As Object = clb006XSP040F010.Items(idx)
        ' The check state is read first because RemoveAt discards it, and the item comes back
        ' unchecked after Insert.
        Dim checked As Boolean = clb006XSP040F010.GetItemChecked(idx)
        clb006XSP040F010.Items.RemoveAt(idx)
        clb006XSP040F010.Items.Insert(newIdx, item)
        clb006XSP040F010.SetItemChecked(newIdx, checked)
        ' Reselecting the item lets repeated clicks keep moving the same item.
        clb006XSP040F010.SelectedIndex = newIdx
    End Sub

    ''' <summary>
    ''' 画面の並び順と表示の有無を一覧に反映します。選べる列は、それらが今ある表示位置を画面の順に使います（ほかの列は動きません）。
    ''' </summary>
    Private Sub applyGrid()
        '今の表示順の全列のうち、選べる列の位置を画面の順の列で置き換える
        Dim order As New List(Of DataGridViewColumn)
        For Each col As DataGridViewColumn In pGrid.Columns
            order.Add(col)
        Next
        ' This list holds all grid columns in display order, including those the dialog does not
        ' list.
        order.Sort(Function(a As DataGridViewColumn, b As DataGridViewColumn) a.DisplayIndex.CompareTo(b.DisplayIndex))
        Dim n As Integer = 0
        For i As Integer = 0 To order.Count - 1
            ' The n-th chosen-column slot in display order takes the n-th dialog item; other
            ' columns keep their slots. For example, order [X,A,Y,B] with dialog [B,A] becomes
            ' [X,B,Y,A]. This relies on the grid having the same chosen columns as at Load.
            If isTarget(order(i)) Then
                order(i) = pGrid.Columns(CType(clb006XSP040F010.Items(n), datColumn).ColumnName)
                order(i).Visible = clb006XSP040F010.GetItemChecked(n)
                n += 1
            End If
        Next
        '左の列から順に最後へ送る
        Dim last As Integer = order.Count - 1
        For Each col As DataGridViewColumn In order
            ' Each column in turn is sent to the last index, shifting the others left. For
            ' [X,B,Y,A]: X→3; B→3 (X to 2); Y→3; A→3. That ends as X0, B1, Y2, A3.
            col.DisplayIndex = last
            If col.DisplayIndex <> last Then
                '同じ表示位置の列の前に残る実行環境（Mono）では、最後より後ろを指定する
                col.DisplayIndex = last + 1
            End If
        Next
    End Sub
#End Region

End Class
