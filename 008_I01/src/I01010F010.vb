''' <summary>
''' Shows the history rows of one managed item for one patient, and hands the owner whatever patient
''' lookups were confirmed while it was open. Load reads the item record into datLTI_MNGITEMINFO and
''' captures the grid colours. Shown then calls repaint, which fills the header and binds the rows
''' from getLendinfoPatient; that function takes its serial-number list from getLendSerialJkn. The
''' patient button opens the XSP070F010 lookup. Its result comes back through rcvData, which records
''' it in retArData, may switch the patient and repaint, and may close the form. EndProc and rcvData
''' set retStrExeFlg, and FormClosing passes it and retArData to the owner through backForm.
''' </summary>
Public Class I01010F010
    Inherits PRINELIN.PRINELIN000F010

#Region "フィールド"
    ''' <summary>
    ''' Owner form, captured in Load. The cancel flag and backForm go to it, and repaint does
    ''' nothing while it is Nothing, which is the case after FormClosing clears it.
    ''' </summary>
    Private mFrm As XCM.frmBase
    Private cliPatient As XCM.clsXTI_BASICINFO
    Private pLoadFlg As Boolean = True
    ''' <summary>
    ''' Lookup form opened by the patient button. It is disposed when its result arrives in rcvData,
    ''' or when this form closes.
    ''' </summary>
    Private fXSP070F010 As XSP.XSP070F010
    ''' <summary>
    ''' Table most recently bound to the grid by repaint. It becomes the grid's DataSource, which
    ''' FormClosing disposes.
    ''' </summary>
    Private daKasiDai As DataTable
    ''' <summary>
    ''' Item record for the current patient, item code and serial. Its MNGITEM_CD, DIV1_CD,
    ''' MNGITEMTEXT1 and BYOREKI_NO decide which serials getLendSerialJkn returns, and its names and
    ''' titles fill the header labels.
    ''' </summary>
    Private datLTI_MNGITEMINFO As XSP.datLTI_MNGITEMINFO_Join_OneRec
    ''' <summary>
    ''' Sort state for the grid. It is cleared on every header click, so only the clicked column's
    ''' ordering is ever applied.
    ''' </summary>
    Private cliGridSort As XSP.clsGridSort
    Private pValuePatientNo As String
    Private pValueMngcd As String
    ''' <summary>
    ''' Held as a String so it can be placed directly into the SQL IN lists built by
    ''' getLendSerialJkn and getLendinfoPatient.
    ''' </summary>
    Private pValueSerialno As String
    ''' <summary>
    ''' Entries of type clsPRINELIN010_FLG. rcvData adds an entry only when no entry with the same
    ''' pExeFlg exists, so there is at most one entry per flag value. The list goes to the owner as
    ''' the Value of the closing DictionaryEntry.
    ''' </summary>
    Private retArData As ArrayList
    ''' <summary>
    ''' Result reported to the owner on close. Both EndProc and rcvData keep an OK once it has been
    ''' recorded.
    ''' </summary>
    Private retStrExeFlg As XCM.frmBase.Enum_FormReturn
    ''' <summary>
    ''' Patient record shown in the header. When it is Nothing, repaint blanks the header and hides
    ''' the item labels.
    ''' </summary>
    Private datPRINELIN_BASICINFO As XCM.datXTI_BASICINFO_OneRec
    ''' <summary>
    ''' Grid default colours captured in Load. repaint applies them as both normal and selection
    ''' colours to every row.
    ''' </summary>
    Private colorBack As Color
    Private colorFore As Color
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Only stores the lookup keys. No data is read until Load runs.
    ''' </summary>
    Sub New(ByVal pPantientNo As String, ByVal pMngItem As String, ByVal pSerialNo As Integer, ByVal pPRINELIN_BASIC As XCM.datXTI_BASICINFO_OneRec)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValuePatientNo = pPantientNo
        pValueMngcd = pMngItem
        ' The Integer argument becomes a String on assignment, so 3 is stored as "3".
        pValueSerialno = pSerialNo
        datPRINELIN_BASICINFO = pPRINELIN_BASIC
    End Sub
#End Region

#Region "画面(Form)イベント"
    Private Sub I01010F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(XCM.clsSysMst.logLevel.logDBG, "I01010F010_Load", "画面ロード START")
        Dim clsGridStyle As XSP.clsGridStyle = Nothing
        Dim clsLTI_MNGITEMINFO As XSP.clsLTI_MNGITEMINFO = Nothing
        Try
            cliPatient = New XCM.clsXTI_BASICINFO
            retArData = New ArrayList

            clsGridStyle = New XSP.clsGridStyle
            clsLTI_MNGITEMINFO = New XSP.clsLTI_MNGITEMINFO
            cliGridSort = New XSP.clsGridSort

            ' Kept so that the cancel flag and the returned data reach the calling form.
            mFrm = Me.Owner
            '①受診の有無や受診歴を取得する 
            datLTI_MNGITEMINFO = clsLTI_MNGITEMINFO.getMngiteminfoJoinOneRec(pValuePatientNo, pValueMngcd, pValueSerialno)
            ' A missing item is treated as a normal end: message E0003 is shown, the owner is
            ' flagged to cancel, and the form closes with OK.
            If datLTI_MNGITEMINFO Is Nothing Then
                showMsg("E0003", New String() {"管理物情報が存在しない", "表示", Nothing})
                mFrm.setCancelFlg(True)
                EndProc(XCM.frmBase.Enum_FormReturn.OK)
                Exit Sub
            End If
            ' Read from the designer style before any per-row style is applied, so repaint can
            ' restore the grid's own look.
            colorBack = dgv004I01010F010.DefaultCellStyle.BackColor
            colorFore = dgv004I01010F010.DefaultCellStyle.ForeColor
            clsGridStyle.setGridHeight(dgv004I01010F010)

            pLoadFlg = False
        Catch ex As Exception
            ' Any load failure shows the error, flags the owner to cancel and closes with
            ' SUCCESS_NO_RET, so the owner receives backForm(False, ...).
            ErrorProc(ex, True)
            CType(Me.Owner, XCM.frmBase).setCancelFlg(True)
            EndProc(XCM.frmBase.Enum_FormReturn.SUCCESS_NO_RET)
        Finally
            clsGridStyle = Nothing
        End Try
    End Sub

    Private Sub I01010F010_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        log(XCM.clsSysMst.logLevel.logDBG, "I01010F010_Shown", "画面表示 START")
        Try
            ' Runs after Load has set datLTI_MNGITEMINFO and the colours, both of which repaint
            ' reads.
            repaint()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタンクリック START")
        Try
            ' Closes without a result of its own; EndProc keeps an OK recorded earlier by rcvData.
            EndProc(XCM.frmBase.Enum_FormReturn.SUCCESS_NO_RET)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub I01010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log(XCM.clsSysMst.logLevel.logDBG, "I01010F010_FormClosing", "画面クローズ START")
        Dim de As New DictionaryEntry
        Try
            ' The owner receives this form's name as the key and the collected lookup results as
            ' the value. backForm gets True only when the result is OK.
            de = New DictionaryEntry(Me.Name, retArData)
            Me.setCloseFlg()
            ' The owner is activated before it receives the data through backForm.
            mFrm.Select()
            If retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then
                mFrm.backForm(True, retStrExeFlg, de)
            Else
                mFrm.backForm(False, retStrExeFlg, de)
            End If

            ' The lookup form, the patient helper and the bound history table are disposed here.
            If Not fXSP070F010 Is Nothing Then
                fXSP070F010.Dispose()
            End If
            If Not cliPatient Is Nothing Then
                cliPatient.Dispose()
            End If
            If Not dgv004I01010F010.DataSource Is Nothing Then
                CType(dgv004I01010F010.DataSource, DataTable).Dispose()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Runs even if backForm or a Dispose call throws. Because mFrm becomes Nothing, any
            ' later repaint call does nothing.
            de = Nothing
            mFrm = Nothing
            fXSP070F010 = Nothing
            pLoadFlg = False
            pValuePatientNo = Nothing
            pValueMngcd = Nothing
            pValueSerialno = Nothing
            retArData = Nothing
            retStrExeFlg = Nothing
            datPRINELIN_BASICINFO = Nothing
            cliPatient = Nothing
            dgv004I01010F010.DataSource = Nothing

        End Try
    End Sub

    Private Sub btn001I01010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn001I01010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn001I01010F010_Click", "患者番号クリック START")
        Try
            Me.Cursor = Cursors.WaitCursor
            fXSP070F010 = Nothing
            ' Opens the lookup in _2_SELECT mode with the patient number currently shown on the
            ' button. Its result returns through rcvData under the XSP070F010 type name.
            fXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, btn001I01010F010.Text, Nothing, False)
            nextForm(fXSP070F010)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "DataGridViewイベント"
    Private Sub dgv004I01010F010_ColumnHeaderMouseClick(ByVal Sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv004I01010F010.ColumnHeaderMouseClick
        log(XCM.clsSysMst.logLevel.logDBG, "dgv_ColumnHeaderMouseClick", "ヘッダークリック START")
        Me.Cursor = Cursors.WaitCursor
        Dim list As ArrayList = Nothing
        Try
            list = New ArrayList

            ' Only this grid's name is handled; any other sender is ignored.
            Select Case CType(Sender, DataGridView).Name

                Case dgv004I01010F010.Name
                    '前の順序クリア
                    cliGridSort.Clear()
                    ' Sorts ascending on the clicked column's bound field, then by 履歴通番 descending
                    ' as a tie-break. For example, clicking the 状態 column puts rows with equal 状態
                    ' in order of highest 履歴通番 first.
                    list.Add(New DictionaryEntry(dgv004I01010F010.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.Asc))
                    list.Add(New DictionaryEntry("履歴通番", XSP.clsGridSort.Enum_SortType.Desc))
                    ' The sort is registered under the column Name, while its entries use
                    ' DataPropertyName, and SortRow looks it up by the same Name.
                    cliGridSort.Add(dgv004I01010F010.Columns(e.ColumnIndex).Name, list)
                    cliGridSort.SortRow(dgv004I01010F010, dgv004I01010F010.Columns(e.ColumnIndex).Name, e.ColumnIndex)
                Case Else
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
            If Not list Is Nothing Then
                list.Clear()
            End If
            list = Nothing
        End Try
    End Sub
#End Region

#Region "プライベートメソッド"
    ''' <summary>
    ''' Reads the KARTE_HST_ALL history rows for the current patient and item code, limited to the
    ''' serials returned by getLendSerialJkn. Rows with 削除区分 '1' are excluded, and the rows are
    ''' ordered by serial, then 履歴通番 descending. Errors are rethrown to repaint.
    ''' </summary>
    Private Function getLendinfoPatient() As DataTable
        log(XCM.clsSysMst.logLevel.logDBG, "getLendinfoPatient", "貸出情報を患者、管理物一件分を取得 START")
        Dim da As New DataTable
        Dim strJknserialNo As String
        Try
            Using objDBClass As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With objDBClass
                    ' Returns a comma-separated list such as "3" or "3,5,8". It is inserted into
                    ' IN(...) as literal text, not as a parameter.
                    strJknserialNo = getLendSerialJkn()
                    ' 履歴通番 is converted to INT so the sort is numeric: 10 comes after 9, not
                    ' between 1 and 2.
                    .setSQLDa("SELECT PATIENT_NO,MNGITEM_CD,SERIAL_NO,患者番号,CONVERT(INT, [履歴通番]) AS 履歴通番,選択区分,診療科コード,区分,カルテ番号,状態,貸出先診療科コード,貸出先医師,目的コード,貸出先区分,貸出先コード,入出庫日,入庫場所,削除区分,更新者ID,作成日,作成時間,更新日,更新時間,退院日,入外区分,H_選択区分,H_診療科,H_状態,H_目的,H_貸出先医師,H_貸出先診療科,H_貸出先,H_入外区分,H_更新者 FROM KARTE_HST_ALL WHERE PATIENT_NO =@PATIENTNO AND MNGITEM_CD =@MNGITEM_CD AND SERIAL_NO IN(#JKNSERIAL_NO#) AND 削除区分<>'1' ORDER BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, 履歴通番 DESC".Replace("#JKNSERIAL_NO#", strJknserialNo), False)
                    .setParamDa("@PATIENTNO", XCM.clsDB.Enum_dbType.STRING)
                    .setParamDa("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)

                    .setValDa("@PATIENTNO", pValuePatientNo)
                    .setValDa("@MNGITEM_CD", pValueMngcd)

                    ' With no matching rows, the returned table simply has no rows, and repaint
                    ' still binds it.
                    .execQueryDa(da)
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally

        End Try
        Return da
    End Function

    ''' <summary>
    ''' Decides which serials' history to show. For any item code other than "000", it returns only
    ''' the current serial. For "000", it finds which of six fixed DIV1 code groups contains the
    ''' item's DIV1_CD. It then collects the serials of this patient's items that have a DIV1 in
    ''' that group and the same MNGITEMTEXT1 and BYOREKI_NO. If no group matches, or the query finds
    ''' nothing, it falls back to the current serial.
    ''' </summary>
    Private Function getLendSerialJkn() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getLendSerialJkn", "特定の診療で表示される場合、グループで履歴を表示 START")

        Dim objLendDIV1 As String() = New String() {"90", "91", "92", "93", "94", "95"}
        Dim objTenkiDIV1 As String() = New String() {"81", "82", "83", "84"}
        Dim objTanikiDIV1 As String() = New String() {"61", "62", "63", "64", "65"}
        Dim objCYUstrObsDiv1 As String() = New String() {"14", "15", "30"}
        Dim objGAIstrObsDiv1 As String() = New String() {"44", "45", "46"}
        Dim objGEKIstrObsDiv1 As String() = New String() {"47", "48", "49"}

        Dim strMngItemCd As String = "000" '貸出
        Dim colDivCd1 As ArrayList = Nothing
        Try
            colDivCd1 = New ArrayList
            ' The check uses the loaded record's MNGITEM_CD, not pValueMngcd.
            If datLTI_MNGITEMINFO.MNGITEM_CD <> strMngItemCd Then
                Return pValueSerialno
            End If
            Dim flg As Boolean = True
            'DIV1指定されている診療
            If flg = (Array.IndexOf(objLendDIV1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objLendDIV1)
            ElseIf flg = (Array.IndexOf(objTenkiDIV1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objTenkiDIV1)
            ElseIf flg = (Array.IndexOf(objTanikiDIV1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objTanikiDIV1)
            ElseIf flg = (Array.IndexOf(objCYUstrObsDiv1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objCYUstrObsDiv1)
            ElseIf flg = (Array.IndexOf(objGAIstrObsDiv1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objGAIstrObsDiv1)
            ElseIf flg = (Array.IndexOf(objGEKIstrObsDiv1, datLTI_MNGITEMINFO.DIV1_CD) <> -1) Then
                colDivCd1.AddRange(objGEKIstrObsDiv1)
            End If

            ' The list is empty when DIV1_CD belongs to no group, and the function then returns
            ' the current serial.
            If colDivCd1.Count > 0 Then
                Dim strdivcd1text As String = String.Empty
                ' Joins the group codes with commas, so {"14","15","30"} becomes "14,15,30".
                For Each v As String In colDivCd1
                    If Not String.IsNullOrEmpty(strdivcd1text) Then
                        strdivcd1text &= ","
                    End If
                    strdivcd1text &= v
                Next

                Using objDBClass As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    Using cliDataTable As New DataTable
                        With objDBClass
                            ' The group codes go into IN(...) as text. The other values are
                            ' parameters, and SERIAL_NO ordering makes the returned list
                            ' ascending.
                            .setSQLDa("SELECT SERIAL_NO FROM LTI_MNGITEMINFO WHERE PATIENT_NO =@PATIENTNO AND MNGITEM_CD =@MNGITEM_CD AND DIV1_CD IN(#JKNSERIAL_NO#) AND MNGITEMTEXT1 =@MNGITEMTEXT1 AND BYOREKI_NO =@BYOREKI_NO ORDER BY SERIAL_NO".Replace("#JKNSERIAL_NO#", strdivcd1text), False)
                            .setParamDa("@PATIENTNO", XCM.clsDB.Enum_dbType.STRING)
                            .setParamDa("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                            .setParamDa("@MNGITEMTEXT1", XCM.clsDB.Enum_dbType.STRING)
                            .setParamDa("@BYOREKI_NO", XCM.clsDB.Enum_dbType.STRING)

                            .setValDa("@PATIENTNO", pValuePatientNo)
                            .setValDa("@MNGITEM_CD", pValueMngcd)
                            .setValDa("@MNGITEMTEXT1", datLTI_MNGITEMINFO.MNGITEMTEXT1)
                            .setValDa("@BYOREKI_NO", datLTI_MNGITEMINFO.BYOREKI_NO)

                            .execQueryDa(cliDataTable)

                            ' The same variable is reused, now to hold the serial list built from
                            ' the query result.
                            strdivcd1text = String.Empty
                            For Each row As DataRow In cliDataTable.Rows
                                If Not String.IsNullOrEmpty(strdivcd1text) Then
                                    strdivcd1text &= ","
                                End If
                                strdivcd1text &= row("SERIAL_NO").ToString
                            Next

                            ' The fallback keeps the history query's IN list from being empty when
                            ' no row matched.
                            If String.IsNullOrEmpty(strdivcd1text) Then
                                strdivcd1text = pValueSerialno
                            End If
                            Return strdivcd1text
                        End With
                    End Using
                End Using
            End If
            Return pValueSerialno
        Catch ex As Exception
            Throw
        Finally
            ' Runs on every Return path as well as on errors.
            colDivCd1.Clear()
            colDivCd1 = Nothing
        End Try
    End Function

#End Region

#Region "戻る"

    ''' <summary>画面を終了する。</summary>
    ''' <param name="pReturnValue"></param>
    ''' <remarks></remarks>
    Private Sub EndProc(ByVal pReturnValue As XCM.frmBase.Enum_FormReturn)
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        Try
            ' SUCCESS_NO_RET never overwrites an earlier OK. Any other value always
            ' overwrites. Example: rcvData records OK, then F12 passes SUCCESS_NO_RET, and
            ' the owner still gets backForm(True, ...).
            If pReturnValue = XCM.frmBase.Enum_FormReturn.SUCCESS_NO_RET AndAlso Not retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then
                retStrExeFlg = pReturnValue
            ElseIf pReturnValue = XCM.frmBase.Enum_FormReturn.SUCCESS_NO_RET AndAlso retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then

            Else
                retStrExeFlg = pReturnValue
            End If

            ' Disabling validation first keeps control validation from running while the form
            ' closes.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            ' Close raises FormClosing, which passes retStrExeFlg and retArData to the owner.
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "F12クローズ"
    ''' <summary>
    ''' [F12]キー押下による画面クローズ（閉じる）処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        ' F12 behaves like the close button and reports True even when EndProc fails.
        log(XCM.clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キーイベント START")

        Try
            EndProc(XCM.frmBase.Enum_FormReturn.SUCCESS_NO_RET)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

        Return True
    End Function
#End Region

#Region "再描画"

    ''' <summary>画面再描画処理</summary>
    ''' <remarks>再表示時に呼ばれる</remarks>
    Public Overrides Sub repaint()
        log(XCM.clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")
        Me.SuspendLayout()

        Dim styleCheckOut As DataGridViewCellStyle = Nothing

        Try
            styleCheckOut = New DataGridViewCellStyle
            ' Does nothing once FormClosing has cleared mFrm.
            If Not mFrm Is Nothing Then
                If Not datPRINELIN_BASICINFO Is Nothing Then
                    btn001I01010F010.Text = datPRINELIN_BASICINFO.PATIENT_NO
                    lbl002I01010F010.Text = datPRINELIN_BASICINFO.PATIENT_NM
                    ' The item labels come from datLTI_MNGITEMINFO, which must be loaded whenever
                    ' a patient record is present.
                    lbl003I01010F010.Text = datLTI_MNGITEMINFO.MNGITEM_NM
                    lbl006I01010F010.Text = datLTI_MNGITEMINFO.DIV1_NM
                    lbl007I01010F010.Text = datLTI_MNGITEMINFO.DIV2_NM
                    lbl009I01010F010.Text = datLTI_MNGITEMINFO.BYOREKI_NO

                    ' A label is hidden when its matching title text is empty. No code here makes
                    ' it visible again.
                    If String.IsNullOrEmpty(datLTI_MNGITEMINFO.DIV1TITLE) Then
                        lbl006I01010F010.Visible = False
                    End If
                    If String.IsNullOrEmpty(datLTI_MNGITEMINFO.DIV2TITLE) Then
                        lbl007I01010F010.Visible = False
                    End If
                    If String.IsNullOrEmpty(datLTI_MNGITEMINFO.BYOREKITITLE) Then
                        lbl008I01010F010.Visible = False
                        lbl009I01010F010.Visible = False
                    End If
                Else
                    btn001I01010F010.Text = ""
                    lbl002I01010F010.Text = ""
                    lbl003I01010F010.Text = ""
                    lbl006I01010F010.Visible = False
                    lbl007I01010F010.Visible = False
                    lbl008I01010F010.Visible = False
                    lbl009I01010F010.Visible = False
                End If

                ' Existing rows are cleared before the new table is bound.
                If dgv004I01010F010.Rows.Count > 0 Then
                    dgv004I01010F010.Rows.Clear()
                End If

                dgv004I01010F010.ReadOnly = True
                ' Only the designer's columns are shown, each bound through its DataPropertyName.
                ' Queried fields that no column maps to stay hidden.
                dgv004I01010F010.AutoGenerateColumns = False
                daKasiDai = getLendinfoPatient()
                ' An empty result is bound as well, so the previous patient's rows do not stay behind.
                If Not daKasiDai Is Nothing Then
                    dgv004I01010F010.DataSource = daKasiDai
                End If

                ' One style is cloned onto each row. Selection colours equal the normal colours,
                ' so a selected row looks no different from the others.
                styleCheckOut.ForeColor = colorFore
                styleCheckOut.SelectionForeColor = colorFore
                styleCheckOut.BackColor = colorBack
                styleCheckOut.SelectionBackColor = colorBack
                With dgv004I01010F010
                    For Each r As DataGridViewRow In .Rows
                        r.DefaultCellStyle = styleCheckOut.Clone
                    Next
                End With

            End If

        Catch ex As Exception
            ' Shown catches this error, but rcvData passes it on to its own caller.
            Throw
        Finally
            ' Sits in Finally so every SuspendLayout is matched, even after an error.
            Me.ResumeLayout()
            styleCheckOut = Nothing
        End Try
    End Sub
#End Region

#Region "画面遷移から戻ってきたときの処理"

    ''' <summary>
    ''' 画面遷移から戻ってきたときの処理
    ''' </summary>
    ''' <param name="ret">画面制御区分</param>
    ''' <param name="de">データパラメータ</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
        ' Handles a returning lookup. It records the lookup's mode and patient in retArData,
        ' switches this screen to the selected patient in select mode, and closes with OK in
        ' delete mode or when the new patient lacks the item.
        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")

        Dim clsPRINELIN010 As PRINELIN.clsPRINELIN010 = Nothing
        Dim clsPRINELIN010_FLG As PRINELIN.clsPRINELIN010_FLG = Nothing
        Dim intIndex As Integer = -1
        Dim blnExe As Boolean = False
        Dim blnEND As Boolean = False
        Dim blnDelFlg_0 As Boolean = False
        Dim blnDelFlg_1 As Boolean = False

        Try
            With de
                Select Case .Key
                    Case GetType(XSP.XSP070F010).Name
                        ' An OK already recorded is kept, and a later lookup result does not
                        ' replace it.
                        If Not retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then
                            retStrExeFlg = ret
                        End If
                        ' A value that is missing, is not clsXSP000F030, or has the _0_DEFAULT
                        ' mode (compared as a string) is not recorded; the lookup form is still
                        ' disposed below.
                        If Not .Value Is Nothing AndAlso TypeOf .Value Is XSP.clsXSP000F030 AndAlso CType(.Value, XSP.clsXSP000F030).pExeMode <> CStr(XSP.XSP000F030.Enum_XSP000F030_ExeMode._0_DEFAULT) Then
                            clsPRINELIN010 = New PRINELIN.clsPRINELIN010
                            clsPRINELIN010_FLG = New PRINELIN.clsPRINELIN010_FLG

                            clsPRINELIN010.PATIENT_NO = CType(.Value, XSP.clsXSP000F030).pPatientNo

                            Select Case CType(.Value, XSP.clsXSP000F030).pExeMode
                                ' Delete mode in the lookup is recorded with flag _0_DEFAULT, and
                                ' this screen then closes with OK.
                                Case XSP.XSP000F030.Enum_XSP000F030_ExeMode._3_DELETE
                                    clsPRINELIN010_FLG.pExeFlg = XSP.XSP000F030.Enum_XSP000F030_ExeMode._0_DEFAULT
                                    blnExe = True
                                ' Select mode is recorded with flag _3_DELETE. The header switches
                                ' to the chosen patient, and the screen stays open while that patient has the item.
                                Case XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT
                                    blnEND = True
                                    clsPRINELIN010_FLG.pExeFlg = XSP.XSP000F030.Enum_XSP000F030_ExeMode._3_DELETE
                                    clsPRINELIN010.datPATIENT = cliPatient.getPatientOneRec(CType(.Value, XSP.clsXSP000F030).pPatientNo)
                                    datPRINELIN_BASICINFO = clsPRINELIN010.datPATIENT.Copy
                                    btn001I01010F010.Text = datPRINELIN_BASICINFO.PATIENT_NO
                                    lbl002I01010F010.Text = datPRINELIN_BASICINFO.PATIENT_NM
                                    pValuePatientNo = datPRINELIN_BASICINFO.PATIENT_NO
                            End Select

                            ' Copies are stored because clsPRINELIN010 and clsPRINELIN010_FLG are disposed
                            ' in Finally.
                            clsPRINELIN010_FLG.pArMngItem.Add(clsPRINELIN010.Copy)

                            ' Looks for an existing entry with the same flag, so repeated lookups
                            ' merge into it instead of adding a new one.
                            For index As Integer = 0 To retArData.Count - 1
                                If clsPRINELIN010_FLG.pExeFlg = CType(retArData(index), PRINELIN.clsPRINELIN010_FLG).pExeFlg Then
                                    intIndex = index
                                    Exit For
                                End If
                            Next
                            If intIndex <> -1 Then
                                ' In select mode the first item's patient is overwritten, not
                                ' appended. If patient A is selected and then patient B, the
                                ' single _3_DELETE entry ends up holding B.
                                If blnEND Then
                                    '新規[PRINELIN040]は事前に患者は一件のみ存在するため、削除後の処理を行う
                                    CType(CType(retArData(intIndex), PRINELIN.clsPRINELIN010_FLG).pArMngItem(0), PRINELIN.clsPRINELIN010).datPATIENT = clsPRINELIN010.datPATIENT.Copy
                                Else

                                    ' In delete mode, copies of the new items are appended to the
                                    ' existing entry.
                                    For Each clsPRINELIN003 As PRINELIN.clsPRINELIN010 In clsPRINELIN010_FLG.pArMngItem
                                        CType(retArData(intIndex), PRINELIN.clsPRINELIN010_FLG).pArMngItem.Add(clsPRINELIN003.Copy)
                                    Next

                                End If
                                intIndex = -1
                            Else
                                ' A copy is stored because clsPRINELIN010_FLG is disposed in Finally.
                                retArData.Add(clsPRINELIN010_FLG.Copy)
                            End If
                        End If
                End Select

                Select Case de.Key
                    Case GetType(XSP.XSP070F010).Name
                        ' The lookup form is released as soon as its result has been handled.
                        If Not fXSP070F010 Is Nothing Then
                            fXSP070F010.Dispose()
                            fXSP070F010 = Nothing
                        End If
                End Select

                '選んだ患者の管理物を読み直して履歴を表示し直す（無ければロード時と同じく E0003 を出して閉じる）
                If blnEND Then
                    ' The item code and serial stay as they were; only the patient number has
                    ' changed.
                    datLTI_MNGITEMINFO = New XSP.clsLTI_MNGITEMINFO().getMngiteminfoJoinOneRec(pValuePatientNo, pValueMngcd, pValueSerialno)
                    If datLTI_MNGITEMINFO Is Nothing Then
                        showMsg("E0003", New String() {"管理物情報が存在しない", "表示", Nothing})
                        blnExe = True
                    Else
                        ' Rebinds the grid and header for the new patient.
                        repaint()
                    End If
                End If

                If blnExe Then
                    ' Reached in delete mode, or when the new patient has no such item. EndProc
                    ' records OK, which the owner receives as backForm(True, ...).
                    EndProc(XCM.frmBase.Enum_FormReturn.OK)
                End If

            End With
        Catch ex As Exception
            Throw
        Finally
            ' Only copies of these objects were stored in retArData, so the originals are disposed
            ' here.
            If Not clsPRINELIN010 Is Nothing Then
                clsPRINELIN010.Dispose()
            End If
            If Not clsPRINELIN010_FLG Is Nothing Then
                clsPRINELIN010_FLG.Dispose()
            End If
            intIndex = Nothing
            clsPRINELIN010 = Nothing
            clsPRINELIN010_FLG = Nothing
        End Try
    End Sub

#End Region

End Class
