''' <summary>
''' 貸出準備明細一覧画面
''' </summary>
''' <remarks></remarks>
Partial Public Class PRINELIN010F130
    Inherits PRINELIN000F010

#Region "変数"

    ''' <summary>
    ''' Owner form, cast from Me.Owner during Load; FormClosing selects it and calls backForm on it
    ''' to hand control back, then clears it. It stays Nothing if Load fails before the cast, and
    ''' FormClosing checks for that.
    ''' </summary>
    Private m_Frm As XCM.frmBase

    '変数
    Private pValueSlipCd As String = Nothing        '伝票コード
    ''' <summary>
    ''' Result date parsed in the constructor and shown in lbl004PRINELIN010F130 as yyyy/MM/dd
    ''' during Load; it is not used in the query.
    ''' </summary>
    Private pValueResultDate As Date = Nothing
    ''' <summary>
    ''' Result user name passed in by the caller; it is only copied into lbl006PRINELIN010F130
    ''' during Load.
    ''' </summary>
    Private pValueResultUserName As String = Nothing

    ''' <summary>
    ''' Sort definitions for the grid; each header click clears them and registers one new key list
    ''' before sorting.
    ''' </summary>
    Private cliGridSort As XSP.clsGridSort                          'グリッドソートクラス
    ''' <summary>
    ''' Column layout helper. Load reads the default and per-user layouts through it, and
    ''' FormClosing writes the current layout back through exeUpdDispClm so the next Load can
    ''' restore it.
    ''' </summary>
    Private cliXTM_ITMSEL_LIST As XSP.clsXTM_ITMSEL_LIST           '項目選択クラス
    ''' <summary>
    ''' Management item master access; setColumns uses getMngItemList from it to decide which
    ''' optional columns to hide.
    ''' </summary>
    Private cliPRINELIN_MNGITEM As XSP.clsLTM_MNGITEM  '管理物管理クラス
    '項目選択用フォーム
    Private fXSP040F010 As XSP.XSP040F010 = Nothing

    '一覧
    Private colorBack As System.Drawing.Color = Nothing                     '通常行の背景色退避
    ''' <summary>
    ''' Grid default text color, captured in Load before any row styling. setBackColorGrd applies it
    ''' as the row text color, and colorBack is the background used when a row has no usable
    ''' management item color.
    ''' </summary>
    Private colorFore As System.Drawing.Color = Nothing                     '通常行の文字色退避

    '項目選択用列のDisplayIndex退避用
    Private arXTM_ITEMLIST_Mng As ArrayList = Nothing
    ''' <summary>
    ''' Layout last saved for this user (getDispClm with _userID). When it is not Nothing it takes
    ''' precedence over arXTM_ITEMLIST_Mng in Load.
    ''' </summary>
    Private arXTM_SELECTLIST_Mng As ArrayList = Nothing

    ''' <summary>
    ''' Environment value MONOBANGO. It is passed to setGridAndDispClm for column c04 and used as
    ''' that column's header and tooltip whenever the current row has no BYOREKITITLE.
    ''' </summary>
    Private pMonoBango As String = Nothing               '物番号名称
    ''' <summary>
    ''' Environment value DIV1_TITLE, the fallback title for column c02. When it is empty,
    ''' setHedderTitle uses fixed default text instead.
    ''' </summary>
    Private pDiv1 As String
    ''' <summary>
    ''' Environment value DIV2_TITLE, the fallback title for column c03, with the same empty-value
    ''' fallback as pDiv1.
    ''' </summary>
    Private pDiv2 As String
#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' Only stores the caller's values; nothing is displayed or queried until Load and Shown run.
    ''' pResultDate must be convertible by CDate, otherwise the constructor throws and no form is
    ''' created.
    ''' </summary>
    Public Sub New(ByVal pSlipCd As String, ByVal pResultDate As String, ByVal pResultUserName As String)

        InitializeComponent()

        ' Slip code that selects the detail rows: setSqlParam binds it to @SLIP_CD in getData's
        ' inner query.
        pValueSlipCd = pSlipCd
        ' CDate converts using the current culture, so the accepted text formats depend on the
        ' machine settings.
        pValueResultDate = CDate(pResultDate)
        pValueResultUserName = pResultUserName

    End Sub

#End Region

#Region "F12キー"

    ''' <summary>
    ''' F12 closes the screen through closeForm, then EndProc, then Close; the return to the owner
    ''' happens in FormClosing. No value is assigned, so the function returns False, the Boolean
    ''' default.
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean

        ' Debug log entry, written before the close begins.
        Call log(XCM.clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")

        Try
            ' closeForm rethrows whatever EndProc throws, so errors during the close end up in the
            ' ErrorProc call below.
            Call closeForm()

        Catch ex As Exception
            ' Reports the exception through ErrorProc with True; it is not rethrown.
            Call ErrorProc(ex, True)

        End Try

    End Function

#End Region

#Region "再描画"

    ''' <summary>
    ''' Refreshes the list: empties any bound table, fetches the slip's rows, binds a copy, moves
    ''' focus, then calls setBackColorGrd to apply row colors and header titles. Shown calls it
    ''' after Load has arranged the columns, so binding happens against the final column set.
    ''' </summary>
    Public Overrides Sub repaint()

        ' Debug log entry at the start of the refresh.
        Call log(XCM.clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")

        ' Holds the freshly fetched table; the Finally block disposes it whether or not binding
        ' succeeds.
        Dim dt_Main As DataTable = Nothing
        Dim pBango_Div1 As String = Nothing
        Dim pBango_Div2 As String = Nothing

        ' SuspendLayout is paired with ResumeLayout in the Finally block, so layout resumes even
        ' when the fetch throws.
        Me.SuspendLayout()
        Try


            ' On a second call the previous bound table is emptied in place. If the new query
            ' returns no rows, DataSource is not replaced, so the grid stays bound to this emptied
            ' table and shows no rows.
            If Not (dgv008PRINELIN010F130.DataSource Is Nothing) Then
                'クリア
                CType(dgv008PRINELIN010F130.DataSource, DataTable).Rows.Clear()
            End If

            'Grid設定項目
            dgv008PRINELIN010F130.AutoSize = False
            ' The grid is read-only. With AutoGenerateColumns off, only the designer columns
            ' appear, bound by DataPropertyName; the many extra query columns stay reachable
            ' through DataBoundItem for coloring and titles.
            dgv008PRINELIN010F130.ReadOnly = True
            ' AutoGenerateColumns must be set before DataSource is assigned below, or every query
            ' column would be added to the grid.
            dgv008PRINELIN010F130.AutoGenerateColumns = False

            '**********************
            '***データ取得（一覧）
            '**********************

            '対象データを取得
            dt_Main = Nothing
            ' getData returns a new table even when nothing matches, so zero rows arrive as an
            ' empty table; a database error propagates out of repaint.
            dt_Main = Me.getData(Me.pValueSlipCd)

            ' Binds only when at least one row came back. The grid gets a Copy because dt_Main
            ' itself is disposed in the Finally block.
            If Not (dt_Main Is Nothing) AndAlso 0 < dt_Main.Rows.Count Then
                'データあり
                dgv008PRINELIN010F130.DataSource = CType(dt_Main.Copy, DataTable)
                ' With data present, focus goes to the grid so the first row is current, which
                ' setBackColorGrd needs before it colors rows.
                dgv008PRINELIN010F130.Focus()
                dgv008PRINELIN010F130.Select()
            Else
                ' With no rows, focus goes to the back button btn007PRINELIN000F010 instead.
                btn007PRINELIN000F010.Focus()
                btn007PRINELIN000F010.Select()
            End If

            '取得した一覧をセット
            Call setBackColorGrd(True)


        Catch ex As Exception
            ' Rethrown without handling; the caller's catch (in Shown, for example) reports it.
            Throw

        Finally

            ' Disposing here is possible because the grid is bound to the copy made above, not to
            ' dt_Main.
            If Not (dt_Main Is Nothing) Then
                dt_Main.Dispose()
            End If
            ' Clears the local reference after disposal.
            dt_Main = Nothing
            ' Runs on both success and failure, matching SuspendLayout above.
            Me.ResumeLayout()

        End Try


    End Sub

#End Region

#Region "呼出元へデータ返却"

    ''' <summary>
    ''' Called when a screen opened from here returns. Only the item-selection screen is handled:
    ''' its instance is disposed and cleared, so the next button click builds a fresh one. Returns
    ''' from other screens are ignored.
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        ' Debug log entry when control returns from another screen.
        Call log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")

        Try

            ' The key is compared with type names, so the returning screen must put its type name
            ' into de.Key for its case to match.
            Select Case de.Key

                ' Matches returns from the XSP040F010 item-selection screen opened by
                ' exeShownXSP040F010.
                Case GetType(XSP.XSP040F010).Name
                    ' The field may already be Nothing if the screen was never opened or was
                    ' already released.
                    If Not (Me.fXSP040F010 Is Nothing) Then
                        Me.fXSP040F010.Dispose()
                        Me.fXSP040F010 = Nothing
                    End If

            End Select

        Catch ex As Exception
            ' Rethrown for the caller to handle.
            Throw

        End Try

    End Sub

#End Region

#Region "Load"
    '画面ロード

    Private Sub PRINELIN010F130_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Load sets up helpers, caches default colors, fills the header labels, applies the saved
        ' or default column layout, and finally hides optional columns that no management item
        ' uses. Data is not fetched here; Shown does that through repaint.
        Call log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F130_Load", "画面ロード START")

        ' Used only for setGridHeight and released in the Finally block.
        Dim cliGridStyle As XSP.clsGridStyle = Nothing              'グリッドスタイルクラス

        Try

            ' The helper objects are created here rather than at declaration, so they exist only
            ' once Load has run.
            cliGridStyle = New XSP.clsGridStyle()
            ' Sort helper kept in a field because every header click reuses it.
            cliGridSort = New XSP.clsGridSort()
            ' Layout helper kept for the whole form lifetime, since FormClosing uses it again to
            ' save the layout.
            cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST()
            ' Management item helper used later by setColumns.
            cliPRINELIN_MNGITEM = New XSP.clsLTM_MNGITEM()

            '***ロード時処理***
            m_Frm = CType(Me.Owner, XCM.frmBase)

            '初期表示時に設定されているデフォルト色をキャッシュ
            colorBack = dgv008PRINELIN010F130.DefaultCellStyle.BackColor
            ' Both colors are read before any row is styled, so they reflect the grid's designer
            ' defaults rather than a management item color.
            colorFore = dgv008PRINELIN010F130.DefaultCellStyle.ForeColor

            '一覧の行数設定
            cliGridStyle.setGridHeight(Me.dgv008PRINELIN010F130)

            '初期値表示
            lbl002PRINELIN010F130.Text = Me.pValueSlipCd
            ' Shows the date part only, for example 2023/04/01 for a midnight value.
            lbl004PRINELIN010F130.Text = Me.pValueResultDate.ToString("yyyy/MM/dd")
            lbl006PRINELIN010F130.Text = Me.pValueResultUserName

            '項目選択機能（DBに保存された値）
            Me.arXTM_ITEMLIST_Mng = Me.cliXTM_ITMSEL_LIST.getDispDefaultClm(Me.Name, dgv008PRINELIN010F130.Name)

            ' The value is read before setGridAndDispClm so that column c04 is registered with
            ' this title.
            Me.pMonoBango = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.MONOBANGO)
            '物番号
            Call Me.cliXTM_ITMSEL_LIST.setGridAndDispClm(Me.dgv008PRINELIN010F130, Me.arXTM_ITEMLIST_Mng, Me.c04008PRINELIN010F130.Name, Me.pMonoBango)

            ' Same pattern for column c02, using the DIV1_TITLE environment value.
            Me.pDiv1 = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DIV1_TITLE)
            '区分１
            Call Me.cliXTM_ITMSEL_LIST.setGridAndDispClm(Me.dgv008PRINELIN010F130, Me.arXTM_ITEMLIST_Mng, Me.c02008PRINELIN010F130.Name, Me.pDiv1)

            ' Same pattern for column c03, using the DIV2_TITLE environment value.
            Me.pDiv2 = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DIV2_TITLE)
            '区分２
            Call Me.cliXTM_ITMSEL_LIST.setGridAndDispClm(Me.dgv008PRINELIN010F130, Me.arXTM_ITEMLIST_Mng, Me.c03008PRINELIN010F130.Name, Me.pDiv2)


            '項目選択機能（前回表示して閉じたときに保存した値）
            Me.arXTM_SELECTLIST_Mng = Me.cliXTM_ITMSEL_LIST.getDispClm(Me.Name, dgv008PRINELIN010F130.Name, _userID)

            '項目選択でチェック付した列のみ表示
            'DisplayIndexを自動でセットする
            Select Case True

                ' Select Case True takes the first branch whose condition holds: the user's saved
                ' layout if one was loaded, otherwise the default layout, otherwise the designer
                ' order is left unchanged.
                Case Not (Me.arXTM_SELECTLIST_Mng Is Nothing)
                    ' The saved per-user layout decides column visibility and DisplayIndex.
                    Me.cliXTM_ITMSEL_LIST.setDispClm(Me.dgv008PRINELIN010F130, Me.arXTM_SELECTLIST_Mng)

                ' Reached only when no saved layout exists; the default layout read earlier is
                ' applied instead.
                Case Not (Me.arXTM_ITEMLIST_Mng Is Nothing)
                    Me.cliXTM_ITMSEL_LIST.setDispClm(Me.dgv008PRINELIN010F130, Me.arXTM_ITEMLIST_Mng)

                ' Neither list is available, so the columns keep their designer order and
                ' visibility.
                Case Else
                    'マスタデフォルト順に項目を表示
                    '（列の設定のまま）
                    'NOP
            End Select

            'データグリッドのカラム設定
            '列の全面非表示はこの関数内で行われる
            Call setColumns()

        Catch ex As Exception
            ' On any load failure: report the error, set the owner's cancel flag when an owner
            ' exists, then close with CANCEL.
            Call ErrorProc(ex, True)
            ' Owner may be Nothing, so it is checked before the cast.
            If Not (Me.Owner Is Nothing) Then
                CType(Me.Owner, XCM.frmBase).setCancelFlg(True)
            End If
            ' Closing here raises FormClosing, which still tries to save the layout and return to
            ' the owner through m_Frm.
            Call EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)

        Finally
            ' Releases the style helper reference; it is not needed after Load.
            cliGridStyle = Nothing

        End Try

    End Sub

#End Region

#Region "一覧部 ソート"

    ''' <summary>
    ''' ソート処理
    ''' </summary>
    ''' <param name="sender">DataGridView</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv008PRINELIN010F130.ColumnHeaderMouseClick

        ' Header click sorts the rows. The clicked column is the primary key; MNG_DSPORDER,
        ' BYOREKI_NO, PATIENT_NO and SERIAL_NO follow as ascending tie-breakers, and the clicked
        ' column is not repeated among them.
        Call log(XCM.clsSysMst.logLevel.logDBG, "dgv_ColumnHeaderMouseClick", "ヘッダークリック START")

        ' The wait cursor is restored in the Finally block even if sorting throws.
        Me.Cursor = Cursors.WaitCursor

        ' Key list handed to cliGridSort; it is cleared and released in the Finally block.
        Dim ArTyp As ArrayList = Nothing

        Try
            ArTyp = New ArrayList()
            ' The sender's name selects the handling branch; only dgv008PRINELIN010F130 is
            ' handled.
            Dim key As String = CType(sender, DataGridView).Name

            Select Case key
                ' Branch for this screen's list grid.
                Case dgv008PRINELIN010F130.Name

                    ' Clearing first leaves exactly one sort definition, the one for the column
                    ' clicked now.
                    Me.cliGridSort.Clear()

                    '主ソートキー　クリックヘッダー
                    ArTyp.Add(New DictionaryEntry(CStr(Me.dgv008PRINELIN010F130.Columns(e.ColumnIndex).DataPropertyName), XSP.clsGridSort.Enum_SortType.NONE))
                    '副ソートキー
                    '表示順
                    ArTyp.Add(New DictionaryEntry("MNG_DSPORDER", XSP.clsGridSort.Enum_SortType.ASC))
                    ' For example, clicking PATIENT_NM gives PATIENT_NM, MNG_DSPORDER, BYOREKI_NO,
                    ' PATIENT_NO, SERIAL_NO. Clicking BYOREKI_NO gives BYOREKI_NO, MNG_DSPORDER,
                    ' PATIENT_NO, SERIAL_NO, so BYOREKI_NO is not used twice.
                    If (Me.dgv008PRINELIN010F130.Columns(e.ColumnIndex).DataPropertyName <> "BYOREKI_NO") Then
                        '物番号
                        ArTyp.Add(New DictionaryEntry("BYOREKI_NO", XSP.clsGridSort.Enum_SortType.ASC))
                    End If
                    ' The same exclusion applies to PATIENT_NO when that is the clicked column.
                    If (Me.dgv008PRINELIN010F130.Columns(e.ColumnIndex).DataPropertyName <> "PATIENT_NO") Then
                        '患者番号
                        ArTyp.Add(New DictionaryEntry("PATIENT_NO", XSP.clsGridSort.Enum_SortType.ASC))
                    End If
                    '枝番
                    ArTyp.Add(New DictionaryEntry("SERIAL_NO", XSP.clsGridSort.Enum_SortType.ASC))

                    ' The definition is registered under the column Name, and SortRow looks it up
                    ' by the same Name together with the column index.
                    Call Me.cliGridSort.Add(Me.dgv008PRINELIN010F130.Columns(e.ColumnIndex).Name, ArTyp)
                    ' SortRow receives the grid itself, the column Name and the clicked column
                    ' index.
                    Call Me.cliGridSort.SortRow(Me.dgv008PRINELIN010F130, Me.dgv008PRINELIN010F130.Columns(e.ColumnIndex).Name, e.ColumnIndex)

                ' Clicks from any other grid do nothing.
                Case Else
                    'NOP

            End Select

            ' After the rows move, colors and header titles are applied again, with the titles now
            ' taken from whichever row is current after the sort.
            Call setBackColorGrd(False)

        Catch ex As Exception
            ' Sort errors are reported through ErrorProc and do not reach the grid's event
            ' dispatch.
            Call ErrorProc(ex, True)

        Finally
            ' Always restores the normal cursor, whether or not the sort succeeded.
            Me.Cursor = Cursors.Default

            ' ArTyp is Nothing only if the ArrayList constructor itself failed.
            If Not (ArTyp Is Nothing) Then
                ArTyp.Clear()
            End If
            ' Releases the local key list reference.
            ArTyp = Nothing

        End Try

    End Sub

#End Region

#Region "Shown"
    '画面表示（表示された後に発生）

    Private Sub PRINELIN010F130_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        ' Debug log entry when the form is first shown.
        Call log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F130_Shown", "画面表示 START")

        Try

            ' The data is fetched here rather than in Load, so the column layout and hidden
            ' columns are already final when the rows bind.
            Call repaint()

            'フォーカス設定
            dgv008PRINELIN010F130.Focus()
            ' Runs after repaint, so the grid takes focus even when repaint had moved it to the
            ' back button for an empty result.
            dgv008PRINELIN010F130.Select()
        Catch ex As Exception
            ' A repaint failure is reported here and leaves the form open.
            Call ErrorProc(ex, True)

        End Try

    End Sub

#End Region

#Region "btn007PRINELIN000F010ボタン"
    '前画面に戻る

    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click

        ' The back button takes the same path as F12: closeForm, then EndProc, then FormClosing.
        Call log(XCM.clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタン START")

        ' Close errors are reported here rather than rethrown.
        Try

            '終了処理
            Call closeForm()

        Catch ex As Exception
            ' Reports the exception through ErrorProc with True.
            Call ErrorProc(ex, True)

        End Try

    End Sub

#End Region

#Region "FormClosing"
    '前画面に戻る
    Private Sub PRINELIN010F130_FormClosing(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' FormClosing does all the shutdown work, whatever started the close: it saves the column
        ' layout, disposes the bound table, sets the close flag, and hands control back to the
        ' owner with CANCEL and an entry keyed by this form's Name.
        Call log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F130_FormClosing", "メモリ解放用 START")

        ' The return entry is declared outside the nested Try so both Finally blocks can use it.
        Dim returnDe As New DictionaryEntry()
        ' The outer Try guards the owner handback in the inner Finally; the outer Finally always
        ' clears the fields.
        Try
            ' The inner Try covers layout saving and table disposal; its Finally must run so the
            ' owner is resumed even if saving fails.
            Try

                '戻り値セット
                returnDe = New DictionaryEntry(Me.Name, Nothing)

                ' Persists the current column order and visibility for _userID under this form and
                ' grid name; getDispClm reads this back on the next Load.
                Call cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv008PRINELIN010F130.Name, dgv008PRINELIN010F130, {})

                ' The bound table is the copy made in repaint; DataSource is Nothing when no rows
                ' were ever bound.
                If Not (Me.dgv008PRINELIN010F130.DataSource Is Nothing) Then
                    CType(Me.dgv008PRINELIN010F130.DataSource, DataTable).Dispose()
                End If

            Catch ex As Exception
                ' Errors from saving or disposal are reported, and the close continues.
                Call ErrorProc(ex, True)

            Finally
                ' Sets the close flag before the owner is resumed below.
                Call setCloseFlg()

                ' m_Frm is Nothing when Load failed before the owner cast.
                If Not (m_Frm Is Nothing) Then
                    ' Selects the owner form before handing control back to it.
                    m_Frm.Select()
                    ' Always reports CANCEL, with an entry whose Key is Me.Name and whose Value is
                    ' Nothing, whichever way the close began.
                    m_Frm.backForm(False, XCM.frmBase.Enum_FormReturn.CANCEL, returnDe)
                End If

            End Try

        Catch ex As Exception
            ' Catches anything raised by the owner handback in the inner Finally.
            Call ErrorProc(ex, True)

        Finally
            'メモリ解放
            returnDe = Nothing
            ' From here on, fields are cleared so that nothing references the owner or the table
            ' after closing.
            m_Frm = Nothing
            ' Resets the cached background color.
            colorBack = Nothing
            ' Resets the cached text color.
            colorFore = Nothing
            ' Unbinding the grid last keeps it from referring to the table disposed above.
            dgv008PRINELIN010F130.DataSource = Nothing

        End Try

    End Sub

#End Region

#Region "btn003PRINELIN010F130ボタン"
    '表示項目(物一覧)ボタンがクリックされた

    Private Sub btn003PRINELIN010F130_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN010F130.Click

        ' Opens the item-selection screen for the list; its instance is released in rcvData when
        ' it returns.
        Call log(XCM.clsSysMst.logLevel.logDBG, "btn003PRINELIN010F130_Click", "表示項目（明細一覧）ボタンクリック START")

        Try

            ' The wait cursor is reset in the Finally block.
            Me.Cursor = Cursors.WaitCursor

            '項目選択画面呼び出し処理
            '項目選択機能
            Call exeShownXSP040F010(dgv008PRINELIN010F130, arXTM_ITEMLIST_Mng)

        Catch ex As Exception
            ' Errors from opening the selection screen are reported here.
            Call ErrorProc(ex, True)

        Finally
            ' Restores the normal cursor.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region "前画面に戻る"

    ''' <summary>
    ''' Routes every user-initiated close through EndProc with CANCEL; the actual return to the
    ''' owner happens in FormClosing.
    ''' </summary>
    Private Sub closeForm()

        ' Debug log entry before the close begins.
        Call log(XCM.clsSysMst.logLevel.logDBG, "closeForm", "終了処理 START")

        Try
            ' Close raises FormClosing synchronously, so its errors surface here first.
            Call EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)

        Catch ex As Exception
            ' Rethrown to the F12 or button handler, which reports it.
            Throw

        End Try

    End Sub

#End Region

#Region "setColumns:表示列の制御"

    ''' <summary>
    ''' Hides each optional column when no row of the management item master defines its title, or,
    ''' for the doctor column, has DOCTORDSP_FLG equal to OFF. It only ever hides columns and runs
    ''' last in Load, so it overrides the visibility set by the saved layout.
    ''' </summary>
    Private Sub setColumns()

        ' Debug log entry at the start of the column control.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setColumns", "表示列の制御 START")

        ' Management item master table; it is disposed in the Finally block.
        Dim dt_LTM_MNGITEM As DataTable = Nothing
        Dim arrDataRow() As DataRow = Nothing

        ' Errors from the master query propagate to Load, which cancels the screen.
        Try

            '***管理物情報取得（DB）***
            dt_LTM_MNGITEM = cliPRINELIN_MNGITEM.getMngItemList()

            '取得チェック
            If Not (dt_LTM_MNGITEM Is Nothing) Then

                ' DataTable.Select returns the matching rows. For example, with three management
                ' items of which one has a DIV1TITLE, one row matches and column c02 stays visible
                ' for all rows.
                arrDataRow = dt_LTM_MNGITEM.Select("DIV1TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    ' No management item has a division 1 title, so column c02 is hidden.
                    dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c03, driven by DIV2TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("DIV2TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c06, driven by DATE1TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("DATE1TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c06008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c07, driven by DATE2TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("DATE2TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c07008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c15, driven by MNGITEMCHK1TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCHK1TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c15008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c16, driven by MNGITEMCHK2TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCHK2TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c16008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c17, driven by MNGITEMCHK3TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCHK3TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c17008PRINELIN010F130.Name).Visible = False
                End If
                ' The same rule for column c18, driven by MNGITEMCHK4TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCHK4TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c18008PRINELIN010F130.Name).Visible = False
                End If
                ' The enum value is concatenated into the filter as its number. Column c08 stays
                ' visible only when at least one item has DOCTORDSP_FLG equal to OFF.
                arrDataRow = dt_LTM_MNGITEM.Select("DOCTORDSP_FLG = " & (XSP.clsLTM_MNGITEM.Enum_FLG.OFF))
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c08008PRINELIN010F130.Name).Visible = False
                End If
                ' Column c19 follows MNGITEMTEXT3TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMTEXT3TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c19008PRINELIN010F130.Name).Visible = False
                End If
                ' Column c11 follows MNGITEMCMB1TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCMB1TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c11008PRINELIN010F130.Name).Visible = False
                End If
                ' Column c12 follows MNGITEMCMB2TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMCMB2TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c12008PRINELIN010F130.Name).Visible = False
                End If
                ' Column c13 follows MNGITEMTEXT1TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMTEXT1TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c13008PRINELIN010F130.Name).Visible = False
                End If
                ' Column c14 follows MNGITEMTEXT2TITLE.
                arrDataRow = dt_LTM_MNGITEM.Select("MNGITEMTEXT2TITLE IS NOT NULL")
                If (arrDataRow.Length = 0) Then
                    dgv008PRINELIN010F130.Columns(Me.c14008PRINELIN010F130.Name).Visible = False
                End If

            End If

        Catch ex As Exception
            ' Rethrown so that Load's catch can cancel the screen.
            Throw

        Finally

            '取得チェック
            If Not (dt_LTM_MNGITEM Is Nothing) Then
                ' The master table is needed only for these checks.
                dt_LTM_MNGITEM.Dispose()
            End If
            ' Clears the local reference.
            dt_LTM_MNGITEM = Nothing
            ' Clears the filtered row array.
            arrDataRow = Nothing

        End Try

    End Sub

#End Region

#Region "setSqlParam"
    ''' <summary>
    ''' Declares the type of every parameter used by getData's SQL, then assigns its value. getData
    ''' calls it after setSQLDa and before execQueryDa; any placeholder not declared and given a
    ''' value here would be left unbound.
    ''' </summary>
    Private Sub setSqlParam(ByVal db As XCM.clsDB)

        ' Debug log entry before the parameters are set.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setSqlParam", "SQLパラメタ START")

        Try

            With db

                'パラメタ型、サイズ定義
                'WHERE
                Call .setParamDa("@SLIP_CD", XCM.clsDB.Enum_dbType.STRING)        '伝票コード
                ' Delete-flag parameter for the inner query's MAIN.DEL_FLG filter.
                Call .setParamDa("@DEL_FLG", XCM.clsDB.Enum_dbType.STRING)        '削除フラグ
                ' @LENDCMB1 to @LENDCMB4 become the DIV_CD conditions of the V, W, X and Y joins
                ' on LTM_LENDCMB.
                Call .setParamDa("@LENDCMB1", XCM.clsDB.Enum_dbType.STRING)               'LENDCMB1
                ' Used by join W for MNGITEMCMB2.
                Call .setParamDa("@LENDCMB2", XCM.clsDB.Enum_dbType.STRING)               'LENDCMB2
                ' Used by join X on C.LENDCMB1.
                Call .setParamDa("@LENDCMB3", XCM.clsDB.Enum_dbType.STRING)               'LENDCMB3
                ' Used by join Y on C.LENDCMB2.
                Call .setParamDa("@LENDCMB4", XCM.clsDB.Enum_dbType.STRING)               'LENDCMB4

                ' In getData's CASE expressions, a DIV1/DIV2 text flag equal to @DivText or
                ' @DivTextDate makes the raw division code appear as the name, and no display
                ' order is returned.
                Call .setParamDa("@DivText", XCM.clsDB.Enum_dbType.STRING)       'テキストでの入力
                ' The second text flag value accepted by the same CASE expressions.
                Call .setParamDa("@DivTextDate", XCM.clsDB.Enum_dbType.STRING)   'テキスト日付での入力
                ' Labels for VOLUMEKEY_NM: a row with a VOLUMEKEY gets the child label, and a row
                ' without one gets the parent label only if join Z found a count.
                Call .setParamDa("@VolumeParent", XCM.clsDB.Enum_dbType.STRING)        '分冊（親）
                ' Child label used when MAIN.VOLUMEKEY is not null.
                Call .setParamDa("@VolumeChildren", XCM.clsDB.Enum_dbType.STRING)      '分冊（子）


                'パラメタ値
                Call .setValDa("@SLIP_CD", pValueSlipCd)
                ' CStr on an enum yields its underlying number as text, so the string parameter
                ' carries that number.
                Call .setValDa("@DEL_FLG", CStr(XCM.clsXTI_LNDPRP_DTL.Enum_DEL_FLAG.DEL_FLG_0))
                ' Enum values KIND1 to KIND4 become the numeric strings compared with DIV_CD.
                Call .setValDa("@LENDCMB1", CStr(XCM.clsXTI_LNDPRP_DTL.Enum_KIND.KIND1))
                ' KIND2 is bound to @LENDCMB2.
                Call .setValDa("@LENDCMB2", CStr(XCM.clsXTI_LNDPRP_DTL.Enum_KIND.KIND2))
                ' KIND3 is bound to @LENDCMB3.
                Call .setValDa("@LENDCMB3", CStr(XCM.clsXTI_LNDPRP_DTL.Enum_KIND.KIND3))
                ' KIND4 is bound to @LENDCMB4.
                Call .setValDa("@LENDCMB4", CStr(XCM.clsXTI_LNDPRP_DTL.Enum_KIND.KIND4))

                ' DIV_1 flag value as text.
                Call .setValDa("@DivText", CStr(XCM.clsLTM_DIV.Enum_DIVTEXT_FLG.DIV_1))     'テキストでの入力
                ' DIV_2 flag value as text.
                Call .setValDa("@DivTextDate", CStr(XCM.clsLTM_DIV.Enum_DIVTEXT_FLG.DIV_2)) 'テキスト日付での入力
                ' The environment text is passed through unchanged and appears in the results as
                ' VOLUMEKEY_NM.
                Call .setValDa("@VolumeParent", XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.VOLUMEKEY_PARENT))     '分冊（親）
                ' Child label from the environment, also passed through unchanged.
                Call .setValDa("@VolumeChildren", XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.VOLUMEKEY_CHILD)) '分冊（子）

            End With

        Catch ex As Exception
            ' Rethrown to getData, which rethrows it as well.
            Throw

        End Try

    End Sub
#End Region

#Region "setBackColorGrd:取得した一覧データの色をGridViewに設定する"
    ''' <summary>
    ''' Refreshes the header titles, then walks every row. Each row's background comes from its
    ''' MNG_COLOR_CD_R/G/B and the text uses the cached default color; column c09 alone gets the
    ''' text color from MNGSTATUS_COLOR_CD_R/G/B. An empty grid stops right after the titles.
    ''' </summary>
    Private Sub setBackColorGrd(ByVal pRowSet As Boolean)

        ' Debug log entry at the start of the coloring.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setBackColorGrdKasidai", "貸出履歴のバックカラーをセット START")

        Dim pRed As String = Nothing
        Dim pGreen As String = Nothing
        Dim pBlue As String = Nothing
        Dim colorBackMng As System.Drawing.Color = Nothing    '管理物用カラー
        Dim colorForeMng As System.Drawing.Color = Nothing    '管理物用カラー
        ' The status text color starts as black and is reset to black for each row before the
        ' check.
        Dim colorForeMngSts As System.Drawing.Color = System.Drawing.Color.Black '管理状況用カラー
        ' Row index local; it is reset in the Finally block.
        Dim nowRowIdx As Integer = -1                         '現在の行インデックス
        ' The DataRow behind the row being colored, found through DataBoundItem.
        Dim dr_CrtRow As DataRow = Nothing                    '現在の行データ
        ' Row background for the current row; it starts as the cached default each time.
        Dim pBackBkColor As System.Drawing.Color = Nothing    '行の背景色

        Try
            '項目タイトル設定（ヘッダーのタイトルと完全一致させる）
            Call setHedderTitle()

            '選択行(一覧0行でない)
            If (Me.getCurrentRow(dgv008PRINELIN010F130) = -1) Then
                'データ無しの場合exit
                Exit Sub
            End If

            'デフォルトカラーを取得
            colorBackMng = Me.colorBack
            ' Fallback colors come from the defaults cached in Load, not from the grid's current
            ' state.
            colorForeMng = Me.colorFore

            ' Covers every grid row, visible or not.
            For nowRow As Integer = 0 To dgv008PRINELIN010F130.Rows.Count - 1

                '表示行のデータ取得
                dr_CrtRow = CType(dgv008PRINELIN010F130.Rows(nowRow).DataBoundItem, DataRowView).Row

                ' The inner loop runs once per column, but every step in it works on the whole row
                ' or on cell c09, so each pass gives the same result.
                With dgv008PRINELIN010F130
                    'セル文字列取得
                    For loopIdx As Integer = 0 To .ColumnCount - 1

                        'カラム初期化
                        pBackBkColor = colorBackMng

                        ' Status color components are read as text; DBNull becomes an empty
                        ' string.
                        With dr_CrtRow
                            pRed = .Item("MNGSTATUS_COLOR_CD_R").ToString                     '赤値
                            pGreen = .Item("MNGSTATUS_COLOR_CD_G").ToString                   '緑値
                            pBlue = .Item("MNGSTATUS_COLOR_CD_B").ToString                    '青値

                            ' All three components must be non-empty and numeric, otherwise the
                            ' default background stays. A null or non-numeric component, for
                            ' example an empty G, leaves the default background.
                            If Not String.IsNullOrEmpty(.Item("MNG_COLOR_CD_R").ToString) AndAlso IsNumeric(.Item("MNG_COLOR_CD_R").ToString) AndAlso
                                Not String.IsNullOrEmpty(.Item("MNG_COLOR_CD_G").ToString) AndAlso IsNumeric(.Item("MNG_COLOR_CD_G").ToString) AndAlso
                                Not String.IsNullOrEmpty(.Item("MNG_COLOR_CD_B").ToString) AndAlso IsNumeric(.Item("MNG_COLOR_CD_B").ToString) Then
                                ' Each component must fall in 0 to 255, or FromArgb throws an
                                ' ArgumentException that propagates out of the method.
                                pBackBkColor = System.Drawing.Color.FromArgb(CInt(.Item("MNG_COLOR_CD_R").ToString), CInt(.Item("MNG_COLOR_CD_G").ToString), CInt(.Item("MNG_COLOR_CD_B").ToString))
                            End If
                        End With

                        '行に管理物色を設定
                        Call Me.setCellColor(.Rows(nowRow), pBackBkColor, colorForeMng)

                        'RGB→システムカラー
                        ' ↓ 既定をセット
                        colorForeMngSts = System.Drawing.Color.Black
                        ' The same all-three-numeric rule for the status color. For example,
                        ' R=255, G=0, B=0 gives red text in c09, while any missing part keeps
                        ' black.
                        If Not String.IsNullOrEmpty(pRed) AndAlso IsNumeric(pRed) AndAlso
                            Not String.IsNullOrEmpty(pGreen) AndAlso IsNumeric(pGreen) AndAlso
                            Not String.IsNullOrEmpty(pBlue) AndAlso IsNumeric(pBlue) Then
                            ' Opaque color built from the three parsed components.
                            colorForeMngSts = System.Drawing.Color.FromArgb(CInt(pRed), CInt(pGreen), CInt(pBlue))
                        End If

                        ' A style on the cell overrides the row style, so only the status cell c09
                        ' differs from the row text color.
                        Call setCellForeColor(.Rows(nowRow).Cells(c09008PRINELIN010F130.Name), colorForeMngSts)


                    Next loopIdx

                End With

            Next nowRow

        Catch ex As Exception
            ' Rethrown to repaint or the sort handler.
            Throw

        Finally
            ' Clears the color locals in the Finally block.
            colorBackMng = Nothing
            colorForeMng = Nothing
            ' Resets the row index local.
            nowRowIdx = 0
            ' Releases the row reference.
            dr_CrtRow = Nothing
        End Try

    End Sub

#End Region

#Region "setCellForeColor 文字色を変える"

    ''' <summary>
    ''' Sets one cell's text color and gives it the same color when selected, so the status color
    ''' does not change when the row is selected.
    ''' </summary>
    Private Sub setCellForeColor(ByVal pCell As System.Windows.Forms.DataGridViewCell, ByVal FoColor As System.Drawing.Color)

        ' Debug log entry for the cell color change.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setCellForeColor", "セルカラー設定（管理状況の文字色を変更） START")

        Try

            '文字色設定
            pCell.Style.ForeColor = FoColor
            '選択文字色は通常と同じにする。
            pCell.Style.SelectionForeColor = FoColor


        Catch ex As Exception
            ' Rethrown to setBackColorGrd.
            Throw

        End Try

    End Sub

#End Region

#Region "setCellColor 文字、背景色を変える"

    ''' <summary>
    ''' Writes the row's DefaultCellStyle. Selection colors equal the normal ones, so a selected row
    ''' looks the same as an unselected one; cell-level styles such as c09's still take precedence.
    ''' </summary>
    Private Sub setCellColor(ByVal pRow As DataGridViewRow, ByVal BkColor As System.Drawing.Color, ByVal FoColor As System.Drawing.Color)

        ' Debug log entry for the row color change.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setCellColor", "セルカラー設定 START")

        Try
            '文字色設定
            pRow.DefaultCellStyle.ForeColor = FoColor
            '選択文字色は通常と同じにする。
            pRow.DefaultCellStyle.SelectionForeColor = FoColor

            '背景色設定
            pRow.DefaultCellStyle.BackColor = BkColor
            '選択背景色
            pRow.DefaultCellStyle.SelectionBackColor = BkColor

        Catch ex As Exception
            ' Rethrown to setBackColorGrd.
            Throw
        End Try

    End Sub
#End Region

#Region "項目タイトル設定（ヘッダーのタイトルと同じにする"
    ''' <summary>
    ''' Sets header text and tooltips. With no current cell (an empty grid) they come from
    ''' environment values or fixed defaults. Otherwise they come from the title columns of the
    ''' current row's management item, falling back per column to the same defaults when a title is
    ''' empty.
    ''' </summary>
    Private Sub setHedderTitle()

        ' Debug log entry before the titles are set.
        Call log(XCM.clsSysMst.logLevel.logDBG, "setHedderTitle", "ヘッダータイトルセット START")

        Try

            ' With no current cell, no row can supply titles, so the fixed and environment
            ' defaults are used.
            If (dgv008PRINELIN010F130.CurrentCell Is Nothing) Then

                With dgv008PRINELIN010F130

                    '項目タイトルの初期化（データ無し時にタイトル設定）
                    '区分１
                    If String.IsNullOrEmpty(pDiv1) Then
                        ' An empty or Nothing pDiv1 falls back to fixed text.
                        .Columns(Me.c02008PRINELIN010F130.Name).HeaderText = "区分１"
                    Else
                        ' The environment value for division 1 is used as the header.
                        .Columns(Me.c02008PRINELIN010F130.Name).HeaderText = pDiv1
                    End If

                    '区分２
                    If String.IsNullOrEmpty(pDiv2) Then
                        ' An empty or Nothing pDiv2 falls back to fixed text.
                        .Columns(Me.c03008PRINELIN010F130.Name).HeaderText = "区分２"
                    Else
                        ' The environment value for division 2 is used as the header.
                        .Columns(Me.c03008PRINELIN010F130.Name).HeaderText = pDiv2
                    End If

                    '物番号 
                    .Columns(Me.c04008PRINELIN010F130.Name).HeaderText = pMonoBango

                    '日付１　
                    .Columns(Me.c06008PRINELIN010F130.Name).HeaderText = "日付１"

                    '日付２　
                    .Columns(Me.c07008PRINELIN010F130.Name).HeaderText = "日付２"

                    '管理物チェック１　
                    .Columns(Me.c15008PRINELIN010F130.Name).HeaderText = "①"

                    '管理物チェック２　
                    .Columns(Me.c16008PRINELIN010F130.Name).HeaderText = "②"

                    '管理物チェック３　
                    .Columns(Me.c17008PRINELIN010F130.Name).HeaderText = "③"

                    '管理物チェック４　
                    .Columns(Me.c18008PRINELIN010F130.Name).HeaderText = "④"

                    '管理物コンボ１
                    .Columns(Me.c11008PRINELIN010F130.Name).HeaderText = "コンボ１"

                    '管理物コンボ２
                    .Columns(Me.c12008PRINELIN010F130.Name).HeaderText = "コンボ２"

                    '管理物テキスト１
                    .Columns(Me.c13008PRINELIN010F130.Name).HeaderText = "テキスト１"

                    '管理物テキスト２、３
                    .Columns(Me.c14008PRINELIN010F130.Name).HeaderText = "テキスト２"
                    ' Fixed header for the third text column.
                    .Columns(Me.c19008PRINELIN010F130.Name).HeaderText = "テキスト３"


                    '項目タイトルの初期化（データ無し時にタイトル設定）
                    '区分１
                    If String.IsNullOrEmpty(pDiv1) Then
                        ' The tooltips follow the same environment-or-fixed rule as the headers
                        ' above.
                        .Columns(Me.c02008PRINELIN010F130.Name).ToolTipText = "区分１"
                    Else
                        ' The environment value is also used as the tooltip.
                        .Columns(Me.c02008PRINELIN010F130.Name).ToolTipText = pDiv1
                    End If

                    '区分２
                    If String.IsNullOrEmpty(pDiv2) Then
                        ' Fixed tooltip when pDiv2 is empty.
                        .Columns(Me.c03008PRINELIN010F130.Name).ToolTipText = "区分２"
                    Else
                        ' The environment value for division 2 is also used as the tooltip.
                        .Columns(Me.c03008PRINELIN010F130.Name).ToolTipText = pDiv2
                    End If

                    '物番号 
                    .Columns(Me.c04008PRINELIN010F130.Name).ToolTipText = pMonoBango

                    '日付１　
                    .Columns(Me.c06008PRINELIN010F130.Name).ToolTipText = "日付１"

                    '日付２　
                    .Columns(Me.c07008PRINELIN010F130.Name).ToolTipText = "日付２"

                    '管理物コンボ１
                    .Columns(Me.c11008PRINELIN010F130.Name).ToolTipText = "管理物コンボ１"

                    '管理物コンボ２
                    .Columns(Me.c12008PRINELIN010F130.Name).ToolTipText = "管理物コンボ２"

                    '管理物テキスト１
                    .Columns(Me.c13008PRINELIN010F130.Name).ToolTipText = "管理物テキスト１"

                    '管理物テキスト２
                    .Columns(Me.c14008PRINELIN010F130.Name).ToolTipText = "管理物テキスト２"

                    '管理物チェック１　
                    .Columns(Me.c15008PRINELIN010F130.Name).ToolTipText = "管理物チェック１"

                    '管理物チェック２　
                    .Columns(Me.c16008PRINELIN010F130.Name).ToolTipText = "管理物チェック２"

                    '管理物チェック３　
                    .Columns(Me.c17008PRINELIN010F130.Name).ToolTipText = "管理物チェック３"

                    '管理物チェック４　
                    .Columns(Me.c18008PRINELIN010F130.Name).ToolTipText = "管理物チェック４"

                    '管理物テキスト３
                    .Columns(Me.c19008PRINELIN010F130.Name).ToolTipText = "管理物テキスト３"

                End With

            Else

                ' The DataRow of the current row, found through its DataRowView.
                Dim dr_CrtRow As DataRow                    '現在の行データ
                ' The current row decides the titles, so after a sort or refresh the headers
                ' describe whichever management item that row belongs to.
                dr_CrtRow = CType(dgv008PRINELIN010F130.Rows(dgv008PRINELIN010F130.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row

                '区分１
                If Not (String.IsNullOrEmpty(dr_CrtRow("DIV1TITLE").ToString)) Then
                    ' The header takes the short _RNM title and the tooltip the full title;
                    ' chkNull turns DBNull into an empty string.
                    dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("DIV1TITLE_RNM"))
                    ' The full title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("DIV1TITLE"))
                Else
                    ' When the row has no title, the header falls back to the environment value,
                    ' or to fixed text when that is empty.
                    If String.IsNullOrEmpty(pDiv1) Then
                        ' Fixed text is used for both header and tooltip.
                        dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).HeaderText = "区分１"
                        dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).ToolTipText = "区分１"
                    Else
                        ' The environment value is used for both header and tooltip.
                        dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).HeaderText = pDiv1
                        ' Tooltip set to the same environment value.
                        dgv008PRINELIN010F130.Columns(Me.c02008PRINELIN010F130.Name).ToolTipText = pDiv1
                    End If
                End If

                '区分２
                If Not (String.IsNullOrEmpty(dr_CrtRow("DIV2TITLE").ToString)) Then
                    ' Division 2 follows the same row-title-then-fallback rule.
                    dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("DIV2TITLE_RNM"))
                    ' The full title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("DIV2TITLE"))
                Else
                    ' Fallback when the row has no division 2 title.
                    If String.IsNullOrEmpty(pDiv2) Then
                        ' Fixed text is used for both.
                        dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).HeaderText = "区分２"
                        dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).ToolTipText = "区分２"
                    Else
                        ' The environment value is used for both.
                        dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).HeaderText = pDiv2
                        ' Tooltip set to the same environment value.
                        dgv008PRINELIN010F130.Columns(Me.c03008PRINELIN010F130.Name).ToolTipText = pDiv2
                    End If
                End If

                '物番号 
                If Not (String.IsNullOrEmpty(dr_CrtRow("BYOREKITITLE").ToString)) Then
                    ' A row with BYOREKITITLE uses its own title; otherwise both header and
                    ' tooltip fall back to pMonoBango.
                    dgv008PRINELIN010F130.Columns(Me.c04008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("BYOREKITITLE_RNM"))
                    ' The full title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c04008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("BYOREKITITLE"))
                Else
                    ' The fallback header is pMonoBango, even when that is empty.
                    dgv008PRINELIN010F130.Columns(Me.c04008PRINELIN010F130.Name).HeaderText = pMonoBango
                    ' The tooltip uses the same fallback.
                    dgv008PRINELIN010F130.Columns(Me.c04008PRINELIN010F130.Name).ToolTipText = pMonoBango
                End If

                '日付１　
                If Not (String.IsNullOrEmpty(dr_CrtRow("DATE1TITLE").ToString)) Then
                    ' The date 1 header comes from the row's title, or from fixed text below.
                    dgv008PRINELIN010F130.Columns(Me.c06008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("DATE1TITLE_RNM"))
                    ' The full title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c06008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("DATE1TITLE"))
                Else
                    ' Fixed date 1 text for both header and tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c06008PRINELIN010F130.Name).HeaderText = "日付１"
                    ' Tooltip set to the same fixed text.
                    dgv008PRINELIN010F130.Columns(Me.c06008PRINELIN010F130.Name).ToolTipText = "日付１"
                End If

                '日付２　
                If Not (String.IsNullOrEmpty(dr_CrtRow("DATE2TITLE").ToString)) Then
                    ' The date 2 header follows the same rule as date 1.
                    dgv008PRINELIN010F130.Columns(Me.c07008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("DATE2TITLE_RNM"))
                    ' The full title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c07008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("DATE2TITLE"))
                Else
                    ' Fixed date 2 text.
                    dgv008PRINELIN010F130.Columns(Me.c07008PRINELIN010F130.Name).HeaderText = "日付２"
                    ' Tooltip set to the same fixed text.
                    dgv008PRINELIN010F130.Columns(Me.c07008PRINELIN010F130.Name).ToolTipText = "日付２"
                End If

                '管理物チェック１　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCHK1TITLE").ToString)) Then
                    ' Check columns take the header from the TITLE1 column, not from _RNM.
                    dgv008PRINELIN010F130.Columns(Me.c15008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCHK1TITLE1"))
                    ' The full check 1 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c15008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCHK1TITLE"))
                Else
                    ' Without a row title the header is a short fixed mark, while the tooltip
                    ' keeps the longer fixed text.
                    dgv008PRINELIN010F130.Columns(Me.c15008PRINELIN010F130.Name).HeaderText = "①"
                    ' Longer fixed tooltip for check 1.
                    dgv008PRINELIN010F130.Columns(Me.c15008PRINELIN010F130.Name).ToolTipText = "管理物チェック１"
                End If

                '管理物チェック２　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCHK2TITLE").ToString)) Then
                    ' Check 2 follows the same TITLE1 rule.
                    dgv008PRINELIN010F130.Columns(Me.c16008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCHK2TITLE1"))
                    ' The full check 2 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c16008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCHK2TITLE"))
                Else
                    ' Fixed header mark for check 2.
                    dgv008PRINELIN010F130.Columns(Me.c16008PRINELIN010F130.Name).HeaderText = "②"
                    ' Longer fixed tooltip for check 2.
                    dgv008PRINELIN010F130.Columns(Me.c16008PRINELIN010F130.Name).ToolTipText = "管理物チェック２"
                End If

                '管理物チェック３　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCHK3TITLE").ToString)) Then
                    ' Check 3 follows the same TITLE1 rule.
                    dgv008PRINELIN010F130.Columns(Me.c17008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCHK3TITLE1"))
                    ' The full check 3 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c17008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCHK3TITLE"))
                Else
                    ' Fixed header mark for check 3.
                    dgv008PRINELIN010F130.Columns(Me.c17008PRINELIN010F130.Name).HeaderText = "③"
                    ' Longer fixed tooltip for check 3.
                    dgv008PRINELIN010F130.Columns(Me.c17008PRINELIN010F130.Name).ToolTipText = "管理物チェック３"
                End If

                '管理物チェック４　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCHK4TITLE").ToString)) Then
                    ' Check 4 follows the same TITLE1 rule.
                    dgv008PRINELIN010F130.Columns(Me.c18008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCHK4TITLE1"))
                    ' The full check 4 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c18008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCHK4TITLE"))
                Else
                    ' Fixed header mark for check 4.
                    dgv008PRINELIN010F130.Columns(Me.c18008PRINELIN010F130.Name).HeaderText = "④"
                    ' Longer fixed tooltip for check 4.
                    dgv008PRINELIN010F130.Columns(Me.c18008PRINELIN010F130.Name).ToolTipText = "管理物チェック４"
                End If

                '管理物テキスト３　　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMTEXT3TITLE").ToString)) Then
                    ' Text 3 uses the short _RNM name for the header.
                    dgv008PRINELIN010F130.Columns(Me.c19008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMTEXT3TITLE_RNM"))
                    ' The full text 3 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c19008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMTEXT3TITLE"))
                Else
                    ' Fixed header for text 3.
                    dgv008PRINELIN010F130.Columns(Me.c19008PRINELIN010F130.Name).HeaderText = "テキスト３"
                    ' Fixed tooltip for text 3.
                    dgv008PRINELIN010F130.Columns(Me.c19008PRINELIN010F130.Name).ToolTipText = "管理物テキスト３"
                End If

                '管理物コンボ１　　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCMB1TITLE").ToString)) Then
                    ' Combo 1 uses the short _RNM name for the header.
                    dgv008PRINELIN010F130.Columns(Me.c11008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCMB1TITLE_RNM"))
                    ' The full combo 1 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c11008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCMB1TITLE"))
                Else
                    ' Fixed header for combo 1.
                    dgv008PRINELIN010F130.Columns(Me.c11008PRINELIN010F130.Name).HeaderText = "コンボ１"
                    ' Fixed tooltip for combo 1.
                    dgv008PRINELIN010F130.Columns(Me.c11008PRINELIN010F130.Name).ToolTipText = "管理物コンボ１"
                End If

                '管理物コンボ2　　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMCMB2TITLE").ToString)) Then
                    ' Combo 2 uses the short _RNM name for the header.
                    dgv008PRINELIN010F130.Columns(Me.c12008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMCMB2TITLE_RNM"))
                    ' The full combo 2 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c12008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMCMB2TITLE"))
                Else
                    ' Fixed header for combo 2.
                    dgv008PRINELIN010F130.Columns(Me.c12008PRINELIN010F130.Name).HeaderText = "コンボ２"
                    ' Fixed tooltip for combo 2.
                    dgv008PRINELIN010F130.Columns(Me.c12008PRINELIN010F130.Name).ToolTipText = "管理物コンボ２"
                End If

                '管理物テキスト1　　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMTEXT1TITLE").ToString)) Then
                    ' Text 1 uses the short _RNM name for the header.
                    dgv008PRINELIN010F130.Columns(Me.c13008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMTEXT1TITLE_RNM"))
                    ' The full text 1 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c13008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMTEXT1TITLE"))
                Else
                    ' Fixed header for text 1.
                    dgv008PRINELIN010F130.Columns(Me.c13008PRINELIN010F130.Name).HeaderText = "テキスト１"
                    ' Fixed tooltip for text 1.
                    dgv008PRINELIN010F130.Columns(Me.c13008PRINELIN010F130.Name).ToolTipText = "管理物テキスト１"
                End If

                '管理物テキスト2　　
                If Not (String.IsNullOrEmpty(dr_CrtRow("MNGITEMTEXT2TITLE").ToString)) Then
                    ' Text 2 uses the short _RNM name for the header.
                    dgv008PRINELIN010F130.Columns(Me.c14008PRINELIN010F130.Name).HeaderText = chkNull(dr_CrtRow("MNGITEMTEXT2TITLE_RNM"))
                    ' The full text 2 title becomes the tooltip.
                    dgv008PRINELIN010F130.Columns(Me.c14008PRINELIN010F130.Name).ToolTipText = chkNull(dr_CrtRow("MNGITEMTEXT2TITLE"))
                Else
                    ' Fixed header for text 2.
                    dgv008PRINELIN010F130.Columns(Me.c14008PRINELIN010F130.Name).HeaderText = "テキスト２"
                    ' Fixed tooltip for text 2.
                    dgv008PRINELIN010F130.Columns(Me.c14008PRINELIN010F130.Name).ToolTipText = "管理物テキスト２"
                End If

                ' Releases the row reference once the titles are set.
                dr_CrtRow = Nothing
            End If

        Catch ex As Exception
            ' Rethrown to setBackColorGrd.
            Throw

        End Try

    End Sub

#End Region

#Region "chkNull:NULLチェック"

    ''' <summary>
    ''' Turns DBNull into an empty string and anything else into its ToString text. A Nothing
    ''' argument is not DBNull, so ToString is called on Nothing and a NullReferenceException is
    ''' thrown.
    ''' </summary>
    Private Function chkNull(ByVal pObj As Object) As String

        ' Debug log entry for each null check.
        Call log(XCM.clsSysMst.logLevel.logDBG, "chkNull", "NULLチェック START")

        Try
            ' Compared against the DBNull singleton.
            If System.Convert.DBNull.Equals(pObj) Then Return ""
            Return pObj.ToString
        Catch ex As Exception
            ' Rethrown to setHedderTitle.
            Throw
        End Try

    End Function

#End Region

#Region "getCurrentRow:現在行取得"
    ''' <summary>
    ''' Returns -1 for a grid with no rows, otherwise the index of CurrentRow; setBackColorGrd
    ''' treats -1 as having nothing to color.
    ''' </summary>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer

        Try
            ' An empty grid returns -1 without touching CurrentRow.
            If (dgv.Rows.Count = 0) Then Return -1
            ' Rows exist here, so CurrentRow is expected to be set.
            Return dgv.CurrentRow.Index
        Catch ex As Exception
            ' Rethrown to setBackColorGrd.
            Throw
        End Try

    End Function


#End Region

#Region "終了処理"

    ''' <summary>
    ''' Turns off automatic validation and closes the form; FormClosing then saves the layout and
    ''' resumes the owner. pReturnValue is not read here, and FormClosing always returns CANCEL.
    ''' </summary>
    Private Sub EndProc(ByVal pReturnValue As XCM.frmBase.Enum_FormReturn)

        ' Debug log entry before the close.
        Call log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            ' With AutoValidate disabled, the focused control's validation does not run on close
            ' and cannot block it.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            ' Close raises FormClosing before the form goes away.
            Me.Close()

        Catch ex As Exception
            ' Rethrown to the caller: closeForm or the Load error path.
            Throw

        End Try

    End Sub

#End Region

#Region "exeShownXSP040F010:表示項目選択遷移時処理"

    ''' <summary>
    ''' 表示項目選択画面呼び出し
    ''' </summary>
    ''' <param name="pDgv">データグリッド</param>
    ''' <remarks></remarks>
    Private Sub exeShownXSP040F010(ByVal pDgv As DataGridView, ByVal pArData As ArrayList)

        ' Debug log entry before the selection screen opens.
        Call log(XCM.clsSysMst.logLevel.logDBG, "exeShownXSP040F010", "表示項目選択遷移時処理")

        ' Errors go to the button handler.
        Try

            ' Drops the field before a new screen is created; the previous instance is disposed in
            ' rcvData when it returns.
            fXSP040F010 = Nothing

            '項目選択にチェック付した順で全項目のインデックスを読み込む
            '項目選択画面引数設定
            fXSP040F010 = New XSP.XSP040F010(pDgv, pArData)

            'FORM遷移
            Call nextForm(fXSP040F010)

        Catch ex As Exception
            ' Rethrown to the button handler.
            Throw
        End Try

    End Sub
#End Region

#Region "getdata 対象データ取得"

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="pSlipCd">伝票コード</param>
    ''' <returns>データテーブル（該当データ0行）</returns>
    ''' <remarks></remarks>
    Private Function getData(ByVal pSlipCd As String) As DataTable

        ' The query's inner subquery C picks the undeleted lend-prepare detail rows for @SLIP_CD;
        ' every other table is joined with LEFT JOIN, so a missing master record yields NULL
        ' columns rather than dropping the row. Subquery Z counts LTI_MNGITEMINFO rows per
        ' PATIENT_NO, MNGITEM_CD and VOLUMEKEY and matches on SERIAL_NO = VOLUMEKEY. Rows are
        ' ordered by F.DSPORDER, BYOREKI_NO, PATIENT_NO, then SERIAL_NO descending.
        Call log(XCM.clsSysMst.logLevel.logDBG, "getData", "一覧情報を取得 START")

        ' Created before the query, so the caller gets an empty table, not Nothing, when no row
        ' matches.
        Dim dt As DataTable = New DataTable()

        ' The Try only rethrows, so a failure never returns a partly filled table.
        Try

            ' Using disposes the database object even when the query or setSqlParam throws; the
            ' SQL is set first, then setSqlParam binds the parameters, then execQueryDa fills dt.
            Using db = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                'SELECT文の設定
                With db

                    'SQL文設定
                    Call .setSQLDa("SELECT " &
                                   " MAIN.PATIENT_NO, MAIN.MNGITEM_CD, MAIN.SERIAL_NO, MAIN.BYOREKI_NO, " &
                                   " D.PATIENT_KNM, D.PATIENT_NM, D.PREVIOUS1_KNM, D.PREVIOUS1_NM, D.PREVIOUS2_KNM, D.PREVIOUS2_NM, D.GENDER_CD, E.GENDER_NM, " &
                                   "CONVERT(VARCHAR,D.BIRTH_DT, 111) AS BIRTH_DT, " &
                                   "CONVERT(VARCHAR,D.BIRTH_DT, 111) AS BIRTH_DT_WST, " &
                                   "CONVERT(VARCHAR,D.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, " &
                                   "CONVERT(VARCHAR,D.LASTHSPVST_DT,111) AS LASTHSPVST_DT, " &
                                   "CONVERT(VARCHAR,D.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, " &
                                   "D.REMARKS AS PATIENT_REMARKS, " &
                                   " F.MNGITEM_NM, F.MNGITEM_RNM, F.DSPORDER AS MNG_DSPORDER, F.COLOR_CD_R AS MNG_COLOR_CD_R, F.COLOR_CD_G AS MNG_COLOR_CD_G, F.COLOR_CD_B AS MNG_COLOR_CD_B, " &
                                   "MAIN.DIV1_CD, " &
                                   "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN MAIN.DIV1_CD ELSE I.DIV1_NM END DIV1_NM, " &
                                   "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN MAIN.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM, " &
                                   "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER, " &
                                   "MAIN.DIV2_CD, " &
                                   "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN MAIN.DIV2_CD ELSE J.DIV2_NM END DIV2_NM, " &
                                   "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN MAIN.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM, " &
                                   "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER, " &
                                   "CONVERT(VARCHAR,MAIN.DATE1,111) DATE1,CONVERT(VARCHAR,MAIN.DATE2,111) DATE2, " &
                                   "CONVERT(VARCHAR,MAIN.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT, " &
                                   "CONVERT(VARCHAR,MAIN.LASTRECEIVING_DT,111) LASTRECEIVING_DT, " &
                                   "MAIN.RECIPIENT_CD, M.STAFF_NM AS RECIPIENT_NM, M.DSPORDER AS RECIPIENT_DSPORDER, " &
                                   "MAIN.MNGSTATUS_CD, G.MNGSTATUS_NM, G.MNGSTATUS_RNM, G.DSPORDER AS MNGSTATUS_DSPORDER, G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R, G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G, G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B, " &
                                   "MAIN.KEEPLCT_CD, H.KEEPLCT_NM, H.KEEPLCT_RNM, H.DSPORDER AS KEEPLCT_DSPORDER, " &
                                   "MAIN.DOCTOR_CD, N.STAFF_NM AS DOCTOR_NM, N.DSPORDER AS DOCTOR_DSPORDER, " &
                                   "MAIN.MNGITEMCMB1, V.CMBCNT_NM AS MNGCMB1_NM, V.CMBCNT_RNM AS MNGCMB1_RNM, V.DSPORDER AS MNGCMB1_DSPORDER, " &
                                   "MAIN.MNGITEMCMB2, W.CMBCNT_NM AS MNGCMB2_NM, W.CMBCNT_RNM AS MNGCMB2_RNM, W.DSPORDER AS MNGCMB2_DSPORDER, " &
                                   "MAIN.MNGITEMTEXT1, MAIN.MNGITEMTEXT2, " &
                                   "MAIN.MNGITEMCHK1, MAIN.MNGITEMCHK2, MAIN.MNGITEMCHK3, MAIN.MNGITEMCHK4, MAIN.REMARKS AS MNG_REMARKS, " &
                                   "MAIN.VOLUMEKEY, " &
                                   "MAIN.PERM_PRESERV_FLG, " &
                                   "Z.VOLUMEKEY_CNT, " &
                                   "CASE WHEN MAIN.VOLUMEKEY IS NULL THEN (CASE WHEN Z.VOLUMEKEY_CNT IS NULL THEN NULL ELSE @VolumeParent END) ELSE @VolumeChildren END VOLUMEKEY_NM, " &
                                   " C.*, " &
                                   "K.LENDAIM_NM, K.LENDAIM_RNM, K.DSPORDER AS LENDAIM_DSPORDER, L.DSPORDER AS LCT_DSPORDER, " &
                                   "CONVERT(VARCHAR,C.ISSUE_DT,111) AS ISSUE_DT, CONVERT(VARCHAR,C.EXPECTBACK_DT,111) AS EXPECTBACK_DT, " &
                                   "CONVERT(VARCHAR,C.URGEDBACK_DT,111) AS URGEDBACK_DT, CONVERT(VARCHAR,C.BACK_DT,111) AS BACK_DT, " &
                                   "P.STAFFDIV_CD AS BORROWER_DIV_CD, P.STAFFDIV_NM AS BORROWER_DIV_NM, P.STAFFDIV_RNM AS BORROWER_DIV_RNM, P.DSPORDER AS BORROWER_DIV_DSPORDER, O.DSPORDER AS BORROWER_DSPORDER, " &
                                   "R.STAFFDIV_CD AS TAKER_DIV_CD, R.STAFFDIV_NM AS TAKER_DIV_NM, R.STAFFDIV_RNM AS TAKER_DIV_RNM, R.DSPORDER AS TAKER_DIV_DSPORDER, Q.DSPORDER AS TAKER_DSPORDER, " &
                                   "S.STAFF_NM AS LENDCLERK_NM, S.DSPORDER AS LENDCLERK_DSPORDER, " &
                                   "T.DSPORDER AS PERSONOFBACK_DSPORDER, " &
                                   "U.STAFF_NM AS BACKCLERK_NM, U.DSPORDER AS BACKCLERK_DSPORDER, " &
                                   "X.CMBCNT_NM AS LENDCMB1_NM, X.CMBCNT_RNM AS LENDCMB1_RNM, X.DSPORDER AS LENDCMB1_DSPORDER, Y.CMBCNT_NM AS LENDCMB2_NM, Y.CMBCNT_RNM AS LENDCMB2_RNM, Y.DSPORDER AS LENDCMB2_DSPORDER, " &
                                   " F.DIV1TITLE, F.DIV1TITLE_RNM, F.DIV2TITLE, F.DIV2TITLE_RNM, F.DATE1TITLE, F.DATE1TITLE_RNM, F.DATE2TITLE, F.DATE2TITLE_RNM, F.MNGITEMCMB1TITLE, F.MNGITEMCMB1TITLE_RNM, F.MNGITEMCMB2TITLE, F.MNGITEMCMB2TITLE_RNM, F.MNGITEMTEXT1TITLE, F.MNGITEMTEXT1TITLE_RNM, F.MNGITEMTEXT2TITLE, F.MNGITEMTEXT2TITLE_RNM, F.MNGITEMTEXT3TITLE, F.MNGITEMTEXT3TITLE_RNM, " &
                                   " F.BYOREKITITLE,F.BYOREKITITLE_RNM, F.MNGITEMCHK1TITLE, F.MNGITEMCHK1TITLE_RNM, F.MNGITEMCHK1TITLE1, F.MNGITEMCHK2TITLE, F.MNGITEMCHK2TITLE_RNM, F.MNGITEMCHK2TITLE1, F.MNGITEMCHK3TITLE, F.MNGITEMCHK3TITLE_RNM, F.MNGITEMCHK3TITLE1, F.MNGITEMCHK4TITLE, F.MNGITEMCHK4TITLE_RNM, F.MNGITEMCHK4TITLE1 " &
                                   "FROM " &
                                   "(  SELECT" &
                                   "		MAIN.SLIP_CD," &
                                   "		MAIN.PATIENT_NO," &
                                   "		MAIN.MNGITEM_CD," &
                                   "		MAIN.SERIAL_NO," &
                                   "		MAIN.LENDAIM_CD," &
                                   "		MAIN.LCT_CD," &
                                   "		MAIN.LCT_NM," &
                                   "		CONVERT(VARCHAR,MAIN.ISSUE_DT,111)		AS ISSUE_DT," &
                                   "		CONVERT(VARCHAR,MAIN.EXPECTBACK_DT,111) AS EXPECTBACK_DT," &
                                   "		CONVERT(VARCHAR,MAIN.URGEDBACK_DT,111)	AS URGEDBACK_DT," &
                                   "		CONVERT(VARCHAR,MAIN.BACK_DT,111)		AS BACK_DT," &
                                   "		MAIN.BORROWER_CD," &
                                   "		MAIN.BORROWER_NM," &
                                   "		MAIN.TAKER_CD," &
                                   "		MAIN.TAKER_NM," &
                                   "		MAIN.LENDCLERK_CD," &
                                   "		MAIN.PERSONOFBACK_CD," &
                                   "		MAIN.PERSONOFBACK_NM," &
                                   "		MAIN.BACKCLERK_CD," &
                                   "		MAIN.REMARKS AS LEND_REMARKS," &
                                   "		MAIN.LENDCMB1," &
                                   "		MAIN.LENDCMB2," &
                                   "		MAIN.LENDTEXT1," &
                                   "		MAIN.LENDTEXT2," &
                                   "		MAIN.LENDCHK1," &
                                   "		MAIN.LENDCHK2," &
                                   "		MAIN.APPOINTMENT_DT," &
                                   "		MAIN.APPOINTMENT_TIME " &
                                   "    FROM LTI_LENDPREPARE_DETAIL MAIN " &
                                   "    WHERE MAIN.DEL_FLG=@DEL_FLG AND MAIN.SLIP_CD =@SLIP_CD " &
                                   ") C" &
                                   " LEFT JOIN  LTI_MNGITEMINFO MAIN             ON MAIN.PATIENT_NO     =C.PATIENT_NO AND MAIN.MNGITEM_CD=C.MNGITEM_CD AND MAIN.SERIAL_NO=C.SERIAL_NO" &
                                   " LEFT JOIN XTI_BASICINFO D        ON MAIN.PATIENT_NO     =D.PATIENT_NO" &
                                   " LEFT JOIN XTM_GENDER E           ON D.GENDER_CD			=E.GENDER_CD" &
                                   " LEFT JOIN LTM_MNGITEM F          ON MAIN.MNGITEM_CD     =F.MNGITEM_CD" &
                                   " LEFT JOIN LTM_MNGITEMMNGSTATUS G ON MAIN.MNGITEM_CD     =G.MNGITEM_CD AND MAIN.MNGSTATUS_CD=G.MNGSTATUS_CD" &
                                   " LEFT JOIN LTM_MNGITEMKEEPLCT H   ON MAIN.MNGITEM_CD     =H.MNGITEM_CD AND MAIN.KEEPLCT_CD  =H.KEEPLCT_CD" &
                                   " LEFT JOIN LTM_DIV1 I             ON MAIN.MNGITEM_CD     =I.MNGITEM_CD AND MAIN.DIV1_CD     =I.DIV1_CD" &
                                   " LEFT JOIN LTM_DIV2 J             ON MAIN.MNGITEM_CD     =J.MNGITEM_CD AND MAIN.DIV2_CD     =J.DIV2_CD" &
                                   " LEFT JOIN LTM_LENDAIM K          ON C.LENDAIM_CD		=K.LENDAIM_CD" &
                                   " LEFT JOIN LTM_MNGITEMLCT L       ON C.LCT_CD			=L.LCT_CD" &
                                   " LEFT JOIN XTM_STAFF M            ON MAIN.RECIPIENT_CD   =M.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFF N            ON MAIN.DOCTOR_CD      =N.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFF O            ON C.BORROWER_CD		=O.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFFDIV P         ON O.STAFFDIV_CD		=P.STAFFDIV_CD" &
                                   " LEFT JOIN XTM_STAFF Q            ON C.TAKER_CD			=Q.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFFDIV R         ON Q.STAFFDIV_CD		=R.STAFFDIV_CD" &
                                   " LEFT JOIN XTM_STAFF S            ON C.LENDCLERK_CD		=S.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFF T            ON C.PERSONOFBACK_CD	=T.STAFF_CD" &
                                   " LEFT JOIN XTM_STAFF U            ON C.BACKCLERK_CD		=U.STAFF_CD" &
                                   " LEFT JOIN LTM_LENDCMB V          ON MAIN.MNGITEM_CD     =V.MNGITEM_CD AND V.DIV_CD=@LENDCMB1	AND MAIN.MNGITEMCMB1=V.CMB_CD" &
                                   " LEFT JOIN LTM_LENDCMB W          ON MAIN.MNGITEM_CD     =W.MNGITEM_CD AND W.DIV_CD=@LENDCMB2	AND MAIN.MNGITEMCMB2=W.CMB_CD" &
                                   " LEFT JOIN LTM_LENDCMB X          ON X.MNGITEM_CD		='XX'				AND X.DIV_CD=@LENDCMB3 AND C.LENDCMB1=X.CMB_CD" &
                                   " LEFT JOIN LTM_LENDCMB Y          ON Y.MNGITEM_CD		='XX'				AND Y.DIV_CD=@LENDCMB4 AND C.LENDCMB2=Y.CMB_CD" &
                                   " LEFT JOIN  (" &
                                   "     SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY, COUNT(*) AS VOLUMEKEY_CNT" &
                                   "     FROM LTI_MNGITEMINFO" &
                                   "     GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" &
                                   " ) Z                              ON MAIN.PATIENT_NO     =Z.PATIENT_NO AND MAIN.MNGITEM_CD=Z.MNGITEM_CD AND MAIN.SERIAL_NO=Z.VOLUMEKEY" &
                                   "   ORDER BY F.DSPORDER, MAIN.BYOREKI_NO, MAIN.PATIENT_NO, MAIN.SERIAL_NO DESC", False)

                    'パラメタを設定
                    Call setSqlParam(db)

                    'SELECT文を実行し、DataTableに保存する
                    Call .execQueryDa(dt)

                End With

            End Using

        Catch ex As Exception
            ' Rethrown to repaint.
            Throw

        Finally
        End Try

        ' The caller owns the returned table; repaint binds a copy and disposes this one.
        Return dt

    End Function

#End Region

End Class
