Imports XCM

''' <summary>
''' 患者情報画面。患者基本情報（XTI_BASICINFO）の1件を表示し、参照モード以外では更新・削除します。
''' 患者一覧画面（XSP070F010）から開きます。閉じるとき、呼出し元の rcvData に
''' キー "XSP000F030"、値 clsXSP000F030（処理区分と患者番号）を返します。
''' </summary>
Public Class XSP000F030

#Region "列挙"
    ''' <summary>
    ''' 画面の起動モードと処理結果の区分（clsXSP000F030.pExeMode にはこの値の文字列が入ります）
    ''' </summary>
    Public Enum Enum_XSP000F030_ExeMode
        _0_DEFAULT = 0          '何もしていない
        Refer_Mode = 1          '参照（更新・削除しない）
        _2_SELECT = 2           '選択・更新
        _3_DELETE = 3           '削除
    End Enum

    ''' <summary>
    ''' 貸出の子画面が返す処理フラグ（clsPRINELIN010_FLG.pExeFlg にはこの値の文字列が入ります）
    ''' </summary>
    Public Enum ENUM_RETURN_FUNCFLG
        DELETE = 0              '患者が削除された（呼出し元を閉じる）
        ADD_FLG_DELETE = 2      '管理物の貸出を削除した
        PURGE = 3               '患者が変わった
        CHK_EDIT = 6            '貸出情報を更新した
    End Enum
#End Region

#Region "定数"
    'メッセージ
    Private Const CST_MSG_REQUIRED As String = "E0001"      '入力されていません。
    Private Const CST_MSG_CANNOT As String = "E0003"        '{0}ため、{1}できません。
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
    Private Const CST_MSG_CONFIRM As String = "Q0005"       '{0}しますか？
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>起動モード</summary>
    Private pMode As Enum_XSP000F030_ExeMode = Enum_XSP000F030_ExeMode._2_SELECT
    ''' <summary>患者番号</summary>
    Private pPatientNo As String = Nothing
    ''' <summary>患者が見つかった</summary>
    Private pFound As Boolean = False
    ''' <summary>親画面に返す処理結果</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    Private pExeMode As clsXSP000F030.Enum_ExeMode = clsXSP000F030.Enum_ExeMode.eClose
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 患者情報画面を作ります。
    ''' </summary>
    ''' <param name="mode">起動モード（Refer_Mode は参照のみ）</param>
    ''' <param name="patientNo">患者番号</param>
    Public Sub New(ByVal mode As Enum_XSP000F030_ExeMode, ByVal patientNo As String)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        pMode = mode
        pPatientNo = patientNo
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP000F030_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP000F030_Load", "患者情報画面 表示 START")
        Try
            ' If there is no owner, pFrm stays Nothing and FormClosing skips the hand-back to the
            ' parent. An owner that is not a frmBase makes CType throw, and ErrorProc handles it.
            pFrm = CType(Me.Owner, frmBase)

            '性別コンボ
            Using cliGender As New clsXTM_GENDER
                ' DisplayMember and ValueMember are set before DataSource, so the list binds with
                ' gender names shown and gender codes as values.
                cmb013XSP000F030.DisplayMember = "GENDER_NM"
                cmb013XSP000F030.ValueMember = "GENDER_CD"
                cmb013XSP000F030.DataSource = cliGender.getGenderList()
            End Using

            ' The gender combo must already be bound here, because dspPatient selects the
            ' patient's gender by code through SelectedValue.
            dspPatient()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP000F030_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP000F030_FormClosing", "患者情報画面 終了 START")
        Try
            ' setCloseFlg runs before the result is built. fret and pExeMode stay CANCEL and
            ' eClose unless F5 or F7 set them before calling Close.
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' The parent receives a DictionaryEntry keyed by this form's Name, holding the
                ' result kind and the patient number.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, New clsXSP000F030(pExeMode, pPatientNo)))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Clearing pFrm in Finally means any later FormClosing on this instance does nothing
            ' beyond setCloseFlg.
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP000F030.Click
        Try
            F5KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP000F030.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn005XSP000F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XSP000F030.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ５キー：削除</summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F5KeyProc", "削除 START")
        ' F5KeyProc can be reached from the button or as an override, so the button's Enabled
        ' state, set by dspPatient, gates both paths. Every path returns True.
        If Not btn003XSP000F030.Enabled Then
            Return True
        End If
        If confMsg(CST_MSG_CONFIRM, "患者（" & pPatientNo & "）を削除") <> MsgBoxResult.Yes Then
            Return True
        End If
        ' Only a completed delete sets OK and eDelete and closes the form. If the patient still
        ' has managed items, the form stays open with the defaults unchanged.
        If exeDelete() Then
            fret = frmBase.Enum_FormReturn.OK
            pExeMode = clsXSP000F030.Enum_ExeMode.eDelete
            Me.Close()
        End If
        Return True
    End Function

    ''' <summary>Ｆ７キー：更新</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "更新 START")
        ' The same Enabled gate applies as in F5, so refer mode or a missing patient blocks
        ' updating.
        If Not btn004XSP000F030.Enabled Then
            Return True
        End If
        ' Only the patient name is required, and a name of only spaces counts as empty. The error
        ' is queued with the control's name and label text, then nextErrForm shows it.
        If String.IsNullOrEmpty(txt009XSP000F030.Text.Trim) Then
            addErrList(CST_MSG_REQUIRED, txt009XSP000F030.Name, lbl008XSP000F030.Text)
            nextErrForm()
            Return True
        End If
        If confMsg(CST_MSG_CONFIRM, "患者情報を更新") <> MsgBoxResult.Yes Then
            Return True
        End If
        ' exeUpdate returns nothing. If it throws, the result is not set, the form is not closed,
        ' and the exception reaches the click handler's ErrorProc.
        exeUpdate()
        fret = frmBase.Enum_FormReturn.OK
        pExeMode = clsXSP000F030.Enum_ExeMode.eUpdate
        Me.Close()
        Return True
    End Function
#End Region

#Region "表示"
    ''' <summary>
    ''' 患者を読み込んで表示します。参照モードか患者が無い場合は入力・更新・削除できません。
    ''' </summary>
    Private Sub dspPatient()
        Dim rec As datXTI_BASICINFO_OneRec = Nothing
        Using cliPatient As New clsXTI_BASICINFO
            rec = cliPatient.getPatientOneRec(pPatientNo)
        End Using
        ' pFound records whether getPatientOneRec returned a record, and it drives both the filled
        ' fields and canEdit below.
        pFound = (rec IsNot Nothing)

        lbl007XSP000F030.Text = pPatientNo
        If pFound Then
            txt009XSP000F030.Text = rec.PATIENT_NM
            txt011XSP000F030.Text = rec.PATIENT_KNM
            ' A Nothing GENDER_CD is turned into an empty string before being assigned as
            ' SelectedValue.
            cmb013XSP000F030.SelectedValue = If(rec.GENDER_CD, String.Empty)
            ' An empty gender code forces no selection. exeUpdate then sees SelectedIndex < 0 and
            ' flags the gender value as empty.
            If String.IsNullOrEmpty(rec.GENDER_CD) Then
                cmb013XSP000F030.SelectedIndex = -1
            End If
            dte015XSP000F030.DateValue = rec.BIRTH_DT
            txt017XSP000F030.Text = rec.REMARKS
        Else
            ' For a missing patient, only the number label is filled. The gender selection is
            ' cleared and the no-data message is shown.
            cmb013XSP000F030.SelectedIndex = -1
            showMsgBar(CST_MSG_NODATA)
        End If

        ' Example: a found patient opened in Refer_Mode gives False. A patient that is not found
        ' gives False in any mode. Only a found patient in another mode gives True.
        Dim canEdit As Boolean = pFound AndAlso pMode <> Enum_XSP000F030_ExeMode.Refer_Mode
        txt009XSP000F030.CanInput = canEdit
        txt011XSP000F030.CanInput = canEdit
        cmb013XSP000F030.Enabled = canEdit
        dte015XSP000F030.CanInput = canEdit
        txt017XSP000F030.CanInput = canEdit
        ' These two Enabled flags are what F5KeyProc and F7KeyProc check before acting.
        btn003XSP000F030.Enabled = canEdit
        btn004XSP000F030.Enabled = canEdit
    End Sub
#End Region

#Region "更新・削除"
    ''' <summary>
    ''' 画面の内容で患者基本情報を更新します。
    ''' </summary>
    Private Sub exeUpdate()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("UPDATE XTI_BASICINFO SET PATIENT_NM=@PATIENT_NM, PATIENT_KNM=@PATIENT_KNM, GENDER_CD=@GENDER_CD," &
                      " BIRTH_DT=@BIRTH_DT, REMARKS=@REMARKS, LASTUPDUSER_CD=@LASTUPDUSER_CD, LASTUPD_DT=@LASTUPD_DT" &
                      " WHERE PATIENT_NO=@PATIENT_NO")
            ' All eight parameters are declared with their types before any value is set.
            db.setParam("@PATIENT_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_KNM", clsDB.Enum_dbType.STRING)
            db.setParam("@GENDER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@BIRTH_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@REMARKS", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NM", txt009XSP000F030.Text.Trim)
            ' The third argument is True when the field is blank: empty kana, no gender selected,
            ' a date of Date.MinValue, or empty remarks. Name and kana are trimmed, but remarks
            ' are passed exactly as typed.
            db.setVal("@PATIENT_KNM", txt011XSP000F030.Text.Trim, String.IsNullOrEmpty(txt011XSP000F030.Text.Trim))
            db.setVal("@GENDER_CD", CStr(cmb013XSP000F030.SelectedValue), cmb013XSP000F030.SelectedIndex < 0)
            db.setVal("@BIRTH_DT", dte015XSP000F030.DateValue, dte015XSP000F030.DateValue = Date.MinValue)
            db.setVal("@REMARKS", txt017XSP000F030.Text, String.IsNullOrEmpty(txt017XSP000F030.Text))
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
            ' The update time comes from this machine's clock, and the user is the current login
            ' ID.
            db.setVal("@LASTUPD_DT", DateTime.Now)
            db.setVal("@PATIENT_NO", pPatientNo)
            db.execNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' 患者基本情報を削除します。管理物が登録されている患者は削除せず、メッセージを表示して False を返します。
    ''' </summary>
    Private Function exeDelete() As Boolean
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' The delete is refused while any LTI_MNGITEMINFO row refers to this patient number.
            db.setSQL("SELECT COUNT(*) AS CNT FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", pPatientNo)
            ' COUNT(*) returns one row, which is read into lst as a datCount and taken from index
            ' 0.
            db.execQuery(GetType(datCount), lst, False)
            If CType(lst(0), datCount).CNT > 0 Then
                showMsg(CST_MSG_CANNOT, "管理物が登録されている", "削除")
                Return False
            End If

            ' The same connection object is reused for the delete, and the patient parameter is
            ' declared and set again after the new SQL.
            db.setSQL("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO=@PATIENT_NO")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", pPatientNo)
            db.execNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>件数の取得用</summary>
    Private NotInheritable Class datCount
        ''' <summary>
        ''' This field's name matches the CNT alias in the count query, which is how execQuery fills
        ''' it.
        ''' </summary>
        Public CNT As Integer = 0
    End Class
#End Region

End Class
