''' <summary>
''' 画面共通の小さな処理（SQL 文字列値、DB 値、範囲、コンボ・グリッドの選択、出力先フォルダ、ファイルダイアログ）。
''' フォルダは環境定義ファイルの TemplateDir（雛型・帳票）と OutputDir（Excel・CSV の出力先）です。
''' </summary>
Public Class clsCom

#Region "列挙"
    ''' <summary>
    ''' ファイルダイアログの種類
    ''' </summary>
    Public Enum Enum_FileDialogType
        CSV = 0             'CSV ファイル
        INPUT_FILE = 1      '雛型（Excel）ファイル
    End Enum

    ''' <summary>
    ''' 貸出コンボの区分（LTM_LENDCMB.DIV_CD：貸出コンボ１・２）
    ''' </summary>
    Public Enum Enum_LENROWDIV
        LENROWDIVCMB1 = 3
        LENROWDIVCMB2 = 4
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' Each filter is a description and pattern pair separated by |, followed by an all-files pair.
    ''' </summary>
    Private Const CST_FILTER_CSV As String = "CSVファイル (*.csv)|*.csv|すべてのファイル (*.*)|*.*"
    Private Const CST_FILTER_EXCEL As String = "Excelファイル (*.xls;*.xlsx)|*.xls;*.xlsx|すべてのファイル (*.*)|*.*"
#End Region

#Region "値"
    ''' <summary>
    ''' SQL の文字列定数（'…'）に入れる値。' を重ねます（Nothing は空文字）。
    ''' </summary>
    Public Function getDtItmValue(ByVal value As String) As String
        If value Is Nothing Then
            Return String.Empty
        End If
        ' Only single quotes are doubled. For example, O'Neil becomes O''Neil, which is ready to
        ' sit inside '…'.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' DB 値を整数にします（Nothing・DBNull・空文字は DBNull）。
    ''' </summary>
    Public Function getDbInteger(ByVal value As Object) As Object
        ' A whitespace-only string also counts as empty.
        If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString.Trim.Length = 0 Then
            Return DBNull.Value
        End If
        ' CInt throws on non-numeric text. It rounds fractions to even, so "2.5" gives 2.
        Return CInt(value)
    End Function

    ''' <summary>
    ''' 範囲の開始・終了を返します（要素 0 が開始、1 が終了）。両方が入力され、開始が終了より後なら入れ替えます
    ''' （日付同士は日付、数値同士は数値、それ以外は文字列の順で比べます）。
    ''' </summary>
    Public Function getFromToValue(ByVal fromValue As String, ByVal toValue As String) As String()
        Dim ret() As String = New String() {fromValue, toValue}
        ' If either end is missing, both values are returned as given and no comparison is made.
        If String.IsNullOrEmpty(fromValue) OrElse String.IsNullOrEmpty(toValue) Then
            Return ret
        End If
        Dim swap As Boolean
        ' Dates are tested before numbers. Mixed kinds, such as a date and a number, fall through
        ' to the string comparison.
        If IsDate(fromValue) AndAlso IsDate(toValue) Then
            swap = CDate(fromValue) > CDate(toValue)
        ElseIf IsNumeric(fromValue) AndAlso IsNumeric(toValue) Then
            ' A numeric comparison avoids text order. For example, "10" and "9" are swapped here,
            ' while an ordinal comparison would keep them.
            swap = CDec(fromValue) > CDec(toValue)
        Else
            ' The ordinal comparison uses character codes, so it is case-sensitive and "B" sorts
            ' before "a".
            swap = String.CompareOrdinal(fromValue, toValue) > 0
        End If
        If swap Then
            ret(0) = toValue
            ret(1) = fromValue
        End If
        Return ret
    End Function
#End Region

#Region "DataTable・コンボ・グリッド"
    ''' <summary>
    ''' 列の値（文字列で比較）が value の最初の行の位置（無ければ -1）
    ''' </summary>
    Public Function getIndexFromDataTable(ByVal dt As DataTable, ByVal columnName As String, ByVal value As Object) As Integer
        ' A missing table or column returns -1 instead of throwing.
        If dt Is Nothing OrElse Not dt.Columns.Contains(columnName) Then
            Return -1
        End If
        ' Both sides are compared as strings. A DBNull cell gives an empty string and so matches a
        ' value of Nothing.
        Dim str As String = If(value Is Nothing, String.Empty, value.ToString)
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i)(columnName).ToString = str Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' dt と同じ列で、rows だけを持つ DataTable
    ''' </summary>
    Public Function getTableFromRows(ByVal dt As DataTable, ByVal rows() As DataRow) As DataTable
        ' Clone gives the same columns with no rows. ImportRow copies each row's values and row
        ' state into the new table.
        Dim ret As DataTable = dt.Clone
        If rows IsNot Nothing Then
            For Each row As DataRow In rows
                ret.ImportRow(row)
            Next
        End If
        Return ret
    End Function

    ''' <summary>
    ''' 値（ValueMember、無ければ表示文字）が value の行を選びます。一覧に無い値は選択なしにして、
    ''' 入力できるコンボなら値をそのまま表示します。FirstValue も value にします。
    ''' </summary>
    Public Sub setComboValue(ByVal combo As BT_MultiComboBox, ByVal value As String)
        Dim idx As Integer = -1
        ' A Nothing or empty value skips the search, so the selection is cleared.
        If Not String.IsNullOrEmpty(value) Then
            For i As Integer = 0 To combo.Items.Count - 1
                Dim item As Object = combo.Items(i)
                Dim itemValue As String
                ' DataRowView items whose table has the ValueMember column are compared by that
                ' column. All other items are compared by their display text.
                If TypeOf item Is DataRowView AndAlso Not String.IsNullOrEmpty(combo.ValueMember) _
                   AndAlso CType(item, DataRowView).DataView.Table.Columns.Contains(combo.ValueMember) Then
                    itemValue = CType(item, DataRowView)(combo.ValueMember).ToString
                Else
                    itemValue = combo.GetItemText(item)
                End If
                ' The first matching item wins, so duplicate values always select the earliest
                ' one.
                If itemValue = value Then
                    idx = i
                    Exit For
                End If
            Next
        End If
        combo.SelectedIndex = idx
        ' A DropDownList combo cannot show text outside its list, so text is only written to
        ' editable combos.
        If idx < 0 AndAlso combo.DropDownStyle <> ComboBoxStyle.DropDownList Then
            combo.Text = If(value, String.Empty)
        End If
        combo.FirstValue = value
    End Sub

    ''' <summary>
    ''' row の最初の表示列（colIndex が 0 以上ならその列）を現在のセルにします。
    ''' </summary>
    Public Sub setFirstCellSelect(ByVal dgv As DataGridView, ByVal row As DataGridViewRow, ByVal colIndex As Integer)
        If dgv Is Nothing OrElse row Is Nothing Then
            Exit Sub
        End If
        Dim col As DataGridViewColumn = Nothing
        ' An index that is out of range or points to a hidden column falls back to the first
        ' visible column.
        If colIndex >= 0 AndAlso colIndex < dgv.Columns.Count AndAlso dgv.Columns(colIndex).Visible Then
            col = dgv.Columns(colIndex)
        Else
            col = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
        End If
        ' DataGridView refuses to make a cell in a hidden row or column current, so these cases
        ' leave the selection unchanged.
        If col Is Nothing OrElse Not row.Visible Then
            Exit Sub
        End If
        dgv.CurrentCell = row.Cells(col.Index)
        row.Selected = True
    End Sub
#End Region

#Region "フォルダ・ファイル"
    ''' <summary>
    ''' 帳票ファイル（雛型フォルダ）のフルパス
    ''' </summary>
    Public Function setReportPath(ByVal fileName As String) As String
        ' A Nothing file name is treated as empty, so the result is the template folder itself.
        Return Path.Combine(clsSysMst.ctlConfigData.TemplateDir, If(fileName, String.Empty))
    End Function

    ''' <summary>
    ''' Excel 雛型ファイル（雛型フォルダ）のフルパス
    ''' </summary>
    Public Function setExcelTemplatePath(ByVal fileName As String) As String
        ' This builds the path exactly as setReportPath does. Both use the template folder.
        Return Path.Combine(clsSysMst.ctlConfigData.TemplateDir, If(fileName, String.Empty))
    End Function

    ''' <summary>
    ''' Excel の出力先フォルダ
    ''' </summary>
    Public Function getExcelFolder() As String
        Return clsSysMst.ctlConfigData.OutputDir
    End Function

    ''' <summary>
    ''' Excel 出力ファイル（出力先フォルダ）のフルパス
    ''' </summary>
    Public Function setExcelPutPath(ByVal fileName As String) As String
        ' A Nothing file name is treated as empty, so the result is the output folder.
        Return Path.Combine(getExcelFolder(), If(fileName, String.Empty))
    End Function

    ''' <summary>
    ''' 統計 CSV の出力先フォルダ
    ''' </summary>
    Public Function getTokeCsvFolder() As String
        Return clsSysMst.ctlConfigData.OutputDir
    End Function

    ''' <summary>
    ''' フォルダと拡張子を除いたファイル名
    ''' </summary>
    Public Function getFileName(ByVal filePath As String) As String
        ' Nothing and empty input return an empty string instead of Nothing.
        If String.IsNullOrEmpty(filePath) Then
            Return String.Empty
        End If
        ' For example, out\list.csv gives list. Only the last extension is removed.
        Return Path.GetFileNameWithoutExtension(filePath)
    End Function
#End Region

#Region "ファイルダイアログ"
    ''' <summary>
    ''' ファイルを開くダイアログ。defaultPath のフォルダとファイル名から始めます。キャンセルは空文字。
    ''' </summary>
    Public Function getFilePath(ByVal defaultPath As String, ByVal type As Enum_FileDialogType) As String
        Using dlg As New OpenFileDialog
            dlg.Filter = getFilter(type)
            ' With CheckFileExists set, the dialog will not accept a name that does not exist, so
            ' a returned path points to an existing file.
            dlg.CheckFileExists = True
            setDialogPath(dlg, defaultPath)
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' フォルダの選択ダイアログ。キャンセルは空文字。
    ''' </summary>
    Public Function getFolderPath(ByVal initialFolder As String) As String
        Using dlg As New FolderBrowserDialog
            ' A missing folder is ignored, and the dialog opens at its own default.
            If Not String.IsNullOrEmpty(initialFolder) AndAlso Directory.Exists(initialFolder) Then
                dlg.SelectedPath = initialFolder
            End If
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.SelectedPath
            End If
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' 保存先を選ぶダイアログ（fileName と directory から始めます）。キャンセルは空文字。
    ''' </summary>
    Public Function setSaveFileDialog(ByVal fileName As String, ByVal directoryName As String, ByVal type As Enum_FileDialogType) As String
        Using dlg As New SaveFileDialog
            dlg.Filter = getFilter(type)
            ' The file name is preset even when the folder does not exist.
            dlg.FileName = fileName
            If Not String.IsNullOrEmpty(directoryName) AndAlso Directory.Exists(directoryName) Then
                dlg.InitialDirectory = directoryName
            End If
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        Return String.Empty
    End Function

    ''' <summary>
    ''' ファイルを開くダイアログで選んだパスを textBox に入れます（textBox の内容から始めます。キャンセルは変更なし）。
    ''' </summary>
    Public Sub setFileDialog(ByVal owner As Form, ByVal textBox As TextBox, ByVal type As Enum_FileDialogType)
        Using dlg As New OpenFileDialog
            dlg.Filter = getFilter(type)
            dlg.CheckFileExists = True
            setDialogPath(dlg, textBox.Text)
            ' Passing the owner makes the dialog modal to that form.
            If dlg.ShowDialog(owner) = DialogResult.OK Then
                textBox.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Shared Function getFilter(ByVal type As Enum_FileDialogType) As String
        ' Every type except CSV gets the Excel filter.
        If type = Enum_FileDialogType.CSV Then
            Return CST_FILTER_CSV
        End If
        Return CST_FILTER_EXCEL
    End Function

    Private Shared Sub setDialogPath(ByVal dlg As FileDialog, ByVal defaultPath As String)
        If String.IsNullOrEmpty(defaultPath) Then
            Exit Sub
        End If
        ' A bare name such as list.csv has no folder part, so only FileName is preset.
        Dim dir As String = Path.GetDirectoryName(defaultPath)
        If Not String.IsNullOrEmpty(dir) AndAlso Directory.Exists(dir) Then
            dlg.InitialDirectory = dir
        End If
        ' The file name part is set even when its folder is missing.
        dlg.FileName = Path.GetFileName(defaultPath)
    End Sub
#End Region

End Class
