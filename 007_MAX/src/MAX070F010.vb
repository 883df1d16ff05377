' Screen that changes the area code (AREA_CD) on MTI_CH rows. The user picks one of three
' criteria: an area code, a zip-code range, or matching against MTM_ADDRESS. An end-date range can
' narrow it further, and the user then searches and either exports the hits to Excel or rewrites
' them. Search runs SelProc → ChkData → SelData, which builds SQL with GetSQL, binds it with
' SetSQLPara, stores rows in dtMTI_CH and writes the count to lbl019MAX070F010; SetDspMode opens
' the update panels only for a count above zero. Update runs UpdProc → ChkData → confirmation →
' UpdData, which collects matching patient numbers with SelChkData, keeps those returned by
' chkStartStatus out of the UPDATE, and commits in one transaction. GetSQL and SetSQLPara branch
' on the same radio buttons and check box, so SQL text and bound parameters stay in step.
Option Explicit On
Imports XCM.clsSysMst
''' <summary>
''' 診療圏変更
''' </summary>
''' <remarks></remarks>
'''------------------------------------------------------------------------------
''' <ClassName>
''' MAX070F010
''' </ClassName>
''' <Summary>
''' 診療圏変更
''' </Summary>
'''------------------------------------------------------------------------------ 
Public Partial Class MAX070F010
    Inherits MAX000F010

    ''' <summary>
    ''' 処理区分
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_PRCID
        ''' <summary>
        ''' Process ids passed to ChkData and SetDspMode. They are also passed to GetSQL and
        ''' SetSQLPara, which compare against Enum_SQLID, so PRCID_SEL = 1 and PRCID_UPD = 2 must
        ''' stay numerically equal to SQLID_SEL and SQLID_UPD.
        ''' </summary>
        PRCID_SEL = 1
        PRCID_UPD
    End Enum

    ''' <summary>
    ''' SQL区分
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_SQLID
        ''' <summary>
        ''' SQL ids understood by GetSQL and SetSQLPara. SQLID_CHK (3) has no Enum_PRCID counterpart
        ''' and is used only by SelChkData to fetch the distinct patient numbers matching the
        ''' current criteria.
        ''' </summary>
        SQLID_SEL = 1
        SQLID_UPD
        SQLID_CHK
    End Enum

    ''' <summary>
    ''' 診療圏情報MTI_CH(検索用)
    ''' </summary>
    ''' <remarks></remarks>
    Private dtMTI_CH As New DataTable

    ''' <summary>
    ''' 画面表示項目
    ''' </summary>
    ''' <remarks></remarks>
    Private excelHeader() As String = New String() {"患者番号", "入退院歴番号", "科歴番号", _
                                                    XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.KACODE_NM), "氏名", "開始日", "終了日", _
                                                    "診療科名", "診療圏コード", "診療圏名", "郵便番号", "住所"}

    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX070F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Log出力
        log(logLevel.logNML, "MAX070F010_Load", "診療圏変更画面＿初期設定 Start")
        ' Loads the area list once and feeds it to both the search-criterion combo (cmb005) and
        ' the new-code combo (cmb024). It then selects the area-code criterion and puts focus on
        ' its combo.
        Dim combo As XSP.clsComboCom
        Dim dt As DataTable = Nothing
        Try
            combo = New XSP.clsComboCom
            ' The connection is opened only for the combo query and closed by Using before any
            ' control is touched.
            Using iDb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                dt = combo.getCombo(iDb, XSP.clsComboCom.Enum_ComboType.AREA_CMB)
            End Using
            '診療圏拡張コンボ設定
            Me.cmb005MAX070F010.DataSource = dt.Copy
            '最大幅広の設定
            Me.cmb005MAX070F010.setDropDownWidth()

            '診療圏拡張コンボ設定
            Me.cmb024MAX070F010.DataSource = dt.Copy
            '最大幅広の設定
            Me.cmb024MAX070F010.setDropDownWidth()

            ' The final state has rdo004 (search by area code) checked; GetSQL, SetSQLPara and
            ' ChkData each expect exactly one of the three criterion radios to be checked.
            Me.rdo007MAX070F010.Checked = True
            Me.rdo004MAX070F010.Checked = True

            ' Focus goes to the area-code combo because that is the criterion selected just above.
            Me.cmb005MAX070F010.Select()

        Catch ex As Exception
            ' If loading fails the error is shown and CancelProc is run, so the screen is not left
            ' half initialised.
            Me.ErrorProc(ex, True)
            'キャンセル処理
            Me.CancelProc()
        Finally
            ' Each combo was bound to its own Copy, so disposing the source table here does not
            ' affect them. Separate copies also keep the two combos from sharing one binding
            ' position, so selecting in one does not move the other.
            If Not dt Is Nothing Then dt.Dispose()
            dt = Nothing
            combo = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォーム閉じる時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX070F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'Log出力
        log(logLevel.logNML, "MAX070F010_FormClosing", "診療圏変更画面＿閉じる Start")
        ' Closing runs the base FormClosingProc and always drops the reference to the last search
        ' result, even if that call fails.
        Try

            'フォームを閉じる時処理
            Me.FormClosingProc(False)

        Catch ex As Exception
            'エラー処理
            Me.ErrorProc(ex, True)

        Finally
            ' Runs in Finally so the search result is released whether or not FormClosingProc
            ' throws.
            Me.dtMTI_CH = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' クリアボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub btn005MAX000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005MAX000F010.Click

        'Log出力
        log(logLevel.logNML, "btn005MAX000F010_Click", "クリアボタンクリック Start")

        ' Overrides the base clear button; the wait cursor is restored in Finally even if
        ' ClearInput throws.
        Try
            Me.Cursor = Cursors.WaitCursor
            '入力項目クリア
            Me.ClearInput()

        Catch ex As Exception
            'エラー処理
            Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default 'カーソルを砂時計からデフォルトに戻す

        End Try

    End Sub

    ''' <summary>
    ''' 検索ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn016MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn016MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "btn016MAX070F010_Click", "検索ボタンクリック Start")

        ' Search button entry point; exceptions from SelProc are rethrown there and shown here by
        ' ErrorProc.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' F11KeyProc reaches the same SelProc, so both paths share validation and display-mode
            ' handling.
            Me.SelProc()

        Catch ex As Exception
            Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default 'カーソルを砂時計からデフォルトに戻す

        End Try

    End Sub

    ''' <summary>
    ''' Excelボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn021MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn021MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "btn021MAX070F010_Click", "Excelボタンクリック Start")

        ' Excel button entry point. It exports whatever dtMTI_CH currently holds, which is the
        ' result of the last search.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A COMException while showing Excel is handled inside SetExcel itself; any other
            ' failure reaches ErrorProc here.
            Me.SetExcel()

        Catch ex As Exception
            'プロジェクト名を表示した共通エラー処理を行う
            Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' 変更ボタンクリック処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn026MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn026MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "btn026MAX070F010_Click", "変更ボタンクリック Start")

        ' Update button entry point; F7KeyProc calls the same UpdProc when this button is enabled.
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Validation, confirmation and the message on success all happen inside UpdProc.
            Me.UpdProc()

        Catch ex As Exception
            'プロジェクト名を表示した共通エラー処理を行う
            Me.ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default 'カーソルを砂時計からデフォルトに戻す

        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' 診療圏ラジオボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub rdo004MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo004MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "rdo004MAX070F010_Click", "診療圏ラジオボタンクリック Start")

        ' Choosing the area-code criterion empties the zip-range inputs, which only the zip
        ' criterion uses.
        Try
            Me.msk008MAX070F010.Text = Nothing
            Me.msk010MAX070F010.Text = Nothing

        Catch ex As Exception
            'プロジェクト名を表示した共通エラー処理を行う
            Me.ErrorProc(ex, True)

        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' 郵便番号ラジオボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub rdo007MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo007MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "rdo007MAX070F010_Click", "郵便番号ラジオボタンクリック Start")

        ' Choosing the zip-range criterion empties the area-code combo, which only the area
        ' criterion uses.
        Try
            Me.cmb005MAX070F010.Text = Nothing

        Catch ex As Exception
            'プロジェクト名を表示した共通エラー処理を行う
            Me.ErrorProc(ex, True)

        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' 住所マスタラジオボタンクリック時処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub rdo011MAX070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo011MAX070F010.Click

        'Log出力
        log(logLevel.logNML, "rdo011MAX070F010_Click", "住所マスタラジオボタンクリック Start")

        ' The address-master criterion needs no user input, so both the area combo and the zip
        ' range are emptied.
        Try
            Me.cmb005MAX070F010.Text = Nothing
            Me.msk008MAX070F010.Text = Nothing
            Me.msk010MAX070F010.Text = Nothing
        Catch ex As Exception
            'プロジェクト名を表示した共通エラー処理を行う
            Me.ErrorProc(ex, True)

        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetExcel()

        'Log出力
        log(logLevel.logDBG, "SetExcel", "Excel出力処理 Start")

        ' Top-left cell (column 1, row 1) used as the home position for the format ranges built in
        ' setFormat.
        Dim posFrom As New XSP.clsExcel.PosInfo(1, 1) 'Excel貼り付け開始座標

        Try
            '■Excel出力処理
            Using xlApp As New XSP.clsExcel(False)
                Using books As New XSP.clsExcelBooks(xlApp, False)
                    Using book As New XSP.clsExcelBook(books, False)
                        ' Any failure inside the workbook block marks the Excel wrappers with
                        ' setError before Using disposes them, then rethrows.
                        Try
                            Using sheets As New XSP.clsExcelSheets(book)
                                Using oSheet As New XSP.clsExcelSheet
                                    With sheets
                                        '①シートの用意
                                        Dim r As Integer
                                        ' Leaves exactly one sheet. If the book has none, one is
                                        ' added. Otherwise sheets are deleted from the last index
                                        ' down to 2, so deletions never shift the indexes still to
                                        ' be visited; with three sheets, 3 then 2 are removed and
                                        ' sheet 1 remains.
                                        If .Count = 0 Then
                                            .Add()
                                        Else
                                            ' Deleting from the highest index keeps each remaining
                                            ' index valid until the loop reaches it.
                                            For r = .Count To 2 Step -1
                                                oSheet.SetSheet(sheets, r)
                                                oSheet.Delete()
                                            Next r
                                        End If
                                        ' All output goes to sheet 1.
                                        oSheet.SetSheet(sheets, 1)                       'シートセット
                                        '②セル範囲オブジェクトの取得
                                        Using oRange As New XSP.clsExcelRange()
                                            ' Array row 0 holds excelHeader and data rows start at
                                            ' row 1; see cnvDt2Ary for the sizes.
                                            Dim ary As Object(,) = Me.cnvDt2Ary(dtMTI_CH)
                                            ' Formats are applied before values are written, so
                                            ' String columns already carry the "@" text format
                                            ' when their values arrive.
                                            Me.setSheetFormat(xlApp, oRange, oSheet, posFrom, dtMTI_CH)       'シートの書式設定
                                            ' Writes the whole array in one call. Width is
                                            ' ary.GetLength(1) and height ary.GetLength(0); with 5
                                            ' data rows and 12 columns the array is 6 by 13, so 13
                                            ' columns by 6 rows are written from A1.
                                            oRange.SetAreaValue(oSheet.Worksheet, 1, 1, ary.GetLength(1), ary.GetLength(0), ary)
                                        End Using

                                        ' Only making Excel visible is guarded separately, because
                                        ' a COMException there gets its own message instead of the
                                        ' generic error path.
                                        Try
                                            '③ファイルの表示
                                            xlApp.setVisible(True, Me)
                                        Catch ex As System.Runtime.InteropServices.COMException
                                            '「Excelファイルの作成失敗。」 ※Excel作成に失敗しました。ExcelやXcmを終了し、リトライしてください。
                                            XCM.clsSysMst.showMsgEx("E0013", New String() {"ファイルの作成", ex.Message})
                                            ' After the E0013 message the three wrappers are
                                            ' marked with setError, and Exit Sub leaves through
                                            ' the Using blocks so they are still disposed.
                                            xlApp.setError()
                                            books.setError()
                                            book.setError()
                                            ' Returning normally means the button handler shows no
                                            ' second error for this case.
                                            Exit Sub
                                        Catch ex As Exception
                                            Throw
                                        End Try

                                    End With
                                End Using
                            End Using
                        Catch ex As Exception
                            ' Same marking as in the COMException branch, but the exception is
                            ' rethrown so the button handler reports it.
                            xlApp.setError()
                            books.setError()
                            book.setError()
                            Throw
                        End Try
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Rethrown unchanged; the outer Try exists only so Finally can release posFrom.
            Throw
        Finally
            'Excel位置情報終了処理
            posFrom = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' データシートの書式設定
    ''' </summary>
    ''' <param name="xlApp">Excelアプリケーション</param>
    ''' <param name="xlRange">Excelセル範囲</param>
    ''' <param name="xlOSheet">Excelシートオブジェクト</param>
    ''' <param name="posHome">開始位置</param>
    ''' <param name="dt">出力同期テータテーブル</param>
    ''' <remarks></remarks>
    Private Sub setSheetFormat(ByRef xlApp As XSP.clsExcel, ByRef xlRange As XSP.clsExcelRange, ByRef xlOSheet As XSP.clsExcelSheet, _
                                   ByVal posHome As XSP.clsExcel.PosInfo, ByRef dt As DataTable)

        'Log出力
        log(logLevel.logDBG, "setSheetFormat", "データシートの書式設定 Start")

        ' Number of data columns; the loop below runs one step past it to flush the last run of
        ' equal formats.
        Dim kmkCnt As Integer = dt.Columns.Count 'カラム数取得

        ' format is the current column's Excel format and beforeFormat the format of the run still
        ' open.
        Dim format As String = Nothing '書式設定一時取得領域
        Dim beforeFormat As String = Nothing '前回書式設定保存領域
        ' 1-based first column of the open run.
        Dim posFrom As Integer = 1 '書式設定開始
        Try
            'データテーブルのカラム定義を設定する
            Dim colcnt As Integer
            ' Groups neighbouring columns with the same format into one setFormat call instead of
            ' one per column. For column types String, String, DateTime, Int32 it formats columns
            ' 1-2 as "@", column 3 as "yyyy/MM/dd" and column 4 as "General".
            For colcnt = 0 To kmkCnt
                '考慮対象外の項目を設定する
                If (colcnt = kmkCnt) Then
                    ' The extra step past the last column uses String.Empty as a sentinel that
                    ' differs from every real format, which forces the final run to be written.
                    ' With no columns at all, Nothing and String.Empty compare equal in VB, so
                    ' nothing is formatted.
                    format = String.Empty
                Else
                    'データテーブルのデータタイプから、項目の型を求める
                    Select Case dt.Columns(colcnt).DataType.ToString
                        'DATETIME定義の項目の設定を行う
                        Case (System.Type.GetType("System.DateTime").ToString)
                            ' The comparison uses the type's full name, so only exact
                            ' System.DateTime and System.String columns get a specific format;
                            ' every other type falls through to "General".
                            format = "yyyy/MM/dd"
                            'STRING定義の項目の設定を行う
                        Case (System.Type.GetType("System.String").ToString)
                            format = "@"
                        Case Else
                            'どれでもないものについては、標準にする
                            format = "General"
                    End Select
                End If

                '前回指定の項目フォーマットと比較する
                If Not (beforeFormat = format) Then
                    ' A run closes when the format changes. At colcnt 0 no run is open yet, so
                    ' only its start is recorded.
                    If 0 < colcnt Then
                        ' The closed run covers 1-based columns posFrom to colcnt (the previous
                        ' 0-based column plus one). Rows run from 1 to Rows.Count + 1 to include
                        ' the header row.
                        Call setFormat(xlApp, xlRange, xlOSheet, posHome, posFrom, colcnt, dt.Rows.Count + 1, beforeFormat)
                    End If
                    ' The new run starts at the current column in 1-based terms.
                    posFrom = colcnt + 1
                    beforeFormat = format
                End If
            Next

        Catch ex As Exception
            Throw
        Finally
            format = Nothing
            beforeFormat = Nothing
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' 書式設定
    ''' </summary>
    ''' <param name="xlApp">Excelアプリケーション</param>
    ''' <param name="xlOSheet">Excelシートオブジェクト</param>
    ''' <param name="posHome">開始位置</param>
    ''' <param name="posFrom">対象項目開始</param>
    ''' <param name="posTo">対象項目終了</param>
    ''' <param name="cnt">対象件数(タイトル行を含めるため+1する)</param>
    ''' <param name="format">設定値(書式設定)</param>
    ''' <remarks></remarks>
    Private Sub setFormat(ByRef xlApp As XSP.clsExcel, ByRef xlRange As XSP.clsExcelRange, ByRef xlOSheet As XSP.clsExcelSheet, _
                                   ByVal posHome As XSP.clsExcel.PosInfo, _
                                   ByVal posFrom As XSP.clsExcelFunc.Enum_PosX, _
                                   ByVal posTo As XSP.clsExcelFunc.Enum_PosX, _
                                   ByVal cnt As Integer, _
                                   ByVal format As String)

        'Log出力
        log(logLevel.logDBG, "setFormat", "書式設定 Start")

        Try
            ' The range runs from (posFrom, row 1) to (posTo, row cnt) relative to posHome, and
            ' CInt turns the Enum_PosX columns back into plain numbers for PosInfo.
            xlRange.SetMultiFormat(xlOSheet.Worksheet, _
                                   xlApp.getMultiCellStyle(posHome, _
                                                           New XSP.clsExcel.PosInfo(CInt(posFrom), 1), _
                                                           New XSP.clsExcel.PosInfo(CInt(posTo), cnt)), format)
        Catch ex As Exception
            Throw
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' データテーブルを２次元配列化
    ''' </summary>
    ''' <param name="dt">同期対象データテーブル</param>
    ''' <returns>2次元配列</returns>
    ''' <remarks></remarks>
    Private Function cnvDt2Ary(ByRef dt As DataTable) As Object(,)

        'Log出力
        log(logLevel.logDBG, "cnvDt2Ary", "データテーブルを２次元配列化 Start")

        ' VB array bounds are upper indexes, so this is (Rows.Count + 1) by (Columns.Count + 1).
        ' Row 0 is the header, and the slot at column index Columns.Count is never assigned and
        ' stays Nothing.
        Dim ary(dt.Rows.Count, dt.Columns.Count) As Object
        Dim row As DataRow = Nothing
        Dim lineHeader As Boolean
        Dim colCnt, rowCnt As Integer
        Try
            'ヘッダ部を作成する
            For colCnt = 0 To Me.excelHeader.Length - 1
                ' Headers come only from excelHeader, by position. Its entries must stay in the
                ' same order and count as the SELECT list in GetSQL, or headers will sit over the
                ' wrong data.
                ary(0, colCnt) = excelHeader(colCnt)
            Next colCnt
            '各行の項目を設定する
            For rowCnt = 0 To dt.Rows.Count - 1
                row = dt.Rows(rowCnt)
                '各列の項目を設定する
                For colCnt = 0 To dt.Columns.Count - 1
                    ' lineHeader is always True here, so the test below is just "is this cell
                    ' DBNull"; DBNull cells become empty strings and other values are copied as
                    ' they are.
                    lineHeader = True
                    'セルのデータをセットする(値が取得できない場合、空白を設定する)
                    If (lineHeader = IsDBNull(row(colCnt))) Then
                        ary(rowCnt + 1, colCnt) = String.Empty
                    Else
                        ary(rowCnt + 1, colCnt) = row(colCnt)
                    End If
                Next colCnt
            Next rowCnt
            '処理正常終了時、２次元配列を返す
            Return ary
        Catch ex As Exception
            Throw
        Finally
            ' Clearing the local in Finally does not affect the caller, because Return has already
            ' captured the array reference.
            ary = Nothing
            row = Nothing
        End Try

    End Function

    ''' <summary>
    ''' データ検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelData()

        'Log出力
        log(logLevel.logDBG, "SelData", "データ検索処理 Start")

        Try
            '検索用SQL文
            Dim sql As String = Nothing

            ' Replaces dtMTI_CH with a fresh table before querying, so an earlier result is never
            ' mixed with the new one; if the query throws, the field is left holding an empty
            ' table.
            Using wDb1 As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                '検索用データグリッドリセット 
                Me.dtMTI_CH = New DataTable

                '検索用SQL 
                Call Me.GetSQL(Enum_PRCID.PRCID_SEL, sql)
                ' The ...Da calls (setSQLDa, setParamDa, setValDa, execQueryDa) are used together
                ' on the query path. The update path in UpdData uses the plain setSQL, setParam
                ' and setVal with execNonQuery instead.
                wDb1.setSQLDa(sql, False)

                'パラメータの設定を行う
                Call Me.SetSQLPara(wDb1, Enum_PRCID.PRCID_SEL)

                '検索結果　取得 
                wDb1.execQueryDa(Me.dtMTI_CH)

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 排他用データ検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelChkData() As ArrayList

        'Log出力
        log(logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "排他用検索 Start")

        ' Stays Nothing when no rows match; callers test for Nothing rather than for an empty
        ' list.
        Dim chkArr As ArrayList = Nothing

        Try
            Dim chkSql As String = Nothing
            ' Runs on its own connection outside the update transaction, so the patient list
            ' reflects the criteria at the moment of the check.
            Using wDbC1 As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                Using chkDt As New DataTable
                    '事前チェックSQLの設定
                    Call GetSQL(Enum_SQLID.SQLID_CHK, chkSql)
                    '検索用に発行SQLを設定する
                    wDbC1.setSQLDa(chkSql, False)
                    'パラメータを設定する
                    Call SetSQLPara(wDbC1, Enum_SQLID.SQLID_CHK)
                    '検索SQLを実行する
                    wDbC1.execQueryDa(chkDt)
                    ' The list is created only when the first row arrives.
                    For Each wDr As DataRow In chkDt.Rows
                        If chkArr Is Nothing Then
                            chkArr = New ArrayList
                        End If
                        ' One entry per distinct PATIENT_NO, since the CHK query uses SELECT
                        ' DISTINCT.
                        chkArr.Add(wDr.Item("PATIENT_NO").ToString)
                    Next
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try

        Return chkArr

    End Function

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UpdData() As Boolean

        'Log出力
        log(logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "データ更新処理 Start")

        '更新用SQL
        Dim sql As String = Nothing
        '更新用影響件数
        Dim updCnt As Integer = -1
        'ロック患者番号リスト取得領域
        Dim lstPatNo As ArrayList = Nothing
        '排他患者番号リスト取得領域
        Dim chkArr As ArrayList = Nothing
        'オプションSQL
        Dim addSql As String = String.Empty
        ' The result decides whether the completion message appears. It returns False on rollback
        ' (-1 affected count) or when errors were recorded after commit, True on a clean commit,
        ' and rethrows anything else. The steps run in order: collect patients matching the
        ' criteria, get those chkStartStatus reports as in process, then run the UPDATE without
        ' them.
        Try
            'DB版排他処理
            lstPatNo = SelChkData()
            'プロセス起動済み処理
            If Not lstPatNo Is Nothing Then
                ' chkStartStatus is consulted only when at least one patient matched; otherwise
                ' chkArr stays Nothing and no exclusion clause is built.
                chkArr = chkStartStatus(lstPatNo.ToArray, cmb024MAX070F010.Name, "処理中")
            End If
            '更新用DB
            Using uDb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ' Every path out of this block either commits, rolls back explicitly, or reaches
                ' the Finally rollback.
                Try
                    'トランザクション開始
                    uDb.ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)

                    '更新用SQLの取得を行う
                    Call GetSQL(Enum_PRCID.PRCID_UPD, sql)

                    '起動中患者を検索対象から除外する
                    If (Not chkArr Is Nothing) Then
                        '配列分追加を行う
                        For wCnt As Integer = 0 To chkArr.Count - 1
                            'フラグによる処理
                            Select Case True
                                ' Builds the exclusion clause that fills {0} in the UPDATE
                                ' template. Three patients give " AND NOT PATIENT_NO
                                ' IN(@EXCL_PATIENT_NO0,@EXCL_PATIENT_NO1,@EXCL_PATIENT_NO2)"; one
                                ' gives " AND NOT PATIENT_NO IN(@EXCL_PATIENT_NO0)".
                                Case (wCnt = 0)
                                    addSql &= " AND NOT PATIENT_NO IN("
                                Case (wCnt > 0)
                                    addSql &= ","
                                    '単発患者条件追加
                            End Select
                            ' Only placeholder names go into the SQL text; the patient numbers
                            ' themselves are bound as parameters further down.
                            addSql &= "@EXCL_PATIENT_NO" & wCnt.ToString
                            '最後の処理となる場合、終了フラグを立てる
                            If wCnt = chkArr.Count - 1 Then
                                ' The list is closed after its last element. An empty but
                                ' non-Nothing list never enters the loop and leaves addSql empty.
                                addSql &= ")"
                            End If
                        Next
                    End If

                    ' {0} sits before any END_DT clause that GetSQL appended, so the exclusion
                    ' ends up inside the same WHERE. With addSql empty the placeholder simply
                    ' disappears.
                    sql = String.Format(sql, addSql)
                    ' The SQL text must be set before SetSQLPara and the exclusion parameters are
                    ' bound to it.
                    uDb.setSQL(sql, False)

                    'パラメータの設定を行う
                    Call SetSQLPara(uDb, Enum_PRCID.PRCID_UPD)

                    '除外患者番号のパラメータを設定する
                    If (Not chkArr Is Nothing) Then
                        ' Names and order must match the placeholders generated above, with one
                        ' STRING parameter per excluded patient.
                        For wCnt As Integer = 0 To chkArr.Count - 1
                            ' Index wCnt matches the placeholder generated for the same position
                            ' in the loop above.
                            uDb.setParam("@EXCL_PATIENT_NO" & wCnt.ToString, XCM.clsDB.Enum_dbType.STRING)
                            uDb.setVal("@EXCL_PATIENT_NO" & wCnt.ToString, chkArr(wCnt).ToString)
                        Next
                    End If

                    '更新を行う
                    updCnt = uDb.execNonQuery(False)

                    ' An affected count of -1 is treated as failure: the transaction is rolled
                    ' back and False is returned before any commit.
                    If updCnt = -1 Then
                        'ロールバック
                        uDb.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                        Return False
                    End If

                    'コミット
                    uDb.ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

                    ' Checked after the commit, so the rows are already written. UpdProc then
                    ' shows no completion message; rcvData shows the same I0006 message when a
                    ' return keyed by CST_XCM020F010_CD carries CST_RUNPROC_NAME.
                    If getErrCount() > 0 Then
                        nextErrForm(CST_RUNPROC_NAME)
                        Return False
                    End If

                    ' Zero affected rows still counts as success here.
                    Return True

                Catch ex As Exception

                    Throw

                Finally

                    'まだトランザクションが残っている場合、ロールバックする
                    If uDb.statTran Then
                        ' Catches every exit where the transaction was started but neither
                        ' committed nor rolled back, such as an exception thrown by SetSQLPara or
                        ' execNonQuery.
                        uDb.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                End Try
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="prcId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData(ByVal prcId As Integer) As Boolean

        'Log出力
        log(logLevel.logDBG, "ChkData", "入力チェック Start")
        ' Returns True only when ValidateChildren passes and no errors were added to the error
        ' list; otherwise it moves to the first error through nextErrForm and returns False.
        Dim ret As Boolean = False

        Try
            ' Control-level validation runs first; if it fails, none of the checks below run.
            If ValidateChildren() Then
                Select Case prcId
                    ' Search needs the input of the selected criterion. The address-master
                    ' criterion (rdo011) needs none.
                    Case Enum_PRCID.PRCID_SEL

                        Select Case True
                            '診療圏ラジオボタン
                            Case Me.rdo004MAX070F010.Checked
                                ' Errors use message E0016 with the criterion's caption, so the
                                ' user sees which required value is missing.
                                If String.IsNullOrEmpty(Me.cmb005MAX070F010.Text) Then
                                    Call Me.addErrList("E0016", Me.cmb005MAX070F010.Name, rdo004MAX070F010.Text, New String() {rdo004MAX070F010.Text, Nothing})
                                End If
                            '郵便番号ラジオボタン
                            Case Me.rdo007MAX070F010.Checked
                                ' Hyphens and spaces are removed first, so a mask showing only "-"
                                ' counts as empty.
                                If String.IsNullOrEmpty(Me.msk008MAX070F010.Text.Replace("-", Nothing).Trim) Then
                                    Call Me.addErrList("E0016", Me.msk008MAX070F010.Name, rdo007MAX070F010.Text, New String() {rdo007MAX070F010.Text & "(開始)", Nothing})
                                End If
                                If String.IsNullOrEmpty(Me.msk010MAX070F010.Text.Replace("-", Nothing).Trim) Then
                                    Call Me.addErrList("E0016", Me.msk010MAX070F010.Name, rdo007MAX070F010.Text, New String() {rdo007MAX070F010.Text & "(終了)", Nothing})
                                End If
                            ' The address-master criterion takes no input, so there is nothing to
                            ' check.
                            Case Me.rdo011MAX070F010.Checked
                        End Select

                        ' With the end-date filter on, both bounds are required regardless of the
                        ' criterion.
                        If Me.chk012MAX070F010.Checked Then
                            If String.IsNullOrEmpty(Me.dte013MAX070F010.Text) Then
                                Call Me.addErrList("E0016", Me.dte013MAX070F010.Name, chk012MAX070F010.Text, New String() {chk012MAX070F010.Text & "(開始)", Nothing})
                            End If
                            If String.IsNullOrEmpty(Me.dte015MAX070F010.Text) Then
                                Call Me.addErrList("E0016", Me.dte015MAX070F010.Name, chk012MAX070F010.Text, New String() {chk012MAX070F010.Text & "(終了)", Nothing})
                            End If
                        End If


                    ' Update needs a new code in cmb024 for the area and zip criteria. The
                    ' address-master update takes its codes from MTM_ADDRESS, and SetDspMode
                    ' disables cmb024 in that mode.
                    Case Enum_PRCID.PRCID_UPD
                        Select Case True
                            ' Or evaluates both sides, which makes no difference here since both
                            ' sides just read Checked properties.
                            Case Me.rdo004MAX070F010.Checked Or Me.rdo007MAX070F010.Checked
                                If String.IsNullOrEmpty(Me.cmb024MAX070F010.Text) Then
                                    Call Me.addErrList("E0016", Me.cmb024MAX070F010.Name, lbl023MAX070F010.Text, New String() {lbl023MAX070F010.Text, Nothing})
                                End If
                            ' No check is needed for the address-master criterion.
                            Case Me.rdo011MAX070F010.Checked

                        End Select
                End Select

                ' Errors collected by addErrList above, and possibly earlier ones on the same
                ' list, make the check fail.
                If Me.getErrCount > 0 Then
                    '次のエラーのフォームを取得する
                    Call Me.nextErrForm()
                Else
                    ret = True
                End If
            Else
                ' Reached when ValidateChildren fails; no error list navigation is done here.
                ret = False
            End If

        Catch ex As Exception
            Throw
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' SQL文作成
    ''' </summary>
    ''' <param name="prcId"></param>
    ''' <param name="sql"></param>
    ''' <remarks></remarks>
    Private Sub GetSQL(ByVal prcId As Integer, ByRef sql As String)

        'Log出力
        log(logLevel.logDBG, "GetSQL", "SQL文作成 Start")


        Try
            ' Picks the SQL text for a process id, with the criterion taken from the radio
            ' buttons. SetSQLPara must bind exactly the parameters used by the text chosen here.
            Select Case prcId

                ' Search and exclusion check share the same WHERE building, so SelChkData finds
                ' the patients for the same rows the search and update match.
                Case Enum_SQLID.SQLID_SEL, Enum_SQLID.SQLID_CHK

                    ' Search returns twelve display columns whose order must match excelHeader.
                    ' The LEFT JOINs keep MTI_CH rows that have no patient, department or area
                    ' row, showing NULL names that cnvDt2Ary turns into empty strings.
                    If prcId = Enum_SQLID.SQLID_SEL Then
                        sql = " SELECT " & _
                              "     MTI_CH.PATIENT_NO, " & _
                              "     MTI_CH.HSP_HISTORY_NO, " & _
                              "     MTI_CH.CH_NO, " & _
                              "     MTI_CH.BYOREKI_NO, " & _
                              "     XTI_BASICINFO.PATIENT_NM, " & _
                              "     MTI_CH.START_DT, " & _
                              "     MTI_CH.END_DT, " & _
                              "     MTM_DEPT.DEPT_NM, " & _
                              "     MTI_CH.AREA_CD, " & _
                              "     MTM_AREA.AREA_NM, " & _
                              "     MTI_CH.ZIP_CD, " & _
                              "     MTI_CH.ADDRESS_NM " & _
                              " FROM MTI_CH " & _
                              "     LEFT JOIN XTI_BASICINFO " & _
                              "         ON MTI_CH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                              "     LEFT JOIN MTM_DEPT " & _
                              "         ON MTI_CH.DEPT_CD = MTM_DEPT.DEPT_CD " & _
                              "     LEFT JOIN MTM_AREA " & _
                              "         ON MTI_CH.AREA_CD = MTM_AREA.AREA_CD "
                    Else
                        ' The exclusion check only needs distinct patient numbers.
                        sql = " SELECT " & _
                              " DISTINCT " & _
                              "   MTI_CH.PATIENT_NO " & _
                              " FROM MTI_CH " & _
                              "     LEFT JOIN MTM_AREA " & _
                              "         ON MTI_CH.AREA_CD = MTM_AREA.AREA_CD "
                    End If


                    '検索区分
                    Select Case True
                        '診療圏ラジオボタン
                        Case Me.rdo004MAX070F010.Checked
                            ' At most one WHERE is opened here. The END_DT condition below starts
                            ' with AND, so it relies on one of these three branches having run.
                            sql &= " WHERE MTI_CH.AREA_CD = @AREA_CD"
                        '郵便番号ラジオボタン
                        Case Me.rdo007MAX070F010.Checked
                            ' The bounds are compared as strings after SetSQLPara removes hyphens,
                            ' e.g. "123-4567" becomes "1234567".
                            sql &= " WHERE MTI_CH.ZIP_CD  BETWEEN @ZIP_CD_Frm " & _
                                   "    AND @ZIP_CD_To"
                        Case Me.rdo011MAX070F010.Checked
                            ' The address-master criterion selects every row with a zip code; the
                            ' UPDATE later narrows this to rows whose code differs from
                            ' MTM_ADDRESS.
                            sql &= " WHERE MTI_CH.ZIP_CD IS NOT NULL "
                    End Select

                   
                    ' Appended after the criterion condition, so both apply together.
                    If Me.chk012MAX070F010.Checked Then
                        sql &= " AND MTI_CH.END_DT  BETWEEN @END_DT_Frm " & _
                               "    AND @END_DT_To"
                    End If

                ' Each UPDATE template ends in {0}, which UpdData replaces with the exclusion
                ' clause or with nothing. Every template also sets LASTUPDUSER_CD and LASTUPD_DT.
                Case Enum_SQLID.SQLID_UPD
                    Select Case True
                        ' Moves every row from the old code (@AREA_CD_Bfr, the search combo) to
                        ' the new one (@AREA_CD_Aft, cmb024).
                        Case Me.rdo004MAX070F010.Checked
                            sql = " UPDATE MTI_CH " & _
                                  " SET " & _
                                  "     MTI_CH.AREA_CD = @AREA_CD_Aft, " & _
                                  "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "	    LASTUPD_DT = @LASTUPD_DT" & _
                                  " WHERE " & _
                                  "     MTI_CH.AREA_CD = @AREA_CD_Bfr {0}"
                        ' Sets the new code on every row whose zip falls in the range, whatever
                        ' its current code.
                        Case Me.rdo007MAX070F010.Checked
                            sql = " UPDATE MTI_CH " & _
                                  " SET " & _
                                  "     MTI_CH.AREA_CD = @AREA_CD_Aft, " & _
                                  "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "	    LASTUPD_DT = @LASTUPD_DT" & _
                                  " WHERE " & _
                                  "     MTI_CH.ZIP_CD " & _
                                  "         BETWEEN @ZIP_CD_Frm " & _
                                  "        AND @ZIP_CD_To {0}"
                        Case Me.rdo011MAX070F010.Checked
                            ' Copies AREA_CD from MTM_ADDRESS by zip code, updating only rows
                            ' whose code differs. GROUP BY reduces MTM_ADDRESS to distinct
                            ' (ZIP_CD, AREA_CD) pairs before the join. No @AREA_CD_Aft is used
                            ' here.
                            sql = " UPDATE MTI_CH " & _
                                  " SET " & _
                                  "     MTI_CH.AREA_CD = MTM_ADDRESS.AREA_CD, " & _
                                  "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "	    LASTUPD_DT = @LASTUPD_DT" & _
                                  " FROM MTI_CH " & _
                                  "     INNER JOIN " & _
                                  "         (SELECT " & _
                                  "             MTM_ADDRESS.ZIP_CD," & _
                                  "             MTM_ADDRESS.AREA_CD " & _
                                  "          FROM MTM_ADDRESS " & _
                                  "          WHERE " & _
                                  "             MTM_ADDRESS.ZIP_CD IS NOT NULL " & _
                                  "          GROUP BY " & _
                                  "             MTM_ADDRESS.ZIP_CD, " & _
                                  "             MTM_ADDRESS.AREA_CD) AS MTM_ADDRESS " & _
                                  "     ON " & _
                                  "         MTI_CH.ZIP_CD = MTM_ADDRESS.ZIP_CD " & _
                                  " WHERE " & _
                                  "     MTI_CH.AREA_CD <> MTM_ADDRESS.AREA_CD " & _
                                  " {0}"
                    End Select


                    ' Added after {0}, so String.Format in UpdData places the exclusion clause
                    ' ahead of this date condition.
                    If Me.chk012MAX070F010.Checked Then
                        sql &= " AND MTI_CH.END_DT  BETWEEN @END_DT_Frm " & _
                           "    AND @END_DT_To"
                    End If
            End Select
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' SQLパラメータ設定処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="prcId"></param>
    ''' <remarks></remarks>
    Private Sub SetSQLPara(ByRef db As XCM.clsDB, ByVal prcId As Integer)


        'Log出力
        Call log(logLevel.logDBG, "SetSQLPara", "SQLパラメータ設定 Start")

        ' Binds the values for the SQL chosen by GetSQL. Query paths use setParamDa and setValDa,
        ' while the update path uses setParam and setVal on the connection that runs the UPDATE.
        Dim wFunc As XSP.clsCom = Nothing
        Dim buf() As String

        Try

            wFunc = New XSP.clsCom

            ' Each branch must declare exactly the placeholders present in the matching GetSQL
            ' text.
            Select Case prcId
                ' Search and exclusion check bind the same parameters because they share the same
                ' WHERE.
                Case Enum_SQLID.SQLID_SEL, Enum_SQLID.SQLID_CHK
                    Select Case True
                        Case Me.rdo004MAX070F010.Checked
                            ' The combo's Text is bound as the area code.
                            db.setParamDa("@AREA_CD", XCM.clsDB.Enum_dbType.STRING)
                            db.setValDa("@AREA_CD", Me.cmb005MAX070F010.Text)
                        Case Me.rdo007MAX070F010.Checked
                            ' getFromToValue gets both hyphen-free bounds, and its two-element
                            ' result supplies the lower and upper values in that order.
                            buf = wFunc.getFromToValue(Me.msk008MAX070F010.Text.Replace("-", Nothing), Me.msk010MAX070F010.Text.Replace("-", Nothing))
                            db.setParamDa("@ZIP_CD_Frm", XCM.clsDB.Enum_dbType.STRING)
                            db.setParamDa("@ZIP_CD_To", XCM.clsDB.Enum_dbType.STRING)
                            db.setValDa("@ZIP_CD_Frm", buf(0))
                            db.setValDa("@ZIP_CD_To", buf(1))
                        ' The address-master criterion uses no parameters in its WHERE.
                        Case Me.rdo011MAX070F010.Checked
                    End Select


                    ' Both dates are declared as DATE and filled from getFromToValue's two-element
                    ' result.
                    If Me.chk012MAX070F010.Checked Then
                        buf = wFunc.getFromToValue(Me.dte013MAX070F010.Text, Me.dte015MAX070F010.Text)
                        db.setParamDa("@END_DT_Frm", XCM.clsDB.Enum_dbType.DATE)
                        db.setParamDa("@END_DT_To", XCM.clsDB.Enum_dbType.DATE)
                        db.setValDa("@END_DT_Frm", buf(0))
                        db.setValDa("@END_DT_To", buf(1))
                    End If

                ' Binding happens after UpdData has set the SQL text and before the exclusion
                ' parameters are added.
                Case Enum_SQLID.SQLID_UPD
                    Select Case True
                        Case Me.rdo004MAX070F010.Checked
                            ' The old code comes from the search combo and the new one from
                            ' cmb024.
                            db.setParam("@AREA_CD_Bfr", XCM.clsDB.Enum_dbType.STRING)
                            db.setParam("@AREA_CD_Aft", XCM.clsDB.Enum_dbType.STRING)
                            db.setVal("@AREA_CD_Bfr", Me.cmb005MAX070F010.Text)
                            db.setVal("@AREA_CD_Aft", Me.cmb024MAX070F010.Text)
                        ' The zip range is rebuilt from the same inputs as the search, so the
                        ' update covers the rows that were searched.
                        Case Me.rdo007MAX070F010.Checked
                            buf = wFunc.getFromToValue(Me.msk008MAX070F010.Text.Replace("-", Nothing), Me.msk010MAX070F010.Text.Replace("-", Nothing))
                            db.setParam("@AREA_CD_Aft", XCM.clsDB.Enum_dbType.STRING)
                            db.setParam("@ZIP_CD_Frm", XCM.clsDB.Enum_dbType.STRING)
                            db.setParam("@ZIP_CD_To", XCM.clsDB.Enum_dbType.STRING)
                            db.setVal("@AREA_CD_Aft", Me.cmb024MAX070F010.Text)
                            db.setVal("@ZIP_CD_Frm", buf(0))
                            db.setVal("@ZIP_CD_To", buf(1))
                        Case Me.rdo011MAX070F010.Checked
                    End Select

                    If Me.chk012MAX070F010.Checked Then
                        buf = wFunc.getFromToValue(Me.dte013MAX070F010.Text, Me.dte015MAX070F010.Text)
                        db.setParam("@END_DT_Frm", XCM.clsDB.Enum_dbType.DATE)
                        db.setParam("@END_DT_To", XCM.clsDB.Enum_dbType.DATE)
                        db.setVal("@END_DT_Frm", buf(0))
                        db.setVal("@END_DT_To", buf(1))
                    End If
                    ' Audit columns used by all three UPDATE templates: the login id, and the
                    ' current time as the update timestamp.
                    db.setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.STRING)
                    db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)

            End Select
        Catch ex As Exception
            Throw
        Finally
            wFunc = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 画面モード切替
    ''' </summary>
    ''' <param name="prcId"></param>
    ''' <remarks></remarks>
    Private Sub SetDspMode(ByVal prcId As Integer)

        'Log出力
        log(logLevel.logDBG, "SetDspMode", "画面モード切替 Start")

        Try
            ' Switches between search input and update mode. SEL enables pnl001 and disables
            ' pnl017 and pnl022; UPD does the opposite when the last search found rows.
            Select Case prcId
                ' Focus goes to the first input of the selected criterion; address master has
                ' none, so focus is left as it is.
                Case Enum_PRCID.PRCID_SEL
                    Me.pnl001MAX070F010.Enabled = True
                    Me.pnl017MAX070F010.Enabled = False
                    Me.pnl022MAX070F010.Enabled = False

                    ' Exactly one criterion radio is expected to be checked.
                    Select Case True
                        Case Me.rdo004MAX070F010.Checked
                            Me.cmb005MAX070F010.Select()
                        Case Me.rdo007MAX070F010.Checked
                            Me.msk008MAX070F010.Select()
                        Case Me.rdo011MAX070F010.Checked

                    End Select

                Case Enum_PRCID.PRCID_UPD
                    ' lbl019 holds the count formatted as "#,##0", e.g. "1,234"; CLng parses it
                    ' back to 1234. An empty label or a count of zero falls back to search mode
                    ' through a recursive call.
                    If String.IsNullOrEmpty(Me.lbl019MAX070F010.Text) OrElse CLng(Me.lbl019MAX070F010.Text) <= 0 Then
                        Call SetDspMode(Enum_PRCID.PRCID_SEL)
                    Else
                        Me.pnl001MAX070F010.Enabled = False
                        Me.pnl017MAX070F010.Enabled = True
                        Me.pnl022MAX070F010.Enabled = True
                        ' cmb024 stays disabled for the address-master criterion, because that
                        ' update takes new codes from MTM_ADDRESS.
                        Me.cmb024MAX070F010.Enabled = Not Me.rdo011MAX070F010.Checked
                        ' Focus goes to the Excel button, so exporting the found rows is the first
                        ' offered action.
                        Me.btn021MAX070F010.Select()
                    End If


            End Select
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 入力項目クリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearInput()

        'Log出力
        log(logLevel.logDBG, "ClearInput", "入力項目クリア Start")

        Try
            ' Restores the criteria group and search button, empties every input, and sets
            ' DateValue to Date.MinValue for both date fields. dtMTI_CH is left as it is.
            Me.grp003MAX070F010.Enabled = True
            Me.btn016MAX070F010.Enabled = True
            Me.cmb005MAX070F010.Text = Nothing
            Me.msk008MAX070F010.Text = Nothing
            Me.msk010MAX070F010.Text = Nothing
            Me.dte013MAX070F010.DateValue = Date.MinValue
            Me.dte015MAX070F010.DateValue = Date.MinValue
            Me.cmb024MAX070F010.Text = Nothing

            ' The end state is the area-code criterion, the same as after Load.
            Me.rdo007MAX070F010.Checked = True
            Me.rdo004MAX070F010.Checked = True
            Me.chk012MAX070F010.Checked = False
            ' An empty count makes the screen return to search mode under SetDspMode's rule.
            Me.lbl019MAX070F010.Text = Nothing
            ' Search mode re-enables the criteria panel and disables the update panels.
            Call SetDspMode(Enum_PRCID.PRCID_SEL)
        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' 戻り処理
    ''' </summary>
    ''' <param name="ret">戻り値(キャンセル、OK)</param>
    ''' <param name="de">子フォームから渡されたデータ</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        'Log出力
        log(logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "戻り処理 Start")

        Try
            ' Handles results returned from child forms; only the key CST_XCM020F010_CD is acted
            ' on.
            Select Case de.Key
                Case Me.CST_XCM020F010_CD
                    ' Shows the update-complete message when the returned value is
                    ' CST_RUNPROC_NAME, the name UpdData passes to nextErrForm after a commit with
                    ' recorded errors.
                    If (Not de.Value Is Nothing) AndAlso de.Value.ToString = Me.CST_RUNPROC_NAME Then
                        Call Me.showMsg("I0006", New String() {"更新", Nothing})
                    End If

            End Select
        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SelProc()

        'Log出力
        log(logLevel.logDBG, "SelProc", "検索処理 Start")


        Try
            Dim retCnt As Integer
            ' Nothing is searched, and the display mode is left unchanged, when validation fails.
            If ChkData(Enum_PRCID.PRCID_SEL) Then
                '検索を行う
                retCnt = 0
                Call SelData()
                ' Guards against dtMTI_CH being Nothing, which FormClosing sets.
                If Not Me.dtMTI_CH Is Nothing Then retCnt = Me.dtMTI_CH.Rows.Count
                ' The formatted count here is parsed again by SetDspMode to choose the mode.
                lbl019MAX070F010.Text = retCnt.ToString("#,##0")
                ' Zero rows show message I0001 and keep search mode; any rows switch to update
                ' mode.
                If retCnt = 0 Then
                    '戻り値が０件の場合、対象データ無しメッセージを表示する
                    Me.showMsg("I0001", New String() {"検索", Nothing})
                    Call SetDspMode(Enum_PRCID.PRCID_SEL)
                Else
                    ' Update mode locks the criteria panel, so a later update uses the criteria of
                    ' the search just run.
                    Call SetDspMode(Enum_PRCID.PRCID_UPD)
                End If
            End If

        Catch ex As Exception
            Throw

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub UpdProc()

        'Log出力
        log(logLevel.logDBG, "UpdProc", "更新処理 Start")

        ' Validates, asks for confirmation with Q0005 and only then writes. "No" or a validation
        ' failure ends without touching the database.
        Try
            '入力チェックを行う
            If Not ChkData(Enum_PRCID.PRCID_UPD) Then
                'エラーがある場合、処理を抜ける
                Exit Sub
            End If

            '確認メッセージ「処理を開始しますか？（　はい　：　いいえ　）」を表示する
            If Me.confMsg("Q0005", New String() {"更新", Nothing}) <> MsgBoxResult.Yes Then
                '"いいえ"の場合、処理を抜ける
                Exit Sub
            End If

            '更新処理を行う
            If Me.UpdData() Then
                ' Shown only for a clean commit. After an update the screen stays in update mode
                ' and dtMTI_CH still holds the rows as they were before it.
                Call Me.showMsg("I0006", New String() {"更新", Nothing})
            End If


        Catch ex As Exception
            Throw

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Ｆ７キー押下時処理
    ''' </summary>
    ''' <returns>True:処理終了 False:処理中断</returns>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean

        Call log(logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            ' F7 does nothing while the update button is disabled, yet still returns True.
            If Not btn026MAX070F010.Enabled Then
                Return True
            End If

            ' Same path as the update button, including validation and confirmation.
            Call UpdProc()

            ' True is returned whether or not the update ran or succeeded; exceptions from UpdProc
            ' propagate to the caller.
            Return True

        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Ｆ１１キー押下時処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F11KeyProc() As Boolean

        Call log(logLevel.logNML, "F11KeyProc", "Ｆ１１キー押下 Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            ' F11 does nothing while the search button is disabled, yet still returns True.
            If Not btn016MAX070F010.Enabled Then
                Return True
            End If

            ' Same path as the search button.
            Call SelProc()

            Return True

        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function
End Class
