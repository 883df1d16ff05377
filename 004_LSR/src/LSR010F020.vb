' Shows the saved search conditions for the current user and one search number, and reports back
' to the owning form whether the user chose to restore them. Load queries the condition rows and
' binds them to the list box. The restore button sets the execute flag. The close button and F12
' clear it. Every close path goes through FormClosing. There the table is released, the freeze is
' lifted, and the owner's backForm receives OK or RETRY together with this form's name and the
' search number.
Imports XCM

Public Class LSR010F020
    Inherits LSR000F010

    ''' <summary>
    ''' Column name shared by the SELECT list and the list box DisplayMember, so the two must stay
    ''' identical for the rows to show text.
    ''' </summary>
    Private Const C_SQL_CNT As String = "SQL_CNT"           '検索コンディション
    ''' <summary>
    ''' Set once in the constructor; it drives the query and is also handed back to the owner as the
    ''' value of the return entry.
    ''' </summary>
    Private piSearch_No As Integer    '検索No
    ''' <summary>
    ''' Only the restore button sets this to True; every other way of closing leaves or puts it at
    ''' False, which the owner receives as RETRY.
    ''' </summary>
    Private pbExecute As Boolean = False       '検索実行フラグ
    ''' <summary>
    ''' Bound as the list box data source for the life of the form and disposed in FormClosing.
    ''' </summary>
    Private pdtSearchCntInfo As DataTable   '検索コント情報テーブル

    '****************************************************************************
    '* メソッド名    : LSR010F020
    '* 
    '* 機能          : コンストラクタ
    '*               : 検索番号を受け取り、初期化を行う。
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Public Sub New(iSearch_No As Integer)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        piSearch_No = iSearch_No

    End Sub

    '****************************************************************************
    '* メソッド名    : LSR010F020_Load
    '* 
    '* 機能          : フォームが開いた時の処理
    '*               : 
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub LSR010F020_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any failure while loading conditions is reported, the owner is flagged as cancelled and
        ' the form closes at once.
        log(clsSysMst.logLevel.logNML, "LSR010F020_Load", "フォームが開いたイベント")

        Try

            '検索条件の設定
            setCondition()

        Catch ex As Exception
            ErrorProc(ex, True)
            ' The cancel flag is set before closing, so it is already on the owner when
            ' FormClosing calls backForm with RETRY.
            CType(Me.Owner, frmBase).setCancelFlg(True)
            closeForm()
        End Try

    End Sub

    '****************************************************************************
    '* メソッド名    : LSR010F020_FormClosing
    '* 
    '* 機能          : フォームが閉じる時の処理
    '*               : 
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub LSR010F020_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim lstReturn As DictionaryEntry
        log(clsSysMst.logLevel.logNML, "LSR010F020_FormClosing", "フォームが閉じるイベント")

        Try

            ' The table can still be Nothing here when the query failed during Load.
            If Not pdtSearchCntInfo Is Nothing Then
                pdtSearchCntInfo.Dispose()
            End If

            '凍結を解除
            setCloseFlg()

            '戻り値を設定
            lstReturn = New DictionaryEntry(Name, piSearch_No)

            '実行結果により呼び出し元の表示処理を変更
            If pbExecute Then
                ' The owner must be an LSR010F010 here, while Load casts the same owner to
                ' frmBase, so it has to satisfy both casts.
                CType(Me.Owner, LSR010F010).backForm(False, frmBase.Enum_FormReturn.OK, lstReturn)
            Else
                CType(Me.Owner, LSR010F010).backForm(False, frmBase.Enum_FormReturn.RETRY, lstReturn)
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally

            ' Cleared in Finally so the reference is dropped even when backForm throws.
            pdtSearchCntInfo = Nothing

        End Try

    End Sub

    '****************************************************************************
    '* メソッド名    : btn007LSR000F010_Click
    '* 
    '* 機能          : 閉じるボタン押下処理
    '*               : 
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub btn007LSR000F010_Click(sender As Object, e As EventArgs) Handles btn007LSR000F010.Click

        log(clsSysMst.logLevel.logNML, "btn007LSR000F010_Click", "閉じるボタンクリックイベント")

        Try

            ' Closing without restoring; FormClosing will report RETRY.
            pbExecute = False

            '閉じる処理
            closeForm()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    '****************************************************************************
    '* メソッド名    : btn006LSR000F010_Click
    '* 
    '* 機能          : 検索条件復元ボタン押下処理
    '*               : 
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub btn006LSR000F010_Click(sender As Object, e As EventArgs) Handles btn006LSR000F010.Click

        log(clsSysMst.logLevel.logNML, "btn006LSR000F010_Click", "検索条件復元ボタンクリックイベント")

        Try

            ' The only place that marks the dialog as executed, making FormClosing report OK.
            pbExecute = True

            '閉じる処理
            closeForm()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    '****************************************************************************
    '* メソッド名    : setCondition
    '* 
    '* 機能          : 検索結果画面の検索条件設定
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 検索条件部分の設定を行う
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub setCondition()

        log(clsSysMst.logLevel.logDBG, "setCondition", "検索条件設定")

        Try

            lst001LSR010F020.Items.Clear()

            pdtSearchCntInfo = getSearchCntInfo(piSearch_No)

            ' Each DataRow is shown by its SQL_CNT text; the column name comes from the same
            ' constant the query selects.
            lst001LSR010F020.DisplayMember = C_SQL_CNT
            lst001LSR010F020.DataSource = pdtSearchCntInfo

            ' With zero rows the restore button is hidden, so the user can only leave through
            ' Close or F12, both reporting RETRY.
            If pdtSearchCntInfo.Rows.Count > 0 Then
                btn006LSR000F010.Visible = True
            Else
                btn006LSR000F010.Visible = False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    '****************************************************************************
    '* メソッド名    : getSearchCntInfo
    '* 
    '* 機能          : 検索内容情報取得
    '* 
    '* 戻り値        : データテーブル
    '* 
    '* 機能説明      : 検索内容を取り出す
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Function getSearchCntInfo(ByVal iSearch_No As Integer) As DataTable

        log(clsSysMst.logLevel.logDBG, "getSearchCntInfo", "検索処理検索内容情報取得")

        Dim dt As DataTable

        Try

            ' The Using block disposes the connection object even when the query throws, and also
            ' after the early Return below.
            Using db As clsDB = New clsDB(clsSysMst.ctlConfigData, False)

                With db
                    Try

                        dt = New DataTable

                        '**********************************************************************
                        '実行するSQL文を設定する
                        '**********************************************************************
                        .setSQLDa("SELECT " _
                            & " SQL_CNT " _
                            & "FROM " _
                            & "LTT_SEARCH_CNT_INFO " _
                            & "WHERE " _
                            & "USER_CD = @USER_CD  " _
                            & " AND SEARCH_NO = @SEARCH_NO " _
                            & "ORDER BY SERIAL_NO", False)

                        ' Rows are limited to the logged-in user, taken from the inherited
                        ' _userID.
                        .setParamDa("@USER_CD", XCM.clsDB.Enum_dbType.STRING)
                        .setValDa("@USER_CD", _userID)

                        .setParamDa("@SEARCH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        ' The value is passed as text for an INTEGER parameter, e.g. search number
                        ' 3 is set as "3".
                        .setValDa("@SEARCH_NO", CStr(iSearch_No))

                        '処理を実行する
                        .execQueryDa(dt)

                        ' The filled table is returned from inside Using, so the clsDB instance is
                        ' disposed before the caller binds the rows.
                        Return dt

                    Catch ex As System.Data.SqlClient.SqlException
                        Throw
                    Catch ex As Exception
                        Throw
                    End Try

                End With

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    '****************************************************************************
    '* メソッド名    : closeForm
    '* 
    '* 機能          : フォームを閉じる処理
    '*               : 
    '* 
    '* 戻り値        : 
    '* 
    '* 機能説明      : 
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Private Sub closeForm()

        log(clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")

        Try

            ' Close raises FormClosing, which is where the result is actually delivered to the
            ' owner.
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub


    '****************************************************************************
    '* メソッド名    : F12KeyProc
    '* 
    '* 機能          : F12キー押下処理
    '* 
    '* 戻り値        : True  - 完了、False - 未完了
    '* 
    '* 機能説明      : 戻る処理を実行する
    '* 
    '* 備考          : 
    '* 
    '****************************************************************************
    Public Overrides Function F12KeyProc() As Boolean

        ' Validation is switched off first so pending input checks do not hold the form open
        ' during this close.
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")

        Try

            '入力チェックを行わない設定
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable

            pbExecute = False

            '閉じる
            closeForm()

            ' True tells the caller that the F12 handling is complete.
            Return True

        Catch ex As Exception
            ' Errors are not handled here but passed to whoever invoked the F12 handling.
            Throw
        End Try

    End Function

End Class
