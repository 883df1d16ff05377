' Output-options window for a patient search result: it previews, prints, exports to Excel or
' writes a CSV of the rows checked in a grid it receives from its caller. Load fills the Excel
' sheet and template path from print settings, fills the title combo, then restores the saved
' values of the title, sheet and file controls. Each output button builds a separate report or
' export object from the same grid and the rdo006LSR000F030 flag. The title button opens an editor
' form, and rcvData reloads the combo when that form returns. Closing saves the control values and
' clears report work rows, but only after a successful load.
Imports System.Collections
Imports XCM

Public Class LSR010F050
    Inherits LSR000F030
    ''' <summary>
    ''' Key that rcvData matches against the DictionaryEntry key to recognise the return from the
    ''' title editor form.
    ''' </summary>
    Private Const CST_SHOW_XSP060F010 As String = "XSP060F010"

    ''' <summary>
    ''' Excel setting ID used to look up the sheet and file name, and the base name of the fallback
    ''' template file.
    ''' </summary>
    Private Const CST_EXCEL_ID As String = "LSR010E050"
    ''' <summary>
    ''' Print ID passed to the work-table cleanup when the form closes.
    ''' </summary>
    Private Const CST_REPORT_ID As String = "LSR010R050"

    ''' <summary>
    ''' Disposed and cleared in the closing handler.
    ''' </summary>
    Private pbmCopy As Bitmap
    ''' <summary>
    ''' Owning form, set from Owner in Load and told to close or cancel through setCloseFlg,
    ''' backForm and setCancelFlg.
    ''' </summary>
    Private mFrm As frmBase = Nothing
    ''' <summary>
    ''' Caller's grid, and the only row source for preview, print, Excel and CSV output.
    ''' </summary>
    Private pValueDgv As DataGridView = Nothing
    Private pValueArData As ArrayList = Nothing

    Private cliTitle As XSP.clsXTM_LEDGERSHEET_TITLE
    Private cliZenkai As clsXTI_LASTVALUE = Nothing
    Private fXSP060F010 As XSP.XSP060F010 = Nothing
    'CSV用
    Private pCSV_DataParams As Hashtable = Nothing
    ''' <summary>
    ''' CSV column order: setPutCSVMei reads these columns in this order, and each of the 14 entries
    ''' lines up with one of the 14 captions in csvTitle, so both lists must change together.
    ''' </summary>
    Private strItem As String() = {"PATIENT_NO" _
                                , "PATIENT_NM" _
                                , "PATIENT_KNM" _
                                , "PREVIOUS1_NM" _
                                , "PREVIOUS1_KNM" _
                                , "PREVIOUS2_NM" _
                                , "PREVIOUS2_KNM" _
                                , "GENDER_CD" _
                                , "GENDER_NM" _
                                , "BIRTH_DT_WST" _
                                , "FIRSTHSPVST_DT" _
                                , "LASTHSPVST_DT" _
                                , "LASTLEFTHSP_DT" _
                                , "REMARKS"}
    ''' <summary>
    ''' Names of the controls whose values are saved on close and restored on load: the title combo,
    ''' the sheet name and the Excel file path.
    ''' </summary>
    Private LastValueCtl As String() = {"cmb012LSR000F030" _
                                        , "txt019LSR000F030" _
                                        , "txt021LSR000F030"}
    'CSVタイトル
    Private csvTitle As String = "患者番号,氏名,氏名カナ,旧氏名１,旧氏名カナ１,旧氏名２,旧氏名カナ２,性別コード,性別,生年月日,初回来院日,最終来院日,最終退院日,患者コメント"
    ''' <summary>
    ''' Set only after LoadLastValue succeeds, so a form whose load failed skips saving values and
    ''' cleaning up work data on close.
    ''' </summary>
    Private pbLoadLastValue As Boolean = False
#Region "初期処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　初期処理を行う
    '引数：　　　　pDgv       データグリッド
    '　　　　　　　pArItem    明細エリアオブジェクト
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2513　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal pDgv As DataGridView, _
                   ByVal pArItem As ArrayList)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValueDgv = pDgv
        ' Stored for the lifetime of the form and cleared on close.
        pValueArData = pArItem
    End Sub
#End Region

#Region "画面クロージング処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　画面がクロージングする前の処理を行う
    '引数：　　　　sender     フォーム
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2549　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub LSR010F050_FormClosing(ByVal sender As System.Object, _
                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                    Handles Me.FormClosing

        ' The inner Try keeps the hand-back to the owner in its Finally, so the owner is told to
        ' close even when saving values or deleting work rows throws.
        log(XCM.clsSysMst.logLevel.logDBG, "LSR010F050_FormClosing", "画面クロージング START")

        Try
            Try
                '選択値保存
                If pbLoadLastValue = True Then
                    '最終選択値保存
                    SaveLastValue(LastValueCtl, Nothing)

                    ' Opens its own DB connection for the cleanup and disposes it at once.
                    Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)
                        '帳票ワークデータ削除
                        Using rps As New XSP.clsReportFunc(Me, "", Me.GetType.Name, True)
                            ' Passes a DELETE on LTW_BASICLIST_WORK filtered by host name and
                            ' print ID, together with CST_REPORT_ID and the two parameter names,
                            ' to the report helper.
                            rps.exeWorkDel(clsDB, _
                                           CST_REPORT_ID, _
                                           "DELETE" & _
                                           " FROM LTW_BASICLIST_WORK" & _
                                           " WHERE HOST_NM=@HOST_NM" & _
                                           " AND PRT_ID=@PRT_ID", _
                                           "@PRT_ID", "@HOST_NM")
                        End Using
                    End Using
                End If

            Catch ex As Exception
                'エラー出力
                ErrorProc(ex, True)
            Finally
                'フォーム閉じる
                mFrm.setCloseFlg()
                ' Returns CLOSE to the owner with this form's name as the key.
                mFrm.backForm(False, frmBase.Enum_FormReturn.CLOSE, New DictionaryEntry(Me.Name, ""))
            End Try

        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        Finally
            ' The outer Try catches anything the hand-back itself throws, and this Finally always
            ' releases the bitmap and clears the references.
            If Not (pbmCopy Is Nothing) Then
                pbmCopy.Dispose()
            End If
            pbmCopy = Nothing
            mFrm = Nothing
            pValueArData = Nothing
            pValueDgv = Nothing
            cliTitle = Nothing
            cliZenkai = Nothing
            fXSP060F010 = Nothing
            csvTitle = Nothing
        End Try

    End Sub
#End Region

#Region "画面ロード"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　画面ロード時の処理
    '引数：　　　　sender     フォーム
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2579　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub LSR010F050_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
                                 Handles Me.Load
        ' Load sets the defaults first and restores the saved values afterwards, so the order of
        ' steps below matters.
        log(XCM.clsSysMst.logLevel.logDBG, "LSR010F050_Load", "画面ロード START")
        '変数宣言
        Dim clsExcel As XSP.clsXTM_PRINTSETTING_EXCEL = Nothing
        Dim drExcel As XSP.datXTM_PRINTSETTING_EXCEL_OneRec = Nothing

        Try
            clsExcel = New XSP.clsXTM_PRINTSETTING_EXCEL
            cliTitle = New XSP.clsXTM_LEDGERSHEET_TITLE
            'フォームオブジェクト設定
            mFrm = Owner
            'クラスの生成
            cliZenkai = New clsXTI_LASTVALUE(Me)
            'Excelパス
            drExcel = clsExcel.getExcelSettingOneRec(Me.Name, CST_EXCEL_ID)

            ' With no Excel setting row the sheet name is blank and the file falls back to the
            ' template folder plus "LSR010E050.xls". A row with an empty FILE_NM gets the same
            ' fallback but keeps its SHEET_NM.
            If Not drExcel Is Nothing Then
                'シート名
                txt019LSR000F030.Text = drExcel.SHEET_NM
                'ファイル名
                If Not String.IsNullOrEmpty(drExcel.FILE_NM) Then
                    ' The file name from the setting is always placed under the template path.
                    txt021LSR000F030.Text = System.IO.Path.Combine(clsSysMst.getTemplatePath(), drExcel.FILE_NM)
                Else
                    txt021LSR000F030.Text = System.IO.Path.Combine(clsSysMst.getTemplatePath(), CST_EXCEL_ID & ".xls")
                End If
            Else
                txt019LSR000F030.Text = ""
                txt021LSR000F030.Text = System.IO.Path.Combine(clsSysMst.getTemplatePath(), CST_EXCEL_ID & ".xls")
            End If

            'タイトルコンボボックス設定
            setTitleCmb()

            'ドロップダウンの選択初期値設定
            LoadLastValue(LastValueCtl, Nothing)
            ' Runs after the sheet and file defaults are written, so values it restores for those
            ' controls are not overwritten by them.
            pbLoadLastValue = True

            cmb012LSR000F030.Select()
        Catch ex As Exception
            'エラーログの出力
            ErrorProc(ex, True)
            ' On any load error the owner gets the cancel flag and the form closes itself.
            If Not (mFrm Is Nothing) Then
                mFrm.setCancelFlg(True)
            End If
            '終了処理
            EndProc()
        Finally
            drExcel = Nothing
            clsExcel = Nothing
        End Try

    End Sub
#End Region

#Region "プレビューボタン処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　プレビューボタンクリック
    '引数：　　　　sender     ボタン
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2601　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btn014LSR000F030_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                    Handles btn014LSR000F030.Click
        ' Preview and print differ only in the fourth constructor argument (False here, True for
        ' print). Both pass the rdo006LSR000F030 flag that also decides name masking in the CSV.
        log(XCM.clsSysMst.logLevel.logDBG, "btn014LSR000F030_Click", "ﾌﾟﾚﾋﾞｭｰボタン START")

        Me.Cursor = Cursors.WaitCursor
        Dim strTitle As String = cmb012LSR000F030.Text
        Try
            ' An empty combo falls back to the caption of rdo001LSR010F050 as the report title.
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) Then
                strTitle = rdo001LSR010F050.Text
            End If
            Using rpt As New LSR010R050(pValueDgv, Me, strTitle, False, rdo006LSR000F030.Checked)
                rpt.exeReport()
            End Using

            btn014LSR000F030.Select()
        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        Finally
            ' Reset in Finally so the wait cursor clears even when the report throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "印刷ボタン処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　印刷ボタンクリック
    '引数：　　　　sender     ボタン
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2617　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btn015LSR000F030_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                    Handles btn015LSR000F030.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn015LSR000F030_Click", "印刷ボタン START")

        Me.Cursor = Cursors.WaitCursor
        Dim strTitle As String = cmb012LSR000F030.Text
        Try
            If String.IsNullOrEmpty(cmb012LSR000F030.Text) Then
                strTitle = rdo001LSR010F050.Text
            End If
            ' Same call as preview but with True as the fourth argument.
            Using rpt As New LSR010R050(pValueDgv, Me, strTitle, True, rdo006LSR000F030.Checked)
                rpt.exeReport()
            End Using

            btn015LSR000F030.Select()
        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "EXECLボタン処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　EXECLボタンクリック
    '引数：　　　　sender     ボタン
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2634　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btn023LSR000F030_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                    Handles btn023LSR000F030.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn023LSR000F030_Click", "EXECLボタン START")

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The Excel export runs only when both the sheet name and the file path are filled in;
            ' otherwise NullCheck has already shown the errors.
            If NullCheck() Then
                ' Receives the file path first, then the sheet name from the text boxes, which may
                ' hold user edits or restored values.
                Using lspClass As New LSR010E050(Me, pValueDgv, txt021LSR000F030.Text, txt019LSR000F030.Text, rdo006LSR000F030.Checked)
                    If lspClass.exeExcel Then
                    End If
                End Using
            End If
            btn023LSR000F030.Select()
        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "抽出ボタン処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　抽出ボタンクリック
    '引数：　　　　sender     フォーム
    '　　　　　　　e          イベント
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2651　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btn026LSR000F030_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                                    Handles btn026LSR000F030.Click
        ' All CSV work and the user prompts happen in exePutCsv. This handler only sets the cursor
        ' and reports errors.
        log(XCM.clsSysMst.logLevel.logDBG, "btn026LSR000F030_Click", "抽出ボタン START")
        Me.Cursor = Cursors.WaitCursor

        Try
            'CSV出力処理
            exePutCsv()

            btn026LSR000F030.Select()
        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    Private Sub btn008LSR000F030_Click(ByVal sender As System.Object, e As System.EventArgs) Handles btn008LSR000F030.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn008LSR000F030_Click", "閉じるボタン START")
        Try
            ' The close button and F12 both go through EndProc, so closing always ends up in the
            ' FormClosing handler.
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn013LSR000F030_Click(ByVal sender As System.Object, e As System.EventArgs) Handles btn013LSR000F030.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn013LSR000F030_Click", "修正ボタン START")
        Try
            ' Opens the title editor. Its result comes back later through rcvData.
            exeShowXSP060F010()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#Region "関数"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　タイトル一覧を作成し、コンボボックスにセットする
    '引数：　　　　なし     
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2667　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub setTitleCmb()
        log(clsSysMst.logLevel.logDBG, "setTitleCmb", "タイトルセット START")

        Try
            ' Binds a copy of the title table, and exeShowXSP060F010 and rcvData read it back as a
            ' DataTable by row index.
            cmb012LSR000F030.DataSource = cliTitle.getTitle(Me.Name).Copy()
            cmb012LSR000F030.setDropDownWidth()
        Catch ex As Exception
            Throw
        End Try

    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　画面を閉じる処理を行う
    '引数：　　　　なし
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2684　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub EndProc()
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "画面クロース START")

        Try
            ' Turning off automatic validation before Close keeps a failing control validation
            ' from cancelling the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　タイトル画面をモードレスで表示する
    '引数：　　　　なし
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2690　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub exeShowXSP060F010()
        log(XCM.clsSysMst.logLevel.logDBG, "exeShowXSP060F010", "タイトル画面表示 START")

        ' Assigning Nothing to an Integer gives 0, so a title typed rather than picked goes to the
        ' editor with serial number 0.
        Dim intSerialNo As Integer = Nothing
        Dim strTitle As String = Nothing

        Try
            ' The combo index is used as a row index into its DataTable, which holds only while
            ' the combo is bound to that table in the same order.
            If cmb012LSR000F030.SelectedIndex <> -1 Then
                Dim dt As DataTable = CType(cmb012LSR000F030.DataSource, DataTable)
                intSerialNo = CType(dt.Rows(cmb012LSR000F030.SelectedIndex)("TITLESERIAL_NO").ToString, Integer)
                strTitle = dt.Rows(cmb012LSR000F030.SelectedIndex)("TITLE").ToString
                dt = Nothing
            Else
                strTitle = cmb012LSR000F030.Text
            End If

            'フォームを生成する
            fXSP060F010 = Nothing
            ' Any earlier editor reference is dropped and a new one is built each time. rcvData
            ' disposes it on return.
            fXSP060F010 = New XSP.XSP060F010(intSerialNo, strTitle)
            nextForm(fXSP060F010)

        Catch ex As Exception
            Throw

        Finally
            intSerialNo = 0
            strTitle = Nothing
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　CSV出力処理を行う
    '引数：　　　　なし
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2702　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub exePutCsv()
        ' Steps: ask for a path, replace any existing file, write the header, then collect the
        ' checked rows and write them in one batch.
        log(XCM.clsSysMst.logLevel.logDBG, "exePutCsv", "CSV出力処理 START")

        Dim alCsvData As ArrayList = Nothing
        Dim alCsvMeiData As ArrayList = Nothing
        Dim altmpData As ArrayList = Nothing
        Dim clsCom As XSP.clsCom
        Dim htCsvData As Hashtable = Nothing
        Dim strFileName As String = Nothing
        Dim strDirectory As String = Nothing
        Dim row As DataRow = Nothing

        Dim strFilePath As String = Nothing
        '明細データ設定
        Dim Item As DataGridViewRow

        Try
            '配列初期化
            altmpData = New ArrayList
            alCsvData = New ArrayList

            clsCom = New XSP.clsCom
            '初期表示ファイル名設定
            strFileName = rdo002LSR010F050.Text + ".CSV"

            strDirectory = XSP.clsCSV.getCSVPath()
            'CSVパス取得
            strFilePath = clsCom.setSaveFileDialog(strFileName, strDirectory, XSP.clsCom.Enum_FileDialogType.CSV)
            ' An empty path means the dialog was cancelled, so the method returns without writing
            ' or showing a message.
            If String.IsNullOrEmpty(strFilePath) Then
                Exit Sub
            End If

            ' The chosen path is split back into a name and a folder because the CSV writer takes
            ' them separately, e.g. "D:\out\a.CSV" becomes "a.CSV" and "D:\out".
            strFileName = FileIO.FileSystem.GetName(strFilePath)
            strDirectory = System.IO.Path.GetDirectoryName(strFilePath)

            Using clsCSV As New XSP.clsCSV(strFileName, strDirectory)
                If clsCSV.chkFileFind() Then
                    clsCSV.delFile()
                End If

                ' The header comes from splitting csvTitle on commas, which gives 14 captions in
                ' strItem order.
                clsCSV.putCSV(Split(csvTitle, ","))

                'データの明細数分処理
                For Each Item In pValueDgv.Rows
                    ' Each grid row must be bound to a DataRowView, and its underlying DataRow
                    ' supplies the values.
                    row = CType(Item.DataBoundItem(), DataRowView).Row
                    ' Only rows whose SELECTED value equals the string form of the Checked flag
                    ' are exported. With none checked, only the header and an empty batch are
                    ' written and the success message still shows.
                    If row("SELECTED") = CStr(XCM.clsConst.Enum_CheckBox_Flg.Checked) Then
                        alCsvMeiData = New ArrayList
                        'CSVデータ明細設定処理
                        setPutCSVMei(row, alCsvMeiData)

                        ' A shallow clone is stored so that clearing the working list on the next
                        ' line does not empty the row just added.
                        alCsvData.Add(alCsvMeiData.Clone)
                        alCsvMeiData.Clear()
                        alCsvMeiData = Nothing

                    End If
                Next
                clsCSV.putCSV_Array(alCsvData)

                ' The message shows the output path as reported by the writer after the write.
                Call showMsg("I0006", {"CSV出力", "出力場所：" & clsCSV.getCSVPutPath()})

            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not (pCSV_DataParams Is Nothing) Then
                pCSV_DataParams.Clear()
            End If
            If Not (altmpData Is Nothing) Then
                altmpData.Clear()
            End If
            If Not (alCsvData Is Nothing) Then
                alCsvData.Clear()
            End If
            If Not (alCsvMeiData Is Nothing) Then
                alCsvMeiData.Clear()
            End If
            If Not (htCsvData Is Nothing) Then
                htCsvData.Clear()
            End If

            pCSV_DataParams = Nothing
            altmpData = Nothing
            alCsvData = Nothing
            alCsvMeiData = Nothing
            row = Nothing
            htCsvData = Nothing
            clsCom = Nothing
        End Try


    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　CSV明細データを引数の配列にセットする
    '引数：            pDataRow   データ行
    '　　　　　　　　　pArData    出力先配列
    '戻値：　　　　　　なし
    '備考：
    '履歴：  1.0　3/2767　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub setPutCSVMei(ByVal pDataRow As DataRow, ByVal pArData As ArrayList)
        log(clsSysMst.logLevel.logDBG, "setPutCSVMei", "CSVデータ明細セット START")

        Try
            With pDataRow
                'データ明細設定
                For i As Integer = 0 To strItem.Length - 1
                    Select Case strItem(i)
                        ' Kanji name columns get a full-width asterisk placeholder unless
                        ' rdo006LSR000F030 is checked. The PATIENT_NO and other ID columns are
                        ' never masked.
                        Case "PATIENT_NM", "PREVIOUS1_NM", "PREVIOUS2_NM"
                            If rdo006LSR000F030.Checked Then
                                pArData.Add(.Item(strItem(i)).ToString)
                            Else
                                pArData.Add("＊＊　＊＊＊")
                            End If
                        ' Kana name columns get a half-width asterisk placeholder under the same
                        ' flag.
                        Case "PATIENT_KNM", "PREVIOUS1_KNM", "PREVIOUS2_KNM"
                            If rdo006LSR000F030.Checked Then
                                pArData.Add(.Item(strItem(i)).ToString)
                            Else
                                pArData.Add("** ***")
                            End If
                        Case Else
                            ' ToString turns a DBNull field into an empty string, so null columns
                            ' become empty CSV cells.
                            pArData.Add(.Item(strItem(i)).ToString)
                    End Select
                Next
            End With
        Catch ex As Exception
            '例外スロー
            Throw
        End Try
    End Sub

#Region "入力チェック"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力の入力チェック
    '
    '機能：　　　　入力内容に不足がないかチェックする
    '引数：　　　　なし　　　     
    '戻値：　　　　戻り値     FALSE:エラーがある場合　TRUE:エラーがない場合
    '備考：
    '履歴：  1.0 11/04/04　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Private Function NullCheck() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "NullCheck", "EXCELファイル名Nullチェック START")

        Try
            'シート名
            If String.IsNullOrEmpty(txt019LSR000F030.Text) Then
                ' Each empty field adds its own error, so both can be reported at once.
                Call addErrList("E0001", txt019LSR000F030.Name, lbl018LSR000F030.Text, Nothing)
            End If
            'ファイル名
            If String.IsNullOrEmpty(txt021LSR000F030.Text) Then
                ' The file-path error is tied to the browse button btn022LSR000F030, with the
                ' caption of lbl020LSR000F030.
                Call addErrList("E0001", btn022LSR000F030.Name, lbl020LSR000F030.Text, Nothing)
            End If
            ' When errors exist the error form is shown and the function keeps its default False.
            ' Only an error-free check sets True.
            If getErrCount() > 0 Then
                nextErrForm()
            Else
                NullCheck = True
            End If

        Catch ex As Exception
            '例外スロー
            Throw
        End Try
    End Function
#End Region
#End Region

#Region "ショートカットキー"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　F12キーを押下した時の処理を行う
    '引数：　　　　なし
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2835　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Public Overrides Function F12KeyProc() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")

        Try
            'ボタン押下相当
            EndProc()
        Catch ex As Exception
            'エラー出力
            ErrorProc(ex, True)
        End Try
    End Function
#End Region

#Region "遷移から戻ってくる処理"
    '------------------------------------------------------------------------------------------------------------------------
    '処理概要：検索処理結果出力画面
    '
    '機能：　　　　遷移から戻ってくる処理を行う
    '引数：　　　　ret     サブフォームからの戻り値
    '　　　　　　　de      サブフォームからの戻りパラメータ群
    '戻値：　　　　なし
    '備考：
    '履歴：  1.0　3/2849　新規作成
    '------------------------------------------------------------------------------------------------------------------------
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, _
                                 ByVal de As DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "遷移から戻ってくる処理 START")
        '変数宣言
        Dim s As Integer = 0
        Dim dr As DataRow
        Try
            ' Only the return from the title editor is handled here. Other keys do nothing.
            Select Case de.Key
                Case CST_SHOW_XSP060F010
                    'タイトル画面を破棄
                    If Not (fXSP060F010 Is Nothing) Then
                        fXSP060F010.Dispose()
                    End If
                    fXSP060F010 = Nothing

                    If ret = frmBase.Enum_FormReturn.OK Then
                        ' The combo is rebound first, and the loop below then looks up the
                        ' returned serial number in the fresh table.
                        setTitleCmb()
                        ' de.Value holds the serial number of the saved title. For example, with
                        ' rows whose TITLESERIAL_NO are 1, 3 and 5 and a value of "3", s stops at
                        ' 1 and that row is selected. If no row matches, the selection is left as
                        ' the rebinding set it.
                        If Not String.IsNullOrEmpty(CType(de.Value, String)) Then
                            s = 0
                            For Each dr In CType(cmb012LSR000F030.DataSource, DataTable).Rows
                                If CType(dr("TITLESERIAL_NO").ToString, String) = de.Value Then
                                    cmb012LSR000F030.SelectedIndex = s
                                    Exit For
                                Else
                                    s += 1
                                End If
                            Next
                        Else
                            ' An empty value clears the selection.
                            cmb012LSR000F030.SelectedIndex = -1
                        End If
                    End If
                    ' Focus returns to the title combo whether or not the editor returned OK.
                    cmb012LSR000F030.Select()
            End Select
        Catch ex As Exception
            '例外スロー
            Throw
        Finally
            s = Nothing
        End Try
    End Sub
#End Region

End Class
