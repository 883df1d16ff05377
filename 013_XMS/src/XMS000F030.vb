Imports System.ComponentModel

''' <summary>
''' 検索キー付きのマスタ保守画面の基底。
''' SearchItem の項目（検索キー）の入力値で一覧を絞り込みます（Ｆ１１ と 検索ボタン）。
''' SearchKeyClear が False なら、新規入力状態にしても検索キーの入力は残します。
''' </summary>
Public Class XMS000F030

#Region "変数"
    ''' <summary>
    ''' Defaults to True, which keeps the base clearing behaviour until a screen sets SearchKeyClear
    ''' to False; isClearControl reads it.
    ''' </summary>
    Private _searchKeyClear As Boolean = True

    '共通処理クラス
    Protected cliCom As XSP.clsCom = Nothing
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' 新規入力状態にするとき、検索キーの入力も消す
    ''' </summary>
    <Category("カスタムプロパティ")> _
    <DefaultValue(True)> _
    Public Property SearchKeyClear() As Boolean
        Get
            Return _searchKeyClear
        End Get
        Set(ByVal value As Boolean)
            _searchKeyClear = value
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' ロード：共通処理クラスを作ってから一覧の表示（基底）と派生画面の Load に進みます。
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The designer also runs OnLoad, so the shared helper is created only at run time.
        If Not Me.DesignMode Then
            cliCom = New XSP.clsCom
        End If
        ' MyBase.OnLoad raises the Load event, so cliCom is already set when the derived screen's
        ' Load handler runs.
        MyBase.OnLoad(e)
    End Sub

    Private Sub XMS000F030_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        cliCom = Nothing
    End Sub

    ''' <summary>
    ''' 検索ボタンクリック：検索キーで一覧を絞り込みます。
    ''' </summary>
    Private Sub btn001XMS000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn001XMS000F030.Click
        log(clsSysMst.logLevel.logNML, "btn001XMS000F030_Click", "検索ボタンクリック START")
        Try
            setListFilter()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' クリアボタンクリック：新規入力状態にします。
    ''' </summary>
    Private Sub btn002XMS000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn002XMS000F030.Click
        log(clsSysMst.logLevel.logNML, "btn002XMS000F030_Click", "クリアボタンクリック START")
        Try
            ' The clear button reuses the F11 handling, so it also passes each column through
            ' isClearControl below.
            F11KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "基底の処理"
    ''' <summary>
    ''' 検索キーは SearchKeyClear が True の場合だけ消します。
    ''' </summary>
    Friend Overrides Function isClearControl(ByVal col As clsColumn) As Boolean
        ' The base rule must allow clearing first; then, with SearchKeyClear False, a search-key
        ' column returns False and keeps its input, while any other column keeps the base result.
        Return MyBase.isClearControl(col) AndAlso (_searchKeyClear OrElse Not col.SearchItem)
    End Function

    ''' <summary>
    ''' 入力のある検索キーと一致する行だけを一覧に表示します。
    ''' </summary>
    Friend Overrides Sub setListFilter()
        Dim dv As DataView = getListView()
        If dv Is Nothing Then
            Exit Sub
        End If
        Dim conds As New List(Of String)
        For Each col As clsColumn In Columns
            ' Columns that are not search keys, have no control, or are absent from the list table
            ' are skipped, since a RowFilter naming an unknown column throws.
            If Not col.SearchItem OrElse col.Control Is Nothing OrElse Not dv.Table.Columns.Contains(col.ColumnName) Then
                Continue For
            End If
            Dim val As String = getControlText(col.Control).Trim
            If val.Length > 0 Then
                ' Exact-match condition with single quotes doubled, so the input O'Neil on column
                ' STAFF_NM becomes [STAFF_NM] = 'O''Neil'.
                conds.Add("[" & col.ColumnName & "] = '" & val.Replace("'", "''") & "'")
            End If
        Next
        ' With no filled-in keys, Join gives an empty string, which removes the filter and shows
        ' every row.
        dv.RowFilter = String.Join(" AND ", conds.ToArray)
        ' Clears the grid selection after the rows shown change.
        Me.dgv001XMS000F020.ClearSelection()
    End Sub
#End Region

End Class
