''' <summary>
''' グリッドの複数キーの並べ替え。列の名前ごとにキーの並び（DictionaryEntry：キー列名, Enum_SortType）を登録し、
''' 見出しをクリックした列の名前で、グリッドのデータ（DataTable・DataView・BindingSource）を並べ替えます。
''' 数値・日付の列も値の型で比べます（グリッド自身の並べ替えは使いません）。
''' </summary>
Public Class clsGridSort

#Region "列挙"
    ''' <summary>
    ''' キーの並び順。NONE はクリックごとに昇順・降順を切り替えます（最初は昇順）。
    ''' </summary>
    Public Enum Enum_SortType
        ''' <summary>
        ''' NONE takes its direction from the clicked column's header glyph, so repeated clicks
        ''' alternate between ascending and descending.
        ''' </summary>
        NONE = 0    'クリックで切替え
        ASC = 1     '昇順
        DESC = 2    '降順
    End Enum
#End Region

    '列の名前 → キーの並び
    Private htSort As New Hashtable

    ''' <summary>
    ''' 登録をすべて消します。
    ''' </summary>
    Public Sub Clear()
        htSort.Clear()
    End Sub

    ''' <summary>
    ''' 列の名前にキーの並びを登録します（同じ名前は置き換えます）。
    ''' </summary>
    Public Sub Add(ByVal columnName As String, ByVal keys As ArrayList)
        ' The indexer assignment replaces an existing entry, where Hashtable.Add would throw on a
        ' duplicate name.
        htSort(columnName) = keys
    End Sub

    ''' <summary>
    ''' 列の名前に登録したキーの並び（無ければ Nothing）
    ''' </summary>
    Public Function getItm(ByVal columnName As String) As ArrayList
        ' The Hashtable indexer throws on a Nothing key, so that case returns Nothing first.
        If columnName Is Nothing Then
            Return Nothing
        End If
        Return CType(htSort(columnName), ArrayList)
    End Function

    ''' <summary>
    ''' 列の名前に登録したキーで並べ替えます。登録が無ければ、クリックした列の値だけで並べ替えます。
    ''' NONE のキーは、クリックした列の前回の向きの逆（最初は昇順）になり、列見出しに向きを表示します。
    ''' </summary>
    ''' <param name="dgv">グリッド</param>
    ''' <param name="columnName">登録した列の名前</param>
    ''' <param name="columnIndex">クリックした列の位置</param>
    Public Sub SortRow(ByVal dgv As DataGridView, ByVal columnName As String, ByVal columnIndex As Integer)
        ' Only a DataTable, a DataView or a BindingSource whose list is a DataView can be sorted;
        ' any other data source leaves the grid as it is.
        Dim view As DataView = getView(dgv.DataSource)
        ' With a BindingSource, the sort string is set on it rather than on the view it wraps; the
        ' view is then used only to check column names.
        Dim bs As BindingSource = TryCast(dgv.DataSource, BindingSource)
        If view Is Nothing Then
            Exit Sub
        End If

        Dim clicked As DataGridViewColumn = Nothing
        If columnIndex >= 0 AndAlso columnIndex < dgv.Columns.Count Then
            clicked = dgv.Columns(columnIndex)
        End If

        'NONE のキーの向き
        Dim dir As SortOrder = SortOrder.Ascending
        ' Ascending on the clicked header gives Descending; None or Descending gives Ascending.
        ' Other headers are reset to None below, so clicking a new column starts again at
        ' ascending.
        If clicked IsNot Nothing AndAlso clicked.HeaderCell.SortGlyphDirection = SortOrder.Ascending Then
            dir = SortOrder.Descending
        End If

        Dim keys As ArrayList = getItm(columnName)
        ' For an unregistered name, the fallback is a single NONE key on the clicked column's
        ' DataPropertyName; an unbound column yields no key, so nothing is sorted.
        If keys Is Nothing Then
            keys = New ArrayList
            If clicked IsNot Nothing AndAlso Not String.IsNullOrEmpty(clicked.DataPropertyName) Then
                keys.Add(New DictionaryEntry(clicked.DataPropertyName, Enum_SortType.NONE))
            End If
        End If

        Dim sb As New StringBuilder
        Dim useDir As Boolean = False
        For Each de As DictionaryEntry In keys
            Dim col As String = CStr(de.Key)
            ' Keys naming columns that are not in the underlying table are skipped rather than
            ' passed to Sort, where they would throw.
            If String.IsNullOrEmpty(col) OrElse Not view.Table.Columns.Contains(col) Then
                Continue For
            End If
            Dim desc As Boolean
            Select Case CType(de.Value, Enum_SortType)
                Case Enum_SortType.NONE
                    desc = (dir = SortOrder.Descending)
                    useDir = True
                Case Enum_SortType.DESC
                    desc = True
                Case Else
                    desc = False
            End Select
            If sb.Length > 0 Then sb.Append(", ")
            ' Example: keys (PATIENT_NO, NONE) and (SERIAL_NO, DESC) with dir Descending give
            ' "[PATIENT_NO] DESC, [SERIAL_NO] DESC". Inside the brackets, "]" is escaped with a
            ' backslash.
            sb.Append("[").Append(col.Replace("]", "\]")).Append("]").Append(If(desc, " DESC", " ASC"))
        Next
        ' If no key survived, the sort and the header glyphs are both left unchanged.
        If sb.Length = 0 Then
            Exit Sub
        End If

        If bs IsNot Nothing Then
            bs.Sort = sb.ToString
        Else
            view.Sort = sb.ToString
        End If

        '見出しの向きの表示
        For Each c As DataGridViewColumn In dgv.Columns
            If c IsNot clicked Then
                c.HeaderCell.SortGlyphDirection = SortOrder.None
            End If
        Next
        ' A NotSortable column gets no glyph, so each click on it again sees None and sorts
        ' ascending. With no NONE key the glyph shows Ascending.
        If clicked IsNot Nothing AndAlso clicked.SortMode <> DataGridViewColumnSortMode.NotSortable Then
            clicked.HeaderCell.SortGlyphDirection = If(useDir, dir, SortOrder.Ascending)
        End If
    End Sub

    ''' <summary>
    ''' グリッドのデータの DataView（DataTable・DataView・DataTable を持つ BindingSource）
    ''' </summary>
    Private Shared Function getView(ByVal source As Object) As DataView
        ' For a DataTable its DefaultView is sorted, which is the view the grid shows.
        If TypeOf source Is DataTable Then
            Return CType(source, DataTable).DefaultView
        End If
        If TypeOf source Is DataView Then
            Return CType(source, DataView)
        End If
        If TypeOf source Is BindingSource Then
            Dim bs As BindingSource = CType(source, BindingSource)
            ' A BindingSource bound to a DataTable or a DataView exposes a DataView as its List;
            ' any other list returns Nothing.
            If TypeOf bs.List Is DataView Then
                Return CType(bs.List, DataView)
            End If
        End If
        Return Nothing
    End Function

End Class
