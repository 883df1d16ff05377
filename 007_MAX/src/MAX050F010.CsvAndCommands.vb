' Exports records to CSV, runs this screen's search and its confirmed delete, and maps the F11 key
' to the search. exePutCsv uses reflection to read every public instance field declared on a given
' type from each record, and writes one CSV row per record. It names the file from a per-table
' name plus the plBtnTme stamp. UpdProc sets that stamp just before DelData, then totals the
' counts shown in the lblDsp labels to choose the completion message. F11KeyProc wraps SelProc in
' a wait cursor that the Finally block restores whether the search succeeds or throws.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports XSP

Partial Public Class MAX050F010
    Inherits MAX000F010

    '============================================================================
    '= 列挙体定義
    '============================================================================
    '処理ＩＤ定義
    Private Enum Enum_PRCID
        PRCID_SEL = 1                   '検索実行
        PRCID_DEL = 2                   '削除実行
    End Enum

    'SQLID定義
    Private Enum Enum_SQLID
        SQLID_SEL = 1                   '検索用
        SQLID_CSV = 2                   'CSV出力
        SQLID_DEL = 3                   '削除用
    End Enum

    '表名定義
    Private Enum Enum_TBLID
        ''' <summary>
        ''' Table IDs run from 1 to 22, while the trailing comments number the masters 00 to 21, so
        ''' each ID is its comment's number plus one; for example, master 00 is TBLID_MTIHSP = 1 and
        ''' master 21 is TBLID_MTIPATH = 22.
        ''' </summary>
        TBLID_MTIHSP = 1                '00病院マスタ
        TBLID_MTICH = 2                 '01病棟マスタ
        TBLID_MTIWARD = 3               '02病室マスタ
        TBLID_MTIDOCTOR = 4             '03複数主治医マスタ
        TBLID_MTIMEDCOST = 5            '04医事請求科マスタ
        TBLID_MTIOTHERDEPT = 6          '05他科受診マスタ
        TBLID_MTIDEATH = 7              '06死亡場所マスタ
        TBLID_MTIDISEASE = 8            '07傷病名マスタ
        TBLID_MTIOPE = 9                '08手術マスタ
        TBLID_MTIOPEDOCTOR = 10         '09手術医師マスタ
        TBLID_MTITEST = 11              '10検査マスタ
        TBLID_MTICARE = 12              '11看護必要度マスタ
        TBLID_MTIASST1 = 13             '12補助記事（白）マスタ
        TBLID_MTIASST2 = 14             '13補助記事（ピンク）マスタ
        TBLID_MTIEMERGENCY = 15         '14時間内緊急さん科マスタ
        TBLID_MTICB = 16                '15同意書事項ヘッダマスタ
        TBLID_MTICBCHILD = 17           '16同意書事項マスタ
        TBLID_MTICBCHILDSB = 18         '17同意書返答事項マスタ
        TBLID_MTILENDITM = 19           '18添付品マスタ
        TBLID_MTILEND = 20              '19添付品付与マスタ
        TBLID_MTIINSPECT = 21           '20検体検査項目マスタ
        TBLID_MTIPATH = 22              '21病理検査マスタ
    End Enum

    '============================================================================
    '= メンバ変数定義
    '============================================================================
    'CSVファイル名設定

    'ボタン時間設定

    'Object設定

    '============================================================================
    '= CSV出力
    '============================================================================
    '''********************************************************************************
    ''' <summary>
    ''' CSV出力
    ''' </summary>
    ''' <param name="tbl">表ID</param>
    ''' <param name="rec">取得データ件数</param>
    ''' <param name="typ">型情報</param>
    '''********************************************************************************
    Private Sub exePutCsv(ByVal tbl As Integer, ByVal rec As ArrayList, ByVal typ As Type)
        '*-------------------------------------------------------------------------------
        'ログ出力
        log(XCM.clsSysMst.logLevel.logDBG, "exePutCsv", "CSV出力処理 Start")
        '*-------------------------------------------------------------------------------
        '*ローカル変数定義
        '*-------------------------------------------------------------------------------
        Dim allList As ArrayList = Nothing                      'データ件数分出力リスト
        ' Holds the cells of one row; the same list is refilled for each record and copied into
        ' allList before it is cleared.
        Dim colList As ArrayList = Nothing                      'カラム分出力リスト
        Dim dsp As Object
        Dim wkStr As String = Nothing
        Dim cell As String
        ' Only members declared directly on typ are returned, so inherited fields are left out,
        ' and of these only the field members become columns.
        Dim field() As Reflection.MemberInfo = Nothing
        '*-------------------------------------------------------------------------------

        Try

            allList = New ArrayList         'データ件数分出力リスト
            colList = New ArrayList         'カラム分出力リスト

            'ファイル名設定
            wkStr = Me.csvFilNm(tbl) & plBtnTme & ".CSV"

            'フィールド取得
            field = typ.GetMembers(Reflection.BindingFlags.DeclaredOnly _
                                   Or Reflection.BindingFlags.Instance _
                                   Or Reflection.BindingFlags.Public)

            'CSVクラス
            Using objCSV As New clsCSV(wkStr, clsCSV.getCSVPath)

                'データの件数分繰り返し
                For idx As Integer = 0 To rec.Count - 1

                    'カラム数分繰り返し
                    For Each fld As System.Reflection.MemberInfo In field

                        'フィールドの場合プロパティ
                        If fld.MemberType = Reflection.MemberTypes.Field Then

                            'データ項目
                            dsp = typ.InvokeMember(fld.Name, Reflection.BindingFlags.GetField, Nothing, rec(idx), Nothing)

                            ' A null field becomes an empty cell, so every row keeps one cell per
                            ' field and the columns stay aligned.
                            If dsp Is Nothing Then
                                cell = String.Empty
                            Else
                                ' Dates are written as yyyy/MM/dd only, so any time part is
                                ' dropped; a value that carries 14:30 as its time is written with
                                ' the date alone.
                                If TypeOf dsp Is Date Then
                                    cell = Format(dsp, "yyyy/MM/dd")
                                Else
                                    ' Any other value is written with its ToString text, so
                                    ' numbers and strings appear in their default text form.
                                    cell = dsp.ToString
                                End If
                            End If

                            'カラムに追加
                            colList.Add(cell)

                        End If

                    Next

                    'データ件数分に追加
                    allList.Add(colList.Clone)
                    ' Clearing is only correct because Clone made a shallow copy first; without
                    ' the copy, every entry in allList would refer to this one list and end up
                    ' empty.
                    colList.Clear()

                Next

                'CSV出力
                objCSV.putCSV_Array(allList)

            End Using

        Catch ex As Exception
            ' Rethrows with the original stack trace; the Finally block still clears both lists on
            ' the way out.
            Throw

        Finally
            '*-------------------------------------------------------------------------------
            '終了処理
            '*-------------------------------------------------------------------------------
            dsp = Nothing

            ' Runs after both success and failure; the null checks cover the case where the Try
            ' block failed before a list was created.
            If allList IsNot Nothing Then allList.Clear()
            allList = Nothing

            If colList IsNot Nothing Then colList.Clear()
            colList = Nothing

        End Try
    End Sub

    '============================================================================
    '= 検索処理を実行します。
    '============================================================================
    '''********************************************************************************
    ''' <summary>
    ''' 検索処理を実行します。
    ''' </summary>
    '''********************************************************************************
    Protected Overrides Sub SelProc()
        '*-------------------------------------------------------------------------------
        'ログ出力
        log(XCM.clsSysMst.logLevel.logDBG, "SelProc", "検索処理 Start")
        '*-------------------------------------------------------------------------------

        Try
            '検索実行
            SelData()

            '確認メッセージ
            Call showMsg("I0006", {"確認", Nothing})

        Catch ex As Exception
            ' Rethrows unchanged, so a failed search skips the I0006 message and passes the error
            ' to the caller.
            Throw

        End Try
    End Sub

    '============================================================================
    '= 削除処理を実行します。
    '============================================================================
    '''********************************************************************************
    ''' <summary>
    ''' 削除処理を実行します。
    ''' </summary>
    '''********************************************************************************
    Protected Overrides Sub UpdProc()
        '*-------------------------------------------------------------------------------
        'ログ出力
        log(XCM.clsSysMst.logLevel.logDBG, "UpdProc", "削除処理 Start")
        '*-------------------------------------------------------------------------------

        Try

            '削除実行

            '確認メッセージ
            If confMsg("Q0005", MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, {"削除", Nothing}) = MsgBoxResult.Yes Then
                'CSV設定
                plBtnTme = Now.ToString("yyyyMMddHHmmss")

                '更新処理実行
                Call DelData()

                '削除件数カウント
                Dim dtlCnt As Integer = 0
                ' Sums the counts shown in the lblDsp labels and skips missing labels, empty text,
                ' and values of zero or less; for example, texts 3, empty, 0 and 5 give a total of
                ' 8.
                For idx As Integer = 0 To Me.lblDsp.Length - 1
                    If Me.lblDsp(idx) IsNot Nothing Then
                        If Not String.IsNullOrEmpty(Me.lblDsp(idx).Text) Then
                            ' CInt throws on text that is not numeric, which ends the method
                            ' through the Catch rethrow before any message is shown.
                            If CInt(Me.lblDsp(idx).Text) > 0 Then
                                dtlCnt = dtlCnt + CInt(Me.lblDsp(idx).Text)
                            End If
                        End If
                    End If
                Next

                ' A positive total selects message I0016 with the CSV folder path in brackets; a
                ' total of 0 selects I0006 with the delete caption instead.
                If dtlCnt > 0 Then
                    Call showMsg("I0016", {"[" & clsCSV.getCSVPath & "]", Nothing})
                Else
                    Call showMsg("I0006", {"削除", Nothing})
                End If

            End If

        Catch ex As Exception
            ' Rethrows unchanged; if the user answers No to Q0005, whose default button is the
            ' second one, the stamp is not set, DelData is not called, and no message appears.
            Throw

        Finally
            '*-------------------------------------------------------------------------------
            '必要に応じて変数、オブジェクトの解放を行う*
            '*-------------------------------------------------------------------------------

        End Try
    End Sub

    '============================================================================
    '= Ｆ１１キーイベント
    '============================================================================
    '''********************************************************************************
    ''' <summary>
    ''' Ｆ１１キーイベント
    ''' </summary>
    '''********************************************************************************
    Public Overrides Function F11KeyProc() As Boolean
        '*-------------------------------------------------------------------------------
        'ログ出力
        log(XCM.clsSysMst.logLevel.logNML, "F11KeyProc", "Ｆ１１キー押下 Start")
        '*-------------------------------------------------------------------------------

        Try
            'マウスカーソルのクリア
            Me.Cursor = Cursors.WaitCursor

            '検索処理実行
            Call SelProc()

            ' True is returned only when SelProc completes; a failure is rethrown rather than
            ' reported as False.
            Return True

        Catch ex As Exception
            ' The exception propagates, but the Finally block first puts the cursor back to the
            ' default so the form does not stay in the wait state.
            Throw

        Finally
            '*-------------------------------------------------------------------------------
            '終了処理
            '*-------------------------------------------------------------------------------
            Me.Cursor = Cursors.Default

        End Try

    End Function

End Class
