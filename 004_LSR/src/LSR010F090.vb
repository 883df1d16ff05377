' Gives the user preview, print, Excel and CSV output of the rows in a grid handed over by the
' calling form, and lets them pick or edit the title used on the printed report. On load it fills
' the title combo, reads the Excel sheet name and template path from the print settings, and
' restores this form's saved last values. Each output button passes the same grid and the rdo006
' check state on to its writer. On closing it deletes this report's work rows and saves the last
' values, but only if load got that far. It then hands control back to the owning form with a
' CANCEL result keyed by this form's name.
Option Explicit On

Imports XCM
Imports XCM.clsCom
Imports XCM.ClsMcom
Imports XCM.clsDBEntry
Imports XSP
Imports XSP.clsCom
Imports XSP.ClsMcom
Imports XSP.clsDBEntry
Imports System.IO

''' <summary>
''' Screen that works as a child of a frmBase owner: it opens the title screen through nextForm and
''' gets it back in rcvData.
''' </summary>
Public Class LSR010F090

#Region "宣言"   '---------------------------------------------------------------------------------------------------

    '**************************************
    '定数
    '**************************************
    '次画面呼出（下記呼出画面の呼出ボタンに設定する　例）Const CST_SHOW_XXXXF000 = "XXXXF000"
    Const CST_SHOW_XSP060F010 As String = "XSP060F010"
    ''' <summary>
    ''' Key that is combined with Me.Name to look up the Excel print setting row for this screen.
    ''' </summary>
    Const CST_EXCEL_ID As String = "LSR010E090"
    ''' <summary>
    ''' Report ID that is passed to the work-table delete when the form closes.
    ''' </summary>
    Const CST_REPORT_ID As String = "LSR010R090"

    '**************************************
    '変数
    '**************************************
    Dim pbmCopy As Bitmap
    ''' <summary>
    ''' Set from Me.Owner at load; closing uses it to give focus and a return result back to the
    ''' caller.
    ''' </summary>
    Dim mFrm As frmBase = Nothing     '遷移元のフォーム
    ''' <summary>
    ''' Source for every output; the CSV path expects each row's DataBoundItem to be a DataRowView
    ''' whose row has a SELECTED column plus every column in strPutCsvItem.
    ''' </summary>
    Private pValueDgv As DataGridView = Nothing
    Private pValueArData As ArrayList = Nothing
    Private cliTitle As clsXTM_LEDGERSHEET_TITLE
    Private cliZenkai As clsXTI_LASTVALUE = Nothing

    ''' <summary>
    ''' Kept after opening the title screen so rcvData can dispose that exact instance when it
    ''' returns.
    ''' </summary>
    Private fXSP060F010 As XSP.XSP060F010 = Nothing

    Private pCSV_DataParams As Hashtable = Nothing

    'CSV出力項目
    Private strPutCsvItem() As String = {"PATIENT_NO", "BYOREKI_NO", "PATIENT_NM", "PATIENT_KNM", "GENDER_CD", "GENDER_NM",
                                         "BIRTH_DT_WST", "FIRSTHSPVST_DT", "LASTHSPVST_DT", "LASTLEFTHSP_DT", "PATIENT_REMARKS",
                                         "MNGITEM_CD", "MNGITEM_NM", "MNGITEM_RNM", "MNG_DSPORDER",
                                         "DIV1_CD", "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER",
                                         "DIV2_CD", "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER",
                                         "DATE1", "DATE2", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT",
                                         "RECIPIENT_CD", "RECIPIENT_NM", "RECIPIENT_DSPORDER",
                                         "MNGSTATUS_CD", "MNGSTATUS_NM", "MNGSTATUS_RNM", "MNGSTATUS_DSPORDER",
                                         "KEEPLCT_CD", "KEEPLCT_NM", "KEEPLCT_RNM", "KEEPLCT_DSPORDER",
                                         "DOCTOR_CD", "DOCTOR_NM", "DOCTOR_DSPORDER",
                                         "MNGITEMCMB1", "MNGCMB1_NM", "MNGCMB1_RNM", "MNGCMB1_DSPORDER",
                                         "MNGITEMCMB2", "MNGCMB2_NM", "MNGCMB2_RNM", "MNGCMB2_DSPORDER",
                                         "MNGITEMTEXT1", "MNGITEMTEXT2",
                                         "MNGITEMCHK1", "MNGITEMCHK2", "MNGITEMCHK3", "MNGITEMCHK4",
                                         "MNG_REMARKS", "SLIP_CD",
                                         "LENDAIM_CD", "LENDAIM_NM", "LENDAIM_RNM", "LENDAIM_DSPORDER",
                                         "LCT_CD", "LCT_NM", "LCT_DSPORDER",
                                         "ISSUE_DT", "EXPECTBACK_DT", "URGEDBACK_DT", "BACK_DT",
                                         "BORROWER_DIV_CD", "BORROWER_DIV_NM", "BORROWER_DIV_RNM", "BORROWER_DIV_DSPORDER",
                                         "BORROWER_CD", "BORROWER_NM", "BORROWER_DSPORDER",
                                         "TAKER_DIV_CD", "TAKER_DIV_NM", "TAKER_DIV_RNM", "TAKER_DIV_DSPORDER",
                                         "TAKER_CD", "TAKER_NM", "TAKER_DSPORDER",
                                         "LENDCLERK_CD", "LENDCLERK_NM", "LENDCLERK_DSPORDER",
                                         "PERSONOFBACK_CD", "PERSONOFBACK_NM", "PERSONOFBACK_DSPORDER",
                                         "BACKCLERK_CD", "BACKCLERK_NM", "BACKCLERK_DSPORDER",
                                         "LENDCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER",
                                         "LENDCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER",
                                         "LENDTEXT1", "LENDTEXT2", "LENDCHK1", "LENDCHK2", "LEND_REMARKS"}

    'CSVタイトル
    Private csvTitle As String = "患者番号,物番号,氏名,氏名カナ,性別コード,性別,生年月日,初回来院日,最終来院日,最終退院日,患者コメント,管理物コード,管理物名称,管理物略称,管理物表示順,区分１コード,区分１名称,区分１略称,区分１表示順,区分２コード,区分２名称,区分２略称,区分２表示順,日付１,日付２,初回受領日,最終受領日,受領者コード,受領者名称,受領者表示順,管理状況コード,管理状況名称,管理状況略称,管理状況表示順,保管場所コード,保管場所名称,保管場所略称,保管場所表示順,医師コード,医師名,医師表示順,コンボ１コード,コンボ１名称,コンボ１略称,コンボ１表示順,コンボ２コード,コンボ２名称,コンボ２略称,コンボ２表示順,テキスト１,テキスト２,チェック１,チェック２,チェック３,チェック４,テキスト３,伝票番号,貸出目的コード,貸出目的名称,貸出目的略称,貸出目的表示順,貸出場所コード,貸出場所名称,貸出場所表示順,貸出日,返却予定日,返却督促日,返却日,借用者部門コード,借用者部門名称,借用者部門略称,借用者部門表示順,借用者コード,借用者名,借用者表示順,帯出者部門コード,帯出者部門名称,帯出者部門略称,帯出者部門表示順,帯出者コード,帯出者名,帯出者表示順,貸出取扱者コード,貸出取扱者名,貸出取扱者表示順,返却者コード,返却者名,返却者表示順,返却取扱者コード,返却取扱者名,返却取扱者表示順,コンボ１コード,コンボ１名称,コンボ１略称,コンボ１表示順,コンボ２コード,コンボ２名称,コンボ２略称,コンボ２表示順,テキスト１,テキスト２,チェック１,チェック２,貸出コメント"

    '前回値保存コントロール
    Private LastValueCtl() As String = {"cmb012LSR000F030", "txt019LSR000F030", "txt021LSR000F030"}
    ''' <summary>
    ''' Becomes True only after LoadLastValue finishes in Load, so a load that failed part way does
    ''' not delete work rows or overwrite saved last values when the form closes.
    ''' </summary>
    Private pbLoadLastValue As Boolean = False

#End Region

#Region "アクセサ"   '-----------------------------------------------------------------------------------------------

#End Region

#Region "コンストラクタ"   '---------------------------------------------------------------------------------

    ''' <summary>
    ''' Keeps references to the caller's grid and list without copying them, so each output reads
    ''' the grid as it is at click time.
    ''' </summary>
    Public Sub New(ByVal pDgv As DataGridView, ByVal pArItem As ArrayList)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        pValueDgv = pDgv
        pValueArData = pArItem

    End Sub

#End Region

#Region "フォームロード"   '---------------------------------------------------------------------------------------

    ''' <summary>
    ''' Load order matters: the owner is taken first so the Catch can flag cancel on it, then the
    ''' Excel settings and the title combo are set up, and the saved last values are applied last.
    ''' </summary>
    Private Sub LSR010F090_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "LSR010F090_Load", "画面ロード START")

        Dim cExcel As clsXTM_PRINTSETTING_EXCEL
        Dim datExcel As datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        cExcel = Nothing

        Try
            cliTitle = New clsXTM_LEDGERSHEET_TITLE
            cExcel = New clsXTM_PRINTSETTING_EXCEL

            ' The cast throws if the owner is not a frmBase. If there is no owner, mFrm stays
            ' Nothing.
            mFrm = CType(Me.Owner, frmBase)
            cliZenkai = New clsXTI_LASTVALUE(Me)

            'EXCEL設定取得
            datExcel = cExcel.getExcelSettingOneRec(Me.Name, CST_EXCEL_ID)
            ' The template falls back to LSR010E090.xls in the template folder when there is no
            ' setting row or its FILE_NM is empty. A FILE_NM of "A.xls" gives the template folder
            ' joined with "A.xls".
            If datExcel IsNot Nothing Then
                txt019LSR000F030.Text = datExcel.SHEET_NM
                If Not String.IsNullOrEmpty(datExcel.FILE_NM) Then
                    txt021LSR000F030.Text = Path.Combine(clsSysMst.getTemplatePath(), datExcel.FILE_NM)
                Else
                    txt021LSR000F030.Text = Path.Combine(clsSysMst.getTemplatePath(), "LSR010E090.xls")
                End If
            Else
                txt019LSR000F030.Text = ""
                txt021LSR000F030.Text = Path.Combine(clsSysMst.getTemplatePath(), "LSR010E090.xls")
            End If

            ' The combo is bound before last values are restored because LastValueCtl includes
            ' this combo, and binding it later could reset the restored value.
            setTitleCmb()

            '前回値読込
            LoadLastValue(LastValueCtl, Nothing)
            ' Marks that closing may now clean up the work table and save last values.
            pbLoadLastValue = True

            cmb012LSR000F030.Focus()

        Catch ex As Exception
            ' On any load failure the caller is told the screen was cancelled, and the form closes
            ' at once; pbLoadLastValue is still False, so closing skips cleanup.
            ErrorProc(ex, True)
            If mFrm IsNot Nothing Then mFrm.setCancelFlg(True)
            EndProc()
        Finally
            datExcel = Nothing
            cExcel = Nothing
        End Try
    End Sub

#End Region

#Region "初期表示データセット"   '---------------------------------------------------------------------------------

#End Region

#Region "フォームクロージング"   '---------------------------------------------------------------------------------

    ''' <summary>
    ''' The inner Try makes sure the owner is always re-selected and sent its return result even if
    ''' cleanup fails. The outer Finally then releases this form's references.
    ''' </summary>
    Private Sub LSR010F090_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "LSR010F090_FormClosing", "画面クロージング START")

        Try
            Try
                If pbLoadLastValue Then
                    'ワーク削除
                    Using objDB As New clsDB(clsSysMst.ctlConfigData, False)
                        Using objRep As New clsReportFunc(Me, "", Me.GetType().Name, True)
                            ' Removes work-table rows for this host and report before the form
                            ' goes away. The SQL, the report ID and both parameter names are
                            ' handed to the helper together.
                            objRep.exeWorkDel(objDB, CST_REPORT_ID, "DELETE FROM LTW_LENDLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")
                        End Using
                    End Using

                    '前回値保存
                    SaveLastValue(LastValueCtl, Nothing)
                End If
            Catch ex As Exception
                ErrorProc(ex, True)
            Finally
                ' The return is always CANCEL with key Me.Name and no value, whichever outputs
                ' were run.
                mFrm.setCloseFlg()
                mFrm.Select()
                mFrm.backForm(False, frmBase.Enum_FormReturn.CANCEL, New DictionaryEntry(Me.Name, Nothing))
            End Try

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            If pbmCopy IsNot Nothing Then pbmCopy.Dispose()
            pbmCopy = Nothing
            mFrm = Nothing
            pValueArData = Nothing
            pValueDgv = Nothing
            cliTitle = Nothing
            cliZenkai = Nothing
            fXSP060F010 = Nothing
            strPutCsvItem = Nothing
            csvTitle = Nothing
        End Try
    End Sub

#End Region

#Region "基本ボタン"   '-------------------------------------------------------------------------------------------

#Region "実行ボタン"   '-------------------------------------------------------------------------------------------

#Region "プレビューボタン"   '-------------------------------------------------------------------------------------

    ''' <summary>
    ''' Preview and print differ only in the fourth report argument: False here, True for print.
    ''' </summary>
    Private Sub btn014LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn014LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn014LSR000F030_Click", "ﾌﾟﾚﾋﾞｭｰボタン START")

        Me.Cursor = Cursors.WaitCursor
        Dim strTitle As String = cmb012LSR000F030.Text

        Try
            ' When the combo text is empty, the caption of rdo001 becomes the title. For example,
            ' an empty combo with rdo001 captioned "List" prints "List".
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) Then strTitle = rdo001LSR010F090.Text

            ' The report object is disposed as soon as exeReport returns, even if it throws.
            Using rpt As New LSR010R090(pValueDgv, Me, strTitle, False, rdo006LSR000F030.Checked)
                rpt.exeReport()
            End Using

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "印刷ボタン"   '-------------------------------------------------------------------------------------------

    Private Sub btn015LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn015LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn015LSR000F030_Click", "印刷ボタン START")

        Me.Cursor = Cursors.WaitCursor
        Dim strTitle As String = cmb012LSR000F030.Text

        Try
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) Then strTitle = rdo001LSR010F090.Text

            ' True selects printing instead of preview. The title fallback and the rdo006 flag
            ' work as in preview.
            Using rpt As New LSR010R090(pValueDgv, Me, strTitle, True, rdo006LSR000F030.Checked)
                rpt.exeReport()
            End Using

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "EXCELボタン"   '------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Excel output only runs once the sheet name and template path pass chkExcelIndata. Otherwise
    ''' the error screen is shown and nothing is written.
    ''' </summary>
    Private Sub btn023LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn023LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn023LSR000F030_Click", "EXECLボタン START")

        Me.Cursor = Cursors.WaitCursor

        Try
            If Not chkExcelIndata() Then
                Exit Sub
            End If

            ' Template path comes from txt021 and sheet name from txt019, both as the user left
            ' them, so edits made after load are used.
            Using xls As New LSR010E090(Me, pValueDgv, txt021LSR000F030.Text, txt019LSR000F030.Text, rdo006LSR000F030.Checked)
                xls.exeExcel()
            End Using

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "CSV出力ボタン"   '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' All CSV work, including the save dialog, happens in exePutCsv. Its exceptions surface here
    ''' through ErrorProc.
    ''' </summary>
    Private Sub btn026LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn026LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn026LSR000F030_Click", "抽出ボタン START")

        Me.Cursor = Cursors.WaitCursor

        Try
            exePutCsv()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "閉じるボタン"   '-----------------------------------------------------------------------------------------

    ''' <summary>
    ''' Closing goes through EndProc so validation cannot block it.
    ''' </summary>
    Private Sub btn008LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn008LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn008LSR000F030_Click", "閉じるボタン START")

        Try
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region "任意のボタン"   '------------------------------------------------------------------------------------------

#End Region

#Region "Fnキー"   '-----------------------------------------------------------------------------------------------

    ''' <summary>
    ''' F12 closes the screen in the same way as the close button.
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キークリック START")

        Try
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Function

#End Region

#Region "遷移画面"   '-----------------------------------------------------------------------------------------------

#Region "修正ボタン"   '-------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Opens the title maintenance screen for the current combo entry.
    ''' </summary>
    Private Sub btn013LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn013LSR000F030.Click
        log(clsSysMst.logLevel.logNML, "btn013LSR000F030_Click", "修正ボタン START")

        Try
            Me.Cursor = Cursors.WaitCursor
            exeShowXSP060F010()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A chosen combo row passes its TITLESERIAL_NO and TITLE. Free text typed into the combo
    ''' passes serial 0 and that text.
    ''' </summary>
    Private Sub exeShowXSP060F010()
        log(clsSysMst.logLevel.logDBG, "exeShowXSP060F010", "タイトル画面表示 START")

        Dim strTitle As String
        Dim intSerialNo As Integer = 0
        strTitle = Nothing

        Try
            ' SelectedIndex is used as a row index into the bound DataTable, which relies on the
            ' combo listing rows in table order as bound by setTitleCmb.
            If cmb012LSR000F030.SelectedIndex <> -1 Then
                Dim dt As DataTable = CType(cmb012LSR000F030.DataSource, DataTable)
                intSerialNo = CInt(dt.Rows(cmb012LSR000F030.SelectedIndex)("TITLESERIAL_NO").ToString())
                strTitle = dt.Rows(cmb012LSR000F030.SelectedIndex)("TITLE").ToString()
                dt = Nothing
            Else
                strTitle = cmb012LSR000F030.Text
            End If

            fXSP060F010 = Nothing
            ' A fresh instance each time. rcvData disposes it when control comes back.
            fXSP060F010 = New XSP.XSP060F010(intSerialNo, strTitle)
            nextForm(fXSP060F010)

        Catch ex As Exception
            Throw
        Finally
            intSerialNo = 0
            strTitle = Nothing
        End Try
    End Sub

#End Region

#End Region

#Region "チェック"   '---------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Both checks add to the error list before any message is shown, so the user sees every
    ''' missing item at once. Returns False when at least one error was recorded.
    ''' </summary>
    Private Function chkExcelIndata() As Boolean
        log(clsSysMst.logLevel.logDBG, "chkExcelIndata", "【EXCEL出力】入力チェック START")

        Try
            If String.IsNullOrEmpty(txt019LSR000F030.Text) Then addErrList("E0001", txt019LSR000F030.Name, lbl018LSR000F030.Text, Nothing)
            ' A missing template path is reported against the browse button btn022 rather than the
            ' text box.
            If String.IsNullOrEmpty(txt021LSR000F030.Text) Then addErrList("E0001", btn022LSR000F030.Name, lbl020LSR000F030.Text, Nothing)

            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "サブルーチン"   '-----------------------------------------------------------------------------------------

    ''' <summary>
    ''' Binds a copy of the titles for this screen, so the combo's table is separate from the one
    ''' cliTitle returned. Called at load and again after the title screen returns OK.
    ''' </summary>
    Private Sub setTitleCmb()
        log(clsSysMst.logLevel.logDBG, "setTitleCmb", "タイトルセット START")

        Try
            cmb012LSR000F030.DataSource = cliTitle.getTitle(Me.Name).Copy()
            cmb012LSR000F030.setDropDownWidth()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' AutoValidate is turned off first so a control holding invalid input cannot cancel the close.
    ''' </summary>
    Private Sub EndProc()
        log(clsSysMst.logLevel.logDBG, "EndProc", "画面クロース START")

        Try
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "CSV"   '----------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Asks for a save location, then writes a header line from csvTitle and one line per grid row
    ''' whose SELECTED value is not 0. Rows are gathered in a list first and written in one call.
    ''' </summary>
    Private Sub exePutCsv()
        log(clsSysMst.logLevel.logDBG, "exePutCsv", "CSV出力処理 START")

        Dim arData, arMei As ArrayList
        Dim arWork As ArrayList = Nothing
        arData = Nothing
        arMei = Nothing
        Dim cCom As XSP.clsCom
        Dim htParam As Hashtable
        Dim strFileNm, strPath As String
        Dim dr As DataRow = Nothing
        htParam = Nothing
        strFileNm = Nothing
        strPath = Nothing
        Dim strSavePath As String = Nothing
        cCom = Nothing

        Try
            arWork = New ArrayList
            arData = New ArrayList
            cCom = New XSP.clsCom

            ' The suggested file name is rdo002's caption plus ".CSV" in the CSV folder. An empty
            ' result from the dialog means the user cancelled, and nothing is written.
            strFileNm = rdo002LSR010F090.Text & ".CSV"
            strPath = clsCSV.getCSVPath()

            strSavePath = cCom.setSaveFileDialog(strFileNm, strPath, XSP.clsCom.Enum_FileDialogType.CSV)
            If String.IsNullOrEmpty(strSavePath) Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The chosen path is split into name and folder because clsCSV is built from those two
            ' parts.
            strFileNm = FileIO.FileSystem.GetName(strSavePath)
            strPath = Path.GetDirectoryName(strSavePath)

            Using cCSV As New clsCSV(strFileNm, strPath)
                ' Any existing file is deleted first, so the header and rows replace it rather
                ' than being added to it.
                If cCSV.chkFileFind() Then cCSV.delFile()

                'タイトル出力
                cCSV.putCSV(Split(csvTitle, ","))

                '明細出力
                For Each dgvRow As DataGridViewRow In pValueDgv.Rows
                    ' SELECTED is read as a number. "0" skips the row, while "1" or any other
                    ' non-zero value includes it.
                    dr = CType(dgvRow.DataBoundItem, DataRowView).Row
                    If CDbl(dr("SELECTED").ToString()) = 0 Then
                        Continue For
                    End If

                    arMei = New ArrayList
                    setPutCSVMei(dr, arMei)
                    ' A clone is stored because arMei is cleared on the next line. Without the
                    ' clone every stored entry would be emptied.
                    arData.Add(arMei.Clone())
                    arMei.Clear()
                    arMei = Nothing
                Next

                ' If no row is selected, the list is empty and only the header line is in the
                ' file.
                cCSV.putCSV_Array(arData)

                ' The message shows where the file was actually written.
                showMsg("I0006", New String() {"CSV出力", "出力場所：" & cCSV.getCSVPutPath()})
            End Using

        Catch ex As Exception
            Throw
        Finally
            ' Working lists and tables are cleared and released whether the export finished, was
            ' cancelled or failed.
            If pCSV_DataParams IsNot Nothing Then pCSV_DataParams.Clear()
            If arWork IsNot Nothing Then arWork.Clear()
            If arData IsNot Nothing Then arData.Clear()
            If arMei IsNot Nothing Then arMei.Clear()
            If htParam IsNot Nothing Then htParam.Clear()
            pCSV_DataParams = Nothing
            arWork = Nothing
            arData = Nothing
            arMei = Nothing
            dr = Nothing
            htParam = Nothing
            strFileNm = Nothing
            strPath = Nothing
            strSavePath = Nothing
            cCom = Nothing
        End Try
    End Sub

    Private Sub setPutCSVMei(ByVal pDataRow As DataRow, ByVal pArData As ArrayList)
        log(clsSysMst.logLevel.logDBG, "setPutCSVMei", "CSVデータ明細セット START")

        Dim i As Integer

        Try
            With pDataRow
                For i = 0 To strPutCsvItem.Length - 1
                    Select Case strPutCsvItem(i)
                        Case "PATIENT_NM", "PREVIOUS1_NM", "PREVIOUS2_NM"
                            If rdo006LSR000F030.Checked Then
                                pArData.Add(.Item(strPutCsvItem(i)).ToString())
                            Else
                                pArData.Add("＊＊　＊＊＊")
                            End If
                        Case "PATIENT_KNM", "PREVIOUS1_KNM", "PREVIOUS2_KNM"
                            If rdo006LSR000F030.Checked Then
                                pArData.Add(.Item(strPutCsvItem(i)).ToString())
                            Else
                                pArData.Add("** ***")
                            End If
                        Case Else
                            ' Every other column is written as its ToString value. A column name
                            ' missing from the row throws, which stops the whole export.
                            pArData.Add(.Item(strPutCsvItem(i)).ToString())
                    End Select
                Next
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "オーバーライド"   '-----------------------------------------------------------------
#End Region

#Region "遷移から戻ってくる処理"   '---------------------------------------------------------------------------------

    ''' <summary>
    ''' Handles the return from the title screen. The child is always disposed. On OK the combo is
    ''' rebound and the returned serial is selected, and focus goes back to the combo.
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "遷移から戻ってくる処理 START")

        Dim idx As Integer = 0

        Try
            Select Case de.Key
                Case CST_SHOW_XSP060F010
                    If fXSP060F010 IsNot Nothing Then fXSP060F010.Dispose()
                    fXSP060F010 = Nothing

                    If ret = frmBase.Enum_FormReturn.OK Then
                        setTitleCmb()

                        ' A non-empty returned value selects the matching title. An empty value
                        ' leaves the combo with no selection.
                        If Not String.IsNullOrEmpty(CStr(de.Value)) Then
                            idx = 0
                            ' idx counts rows in table order, so it equals the combo index of the
                            ' matching row. If no row matches, the selection is left as the
                            ' rebinding left it.
                            For Each dr As DataRow In CType(cmb012LSR000F030.DataSource, DataTable).Rows
                                If dr("TITLESERIAL_NO").ToString() = de.Value Then
                                    cmb012LSR000F030.SelectedIndex = idx
                                    Exit For
                                End If
                                idx += 1
                            Next
                        Else
                            cmb012LSR000F030.SelectedIndex = -1
                        End If
                    End If

                    cmb012LSR000F030.Focus()
            End Select

        Catch ex As Exception
            Throw
        Finally
            idx = 0
        End Try
    End Sub

#End Region

End Class
