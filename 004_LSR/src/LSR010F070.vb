' Drives an output dialog for a grid of managed-item lending records, opened over a parent form,
' sending the same grid to a preview, a printed report, an Excel sheet or a CSV file. At load it
' fills the sheet name and template path from the Excel print settings, binds the title combo and
' restores the saved last values. At closing it deletes this report's work rows, saves the last
' values and hands control back to the parent with a CANCEL result. The title button opens a
' title-editing form, whose result comes back through rcvData, which rebinds the combo and
' reselects the returned title.
Imports XCM
Imports XCM.clsDB
Imports XCM.clsComFnc
Imports XCM.clsSysMst

Public Class LSR010F070
    Inherits LSR.LSR000F030

    ''' <summary>
    ''' Disposed and cleared when the form closes; nothing else in this form assigns it.
    ''' </summary>
    Private pbmCopy As Bitmap
    ' 親フォーム
    Private mFrm As XCM.frmBase = Nothing
    'データグリッドビュー
    Private pValueDgv As DataGridView = Nothing
    '項目一覧
    Private pValueArData As ArrayList = Nothing
    'タイトルコンボ　CLI
    Private cliTitle As XSP.clsXTM_LEDGERSHEET_TITLE
    '前回値　CLI
    Private cliZenkai As XCM.clsXTI_LASTVALUE = Nothing

    ' 規定値　遷移先フォーム　CST
    Private Const CST_SHOW_XSP060F010 As String = "XSP060F010"

    ' EXCEL出力処理ID　定数
    Private Const CST_EXCEL_ID As String = "LSR010E070"
    ' Report処理ID　定数
    Private Const CST_REPORT_ID As String = "LSR010R070"

    ' 遷移先フォーム　タイトル
    Private fXSP060F010 As XSP.XSP060F010 = Nothing

    ''' <summary>
    ''' Only cleared and set to Nothing at the end of exePutCsv.
    ''' </summary>
    Private pCSV_DataParams As Hashtable = Nothing

    '項目名称
    Private strItem As String() = New String() {"PATIENT_NO", "BYOREKI_NO", "PATIENT_NM", "PATIENT_KNM", _
                                                "GENDER_CD", "GENDER_NM", "BIRTH_DT_WST", "FIRSTHSPVST_DT", _
                                                "LASTHSPVST_DT", "LASTLEFTHSP_DT", "PATIENT_REMARKS", "MNGITEM_CD", _
                                                "MNGITEM_NM", "MNGITEM_RNM", "MNG_DSPORDER", "DIV1_CD", _
                                                "DIV1_NM", "DIV1_RNM", "DIV1_DSPORDER", "DIV2_CD", _
                                                "DIV2_NM", "DIV2_RNM", "DIV2_DSPORDER", "DATE1", _
                                                "DATE2", "FIRSTRECEIVING_DT", "LASTRECEIVING_DT", "RECIPIENT_CD", _
                                                "RECIPIENT_NM", "RECIPIENT_DSPORDER", "MNGSTATUS_CD", "MNGSTATUS_NM", _
                                                "MNGSTATUS_RNM", "MNGSTATUS_DSPORDER", "KEEPLCT_CD", "KEEPLCT_NM", _
                                                "KEEPLCT_RNM", "KEEPLCT_DSPORDER", "DOCTOR_CD", "DOCTOR_NM", _
                                                "DOCTOR_DSPORDER", "MNGITEMCMB1", "MNGCMB1_NM", "MNGCMB1_RNM", _
                                                "MNGCMB1_DSPORDER", "MNGITEMCMB2", "MNGCMB2_NM", "MNGCMB2_RNM", _
                                                "MNGCMB2_DSPORDER", "MNGITEMTEXT1", "MNGITEMTEXT2", "MNGITEMCHK1", _
                                                "MNGITEMCHK2", "MNGITEMCHK3", "MNGITEMCHK4", "VOLUMEKEY_NM", _
                                                "MNG_REMARKS", "SLIP_CD", "LENDAIM_CD", "LENDAIM_NM", _
                                                "LENDAIM_RNM", "LENDAIM_DSPORDER", "LCT_CD", "LCT_NM", _
                                                "LCT_DSPORDER", "ISSUE_DT", "EXPECTBACK_DT", "URGEDBACK_DT", _
                                                "BACK_DT", "BORROWER_DIV_CD", "BORROWER_DIV_NM", "BORROWER_DIV_RNM", _
                                                "BORROWER_DIV_DSPORDER", "BORROWER_CD", "BORROWER_NM", "BORROWER_DSPORDER", _
                                                "TAKER_DIV_CD", "TAKER_DIV_NM", "TAKER_DIV_RNM", "TAKER_DIV_DSPORDER", _
                                                "TAKER_CD", "TAKER_NM", "TAKER_DSPORDER", "LENDCLERK_CD", _
                                                "LENDCLERK_NM", "LENDCLERK_DSPORDER", "PERSONOFBACK_CD", "PERSONOFBACK_NM", _
                                                "PERSONOFBACK_DSPORDER", "BACKCLERK_CD", "BACKCLERK_NM", "BACKCLERK_DSPORDER", _
                                                "LENDCMB1", "LENDCMB1_NM", "LENDCMB1_RNM", "LENDCMB1_DSPORDER", _
                                                "LENDCMB2", "LENDCMB2_NM", "LENDCMB2_RNM", "LENDCMB2_DSPORDER", _
                                                "LENDTEXT1", "LENDTEXT2", "LENDCHK1", "LENDCHK2", _
                                                "LEND_REMARKS"}
    'csvファイルのタイトル
    Private csvTitle As String = "患者番号,物番号,氏名,氏名カナ,性別コード,性別,生年月日,初回来院日,最終来院日,最終退院日,患者コメント,管理物コード,管理物名称,管理物略称,管理物表示順,区分１コード,区分１名称,区分１略称,区分１表示順,区分２コード,区分２名称,区分２略称,区分２表示順,日付１,日付２,初回受領日,最終受領日,受領者コード,受領者名称,受領者表示順,管理状況コード,管理状況名称,管理状況略称,管理状況表示順,保管場所コード,保管場所名称,保管場所略称,保管場所表示順,医師コード,医師名,医師表示順,コンボ１コード,コンボ１名称,コンボ１略称,コンボ１表示順,コンボ２コード,コンボ２名称,コンボ２略称,コンボ２表示順,テキスト１,テキスト２,チェック１,チェック２,チェック３,チェック４,分冊,テキスト３,伝票番号,貸出目的コード,貸出目的名称,貸出目的略称,貸出目的表示順,貸出場所コード,貸出場所名称,貸出場所表示順,貸出日,返却予定日,返却督促日,返却日,借用者部門コード,借用者部門名称,借用者部門略称,借用者部門表示順,借用者コード,借用者名,借用者表示順,帯出者部門コード,帯出者部門名称,帯出者部門略称,帯出者部門表示順,帯出者コード,帯出者名,帯出者表示順,貸出取扱者コード,貸出取扱者名,貸出取扱者表示順,返却者コード,返却者名,返却者表示順,返却取扱者コード,返却取扱者名,返却取扱者表示順,コンボ１コード,コンボ１名称,コンボ１略称,コンボ１表示順,コンボ２コード,コンボ２名称,コンボ２略称,コンボ２表示順,テキスト１,テキスト２,チェック１,チェック２,貸出コメント"

    ' 前回値　格納先
    Private LastValueCtl() As String = {"cmb012LSR000F030", "txt019LSR000F030", "txt021LSR000F030"}
    ''' <summary>
    ''' Set only after Load has run to the end, so closing skips the work-table delete and the
    ''' last-value save when loading failed.
    ''' </summary>
    Private pbLoadLastValue As Boolean = False
#Region "標準Function"
#Region "初期処理"
    Public Sub New(ByVal pDgv As DataGridView, ByVal pArItem As ArrayList)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValueDgv = pDgv
        ' Both references are kept as given, not copied, so the outputs see the caller's current
        ' grid contents.
        pValueArData = pArItem
    End Sub
#End Region
#Region "画面ロード"
    Private Sub LSR010F070_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Restores defaults first and the saved values after them, so any saved last values
        ' override the settings read here.
        log(XCM.clsSysMst.logLevel.logDBG, "LSR010F070_Load", "画面ロード START")
        Dim cliPrint As XSP.clsXTM_PRINTSETTING_EXCEL = Nothing
        Dim oneRec As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing
        Try
            ' タイトル用のデータテーブルを生成
            Me.cliTitle = New XSP.clsXTM_LEDGERSHEET_TITLE()
            cliPrint = New XSP.clsXTM_PRINTSETTING_EXCEL()
            ' 親フォーム
            Me.mFrm = Owner
            Me.cliZenkai = New XCM.clsXTI_LASTVALUE(Me)

            ' EXCEL出力設定より
            oneRec = cliPrint.getExcelSettingOneRec(Me.Name, CST_EXCEL_ID)
            If oneRec IsNot Nothing Then
                ' シート名
                Me.txt019LSR000F030.Text = oneRec.SHEET_NM
                ' An empty FILE_NM falls back to the default template, e.g. no file name gives the
                ' template folder combined with LSR010E070.xls.
                If String.IsNullOrEmpty(oneRec.FILE_NM) = False Then
                    Me.txt021LSR000F030.Text = IO.Path.Combine(clsSysMst.getTemplatePath(), oneRec.FILE_NM)
                Else
                    Me.txt021LSR000F030.Text = IO.Path.Combine(clsSysMst.getTemplatePath(), "LSR010E070.xls")
                End If
            Else
                ' With no settings record the sheet name is left empty, so the Excel button stops
                ' at the input check until the user types one.
                Me.txt019LSR000F030.Text = ""
                Me.txt021LSR000F030.Text = IO.Path.Combine(clsSysMst.getTemplatePath(), "LSR010E070.xls")
            End If

            setTitleCmb()

            ' Must run after setTitleCmb, so a restored combo value has a bound list to match
            ' against.
            LoadLastValue(LastValueCtl)
            ' Marks the load as complete; FormClosing reads this flag before doing its cleanup.
            pbLoadLastValue = True

            Me.cmb012LSR000F030.Focus()
        Catch ex As Exception
            Call ErrorProc(ex)
            ' On a failed load the parent is told to cancel, and the form closes itself at once.
            If Me.mFrm IsNot Nothing Then
                Me.mFrm.setCancelFlg(True)
            End If
            EndProc()
        Finally
            oneRec = Nothing
            cliPrint = Nothing
        End Try
    End Sub
#End Region
#Region "画面クロージング"
    Private Sub LSR010F070_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(XCM.clsSysMst.logLevel.logDBG, "LSR010F070_FormClosing", "画面クロージング START")
        Try
            Try
                ' The inner Finally returns control to the parent even when the delete or the save
                ' throws; the outer Catch takes any error raised by those parent calls.
                If pbLoadLastValue Then
                    Using cliDB As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                        Using clsReportFunc As XSP.clsReportFunc = New XSP.clsReportFunc(Me, "", Me.GetType.Name, True)
                            ' Clears this host's rows for CST_REPORT_ID from the work table,
                            ' passing the two parameter names the statement uses.
                            clsReportFunc.exeWorkDel(cliDB, CST_REPORT_ID, "DELETE FROM LTW_MNGITEMLIST_WORK WHERE HOST_NM=@HOST_NM AND PRT_ID=@PRT_ID", "@PRT_ID", "@HOST_NM")
                        End Using
                    End Using

                    ' Stores the current values of the LastValueCtl controls so the next load can
                    ' restore them.
                    SaveLastValue(LastValueCtl)

                End If
            Catch ex As Exception
                Call ErrorProc(ex)
            Finally
                Me.mFrm.setCloseFlg()
                Me.mFrm.Select()
                ' Always reports CANCEL to the parent, keyed by this form's name.
                Me.mFrm.backForm(False, XCM.frmBase.Enum_FormReturn.CANCEL, New DictionaryEntry(Me.Name, Nothing))
            End Try
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            ' Fields are cleared after closing, including strItem and csvTitle, so this instance
            ' cannot produce output again.
            If pbmCopy IsNot Nothing Then
                pbmCopy.Dispose()
            End If
            pbmCopy = Nothing
            mFrm = Nothing
            pValueArData = Nothing
            pValueDgv = Nothing
            cliTitle = Nothing
            cliZenkai = Nothing
            fXSP060F010 = Nothing
            strItem = Nothing
            csvTitle = Nothing
        End Try
    End Sub
#End Region
#End Region
#Region "独自Function"
#Region "ボタン押下処理"
    Private Sub btn013LSR000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn013LSR000F030.Click
        log(clsSysMst.logLevel.logDBG, "btn013LSR000F030_Click", "修正ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' 遷移先フォームへの画面遷移
            exeShowXSP060F010()
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btn014LSR000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn014LSR000F030.Click
        log(clsSysMst.logLevel.logDBG, "btn014LSR000F030_Click", "ﾌﾟﾚﾋﾞｭｰボタン START")
        Me.Cursor = Cursors.WaitCursor
        ' The report title is the combo text, or the rdo001LSR010F070 caption when the combo is
        ' empty.
        Dim strReportName As String = cmb012LSR000F030.Text
        Try
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) = True Then
                strReportName = rdo001LSR010F070.Text
            End If
            '帳票発行処理
            Using cliLSR010R070 As New LSR010R070(pValueDgv, Me, strReportName, False, rdo006LSR000F030.Checked)
                cliLSR010R070.exeReport()
            End Using
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btn015LSR000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn015LSR000F030.Click
        log(clsSysMst.logLevel.logDBG, "btn015LSR000F030_Click", "印刷ボタン START")
        Me.Cursor = Cursors.WaitCursor
        Dim strReportName As String = cmb012LSR000F030.Text
        Try
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) = True Then
                strReportName = rdo001LSR010F070.Text
            End If
            '帳票印刷処理
            Using cliLSR010R070 As New LSR010R070(pValueDgv, Me, strReportName, True, rdo006LSR000F030.Checked)
                cliLSR010R070.exeReport()
            End Using
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btn023LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn023LSR000F030.Click
        log(clsSysMst.logLevel.logDBG, "btn023LSR000F030_Click", "EXECLボタン START")
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Stops before creating the Excel writer when the sheet name or template path is
            ' empty.
            If Me.chkExcelIndata() = False Then Exit Sub
            'EXCEL出力処理
            Using cliLSR010E070 As New LSR010E070(Me, pValueDgv, txt021LSR000F030.Text, txt019LSR000F030.Text, rdo006LSR000F030.Checked)
                If cliLSR010E070.exeExcel() = True Then
                End If
            End Using
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btn026LSR000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn026LSR000F030.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn026LSR000F030_Click", "抽出ボタン START")
        Me.Cursor = Cursors.WaitCursor
        Try
            exePutCsv()
        Catch ex As Exception
            Call ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btn008LSR000F030_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn008LSR000F030.Click
        log(clsSysMst.logLevel.logDBG, "btn008LSR000F030_Click", "閉じるボタン START")
        Try
            Call EndProc()
        Catch ex As Exception
            Call ErrorProc(ex)
        End Try
    End Sub
#End Region
#Region "EXCEL入力チェック"
    Private Function chkExcelIndata() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "chkExcelIndata", "【EXCEL出力】入力チェック START")
        Try
            ' Both fields are checked before the count, so one pass reports every missing value
            ' together.
            If String.IsNullOrEmpty(Me.txt019LSR000F030.Text) Then
                addErrList("E0001", Me.txt019LSR000F030.Name, Me.lbl018LSR000F030.Text)
            End If
            If String.IsNullOrEmpty(Me.txt021LSR000F030.Text) Then
                ' The error for an empty template path is attached to btn022LSR000F030, not to the
                ' text box.
                addErrList("E0001", Me.btn022LSR000F030.Name, Me.lbl020LSR000F030.Text)
            End If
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
#Region "タイトルコンボのセット"
    ''' <summary>タイトルコンボのセット</summary>
    Private Sub setTitleCmb()
        log(XCM.clsSysMst.logLevel.logDBG, "setTitleCmb", "タイトルセット START")
        Try
            ' Binds a copy of the title table, so later changes to the combo's rows stay out of
            ' cliTitle's table. exeShowXSP060F010 and rcvData read rows through this binding by
            ' index.
            Me.cmb012LSR000F030.DataSource = Me.cliTitle.getTitle(Me.Name).Copy()
            Me.cmb012LSR000F030.setDropDownWidth()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "画面クローズ"
    Private Sub EndProc()
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "画面クローズ START")
        Try
            ' Turns off validation first, so a control that fails validation cannot stop the
            ' close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "画面遷移"
    '遷移処理
    Private Sub exeShowXSP060F010()
        log(XCM.clsSysMst.logLevel.logDBG, "exeShowXSP060F010", "タイトル画面表示 START")
        Dim intSerialNo As Integer = 0
        Dim strTitle As String = Nothing
        Try
            ' With a list item selected, the serial number and title come from the bound table row
            ' at that index. With free text typed and nothing selected, the serial stays 0 and the
            ' typed text is passed, e.g. typing a new title sends (0, that text).
            If Me.cmb012LSR000F030.SelectedIndex <> -1 Then
                With CType(Me.cmb012LSR000F030.DataSource, DataTable)
                    intSerialNo = CInt(.Rows(Me.cmb012LSR000F030.SelectedIndex).Item("TITLESERIAL_NO").ToString())
                    strTitle = .Rows(Me.cmb012LSR000F030.SelectedIndex).Item("TITLE").ToString()
                End With
            Else
                strTitle = Me.cmb012LSR000F030.Text
            End If
            ' Replaces any earlier title form; rcvData disposes it when it returns.
            Me.fXSP060F010 = Nothing
            Me.fXSP060F010 = New XSP.XSP060F010(intSerialNo, strTitle)

            '画面遷移処理
            Me.nextForm(Me.fXSP060F010)
        Catch ex As Exception
            Throw
        Finally
            intSerialNo = Nothing
            strTitle = Nothing
        End Try
    End Sub
#End Region
#Region "CSV出力処理"
    Private Sub exePutCsv()
        log(XCM.clsSysMst.logLevel.logDBG, "exePutCsv", "CSV出力処理 START")
        Dim arCsvMstTitle As ArrayList = Nothing
        Dim arCsvMstMei As ArrayList = Nothing
        Dim arMei As ArrayList = Nothing
        Dim objDataRow As DataRow = Nothing
        Dim objHashtable As Hashtable = Nothing
        Dim strFileName As String = Nothing
        Dim strOutPath As String = Nothing
        Dim strPath As String = Nothing
        Dim objCom As XSP.clsCom = Nothing

        Dim cliCSV As XSP.clsCSV
        Try
            arCsvMstTitle = New ArrayList
            arCsvMstMei = New ArrayList
            objCom = New XSP.clsCom
            ' The suggested file name is the rdo002LSR010F070 caption plus .CSV, offered in the
            ' default CSV folder.
            strFileName = Me.rdo002LSR010F070.Text & ".CSV"
            strOutPath = XSP.clsCSV.getCSVPath()
            strPath = objCom.setSaveFileDialog(strFileName, strOutPath, XSP.clsCom.Enum_FileDialogType.CSV)
            ' An empty path means the save dialog was cancelled, so nothing is written.
            If String.IsNullOrEmpty(strPath) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' The chosen path is split into file name and folder because the CSV writer takes them
            ' separately.
            strFileName = FileIO.FileSystem.GetName(strPath)
            strOutPath = IO.Path.GetDirectoryName(strPath)
            cliCSV = New XSP.clsCSV(strFileName, strOutPath)
            Try
                ' Any existing file is deleted first, so the output holds only this run's header
                ' and rows.
                If cliCSV.chkFileFind() Then
                    cliCSV.delFile()
                End If
                ' The header line comes from csvTitle split on commas, one column per strItem
                ' entry.
                cliCSV.putCSV(Split(csvTitle, ","))
                For Each objRow As DataGridViewRow In Me.pValueDgv.Rows
                    ' Assumes each grid row is bound to a DataRowView, so the underlying DataRow
                    ' can be read by column name.
                    objDataRow = CType(objRow.DataBoundItem, System.Data.DataRowView).Row
                    'パラメータ設定
                    If objDataRow.Item("SELECTED").ToString() = CStr(XCM.clsConst.Enum_CheckBox_Flg.Non_Checked) Then
                        Continue For
                    End If
                    arMei = New ArrayList
                    setPutCSVMei(objDataRow, arMei)
                    ' A clone is stored because arMei is cleared right after; storing the list
                    ' itself would leave an empty entry.
                    arCsvMstMei.Add(arMei.Clone())
                    arMei.Clear()
                    arMei = Nothing
                Next
                ' All detail rows are written together after the loop, then the output location is
                ' shown to the user.
                cliCSV.putCSV_Array(arCsvMstMei)
                Call showMsg("I0006", "CSV出力", "出力場所：" & cliCSV.getCSVPutPath())
            Finally
                If cliCSV IsNot Nothing Then
                    cliCSV.Dispose()
                End If
            End Try
        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(pCSV_DataParams) Then
                pCSV_DataParams.Clear()
            End If
            If Not IsNothing(arCsvMstTitle) Then
                arCsvMstTitle.Clear()
            End If
            If Not IsNothing(arCsvMstMei) Then
                arCsvMstMei.Clear()
            End If
            If Not IsNothing(arMei) Then
                arMei.Clear()
            End If
            If Not IsNothing(objHashtable) Then
                objHashtable.Clear()
            End If

            pCSV_DataParams = Nothing
            arCsvMstTitle = Nothing
            arCsvMstMei = Nothing
            arMei = Nothing
            objDataRow = Nothing
            objHashtable = Nothing
            objCom = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Appends one value per strItem column, in strItem order, to pArData as strings.
    ''' </summary>
    Private Sub setPutCSVMei(ByVal pDataRow As System.Data.DataRow, ByVal pArData As ArrayList)
        log(XCM.clsSysMst.logLevel.logDBG, "setPutCSVMei", "CSVデータ明細セット START")
        Try
            With pDataRow
                Dim i As Integer
                For i = 0 To Me.strItem.Length - 1
                    Select Case Me.strItem(i)
                        Case "PATIENT_NM", "PREVIOUS1_NM", "PREVIOUS2_NM"
                            ' When rdo006LSR000F030 is unchecked, the patient name is replaced
                            ' with a fixed full-width placeholder.
                            If rdo006LSR000F030.Checked = True Then
                                pArData.Add(.Item(Me.strItem(i)).ToString())
                            Else
                                pArData.Add("＊＊　＊＊＊")
                            End If
                        Case "PATIENT_KNM", "PREVIOUS1_KNM", "PREVIOUS2_KNM"
                            ' When unchecked, the kana name gets a half-width placeholder in its
                            ' place.
                            If rdo006LSR000F030.Checked = True Then
                                pArData.Add(.Item(Me.strItem(i)).ToString())
                            Else
                                pArData.Add("** ***")
                            End If
                        Case Else
                            ' Every other column is written as the row's value converted to text.
                            pArData.Add(.Item(Me.strItem(i)).ToString())
                    End Select

                Next i
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "F12キークリック"
    ''' <summary>F12キークリック</summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")
        Try
            ' 閉じる処理
            Call EndProc()
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Function
#End Region
#Region "遷移先からのデータ受取"
    ''' <summary>遷移先からのデータ受取</summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "遷移から戻ってくる処理 START")
        Dim ii As Integer = 0
        Try
            ' Only returns from the title form are handled; other keys are ignored.
            Select Case de.Key
                Case CST_SHOW_XSP060F010 'タイトル
                    ' 遷移先のフォームのDispose()
                    If Me.fXSP060F010 IsNot Nothing Then
                        Me.fXSP060F010.Dispose()
                    End If
                    Me.fXSP060F010 = Nothing
                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        'タイトル　コンボ
                        Call setTitleCmb()
                        ' The returned value is matched to TITLESERIAL_NO by counting rows, e.g. a
                        ' match on the third row selects index 2. With no match, the selection
                        ' stays as it was after rebinding.
                        If Not String.IsNullOrEmpty(de.Value) Then
                            ii = 0
                            For Each row As DataRow In CType(Me.cmb012LSR000F030.DataSource, DataTable).Rows
                                If row.Item("TITLESERIAL_NO").ToString() = de.Value Then
                                    Me.cmb012LSR000F030.SelectedIndex = ii
                                    Exit For
                                End If
                                ii = ii + 1
                            Next
                        Else
                            ' An empty return value leaves no title selected.
                            Me.cmb012LSR000F030.SelectedIndex = -1
                        End If
                    End If
                    ' Focus goes back to the combo after any return from the title form, including
                    ' a cancel.
                    Me.cmb012LSR000F030.Focus()
            End Select
        Catch ex As Exception
            Throw
        Finally
            ii = 0
        End Try
    End Sub
#End Region
#End Region

End Class
