Imports XCM

''' <summary>
''' 患者検索画面。患者基本情報（XTI_BASICINFO）を患者番号（前方一致）・フリガナ・氏名（部分一致）で検索し、
''' 選んだ患者を呼出し元に返します。呼出し元の rcvData には、キーとしてコンストラクタで受けた ID、
''' 値として datXTI_BASICINFO_OneRec（確定時、処理結果 OK）または Nothing（終了時、処理結果 CANCEL）を返します。
''' </summary>
Public Class XSP010F010

#Region "列挙"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    Public Enum Enum_XSP010F010_Prd
        Normal = 0              '患者番号の検索
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' This message code is used in two ways: as a dialog when confirming with no row or no record,
    ''' and in the message bar when a search returns no rows.
    ''' </summary>
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>呼出し元に返すキー</summary>
    Private pId As String = Nothing
    ''' <summary>呼出し元の患者番号の入力項目名</summary>
    Private pTargetName As String = Nothing
    ''' <summary>起動モード</summary>
    Private pMode As Enum_XSP010F010_Prd = Enum_XSP010F010_Prd.Normal
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' pRetValue stays Nothing and fret stays CANCEL until F7KeyProc loads a record, so closing the
    ''' form any other way hands the caller Nothing with CANCEL.
    ''' </summary>
    Private pRetValue As datXTI_BASICINFO_OneRec = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 患者検索画面を作ります。
    ''' </summary>
    ''' <param name="id">呼出し元の rcvData に返すキー</param>
    ''' <param name="targetName">呼出し元の患者番号の入力項目名（入力済みの番号で検索を始めます）</param>
    ''' <param name="mode">起動モード</param>
    Public Sub New(ByVal id As String, ByVal targetName As String, ByVal mode As Enum_XSP010F010_Prd)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' pId is read only in FormClosing, where it becomes the key of the DictionaryEntry passed
        ' to backForm.
        pId = id
        ' The name is turned into a control only in Load, because Owner is read there and not in
        ' the constructor.
        pTargetName = targetName
        pMode = mode
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP010F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP010F010_Load", "患者検索画面 表示 START")
        Try
            ' If the form was shown without an owner, pFrm stays Nothing, so the prefill is
            ' skipped and FormClosing sends no result. An owner that is not a frmBase raises
            ' InvalidCastException, which goes to ErrorProc.
            pFrm = CType(Me.Owner, frmBase)
            ' Only the designer columns appear when getPatientList's table is bound. F7KeyProc
            ' passes the c01012XSP010F010 cell of the current row to getPatientOneRec, so that
            ' column's binding decides which value is looked up.
            dgv012XSP010F010.AutoGenerateColumns = False

            '呼出し元に入力済みの患者番号から検索を始める
            If pFrm IsNot Nothing AndAlso Not String.IsNullOrEmpty(pTargetName) Then
                ' Passing True searches nested containers of the owner as well. Only the first
                ' match is used.
                Dim found() As Control = pFrm.Controls.Find(pTargetName, True)
                If found.Length > 0 Then
                    txt006XSP010F010.Text = found(0).Text.Trim
                End If
            End If
            ' A search on open runs only when a number came from the caller. For example, a caller
            ' field of " 123 " becomes "123", and the search uses PATIENT_NO LIKE '123%'.
            ' Otherwise the grid stays empty until F11.
            If Not String.IsNullOrEmpty(txt006XSP010F010.Text) Then
                exeSearch()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP010F010_FormClosing", "患者検索画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' Because this runs in FormClosing, the caller gets a result however the form
                ' closes. F7KeyProc only sets fret and pRetValue and then calls Close.
                pFrm.backForm(False, fret, New DictionaryEntry(pId, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Clearing pFrm in Finally means a second FormClosing finds pFrm Nothing and does not
            ' call backForm again, even if backForm threw.
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP010F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP010F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn011XSP010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn011XSP010F010.Click
        Try
            F11KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub dgv012XSP010F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv012XSP010F010.CellDoubleClick
        Try
            ' RowIndex is -1 for the header row, so double-clicking a column header does not
            ' confirm.
            If e.RowIndex >= 0 Then
                F7KeyProc()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：選んだ患者で確定</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "確定 START")
        ' CurrentRow is Nothing when the grid has no rows, for example before any search or after
        ' a search with no hits. Confirming then shows the message and keeps the form open.
        If dgv012XSP010F010.CurrentRow Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        Using cliPatient As New clsXTI_BASICINFO
            ' The record is fetched by the grid value instead of being built from the row's five
            ' columns. If that lookup yields Nothing, the next check shows the message and the
            ' form stays open with fret still CANCEL.
            pRetValue = cliPatient.getPatientOneRec(CStr(dgv012XSP010F010.CurrentRow.Cells(c01012XSP010F010.Name).Value))
        End Using
        If pRetValue Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return True
        End If
        ' fret must be set before Close, because FormClosing reads it during Close.
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function

    ''' <summary>Ｆ１１キー：検索</summary>
    Public Overrides Function F11KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F11KeyProc", "検索 START")
        exeSearch()
        Return True
    End Function
#End Region

#Region "検索"
    ''' <summary>
    ''' 画面の条件で検索して一覧に表示します。
    ''' </summary>
    Private Sub exeSearch()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Each box is trimmed, and an empty box drops its condition in getPatientList. With
            ' all three boxes empty, every patient is listed in patient-number order.
            dgv012XSP010F010.DataSource = getPatientList(txt006XSP010F010.Text.Trim, txt008XSP010F010.Text.Trim, txt010XSP010F010.Text.Trim)
            ' No hits are reported in the message bar rather than a dialog. With hits, focus moves
            ' to the grid so a row can be picked.
            If dgv012XSP010F010.Rows.Count = 0 Then
                showMsgBar(CST_MSG_NODATA)
            Else
                clearMsgBar()
                dgv012XSP010F010.Focus()
            End If
        Finally
            ' Finally restores the cursor even when the query throws; the exception still reaches
            ' the caller's ErrorProc.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 患者基本情報を検索します（空の条件は使いません）。列は PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_NM, BIRTH_DT。
    ''' </summary>
    ''' <param name="patientNo">患者番号（前方一致）</param>
    ''' <param name="kanaName">フリガナ（部分一致）</param>
    ''' <param name="name">氏名（部分一致）</param>
    Friend Shared Function getPatientList(ByVal patientNo As String, ByVal kanaName As String, ByVal name As String) As DataTable
        Dim tbl As New DataTable
        ' WHERE 1=1 lets each filter be appended with AND whether or not an earlier one was added.
        ' The LEFT JOIN keeps patients whose GENDER_CD has no XTM_GENDER row; their GENDER_NM
        ' comes back as DBNull.
        Dim sql As String = "SELECT B.PATIENT_NO, B.PATIENT_NM, B.PATIENT_KNM, G.GENDER_NM, B.BIRTH_DT" &
                            " FROM XTI_BASICINFO B LEFT JOIN XTM_GENDER G ON G.GENDER_CD=B.GENDER_CD WHERE 1=1"
        If Not String.IsNullOrEmpty(patientNo) Then
            sql &= " AND B.PATIENT_NO LIKE @PATIENT_NO"
        End If
        If Not String.IsNullOrEmpty(kanaName) Then
            sql &= " AND B.PATIENT_KNM LIKE @PATIENT_KNM"
        End If
        If Not String.IsNullOrEmpty(name) Then
            sql &= " AND B.PATIENT_NM LIKE @PATIENT_NM"
        End If
        sql &= " ORDER BY B.PATIENT_NO"
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            ' These tests repeat the ones that built the SQL text, so each placeholder in the text
            ' gets exactly one parameter. The two sets of tests must be kept in step.
            If Not String.IsNullOrEmpty(patientNo) Then
                db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                ' This is a prefix match: "12" becomes "12%", which matches 12, 120 and 1234 but
                ' not 312.
                db.setValDa("@PATIENT_NO", patientNo & "%")
            End If
            If Not String.IsNullOrEmpty(kanaName) Then
                db.setParamDa("@PATIENT_KNM", clsDB.Enum_dbType.STRING)
                ' This is a contains match: "タロウ" becomes "%タロウ%" and matches it anywhere in the
                ' reading. The name condition below works the same way.
                db.setValDa("@PATIENT_KNM", "%" & kanaName & "%")
            End If
            If Not String.IsNullOrEmpty(name) Then
                db.setParamDa("@PATIENT_NM", clsDB.Enum_dbType.STRING)
                db.setValDa("@PATIENT_NM", "%" & name & "%")
            End If
            ' The rows are filled into tbl, and db is disposed by Using before tbl is returned.
            db.execQueryDa(tbl)
        End Using
        Return tbl
    End Function
#End Region

End Class
