''' <summary>
''' グリッドの行の高さをそろえます（行の自動調整をやめて固定の高さにし、表示を速くします）。
''' </summary>
Public Class clsGridStyle

    '文字の高さに足す行の余白
    Private Const CST_ROW_MARGIN As Integer = 8

    ''' <summary>
    ''' 行の高さを文字の高さ＋余白の固定値にします（既にある行も同じ高さにします）。
    ''' </summary>
    Public Sub setGridHeight(ByVal dgv As DataGridView)
        ' Example: a font height of 15.3 rounds up to 16, plus 8, giving 24. AutoSizeRowsMode is
        ' turned off first so the fixed height is not overridden; RowTemplate covers rows added
        ' later, and the loop covers rows that already exist.
        Dim h As Integer = CInt(Math.Ceiling(dgv.Font.GetHeight())) + CST_ROW_MARGIN
        dgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        dgv.AllowUserToResizeRows = False
        dgv.RowTemplate.Height = h
        For Each row As DataGridViewRow In dgv.Rows
            row.Height = h
        Next
    End Sub

End Class
