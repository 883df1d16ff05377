' Excel の代役（スタンドイン）です。COM の Excel の代わりに、XSP の Excel クラスが呼ぶメンバーだけを持ち、
' ブックの読み書きを ClosedXML で行います。
' このファイル: 印刷の代役。印刷とプレビュー（画面表示）のたびに、ブックの写しを環境定義ファイル（BT4Config.xml）の
' 印刷フォルダー（PrintDir）に置きます。
'   印刷:       yyyyMMddHHmmssfff_連番_ブック名_シート名_部数部.xlsx
'   プレビュー: yyyyMMddHHmmssfff_連番_ブック名_プレビュー.xlsx

''' <summary>
''' プリンターの代わりに、ブックの写しを印刷フォルダーに置きます。
''' </summary>
Friend Module PrintSpool

    '同じ時刻のファイルを分ける連番
    Private _seq As Integer = 0

    ''' <summary>
    ''' シートの印刷（部数をファイル名に入れます）
    ''' </summary>
    Friend Sub putPrint(ByVal wb As Workbook, ByVal ws As Worksheet, ByVal copies As Integer)
        save(wb, bookName(wb) & "_" & ws.Name & "_" & copies & "部")
    End Sub

    ''' <summary>
    ''' ブックのプレビュー（画面表示）
    ''' </summary>
    Friend Sub putPreview(ByVal wb As Workbook)
        save(wb, bookName(wb) & "_プレビュー")
    End Sub

    Private Function bookName(ByVal wb As Workbook) As String
        Return System.IO.Path.GetFileNameWithoutExtension(wb.Name)
    End Function

    Private Sub save(ByVal wb As Workbook, ByVal label As String)
        Dim dir As String = New XCM.clsConfig().getConfig().PrintDir
        Directory.CreateDirectory(dir)
        _seq += 1
        Dim path As String = System.IO.Path.Combine(dir, Now.ToString("yyyyMMddHHmmssfff") & "_" & _seq.ToString("000") & "_" & label & ".xlsx")
        wb.save(path)
    End Sub

End Module
