' Shows the returned lending history of one managed item for one patient in a grid, and opens a
' detail screen for a chosen lending record or a patient screen for the patient. Load fetches the
' managed item record and checks that at least one returned lending record exists, and closes the
' form if either is missing. Shown then calls repaint, which fills the labels, runs the history
' query and colors the rows. Child screens report back through rcvData, which merges their results
' into retArData. On close, FormClosing hands retArData and retStrExeFlg to the owner form through
' backForm, and EndProc decides the final return value before closing.
Option Explicit On 
Imports System.Math
Imports XCM
Imports XCM.clsLXM
Imports XCM.clsComFnc
Imports XCM.clsReportFnc
Imports XCM.clsXMG970010
Imports XSP
Imports XSP.clsXSP000F030
Imports XSP.clsLTI_MNGITEMINFO
Imports XSP.datLTI_MNGITEMINFO
Imports XSP.datLTI_MNGITEMINFO_Join_OneRec
Imports XSP.datXTI_BASICINFO
Imports XSP.datLTI_LENDINFO
Imports XCM.clsXTI_BASICINFO
Imports XCM.datXTI_BASICINFO_OneRec
Partial Public Class PRINELIN010F070
    Inherits PRINELIN000F010

#Region "定数定義"
    '画面切り替え先定義
    Private Const CST_PRINELIN010F080_ID As String = "PRINELIN010F080"
    ''' <summary>
    ''' These IDs are compared with de.Key in rcvData to tell which child screen has returned, so
    ''' they must match the key each child sends back.
    ''' </summary>
    Private Const CST_XSP070F010_ID As String = "XSP070F010"
#End Region

#Region "変数定義"
    ''' <summary>
    ''' Set from Owner in Load, and cleared in FormClosing. While it is Nothing, repaint does
    ''' nothing.
    ''' </summary>
    Private mFrm As frmBase                         '親フォーム
    ''' <summary>
    ''' Created in Load and disposed in FormClosing. It loads the managed item record that Load and
    ''' repaint depend on.
    ''' </summary>
    Private cliMngItemInfo As clsLTI_MNGITEMINFO
    ''' <summary>
    ''' Used only in rcvData, to reload the patient record after the patient screen reports an
    ''' update.
    ''' </summary>
    Private cliPatient As clsXTI_BASICINFO 'アクセスキー
    '暫定
    Private pLoadFlg As Boolean = True
    ''' <summary>
    ''' Child screens are kept in fields so rcvData can dispose each one when it returns, and
    ''' FormClosing can dispose any still held.
    ''' </summary>
    Private fPRINELIN010F080 As PRINELIN010F080   '子画面
    Private fXSP070F010 As XSP070F010
    ''' <summary>
    ''' Holds the lending history table bound to the grid. repaint replaces it on each call, and
    ''' FormClosing disposes it.
    ''' </summary>
    Private daKasiDai As DataTable = Nothing
    ''' <summary>
    ''' The three keys of the managed item. All the SQL in this class filters on them.
    ''' </summary>
    Private pValuePatientNo As String = Nothing
    Private pValueMngcd As String = Nothing
    ''' <summary>
    ''' Stored as the string form of the constructor's integer. It is converted back with CInt for
    ''' lookups and is passed as a string SQL parameter.
    ''' </summary>
    Private pValueSerialno As String = Nothing
    ''' <summary>
    ''' Decides whether the title gets the reference prefix and which mode the detail screen opens
    ''' in.
    ''' </summary>
    Private pValueMode As Enum_PRINELIN010F070_Shown
    ''' <summary>
    ''' List of clsPRINELIN010_FLG returned to the owner. Load and rcvData add a new entry only when
    ''' no entry with the same pExeFlg exists, so there is at most one entry per flag.
    ''' </summary>
    Private retArData As ArrayList
    ''' <summary>
    ''' Final return value of the form. Once it is OK, neither EndProc nor rcvData lets it fall back
    ''' to CANCEL.
    ''' </summary>
    Private retStrExeFlg As Enum_FormReturn = Nothing
    ''' <summary>
    ''' Patient record passed in by the caller. rcvData replaces it when a child screen reports a
    ''' changed patient.
    ''' </summary>
    Private datPRINELIN_BASICINFO As datXTI_BASICINFO_OneRec = Nothing
    Private datLTI_MNGITEMINFO As XSP.datLTI_MNGITEMINFO_Join_OneRec = Nothing
    ''' <summary>
    ''' Grid default colors saved in Load, before repaint runs. repaint uses colorFore for each
    ''' row's foreground.
    ''' </summary>
    Private colorBack As Color = Nothing
    Private colorFore As Color = Nothing
#End Region

    ''' <summary>
    ''' eRefarence prefixes the title with the reference text and opens the detail screen in
    ''' reference mode. eIns opens the detail screen in insert mode.
    ''' </summary>
    Public Enum Enum_PRINELIN010F070_Shown
        eRefarence = 0
        eIns = 1
    End Enum

#Region "コンストラクタ"
    ''' <summary>
    ''' Only stores the arguments. All data access waits until Load, so a failed lookup closes the
    ''' form from Load rather than failing construction.
    ''' </summary>
    Public Sub New(ByVal pMode As Enum_PRINELIN010F070_Shown, ByVal pPantientNo As String, ByVal pMngItem As String, ByVal pSerialNo As Integer, ByVal pPRINELIN_BASIC As datXTI_BASICINFO_OneRec)
        '初期化
        InitializeComponent()

        Me.pValuePatientNo = pPantientNo
        Me.pValueMngcd = pMngItem
        Me.pValueSerialno = CStr(pSerialNo)
        Me.datPRINELIN_BASICINFO = pPRINELIN_BASIC
        Me.pValueMode = pMode
    End Sub
#End Region

#Region "フォームのイベント"
    '****************************************
    'フォームロード処理
    '****************************************
    Private Sub PRINELIN010F070_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F070_Load", "画面ロード START")

        Dim cntindex As Integer = -1
        Dim cntPRINELIN010 As clsPRINELIN010 = Nothing
        Dim retFlg As clsPRINELIN010_FLG = Nothing
        Dim clsGridStyle As clsGridStyle = Nothing

        Try
            'タイトルのモードが参照ならタイトルに(参照)を設定する
            If Me.pValueMode = Enum_PRINELIN010F070_Shown.eRefarence Then
                ' CST_TITLE_REF is prepended to the designer title, so the reference prefix comes
                ' before the screen name.
                Me.Text = CST_TITLE_REF & "" & Me.Text
            End If

            '初期処理
            cliMngItemInfo = New clsLTI_MNGITEMINFO
            cliPatient = New clsXTI_BASICINFO()
            Me.daKasiDai = New DataTable

            retArData = New ArrayList
            retFlg = New clsPRINELIN010_FLG
            clsGridStyle = New clsGridStyle

            'クリックされたフォームを受け取る
            Me.mFrm = CType(Me.Owner, frmBase)
            '基本情報取得（管理物情報）
            datLTI_MNGITEMINFO = Me.cliMngItemInfo.getMngiteminfoJoinOneRec(Me.pValuePatientNo, Me.pValueMngcd, CInt(Me.pValueSerialno))

            ' When the managed item no longer exists, the form still reports OK to the owner. The
            ' reported entry carries only the three keys, then the form closes.
            If datLTI_MNGITEMINFO Is Nothing Then    '該当する基本情報がない場合
                showMsg("E0003", "管理物情報が存在しない", "表示", Nothing)
                For cntLoop As Integer = 0 To Me.retArData.Count - 1
                    If CStr(Enum_FormReturn.OK) = CType(Me.retArData(cntLoop), clsPRINELIN010_FLG).pExeFlg Then
                        cntindex = cntLoop
                        Exit For
                    End If
                Next cntLoop
                ' Builds an OK entry holding one clsPRINELIN010 with the patient, item and serial
                ' keys. It is merged into an existing OK entry if one was found, or added as a
                ' copy.
                retFlg.pExeFlg = CStr(Enum_FormReturn.OK)

                cntPRINELIN010 = New clsPRINELIN010
                cntPRINELIN010.PATIENT_NO = Me.pValuePatientNo
                cntPRINELIN010.MNGITEM_CD = Me.pValueMngcd
                cntPRINELIN010.SERIAL_NO = CInt(Me.pValueSerialno)
                retFlg.pArMngItem.Add(cntPRINELIN010.Copy)
                If cntindex <> -1 Then
                    CType(Me.retArData(cntindex), clsPRINELIN010_FLG).pArMngItem.Add(cntPRINELIN010.Copy)
                Else
                    Me.retArData.Add(retFlg.Copy)
                End If
                ' The owner's cancel flag is set before EndProc, because EndProc calls Close,
                ' which triggers FormClosing and its backForm call.
                Me.mFrm.setCancelFlg(True)
                EndProc(Enum_FormReturn.OK)
                ' Return is needed here: the form is already closed and the item record is
                ' Nothing, so the remaining setup must not run.
                Return
            End If


            ' chkLendInfoData is True only when at least one returned lending record exists. With
            ' none, there is nothing to list and the form closes with CANCEL.
            If Not chkLendInfoData() = True Then
                showMsg("E0003", "返却済みの貸出情報が存在しない", "貸出履歴表示", Nothing)
                Me.mFrm.setCancelFlg(True)
                EndProc(Enum_FormReturn.CANCEL)
                Exit Sub
            End If

            '色を退避
            Me.colorBack = dgv004PRINELIN010F070.DefaultCellStyle.BackColor
            Me.colorFore = dgv004PRINELIN010F070.DefaultCellStyle.ForeColor

            'グリッド行の高さの設定
            clsGridStyle.setGridHeight(Me.dgv004PRINELIN010F070)
            'ロードフラグのOFF設定
            Me.pLoadFlg = False
        Catch ex As Exception
            ' Any failure while loading shows the error, sets the owner's cancel flag and closes
            ' with CANCEL.
            ErrorProc(ex, True)
            CType(Me.Owner, frmBase).setCancelFlg(True)
            EndProc(Enum_FormReturn.CANCEL)
        Finally
            cntPRINELIN010 = Nothing
            cntindex = Nothing
            clsGridStyle = Nothing
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>画面描画後処理</summary>
    ''' <remarks>主に非表示項目の設定に使用する</remarks>
    ''' -----------------------------------------------------------------------
    Private Sub PRINELIN010F070_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F070_Shown", "画面表示 START")

        Try
            ' repaint runs here rather than in Load, so mFrm, the item record and the saved colors
            ' are already set. An error is shown but does not close the form.
            repaint()

        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' 終了ボタンクリック時の処理
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn007PRINELIN000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタンクリック START")

        Try
            ' Closes with CANCEL. EndProc keeps the return value OK if it was already OK.
            Me.EndProc(Enum_FormReturn.CANCEL)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------
    ''' <summary>フォームクローズ前処理</summary>
    ''' -----------------------------------------------------------------------
    Private Sub PRINELIN010F070_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F070_FormClosing", "画面クローズ START")

        Dim de As System.Collections.DictionaryEntry = Nothing

        Try
            '開放対象オブジェクトの開放
            de = New System.Collections.DictionaryEntry(Me.Name, Me.retArData)
            Me.setCloseFlg()

            '再度クリックしてほしいオブジェクトに対してフォーカスを当てる
            Me.mFrm.Select()
            ' backForm's first argument is True only when the final value is OK. Any other value,
            ' including the default, passes False.
            If Me.retStrExeFlg = Enum_FormReturn.OK Then
                'フォーム遷移元に引数を渡す
                Me.mFrm.backForm(True, Me.retStrExeFlg, de)
            Else
                'フォーム遷移元に引数を渡す
                Me.mFrm.backForm(False, Me.retStrExeFlg, de)
            End If
            ' Disposal happens after backForm, so the owner receives retArData before these
            ' objects are released.
            If Not Me.fPRINELIN010F080 Is Nothing Then
                Me.fPRINELIN010F080.Dispose()
            End If

            If Not Me.daKasiDai Is Nothing Then
                Me.daKasiDai.Dispose()
            End If

            If Not Me.cliMngItemInfo Is Nothing Then
                Me.cliMngItemInfo.Dispose()
            End If

            If Not Me.fXSP070F010 Is Nothing Then
                Me.fXSP070F010.Dispose()
            End If

            If Not Me.cliPatient Is Nothing Then
                Me.cliPatient.Dispose()
            End If

            ' The grid's bound table is disposed here. The Finally block then unbinds it.
            If Not Me.dgv004PRINELIN010F070.DataSource Is Nothing Then
                Me.dgv004PRINELIN010F070.DataSource = CType(Me.dgv004PRINELIN010F070.DataSource, DataTable)
                CType(Me.dgv004PRINELIN010F070.DataSource, DataTable).Dispose()
            End If
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            ' Runs even if backForm or a Dispose throws, so every field is cleared on every close.
            de = Nothing
            Me.mFrm = Nothing
            Me.cliMngItemInfo = Nothing
            Me.fPRINELIN010F080 = Nothing
            Me.fXSP070F010 = Nothing
            Me.daKasiDai = Nothing
            Me.pLoadFlg = False
            Me.pValuePatientNo = Nothing
            Me.pValueMngcd = Nothing
            Me.pValueSerialno = Nothing
            Me.retArData = Nothing
            Me.retStrExeFlg = Nothing
            Me.datPRINELIN_BASICINFO = Nothing
            Me.datLTI_MNGITEMINFO = Nothing
            Me.cliPatient = Nothing
            Me.dgv004PRINELIN010F070.DataSource = Nothing
        End Try
    End Sub

#End Region

#Region "コントロールのイベント"

    Private Sub dgv004PRINELIN010F070_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                            Handles dgv004PRINELIN010F070.CellClick
        Dim cntCurrent As Integer = -1
        Dim bindCurrent As BindingManagerBase = Nothing
        Dim rowView As DataRowView = Nothing
        Dim row As DataRow = Nothing
        Dim PatientNo As String = Nothing
        Dim MngItem As String = Nothing
        Dim SerialNo As String = Nothing
        Dim LendSerial As String = Nothing

        Try
            ' Only the first column (the slip number, per the log text) opens the detail screen.
            ' Clicks on other cells and headers do nothing.
            If e.ColumnIndex <> 0 Then
                Exit Sub
            End If
            'ログ出力
            log(clsSysMst.logLevel.logDBG, "dgv004PRINELIN010F070_CellClick", "伝票番号クリック START")

            Me.Cursor = Cursors.WaitCursor

            ' Checks that the clicked row index lies within the grid's rows before the current row
            ' is read.
            If Not Me.dgv004PRINELIN010F070 Is Nothing AndAlso Me.dgv004PRINELIN010F070.Rows.Count > e.RowIndex AndAlso _
                    e.ColumnIndex = 0 Then
                ' getCurrentRow returns -1 when the grid is empty or has no current row. In that
                ' case nothing opens.
                cntCurrent = Me.getCurrentRow(Me.dgv004PRINELIN010F070)
                If cntCurrent = -1 Then
                    Exit Sub
                End If
                ' The record is taken from the binding manager's Current item, not from
                ' e.RowIndex. This needs a DataSource, which repaint sets only when the query
                ' returned rows.
                bindCurrent = CType(Me.dgv004PRINELIN010F070.BindingContext(Me.dgv004PRINELIN010F070.DataSource, Me.dgv004PRINELIN010F070.DataMember), BindingManagerBase)

                rowView = CType(bindCurrent.Current, System.Data.DataRowView)
                row = rowView.Row
                With row
                    ' The column names come from the SELECT in getLendinfoPatient. Renaming a
                    ' column there breaks this read.
                    PatientNo = .Item("PATIENT_NO").ToString
                    MngItem = .Item("MNGITEM_CD").ToString
                    SerialNo = .Item("SERIAL_NO").ToString
                    LendSerial = .Item("LENDSERIAL_NO").ToString
                End With

                Me.fPRINELIN010F080 = Nothing
                ' The detail screen opens in insert mode only when this form itself was opened
                ' with eIns. Otherwise it opens in reference mode.
                If Me.pValueMode = Enum_PRINELIN010F070_Shown.eIns Then
                    Me.fPRINELIN010F080 = New PRINELIN010F080(PRINELIN010F080.Enum_PRINELIN010F080_Show.eIns, PatientNo, MngItem, CInt(SerialNo), CInt(LendSerial), Me.datPRINELIN_BASICINFO, Me.datLTI_MNGITEMINFO)
                Else
                    Me.fPRINELIN010F080 = New PRINELIN010F080(PRINELIN010F080.Enum_PRINELIN010F080_Show.eReference, PatientNo, MngItem, CInt(SerialNo), CInt(LendSerial), Me.datPRINELIN_BASICINFO, Me.datLTI_MNGITEMINFO)
                End If
                ' nextForm shows the child. Its result comes back through rcvData under
                ' CST_PRINELIN010F080_ID.
                Me.nextForm(Me.fPRINELIN010F080)
            End If
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btn001PRINELIN010F070_Click(sender As System.Object, e As System.EventArgs) Handles btn001PRINELIN010F070.Click
        'ログ出力
        log(clsSysMst.logLevel.logDBG, "btn001PRINELIN010F070_Click", "患者番号クリック START")

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.fXSP070F010 = Nothing
            ' Opens the patient screen in _2_SELECT mode with the currently shown patient number.
            ' Its result returns to rcvData as a clsXSP000F030.
            Me.fXSP070F010 = New XSP.XSP070F010(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, Me.btn001PRINELIN010F070.Text, Nothing, False)
            Me.nextForm(Me.fXSP070F010)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 貸出情報を取得する(一件取得)
    ''' </summary>
    ''' <returns>貸出情報</returns>
    ''' <remarks></remarks>
    Private Function getLendinfoPatient() As DataTable
        log(clsSysMst.logLevel.logDBG, "getLendinfoPatient", "貸出情報を患者、管理物一件分を取得 START")

        Dim timeStart As Long = Nothing
        Dim tableRec As New DataTable

        Try
            'SQL文の設定
            Using cDb As New clsDB(clsSysMst.ctlConfigData, False)
                With cDb
                    ' Left joins keep every lending row even when a master row is missing, leaving
                    ' that name column null. LTM_LENDCMB is joined twice with different DIV_CD
                    ' values to name LENDCMB1 and LENDCMB2. XTM_STAFF is joined twice for the
                    ' lending and return clerks. Only returned records (BACK_DT not null) are
                    ' read, newest lending serial first.
                    .setSQLDa(" SELECT A.PATIENT_NO , A.MNGITEM_CD ,B.MNGITEM_RNM , A.SERIAL_NO ,A.LENDSERIAL_NO ,A.SLIP_CD" & _
                        " , A.LENDAIM_CD ,C.LENDAIM_RNM , A.LCT_CD ,A.LCT_NM" & _
                         ", A.ISSUE_DT ,A.EXPECTBACK_DT ,A.URGEDBACK_DT ,A.BACK_DT" & _
                         " , A.BORROWER_CD ,A.BORROWER_NM ,A.TAKER_CD , A.TAKER_NM" & _
                         " , A.LENDCLERK_CD ,E.CMBCNT_RNM AS CMBCNT_RNM1, A.LENDCMB2" & _
                         " ,F.CMBCNT_RNM AS CMBCNT_RNM2, G.STAFF_NM AS LENDCLERK_NM" & _
                         " ,A.PERSONOFBACK_CD , A.BACKCLERK_CD ,H.STAFF_NM AS BACKCLERK_NM" & _
                         ", A.REMARKS" & _
                         " ,A.LENDCMB1 ,A.LENDTEXT1 ,A.LENDTEXT2 ,A.LENDCHK1 ,A.LENDCHK2" & _
                         " ,A.LASTUPDUSER_CD ,A.LASTUPD_DT" & _
                         " FROM LTI_LENDINFO A" & _
                         " LEFT JOIN LTM_MNGITEM B" & _
                         " ON A.MNGITEM_CD = B.MNGITEM_CD" & _
                         " LEFT JOIN LTM_LENDAIM C" & _
                         " ON A.LENDAIM_CD = C.LENDAIM_CD" & _
                         " LEFT JOIN LTM_LENDCMB E" & _
                         " ON A.MNGITEM_CD = E.MNGITEM_CD AND E.DIV_CD = @DIV1" & _
                         " AND A.LENDCMB1 = E.CMB_CD" & _
                         " LEFT JOIN LTM_LENDCMB F" & _
                         " ON A.MNGITEM_CD = F.MNGITEM_CD AND F.DIV_CD = @DIV2" & _
                         " AND A.LENDCMB2 = F.CMB_CD" & _
                         " LEFT JOIN XTM_STAFF G" & _
                         " ON A.LENDCLERK_CD = G.STAFF_CD" & _
                         " LEFT JOIN XTM_STAFF H" & _
                         " ON A.BACKCLERK_CD = H.STAFF_CD" & _
                         " WHERE A.PATIENT_NO =@PATIENTNO" & _
                         " AND A.MNGITEM_CD =@MNGITEM_CD" & _
                         " AND A.SERIAL_NO =@SERIAL_NO" & _
                         " AND A.BACK_DT IS NOT NULL " & _
                         " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.LENDSERIAL_NO DESC", False)
                    ' All five parameters are declared before any value is set.
                    .setParamDa("@PATIENTNO", 5)
                    .setParamDa("@MNGITEM_CD", 5)
                    .setParamDa("@SERIAL_NO", 5)
                    .setParamDa("@DIV1", 5)
                    .setParamDa("@DIV2", 5)

                    .setValDa("@PATIENTNO", pValuePatientNo)
                    .setValDa("@MNGITEM_CD", pValueMngcd)
                    .setValDa("@SERIAL_NO", pValueSerialno)
                    ' The two DIV parameters pick which LTM_LENDCMB rows name each combo value:
                    ' eStatus for LENDCMB1 and eLcation for LENDCMB2.
                    .setValDa("@DIV1", CStr(Enum_DIV.eStatus))
                    .setValDa("@DIV2", CStr(Enum_DIV.eLcation))

                    .execQueryDa(tableRec)

                End With
            End Using

        Catch ex As Exception
            ' Errors go up to repaint, and from there to Shown's handler, which shows them.
            Throw
        Finally
            timeStart = Nothing
        End Try

        ' An empty table is still returned. repaint then leaves the grid's DataSource unchanged.
        Return tableRec

    End Function
    Private Function chkLendInfoData() As Boolean
        log(clsSysMst.logLevel.logDBG, "chkLendInfoData", "貸出情報存在チェック START")

        Dim tableRec As New DataTable

        Try
            'SQL文の設定
            Using cDb As New clsDB(clsSysMst.ctlConfigData, False)
                With cDb
                    ' Uses the same WHERE conditions as getLendinfoPatient, without the joins. So
                    ' this returns True exactly when the grid query would find at least one row.
                    .setSQLDa(" SELECT A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO FROM LTI_LENDINFO A" & _
                              " WHERE A.PATIENT_NO =@PATIENTNO" & _
                              " AND A.MNGITEM_CD =@MNGITEM_CD" & _
                              " AND A.SERIAL_NO =@SERIAL_NO" & _
                              " AND A.BACK_DT IS NOT NULL ", False)
                    .setParamDa("@PATIENTNO", 5)
                    .setParamDa("@MNGITEM_CD", 5)
                    .setParamDa("@SERIAL_NO", 5)
                    .setValDa("@PATIENTNO", pValuePatientNo)
                    .setValDa("@MNGITEM_CD", pValueMngcd)
                    .setValDa("@SERIAL_NO", pValueSerialno)
                    .execQueryDa(tableRec)

                    ' Returning inside Using still runs the Finally block, so the table is
                    ' disposed after the result is decided.
                    If Not tableRec Is Nothing AndAlso tableRec.Rows.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End With
            End Using


        Catch ex As Exception
            Throw
        Finally
            If Not tableRec Is Nothing Then
                tableRec.Dispose()
            End If
            tableRec = Nothing
        End Try

    End Function

    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer
        Try
            ' Returns -1 instead of throwing when the grid has no rows or no current row.
            If dgv.Rows.Count = 0 OrElse dgv.CurrentRow Is Nothing Then
                Return -1
            Else
                Return dgv.CurrentRow.Index
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     終了処理を行います。</summary>
    ''' <param name="pReturnValue">
    '''     フォーム終了時の戻り値。</param>
    ''' -----------------------------------------------------------------------
    Private Sub EndProc(ByVal pReturnValue As Enum_FormReturn)

        ''ログ出力
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            ' 終了ボタンが２回連続でクリックされた場合は終了戻り値をキャンセルとしない
            If pReturnValue = Enum_FormReturn.CANCEL AndAlso
               Me.retStrExeFlg <> Enum_FormReturn.OK Then
                Me.retStrExeFlg = pReturnValue

                ' OKボタンが押下された後キャンセルに遷移した場合は終了戻り値をOKとする
            ElseIf pReturnValue = Enum_FormReturn.CANCEL AndAlso
                   Me.retStrExeFlg = Enum_FormReturn.OK Then

            Else
                Me.retStrExeFlg = pReturnValue

            End If

            ' Validation is turned off so that Close is not blocked by a control whose validation
            ' fails.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            ' フォームをクローズする。
            ' (※Closing イベントはコントロールの Validating イベントより後に発生するため、
            '  Validating イベントの処理は Me.Close() を実行するまでに行うこと)
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "オーバーライド定義"

    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''全てのフォームでF12キーを押した場合は閉じるへ遷移処理を行います。
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Public Overrides Function F12KeyProc() As Boolean
        'Log
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キーイベント START")

        Try
            ' F12 behaves like the End button and closes with CANCEL.
            Call EndProc(Enum_FormReturn.CANCEL)

        Catch ex As Exception
            Me.ErrorProc(ex, True)

        End Try

    End Function

    ''' -----------------------------------------------------------------------
    ''' <summary>
    ''' 画面を再描画します。
    ''' </summary>
    ''' -----------------------------------------------------------------------
    Public Overrides Sub repaint()

        'ログ出力
        log(clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")

        ' Layout is suspended while labels, visibility and the grid change. It is resumed in
        ' Finally even if the query throws.
        Me.SuspendLayout()
        Dim dgvRowsDefaultCellStyle As DataGridViewCellStyle = Nothing

        Try
            dgvRowsDefaultCellStyle = New DataGridViewCellStyle

            ' mFrm is Nothing before Load assigns the owner and after FormClosing, and repaint
            ' skips all work then.
            If Not Me.mFrm Is Nothing Then
                '手入力部分
                If Not Me.datPRINELIN_BASICINFO Is Nothing Then
                    Me.btn001PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NO
                    Me.lbl002PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NM
                    Me.lbl003PRINELIN010F070.Text = Me.datLTI_MNGITEMINFO.MNGITEM_NM
                    Me.lbl006PRINELIN010F070.Text = Me.datLTI_MNGITEMINFO.DIV1_NM
                    Me.lbl007PRINELIN010F070.Text = Me.datLTI_MNGITEMINFO.DIV2_NM
                    Me.lbl009PRINELIN010F070.Text = Me.datLTI_MNGITEMINFO.BYOREKI_NO
                    ' A value label is hidden when its caption from the item record is empty. For
                    ' BYOREKI, both the caption label and the value label are hidden.
                    If String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.DIV1TITLE) = True Then
                        Me.lbl006PRINELIN010F070.Visible = False
                    End If
                    If String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.DIV2TITLE) = True Then
                        Me.lbl007PRINELIN010F070.Visible = False
                    End If
                    If String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.BYOREKITITLE) = True Then
                        Me.lbl008PRINELIN010F070.Visible = False
                        Me.lbl009PRINELIN010F070.Visible = False
                    End If

                Else
                    ' Without a patient record, the patient and item fields are blanked and all
                    ' optional labels are hidden.
                    Me.btn001PRINELIN010F070.Text = ""
                    Me.lbl002PRINELIN010F070.Text = ""
                    Me.lbl003PRINELIN010F070.Text = ""
                    Me.lbl006PRINELIN010F070.Visible = False
                    Me.lbl007PRINELIN010F070.Visible = False
                    Me.lbl008PRINELIN010F070.Visible = False
                    Me.lbl009PRINELIN010F070.Visible = False


                End If
                '一行も行が設定時初期化する。
                If Me.daKasiDai.Rows.Count > 0 Then
                    Me.daKasiDai.Rows.Clear()
                End If

                If Me.dgv004PRINELIN010F070.Rows.Count > 0 Then
                    Me.dgv004PRINELIN010F070.Rows.Clear()
                End If

                Me.dgv004PRINELIN010F070.ReadOnly = True
                Me.dgv004PRINELIN010F070.AutoGenerateColumns = False
                ' DataSource is assigned only when the query returned rows.
                Me.daKasiDai = Me.getLendinfoPatient()
                If Not Me.daKasiDai Is Nothing AndAlso Me.daKasiDai.Rows.Count > 0 Then
                    Me.dgv004PRINELIN010F070.DataSource = CType(Me.daKasiDai, DataTable)
                End If
                ' The selection foreground equals the normal foreground, so selected rows keep the
                ' same text color.
                dgvRowsDefaultCellStyle.ForeColor = Me.colorFore
                dgvRowsDefaultCellStyle.SelectionForeColor = Me.colorFore

                ' The item color is applied only when R, G and B are all present and numeric.
                ' Otherwise the row background keeps its default.
                If Not Me.datLTI_MNGITEMINFO Is Nothing AndAlso _
                    Not String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_R) AndAlso _
                    IsNumeric(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_R) = True AndAlso _
                    Not String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_G) AndAlso _
                    IsNumeric(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_G) = True AndAlso _
                    Not String.IsNullOrEmpty(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_B) AndAlso _
                    IsNumeric(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_B) = True Then

                    ' Example: R "200", G "230", B "255" gives that color as both the background
                    ' and the selection background, so selecting a row does not change its
                    ' background.
                    dgvRowsDefaultCellStyle.BackColor = Color.FromArgb(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_R, _
                                                                        Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_G, _
                                                                        Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_B)
                    dgvRowsDefaultCellStyle.SelectionBackColor = Color.FromArgb(Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_R, _
                                                                                Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_G, _
                                                                                Me.datLTI_MNGITEMINFO.MNGITEM_COLOR_B)

                End If
                With dgv004PRINELIN010F070
                    ' Each row gets its own clone of the style, so changing one row's style later
                    ' does not affect the others.
                    For Each row As DataGridViewRow In .Rows
                        row.DefaultCellStyle = dgvRowsDefaultCellStyle.Clone()
                    Next
                End With
            End If

        Catch ex As Exception
            Throw
        Finally
            Me.ResumeLayout()
            dgvRowsDefaultCellStyle = Nothing
        End Try
    End Sub
    Public Overrides Sub rcvData(ByVal ret As Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")

        Dim retCloseFlg As Boolean = False
        Dim cntidx As Integer = -1
        Dim cntPRINELIN010 As clsPRINELIN010 = Nothing
        Dim retFlg As clsPRINELIN010_FLG = Nothing

        '閉じるフラグを初期化
        Dim cancelflg As Boolean = False
        Dim patientflg As Boolean = False
        Dim kasiflg As Boolean = False

        Try
            ' Merges what a child screen returned into retArData, which holds one clsPRINELIN010_FLG
            ' per execution flag and is handed to the calling screen when this form closes.
            Select Case de.Key
                ' The detail screen returns an ArrayList of clsPRINELIN010_FLG entries.
                Case CST_PRINELIN010F080_ID
                    'データ返却されている場合
                    If Me.retStrExeFlg <> Enum_FormReturn.OK Then
                        '実行フラグ退避
                        Me.retStrExeFlg = ret
                    End If
                    'データ返却されている場合

                    If Not de.Value Is Nothing OrElse TypeOf (de.Value) Is ArrayList Then
                        For Each item As clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                            patientflg = False
                            kasiflg = False
                            ' Finds the existing retArData entry with the same pExeFlg. cntidx
                            ' stays -1 when there is none.
                            For cntSearch As Integer = 0 To Me.retArData.Count - 1
                                If item.pExeFlg = CType(Me.retArData(cntSearch), clsPRINELIN010_FLG).pExeFlg Then
                                    cntidx = cntSearch
                                    Exit For
                                End If
                            Next
                            ' A CANCEL entry from the child makes this form close with OK once
                            ' merging is done.
                            If item.pExeFlg = CStr(Enum_FormReturn.CANCEL) Then
                                cancelflg = True
                            End If

                            ' A CLOSE entry carries a changed patient in its first item. The
                            ' patient record and the patient labels are refreshed from it.
                            If item.pExeFlg = CStr(Enum_FormReturn.CLOSE) Then
                                patientflg = True
                                Me.datPRINELIN_BASICINFO = CType(item.pArMngItem(0), clsPRINELIN010).datPATIENT.Copy
                                Me.btn001PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NO
                                Me.lbl002PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NM
                            End If

                            If item.pExeFlg = CStr(Enum_FormReturn.UPDATE) OrElse _
                               item.pExeFlg = CStr(Enum_FormReturn.DELETE) Then
                                kasiflg = True
                            End If
                            If cntidx <> -1 Then

                                ' For a patient change, only the first item's patient record in
                                ' the existing entry is replaced.
                                If patientflg = True Then
                                    CType(CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem(0), clsPRINELIN010).datPATIENT = CType(item.pArMngItem(0), clsPRINELIN010).datPATIENT.Copy
                                Else
                                    If kasiflg = True Then
                                        ' Each returned item is matched to an existing item by
                                        ' patient, item code and serial. Unmatched items are
                                        ' appended as copies.
                                        For Each item2 As clsPRINELIN010 In item.pArMngItem
                                            retCloseFlg = False
                                            For Each item3 As clsPRINELIN010 In CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem
                                                If item2.PATIENT_NO = item3.PATIENT_NO _
                                                    AndAlso item2.MNGITEM_CD = item3.MNGITEM_CD _
                                                        AndAlso item2.SERIAL_NO = item3.SERIAL_NO Then
                                                    retCloseFlg = True

                                                    ' UPDATE appends new lending serials with their data
                                                    ' and replaces the data of known serials. DELETE
                                                    ' only appends serials not yet listed. Example: the
                                                    ' entry holds serials {3} and the child returns {3,
                                                    ' 4}: the data for 3 is replaced, and 4 is appended
                                                    ' with its data.
                                                    For cntLendSerial As Integer = 0 To item2.arLendSerialNo.Count - 1
                                                        If item.pExeFlg = CStr(Enum_FormReturn.UPDATE) Then
                                                            If item3.arLendSerialNo.Contains(item2.arLendSerialNo(cntLendSerial)) = False Then
                                                                item3.arLendSerialNo.Add(item2.arLendSerialNo(cntLendSerial))
                                                                item3.arLendData.Add(CType(item2.arLendData(cntLendSerial), datLTI_LENDINFO_OneRec).Copy)
                                                            Else
                                                                Dim cntDatLendInfo As datLTI_LENDINFO_OneRec
                                                                For cntidx2 As Integer = 0 To item3.arLendData.Count - 1
                                                                    cntDatLendInfo = CType(item2.arLendData(cntLendSerial), datLTI_LENDINFO_OneRec)
                                                                    If CType(item3.arLendData(cntidx2), datLTI_LENDINFO_OneRec).LENDSERIAL_NO = cntDatLendInfo.LENDSERIAL_NO Then
                                                                        item3.arLendData(cntidx2) = cntDatLendInfo.Copy
                                                                    End If
                                                                    cntDatLendInfo = Nothing
                                                                Next cntidx2
                                                            End If
                                                        Else
                                                            If item3.arLendSerialNo.Contains(item2.arLendSerialNo(cntLendSerial)) = False Then
                                                                item3.arLendSerialNo.Add(item2.arLendSerialNo(cntLendSerial))
                                                            End If
                                                        End If
                                                    Next cntLendSerial
                                                End If
                                            Next
                                            If retCloseFlg = False Then
                                                CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem.Add(item2.Copy)

                                            End If
                                        Next
                                    Else
                                        ' For other flags, every returned item is appended as a
                                        ' copy without any matching.
                                        For Each item2 As clsPRINELIN010 In item.pArMngItem
                                            CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem.Add(item2.Copy)
                                        Next
                                    End If
                                End If
                                ' Reset so the next returned entry does not reuse this index.
                                cntidx = -1
                            Else
                                ' No entry with this flag yet, so a copy of the whole entry is
                                ' added.
                                Me.retArData.Add(item.Copy)
                            End If
                        Next item
                    End If

                Case CST_XSP070F010_ID
                    'データ返却されている場合
                    If Me.retStrExeFlg <> Enum_FormReturn.OK Then
                        '実行フラグ退避
                        Me.retStrExeFlg = ret
                    End If
                    'データ返却されている場合
                    If Not de.Value Is Nothing AndAlso TypeOf (de.Value) Is clsXSP000F030 Then
                        ' A close from the patient screen adds nothing to retArData.
                        If CType(de.Value, clsXSP000F030).pExeMode <> CStr(Enum_ExeMode.eClose) Then
                            cntPRINELIN010 = New clsPRINELIN010
                            retFlg = New clsPRINELIN010_FLG

                            cntPRINELIN010.PATIENT_NO = CType(de.Value, clsXSP000F030).pPatientNo
                            Dim ExeMode As String = CType(de.Value, clsXSP000F030).pExeMode
                            ' Deleting the patient records a CANCEL entry, and this form then
                            ' closes with OK.
                            If ExeMode = CStr(Enum_ExeMode.eDelete) Then
                                retFlg.pExeFlg = CStr(Enum_FormReturn.CANCEL)
                                cancelflg = True
                            ElseIf ExeMode = CStr(Enum_ExeMode.eUpdate) Then
                                patientflg = True
                                retFlg.pExeFlg = CStr(Enum_FormReturn.CLOSE)

                                cntPRINELIN010.datPATIENT = Me.cliPatient.getPatientOneRec(CType(de.Value, clsXSP000F030).pPatientNo)
                                Me.datPRINELIN_BASICINFO = cntPRINELIN010.datPATIENT.Copy
                                Me.btn001PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NO
                                Me.lbl002PRINELIN010F070.Text = Me.datPRINELIN_BASICINFO.PATIENT_NM
                            End If
                            retFlg.pArMngItem.Add(cntPRINELIN010.Copy)
                            For cntSearch As Integer = 0 To Me.retArData.Count - 1
                                If retFlg.pExeFlg = CType(Me.retArData(cntSearch), clsPRINELIN010_FLG).pExeFlg Then
                                    cntidx = cntSearch
                                    Exit For
                                End If
                            Next
                            If cntidx <> -1 Then
                                ' An existing CLOSE entry only has its first item's patient
                                ' replaced. For other flags, the new item is appended.
                                If patientflg = True Then
                                    CType(CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem(0), clsPRINELIN010).datPATIENT = cntPRINELIN010.datPATIENT.Copy
                                Else
                                    For Each item2 As clsPRINELIN010 In retFlg.pArMngItem
                                        CType(Me.retArData(cntidx), clsPRINELIN010_FLG).pArMngItem.Add(item2.Copy)
                                    Next
                                End If
                                cntidx = -1
                            Else
                                ' retArData stores the result of Copy, not retFlg itself, because
                                ' retFlg and cntPRINELIN010 are disposed in Finally.
                                Me.retArData.Add(retFlg.Copy)
                            End If
                        End If
                    End If


            End Select


            ' The returning child is disposed only after its results have been merged.
            Select Case de.Key
                Case CST_PRINELIN010F080_ID
                    If Not Me.fPRINELIN010F080 Is Nothing Then
                        Me.fPRINELIN010F080.Dispose()
                        Me.fPRINELIN010F080 = Nothing
                    End If

                Case CST_XSP070F010_ID
                    If Not Me.fXSP070F010 Is Nothing Then
                        Me.fXSP070F010.Dispose()
                        Me.fXSP070F010 = Nothing
                    End If
            End Select


            ' Any CANCEL seen while merging closes the form with OK.
            If cancelflg = True Then
                Me.EndProc(Enum_FormReturn.OK)
            Else
                ' After the detail screen returns, the form closes with its current value if no
                ' returned lending records remain. Otherwise it stays open.
                If de.Key = CST_PRINELIN010F080_ID AndAlso Not chkLendInfoData() Then
                    EndProc(Me.retStrExeFlg)
                End If
            End If


        Catch ex As Exception
            Throw
        Finally
            ' Disposes only the temporary objects built in this call. retArData keeps what Copy
            ' returned for them.
            If Not cntPRINELIN010 Is Nothing Then
                cntPRINELIN010.Dispose()
            End If
            If Not retFlg Is Nothing Then
                retFlg.Dispose()
            End If
            cntidx = Nothing
            cntPRINELIN010 = Nothing
            retFlg = Nothing
        End Try

    End Sub

#End Region

End Class
