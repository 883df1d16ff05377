' Shows, in a grid, the error-message table handed to the constructor, as a child of the
' PRINELIN000F010 form that owns it. Load takes the owner and prepares the grid, and Shown calls
' repaint, which binds the table, hides a division column when the management item master has no
' title for it, and sets the column headers from the current row. After the first repaint, each
' selection change re-labels the division headers from the newly selected row. Closing, whether by
' the button or by F12, notifies the owner, disposes the tables and clears every reference.
Imports XCM

Public Class PRINELIN010F100

#Region "定数"

    ' 区分
    Private Const CST_CLM_KBN1 As String = "c04001PRINELIN010F100"
    ''' <summary>
    ''' Names of the two division columns in the grid; their headers and tooltips are rewritten from
    ''' row data, and repaint may hide them.
    ''' </summary>
    Private Const CST_CLM_KBN2 As String = "c05001PRINELIN010F100"

    ' No
    Private Const CST_CLM_NO As String = "c01001PRINELIN010F100"

#End Region

#Region "メンバー変数"

    ''' <summary>
    ''' Taken from Owner in Load, so the form must be shown with an PRINELIN000F010 owner for closing to
    ''' notify it.
    ''' </summary>
    Private mFrm As PRINELIN000F010

    ''' <summary>
    ''' The caller's table instance, stored by reference; the form disposes it on close, so the
    ''' caller must not use it afterwards.
    ''' </summary>
    Private dtErrMsg As DataTable
    ''' <summary>
    ''' Stays True until the first repaint in Shown has finished, so selection changes raised while
    ''' the table is being bound are ignored.
    ''' </summary>
    Private pShownFlg As Boolean = True

    ''' <summary>
    ''' Used only in repaint to read the management item list, and disposed on close.
    ''' </summary>
    Private cliPRINELIN_MNGITEM As XSP.clsLTM_MNGITEM = New XSP.clsLTM_MNGITEM

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pErrMsg As DataTable)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        dtErrMsg = pErrMsg

    End Sub

#End Region

#Region "イベントプロシージャ"

#Region "ボタン押下"

    ''' <summary>
    ''' 閉じるボタン押下
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub btn007PRINELIN000F010_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
            Handles btn007PRINELIN000F010.Click

        log(clsSysMst.logLevel.logDBG, _
            "btn007PRINELIN000F010_Click", "終了ボタン START")

        Try

            '終了ボタン処理
            Me.Close()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' フォームクロース処理
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F100_FormClosing( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles MyBase.FormClosing

        log(clsSysMst.logLevel.logDBG, _
            "PRINELIN010F100_FormClosing", "終了ボタン START")

        Try

            ' The owner calls run before any disposal; if either throws, the Catch skips the
            ' disposals, but the Finally still clears all references.
            Me.setCloseFlg()   ' クローズフラグ

            mFrm.backPRINELIN_Err()          ' LMNエラーチェック
            mFrm.backForm()             ' 呼び出し元へ通知

            '☆メモリリーク修正
            If Not (dtErrMsg Is Nothing) Then
                dtErrMsg.Dispose()
            End If
            If Not (cliPRINELIN_MNGITEM Is Nothing) Then
                cliPRINELIN_MNGITEM.Dispose()
            End If
            ' After repaint the grid's DataSource is the same DataTable as dtErrMsg.
            If Not (dgv001PRINELIN010F100.DataSource Is Nothing) Then
                CType(dgv001PRINELIN010F100.DataSource, DataTable).Dispose()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' These run even after a failure, so later events see Nothing instead of disposed
            ' objects; clearing DataSource also unbinds the grid.
            cliPRINELIN_MNGITEM = Nothing
            mFrm = Nothing
            dtErrMsg = Nothing
            dgv001PRINELIN010F100.DataSource = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F100_Load( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
            Handles MyBase.Load

        log(clsSysMst.logLevel.logDBG, _
            "PRINELIN010F100_Load", "終了ボタン START")

        Dim clsGridStyle As XSP.clsGridStyle = Nothing

        Try

            clsGridStyle = New XSP.clsGridStyle

            ' 親フォーム
            mFrm = Me.Owner

            '自動生成OFF
            dgv001PRINELIN010F100.AutoGenerateColumns = False

            'グリッド　高さ設定
            clsGridStyle.setGridHeight(dgv001PRINELIN010F100)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            clsGridStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フォームロード後処理
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F100_Shown( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
            Handles MyBase.Shown

        log(clsSysMst.logLevel.logDBG, _
            "PRINELIN010F100_Shown", "終了ボタン START")

        Try

            '画面表示処理
            repaint()

            ' Cleared only after repaint succeeds; if repaint throws, selection changes stay
            ' ignored for the life of the form.
            pShownFlg = False

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region

#Region "コントロールイベント"

    ''' <summary>
    ''' セレクションチェンジ
    ''' </summary>
    ''' <param name="sender">発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub dgv001PRINELIN010F100_SelectionChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
            Handles dgv001PRINELIN010F100.SelectionChanged

        '更新イベントの場合表示されているコントロールにのみ実行
        If Not (sender Is Nothing) AndAlso TypeOf sender Is Control _
            AndAlso CType(sender, Control).CanFocus = True Then

            log(clsSysMst.logLevel.logDBG, _
                "dgv001PRINELIN010F100_SelectionChanged", "グリッドセレクションチェンジ START")
        Else
            log(clsSysMst.logLevel.logDBG, _
                "dgv001PRINELIN010F100_SelectionChanged", "グリッドセレクションチェンジ START")
        End If

        Dim intRow As Integer = 0
        Dim currencyManager As BindingManagerBase = Nothing
        Dim rowView As DataRowView = Nothing
        Dim targetRow As DataRow = Nothing

        Try

            ' Skips the events raised while repaint binds the data, before the headers and column
            ' visibility are set.
            If (pShownFlg = True) Then
                Exit Try
            End If

            ' CurrentCell is Nothing when the grid has no rows or no selection, so there is no row
            ' to read titles from.
            If (dgv001PRINELIN010F100.CurrentCell Is Nothing) Then
                Exit Try
            End If

            intRow = dgv001PRINELIN010F100.CurrentRow.Index

            ' グリッド行インデックスが-1の場合は処理を行わない
            If (intRow <= -1) Then
                Exit Try
            End If

            '現在表示されている行情報を取得
            currencyManager = dgv001PRINELIN010F100.BindingContext( _
                dgv001PRINELIN010F100.DataSource, _
                dgv001PRINELIN010F100.DataMember)

            rowView = CType(currencyManager.Current, DataRowView)
            targetRow = rowView.Row

            If (Not dgv001PRINELIN010F100.DataSource Is Nothing) _
                AndAlso TypeOf dgv001PRINELIN010F100.DataSource Is DataTable Then

                With targetRow
                    ' Each row carries its own division titles, the short form as header and the
                    ' full form as tooltip, so selecting a row re-labels both columns.
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN1).HeaderText = .Item("ERR_DIV1TITLE_RNM").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN1).ToolTipText = .Item("ERR_DIV1TITLE").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN2).HeaderText = .Item("ERR_DIV2TITLE_RNM").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN2).ToolTipText = .Item("ERR_DIV2TITLE").ToString()
                End With

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally

            intRow = 0

        End Try

    End Sub

#End Region

#End Region

#Region "オーバーライドプロシージャ"

#Region "F12キー押下時"

    ''' <summary>
    ''' F12キー押下時
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean

        log(clsSysMst.logLevel.logDBG, _
            "F12KeyProc", "F12キークリック START")

        Try

            ' The click handler catches its own exceptions, so this returns True even when closing
            ' fails; only a failure of Focus reaches the Catch.
            btn007PRINELIN000F010.Focus()
            btn007PRINELIN000F010_Click(Me, New System.EventArgs)

            Return True

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

        Return False

    End Function

#End Region

#End Region

#Region "プロシージャ"

#Region "画面表示制御"

    ''' <summary>
    ''' 画面表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub repaint()

        log(clsSysMst.logLevel.logDBG, _
            "repaint", "画面描画 START")

        ' Layout is suspended while columns change, and the Finally always resumes it, even when
        ' the method rethrows.
        Me.SuspendLayout()

        Dim intRow As Integer = 0
        Dim dt As DataTable = Nothing
        Dim currencyManager As BindingManagerBase = Nothing
        Dim rowView As DataRowView = Nothing
        Dim targetRow As DataRow = Nothing

        Try

            ' Binding selects the first row, so when the table has rows, CurrentRow points at row
            ' 0.
            dgv001PRINELIN010F100.DataSource = dtErrMsg

            intRow = dgv001PRINELIN010F100.CurrentRow.Index
            ' グリッド行インデックスが-1の場合は処理を行わない
            If (intRow <= -1) Then
                Exit Try
            End If

            '現在表示されている行情報を取得
            currencyManager = dgv001PRINELIN010F100.BindingContext( _
                dgv001PRINELIN010F100.DataSource, _
                dgv001PRINELIN010F100.DataMember)

            rowView = CType(currencyManager.Current, DataRowView)
            targetRow = rowView.Row

            If (Not dgv001PRINELIN010F100.DataSource Is Nothing) _
                AndAlso TypeOf dgv001PRINELIN010F100.DataSource Is DataTable Then

                '管理物マスタから管理物一覧読み込み
                dt = cliPRINELIN_MNGITEM.getMngItemList()

                With CType(dgv001PRINELIN010F100.DataSource, DataTable)
                    ' Clearing the sort makes the grid show rows in the table's own order.
                    .DefaultView.Sort = Nothing
                End With

                If Not dt Is Nothing Then
                    ' A column is hidden when no master row has that title; for example, three
                    ' rows all with a null DIV2TITLE give zero matches and hide the second column.
                    ' Nothing here shows a column again, so a hidden column stays hidden on later
                    ' repaints.
                    Dim stBitDivNm1() As DataRow = dt.Select("DIV1TITLE IS NOT NULL")
                    If stBitDivNm1.Length = 0 Then
                        dgv001PRINELIN010F100.Columns(CST_CLM_KBN1).Visible = False
                    End If

                    stBitDivNm1 = dt.Select("DIV2TITLE IS NOT NULL")
                    If stBitDivNm1.Length = 0 Then
                        dgv001PRINELIN010F100.Columns(CST_CLM_KBN2).Visible = False
                    End If
                End If


                ' The initial headers come from the first row; the selection change handler
                ' updates them afterwards.
                With targetRow
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN1).HeaderText = .Item("ERR_DIV1TITLE_RNM").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN1).ToolTipText = .Item("ERR_DIV1TITLE").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN2).HeaderText = .Item("ERR_DIV2TITLE_RNM").ToString()
                    dgv001PRINELIN010F100.Columns(CST_CLM_KBN2).ToolTipText = .Item("ERR_DIV2TITLE").ToString()
                End With

            End If

        Catch ex As Exception
            ' Rethrows to the caller, Shown, which reports the error through ErrorProc.
            Throw
        Finally

            Me.ResumeLayout()

            intRow = 0

            If Not (dt Is Nothing) Then
                dt.Dispose()
            End If

            currencyManager = Nothing
            rowView = Nothing
            targetRow = Nothing
            dt = Nothing

        End Try

    End Sub

#End Region

#End Region


End Class
