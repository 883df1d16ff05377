''' <summary>
''' グリッドの表示列の設定（XTM_ITMSEL_LIST）。画面名・グリッド名ごとに、既定の設定（USER_CD '*'）と使用者の設定を持ちます。
''' 設定は datXTM_ITMSEL_LIST（列の Name、見出し、表示順、表示の有無）の並び（ArrayList）です。
''' </summary>
Public Class clsXTM_ITMSEL_LIST

#Region "定数"
    ''' <summary>
    ''' 既定の設定の使用者コード
    ''' </summary>
    Public Const CST_DEFAULT_USER As String = "*"

    ''' <summary>
    ''' COLUMN_NM after DSPORDER keeps the order fixed when two columns share a display order.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT COLUMN_NM, HEADER_TEXT, DSPORDER, DSP_FLG FROM XTM_ITMSEL_LIST " &
        "WHERE FORM_ID = @FORM_ID AND GRID_ID = @GRID_ID AND USER_CD = @USER_CD ORDER BY DSPORDER, COLUMN_NM"
    ''' <summary>
    ''' Saving replaces a user's rows wholesale: this delete runs first, then one insert per column.
    ''' </summary>
    Private Const CST_SQL_DEL As String =
        "DELETE FROM XTM_ITMSEL_LIST WHERE FORM_ID = @FORM_ID AND GRID_ID = @GRID_ID AND USER_CD = @USER_CD"
    Private Const CST_SQL_INS As String =
        "INSERT INTO XTM_ITMSEL_LIST (FORM_ID, GRID_ID, USER_CD, COLUMN_NM, HEADER_TEXT, DSPORDER, DSP_FLG, LASTUPDUSER_CD, LASTUPD_DT) " &
        "VALUES (@FORM_ID, @GRID_ID, @USER_CD, @COLUMN_NM, @HEADER_TEXT, @DSPORDER, @DSP_FLG, @LASTUPDUSER_CD, @LASTUPD_DT)"
#End Region

#Region "読込み"
    ''' <summary>
    ''' 既定の設定（無ければ Nothing）
    ''' </summary>
    Public Function getDispDefaultClm(ByVal formId As String, ByVal gridId As String) As ArrayList
        ' Nothing means no caller connection is passed down to getTable.
        Return getDispDefaultClm(Nothing, formId, gridId)
    End Function

    ''' <summary>
    ''' 既定の設定（呼出し元の接続で読みます。無ければ Nothing）
    ''' </summary>
    Public Function getDispDefaultClm(ByVal db As clsDB, ByVal formId As String, ByVal gridId As String) As ArrayList
        ' The default settings are simply the rows stored under user code "*".
        Return getList(db, formId, gridId, CST_DEFAULT_USER)
    End Function

    ''' <summary>
    ''' 使用者の設定（無ければ Nothing）
    ''' </summary>
    Public Function getDispClm(ByVal formId As String, ByVal gridId As String, ByVal userId As String) As ArrayList
        Return getDispClm(Nothing, formId, gridId, userId)
    End Function

    ''' <summary>
    ''' 使用者の設定（呼出し元の接続で読みます。無ければ Nothing）
    ''' </summary>
    Public Function getDispClm(ByVal db As clsDB, ByVal formId As String, ByVal gridId As String, ByVal userId As String) As ArrayList
        ' An empty user id returns Nothing without querying.
        If String.IsNullOrEmpty(userId) Then
            Return Nothing
        End If
        Return getList(db, formId, gridId, userId)
    End Function

    Private Function getList(ByVal db As clsDB, ByVal formId As String, ByVal gridId As String, ByVal userCd As String) As ArrayList
        Dim tbl As DataTable = getTable(db, CST_SQL_SEL, "@FORM_ID", formId, "@GRID_ID", gridId, "@USER_CD", userCd)
        ' No rows gives Nothing rather than an empty list, so callers can tell "no settings" apart
        ' from settings.
        If tbl.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim ar As New ArrayList
        For Each row As DataRow In tbl.Rows
            Dim dat As New datXTM_ITMSEL_LIST
            dat.COLUMN_NM = row("COLUMN_NM").ToString
            ' A NULL heading stays Nothing. NULL order and flag become 0, so a NULL DSP_FLG hides
            ' the column when setDispClm applies it.
            dat.HEADER_TEXT = If(row.IsNull("HEADER_TEXT"), Nothing, row("HEADER_TEXT").ToString)
            dat.DSPORDER = If(row.IsNull("DSPORDER"), 0, CInt(row("DSPORDER")))
            dat.DSP_FLG = If(row.IsNull("DSP_FLG"), 0, CInt(row("DSP_FLG")))
            ar.Add(dat)
        Next
        Return ar
    End Function
#End Region

#Region "グリッドへの反映"
    ''' <summary>
    ''' 設定をグリッドに反映します。設定にある列は表示の有無と表示順（DSPORDER の位置）を設定にします。
    ''' 設定に無い列は表示の有無をそのままにし、残りの位置に今の順で並べます。
    ''' </summary>
    Public Sub setDispClm(ByVal grid As DataGridView, ByVal list As ArrayList)
        If grid Is Nothing OrElse list Is Nothing Then
            Exit Sub
        End If
        Dim items As New List(Of datXTM_ITMSEL_LIST)
        For Each dat As datXTM_ITMSEL_LIST In list
            ' Entries naming columns the grid no longer has are ignored.
            If grid.Columns.Contains(dat.COLUMN_NM) Then
                items.Add(dat)
            End If
        Next
        ' List.Sort is not stable, so entries with equal DSPORDER may land in either order.
        items.Sort(Function(a, b) a.DSPORDER.CompareTo(b.DSPORDER))

        '今の表示順から設定にある列を抜き、表示順の小さい順にその位置へ入れる
        Dim order As New List(Of DataGridViewColumn)
        For Each col As DataGridViewColumn In grid.Columns
            order.Add(col)
        Next
        ' Current visual order, with Index breaking ties.
        order.Sort(Function(a, b) If(a.DisplayIndex <> b.DisplayIndex, a.DisplayIndex.CompareTo(b.DisplayIndex), a.Index.CompareTo(b.Index)))
        For Each dat As datXTM_ITMSEL_LIST In items
            ' Set columns are pulled out so they can be reinserted at their stored positions.
            order.Remove(grid.Columns(dat.COLUMN_NM))
        Next
        For Each dat As datXTM_ITMSEL_LIST In items
            ' Inserting in ascending DSPORDER with clamping puts each set column at its stored
            ' position. For example, with grid A,B,C,D and settings D:0 and B:2, removal leaves
            ' A,C; D goes to 0 giving D,A,C; B goes to 2 giving D,A,B,C. A negative order goes to
            ' the front and a too-large one goes to the end.
            order.Insert(Math.Max(0, Math.Min(dat.DSPORDER, order.Count)), grid.Columns(dat.COLUMN_NM))
        Next

        ' Positions are assigned from 0 upward, so every column placed earlier already sits before
        ' position i.
        For i As Integer = 0 To order.Count - 1
            Dim col As DataGridViewColumn = order(i)
            If col.DisplayIndex <> i Then
                col.DisplayIndex = i
                ' The assignment is checked again because the grid may not have kept the requested
                ' position.
                If col.DisplayIndex <> i Then
                    '同じ表示順の列を列の位置（Index）の順に並べ直す実行環境（Mono）では、その位置にあった列が先に残るので末尾へ移す
                    For Each other As DataGridViewColumn In grid.Columns
                        If other IsNot col AndAlso other.DisplayIndex = i Then
                            ' The column in the way goes to the last position; later passes of the
                            ' loop move it again if needed.
                            other.DisplayIndex = grid.Columns.Count - 1
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        ' Visibility is set only for columns in the settings; the others keep their current state.
        For Each dat As datXTM_ITMSEL_LIST In items
            grid.Columns(dat.COLUMN_NM).Visible = (dat.DSP_FLG <> 0)
        Next
    End Sub

    ''' <summary>
    ''' 列の見出しをグリッドと設定（list に有れば）の両方で変えます。
    ''' </summary>
    Public Sub setGridAndDispClm(ByVal grid As DataGridView, ByVal list As ArrayList, ByVal columnName As String, ByVal headerText As String)
        ' The grid's heading is changed only if the column exists.
        If grid IsNot Nothing AndAlso grid.Columns.Contains(columnName) Then
            grid.Columns(columnName).HeaderText = headerText
        End If
        If list Is Nothing Then
            Exit Sub
        End If
        For Each dat As datXTM_ITMSEL_LIST In list
            If dat.COLUMN_NM = columnName Then
                ' The list's objects are changed in place, so the caller's ArrayList shows the new
                ' heading without reloading, and every entry with that name is updated.
                dat.HEADER_TEXT = headerText
            End If
        Next
    End Sub
#End Region

#Region "保存"
    ''' <summary>
    ''' グリッドの今の表示（列の Name、見出し、DisplayIndex、表示の有無）を使用者の設定として保存します（notSetColumns の列は除きます）。
    ''' </summary>
    Public Sub exeUpdDispClm(ByVal userId As String, ByVal formId As String, ByVal gridId As String, ByVal grid As DataGridView, ByVal notSetColumns() As String)
        ' Nothing is saved without a user id or a grid.
        If String.IsNullOrEmpty(userId) OrElse grid Is Nothing Then
            Exit Sub
        End If
        ' One timestamp is used for every inserted row.
        Dim now As Date = Date.Now
        ' Opens its own connection so the delete and the inserts share one transaction.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.ctlTran(clsDB.Enum_TranCtl.tranStart)
            Try
                ' Deleting first means columns no longer present or now excluded do not keep old
                ' rows.
                execute(db, CST_SQL_DEL, "@FORM_ID", formId, "@GRID_ID", gridId, "@USER_CD", userId)
                For Each col As DataGridViewColumn In grid.Columns
                    If notSetColumns IsNot Nothing AndAlso Array.IndexOf(notSetColumns, col.Name) >= 0 Then
                        Continue For
                    End If
                    ' DisplayIndex is stored as DSPORDER, which setDispClm later reads as a
                    ' position. Visibility is stored as 1 or 0.
                    execute(db, CST_SQL_INS, "@FORM_ID", formId, "@GRID_ID", gridId, "@USER_CD", userId,
                            "@COLUMN_NM", col.Name, "@HEADER_TEXT", col.HeaderText, "@DSPORDER", col.DisplayIndex,
                            "@DSP_FLG", If(col.Visible, 1, 0), "@LASTUPDUSER_CD", userId, "@LASTUPD_DT", now)
                Next
                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            Catch
                ' Any failure rolls back and rethrows, so either all of the user's rows are
                ' replaced or none are.
                db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                Throw
            End Try
        End Using
    End Sub
#End Region

End Class
