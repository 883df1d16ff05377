' Counts, exports and deletes rows in a fixed set of tables, each identified by an Enum_TBLID
' value, and shows each table's count in a label on the form. Each operation walks every
' Enum_TBLID name in order, gets its SQL from GetSQL, and shows the table name from tblNm on the
' message bar while it runs. SelData only counts. DelData works inside one transaction: for each
' table with rows it writes them out through exePutCsv, then deletes them, and commits only after
' the whole loop ends. lblDsp, objGetTblCls and tblNm are all indexed by the same table id, and
' the form releases them when it closes.
Imports XCM
Imports XSP

Partial Public Class MAX050F010
    Inherits MAX.MAX000F010

    ''' <summary>
    ''' Fills lblDsp so that each table id indexes its own label. Slot 0 is Nothing, so id 1 maps to
    ''' lbl006MAX050F010 and id 2 maps to lbl008MAX050F010.
    ''' </summary>
    Private Sub MAX050F010_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        log(clsSysMst.logLevel.logNML, "MAX050F010_Load", "矛盾データ削除画面＿初期設定 Start")

        Try
            '要素の数を変更
            lblDsp = {Nothing, _
                      lbl006MAX050F010, _
                      lbl008MAX050F010, _
                      lbl010MAX050F010, _
                      lbl012MAX050F010, _
                      lbl014MAX050F010, _
                      lbl016MAX050F010, _
                      lbl018MAX050F010, _
                      lbl020MAX050F010, _
                      lbl022MAX050F010, _
                      lbl024MAX050F010, _
                      lbl026MAX050F010, _
                      lbl029MAX050F010, _
                      lbl031MAX050F010, _
                      lbl033MAX050F010, _
                      lbl035MAX050F010, _
                      lbl037MAX050F010, _
                      lbl039MAX050F010, _
                      lbl041MAX050F010, _
                      lbl043MAX050F010, _
                      lbl045MAX050F010, _
                      lbl047MAX050F010, _
                      lbl049MAX050F010}

        Catch ex As Exception
            ' Reports the error and then calls CancelProc. If lblDsp is left unset, SelData and
            ' DelData would fail at their first label update.
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the shared closing logic. The Finally then drops the references to objGetTblCls,
    ''' csvFilNm, tblNm and the labels, whether or not that logic failed.
    ''' </summary>
    Private Sub MAX050F010_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "MAX050F010_FormClosing", "矛盾データ削除画面＿閉じる Start")

        Try
            FormClosingProc(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            objGetTblCls = Nothing
            csvFilNm = Nothing
            tblNm = Nothing
            lblDsp = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs the search under a wait cursor, and the Finally restores the default cursor even if the
    ''' search throws.
    ''' </summary>
    Private Sub btn001MAX050F010_Click(sender As System.Object, e As System.EventArgs) Handles btn001MAX050F010.Click
        log(clsSysMst.logLevel.logNML, "btn001MAX050F010_Click", "確認ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            'データ検索処理
            SelProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' データ検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelData()
        ' Counts the rows in each table and writes the count to that table's label. It stops at
        ' the first table whose count query returns no row (-1), so later labels keep their old
        ' text. Errors are rethrown, and the Finally always clears the message bar.
        log(clsSysMst.logLevel.logDBG, "SelData", "データ検索処理 Start")

        Dim findTEMP As Integer = -1
        Dim enum_list As ArrayList = Nothing

        Try
            enum_list = New ArrayList

            'DB接続クラスの共通インスタンスを取得します。
            'このやり方(using (dbコネクションインスタンス取得)を使用した場合
            'DB接続クラスインスタンス解放時に トランザクション処理で問題が発生する可能性が考えられます。
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' Names are read in declaration order and parsed back into values. Each value is
                ' then used as the index into tblNm and lblDsp.
                Dim enumArr As String() = [Enum].GetNames(GetType(Enum_TBLID))
                Dim enumName As String
                Dim enumCd As Enum_TBLID
                For Each enumName In enumArr
                    enumCd = CType([Enum].Parse(GetType(Enum_TBLID), enumName), Enum_TBLID)

                    ' The Refresh calls repaint the bar and labels right away, because this
                    ' synchronous loop holds the UI thread until it ends.
                    showMsgBar("I0015", frmBase.Enum_MsgIcon.None, tblNm(enumCd), Nothing)
                    sst001frmBase.Refresh()

                    '対象データ件数取得処理
                    findTEMP = GetSelData(db, enumCd)
                    If findTEMP = -1 Then
                        Exit Sub
                    End If

                    ' The count is converted to text implicitly, so 12 becomes "12".
                    lblDsp(enumCd).Text = findTEMP
                    lblDsp(enumCd).Refresh()

                Next enumName
            End Using

        Catch ex As Exception
            Throw
        Finally
            '開いているメッセージ子画面を解放します。
            clearMsgBar()
            sst001frmBase.Refresh()
            If Not enum_list Is Nothing Then
                enum_list.Clear()
            End If
            enum_list = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 対象データ件数取得処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="tblId"></param>
    ''' <remarks></remarks>
    Private Function GetSelData(ByRef db As clsDB, ByVal tblId As Integer) As Integer
        ' Runs the count SQL for one table and returns DATACOUNT from the first row; a row with
        ' DATACOUNT 5 gives 5. If the query returns no rows, the result stays -1, and both callers
        ' take that as the signal to stop.
        log(clsSysMst.logLevel.logDBG, "GetSelData", "データ検索SQL実行処理 Start")

        Dim objData As ArrayList = Nothing
        Dim ret As Integer = -1

        Try
            objData = New ArrayList

            db.setSQL(GetSQL(1, tblId), False)

            '条件のデータを取得
            If db.execQuery(GetType(datMAX050F010_Rec), objData, False) > 0 Then
                Dim rec As datMAX050F010_Rec = objData(0)
                ret = rec.DATACOUNT
            End If

            Return ret
        Catch ex As Exception
            Throw
        Finally
            If Not objData Is Nothing Then
                objData.Clear()
            End If
            objData = Nothing
        End Try
    End Function

    ''' <summary>
    ''' データ削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelData()
        ' Counts, exports and deletes for every table inside a single transaction on one
        ' connection. Exit Sub still runs the Finally below, so an early stop (a count of -1, or
        ' -1 from CsvData or ExeDelData) skips the commit. The open transaction is then rolled
        ' back, which undoes the deletes made for earlier tables.
        log(clsSysMst.logLevel.logDBG, "DelData", "データ削除処理 Start")

        Dim findCNT As Integer

        Try
            'DB接続クラスの共通インスタンスを取得します。
            'このやり方(using (dbコネクションインスタンス取得)を使用した場合
            'DB接続クラスインスタンス解放時に トランザクション処理で問題が発生する可能性が考えられます。
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    'トランザクション処理開始
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                    Dim enumArr As String() = [Enum].GetNames(GetType(Enum_TBLID))
                    Dim enumName As String
                    Dim enumCd As Enum_TBLID
                    For Each enumName In enumArr
                        enumCd = CType([Enum].Parse(GetType(Enum_TBLID), enumName), Enum_TBLID)

                        ' Reset for each table so that no count from an earlier table is reused.
                        findCNT = 0

                        showMsgBar("I0015", frmBase.Enum_MsgIcon.None, tblNm(enumCd), Nothing)
                        sst001frmBase.Refresh()

                        '対象データ件数取得処理
                        findCNT = GetSelData(db, enumCd)
                        If findCNT = -1 Then
                            Exit Sub
                        End If

                        lblDsp(enumCd).Text = findCNT
                        lblDsp(enumCd).Refresh()

                        ' Tables with zero rows are skipped. For all other tables, the rows are
                        ' exported before they are deleted, and both steps run in the same
                        ' transaction.
                        If findCNT > 0 Then

                            'CSVデータ出力
                            If CsvData(db, enumCd) = -1 Then
                                Exit Sub
                            End If

                            If ExeDelData(db, enumCd) = -1 Then
                                Exit Sub
                            End If
                        End If

                    Next enumName

                    'コミット処理
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                Catch ex As Exception
                    Throw

                Finally
                    'トランザクションIDが設定されていれば、ロールバック処理を実行します。
                    '※トランザクションIDの制御は処理中にて行って下さい。
                    If db.statTran() Then
                        ' Runs on every exit path. After an early Exit Sub or an exception the
                        ' commit has not run, so any transaction still open is rolled back here.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                    '開いているメッセージ子画面を解放します。
                    clearMsgBar()
                    sst001frmBase.Refresh()
                End Try
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ削除SQL実行処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="tblId"></param>
    ''' <remarks></remarks>
    Private Function ExeDelData(ByRef db As clsDB, ByVal tblId As Integer) As Integer
        ' Runs the delete SQL for one table and returns what execNonQuery returns; DelData stops
        ' and rolls back when that value is -1. The debug line, such as "3 => 12", prints only
        ' when a debugger is attached.
        log(clsSysMst.logLevel.logDBG, "ExeDelData", "データ削除SQL実行処理 Start")

        Dim retu As Integer = -1

        Try
            db.setSQL(GetSQL(3, tblId), False)

            retu = db.execNonQuery(False)

            If Debugger.IsAttached Then Debug.Print(String.Format("{0} => {1}", tblId, retu))

            Return retu
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' CSVデータ取得処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="tblId"></param>
    ''' <remarks></remarks>
    Private Function CsvData(ByRef db As clsDB, ByVal tblId As Integer) As Integer
        ' Reads the table's rows as instances of the class held in objGetTblCls for that table id,
        ' then passes the list and the same class to exePutCsv. It returns the query result, so a
        ' result of 0 writes nothing and does not stop DelData; only -1 does.
        log(clsSysMst.logLevel.logDBG, "CsvData", "CSVデータ取得処理 Start")

        Dim objData As ArrayList = Nothing
        Dim ret As Integer = -1

        Try
            objData = New ArrayList

            db.setSQL(GetSQL(2, tblId), False)

            '条件のデータを取得
            ret = db.execQuery(objGetTblCls(tblId), objData, False)

            If ret > 0 Then
                'データ取得成功時、CSVファイルにデータ書込み処理
                exePutCsv(tblId, objData, objGetTblCls(tblId))
            End If

            Return ret
        Catch ex As Exception
            Throw
        Finally
            If Not objData Is Nothing Then
                objData.Clear()
            End If
            objData = Nothing
        End Try
    End Function

    ''' <summary>
    ''' SQL文作成
    ''' </summary>
    ''' <param name="prcId"></param>
    ''' <param name="tbl"></param>
    ''' <remarks></remarks>
    Private Function GetSQL(prcId As Integer, tbl As Integer) As String
        ' Picks the prepared SQL for a table by operation: 1 takes selSql (count), 2 takes csvSql
        ' (export rows) and 3 takes delSql (delete), each indexed by table id. Any other prcId
        ' falls through the Select Case, and the function returns Nothing.
        log(clsSysMst.logLevel.logDBG, "GetSQL", "SQL文作成 Start")

        Try
            Select Case prcId

                Case 1
                    Return selSql(tbl)

                Case 2
                    Return csvSql(tbl)

                Case 3
                    Return delSql(tbl)

            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
