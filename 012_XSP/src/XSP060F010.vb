Imports XCM

''' <summary>
''' 帳票タイトル画面。呼出し元画面の帳票タイトル（XTM_LEDGERSHEET_TITLE、FORM_ID は呼出し元の画面名）を
''' 登録（タイトル番号 0 は新規）・変更・削除します。
''' 呼出し元の rcvData には、キー "XSP060F010"、登録・削除した場合は処理結果 OK と値「タイトル番号の文字列」
''' （削除した場合は空文字）、終了時は処理結果 CANCEL と値 Nothing を返します。
''' </summary>
Public Class XSP060F010

#Region "定数"
    ''' <summary>
    ''' Required-field error code, reported against the title box through addErrList.
    ''' </summary>
    Private Const CST_MSG_REQUIRED As String = "E0001"      '入力されていません。
    Private Const CST_MSG_CONFIRM As String = "Q0005"       '{0}しますか？
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>タイトル番号（0 は新規）</summary>
    Private pSerialNo As Integer = 0
    ''' <summary>タイトル</summary>
    Private pTitle As String = Nothing
    ''' <summary>親画面に返す処理結果と値</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' Stays Nothing on cancel. Register sets it to the title number as a string, and delete sets
    ''' it to the empty string, so the caller can tell the three outcomes apart.
    ''' </summary>
    Private pRetValue As String = Nothing
#End Region

#Region "データクラス"
    ''' <summary>タイトル番号の取得用</summary>
    Private NotInheritable Class datSerialNo
        ''' <summary>
        ''' The field name matches the column alias in the next-number query inside exeRegist.
        ''' </summary>
        Public TITLESERIAL_NO As Integer = 0
    End Class
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 帳票タイトル画面を作ります。
    ''' </summary>
    ''' <param name="serialNo">タイトル番号（0 は新規）</param>
    ''' <param name="title">タイトル</param>
    Public Sub New(ByVal serialNo As Integer, ByVal title As String)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' A number of 0 marks a new title. Load disables the delete button in that case, and
        ' F7KeyProc inserts instead of updating.
        pSerialNo = serialNo
        pTitle = title
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP060F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP060F010_Load", "帳票タイトル画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)
            txt007XSP060F010.Text = pTitle
            ' Delete is possible only for an existing title. For example, serialNo 3 enables the
            ' button and serialNo 0 disables it.
            btn003XSP060F010.Enabled = (pSerialNo <> 0)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP060F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP060F010_FormClosing", "帳票タイトル画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' Besides the OK or CANCEL result, pRetValue carries the number string, the empty
                ' string, or Nothing.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, pRetValue))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP060F010.Click
        Try
            F5KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP060F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn005XSP060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XSP060F010.Click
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
        ' F5 can also be reached through the function key without clicking the button. This check
        ' applies the same rule to both routes.
        If Not btn003XSP060F010.Enabled Then
            Return True
        End If
        If confMsg(CST_MSG_CONFIRM, "タイトルを削除") <> MsgBoxResult.Yes Then
            Return True
        End If
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Deletes exactly one title, keyed by the caller form's name and the number this
            ' screen was opened with.
            db.setSQL("DELETE FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID=@FORM_ID AND TITLESERIAL_NO=@TITLESERIAL_NO")
            db.setParam("@FORM_ID", clsDB.Enum_dbType.STRING)
            db.setParam("@TITLESERIAL_NO", clsDB.Enum_dbType.INTEGER)
            db.setVal("@FORM_ID", getFormId())
            db.setVal("@TITLESERIAL_NO", pSerialNo)
            db.execNonQuery()
        End Using
        ' The empty string, rather than a number, tells the caller the title no longer exists.
        pRetValue = String.Empty
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function

    ''' <summary>Ｆ７キー：登録（タイトル番号 0 は新しい番号で追加、それ以外は変更）</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "登録 START")
        ' Trimming means a title of only spaces counts as missing. The trimmed text is also what
        ' gets stored.
        Dim title As String = txt007XSP060F010.Text.Trim
        If String.IsNullOrEmpty(title) Then
            ' Reports the error against the title box and its label, then returns with the form
            ' still open.
            addErrList(CST_MSG_REQUIRED, txt007XSP060F010.Name, lbl006XSP060F010.Text)
            nextErrForm()
            Return True
        End If
        ' Returns the new or existing number as text. For example, adding a title to a form whose
        ' highest number is 3 returns "4".
        pRetValue = CStr(exeRegist(title))
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "登録"
    ''' <summary>
    ''' タイトルを登録し、タイトル番号を返します。
    ''' </summary>
    Private Function exeRegist(ByVal title As String) As Integer
        ' Works on a local copy. The number returned for a new title is the one assigned inside
        ' the transaction, while pSerialNo keeps its original value.
        Dim serialNo As Integer = pSerialNo
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                If serialNo = 0 Then
                    Dim lst As New ArrayList
                    ' Numbers are counted separately for each FORM_ID. With no titles yet, ISNULL
                    ' turns the empty MAX into 0, giving 1. Existing numbers 1, 2 and 5 give 6.
                    db.setSQL("SELECT ISNULL(MAX(TITLESERIAL_NO), 0) + 1 AS TITLESERIAL_NO FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID=@FORM_ID")
                    db.setParam("@FORM_ID", clsDB.Enum_dbType.STRING)
                    db.setVal("@FORM_ID", getFormId())
                    db.execQuery(GetType(datSerialNo), lst, False)
                    ' An aggregate query without GROUP BY yields one row even when nothing
                    ' matches, so lst(0) exists.
                    serialNo = CType(lst(0), datSerialNo).TITLESERIAL_NO
                    db.setSQL("INSERT INTO XTM_LEDGERSHEET_TITLE (FORM_ID, TITLESERIAL_NO, TITLE, LASTUPDUSER_CD, LASTUPD_DT)" &
                              " VALUES (@FORM_ID, @TITLESERIAL_NO, @TITLE, @LASTUPDUSER_CD, @LASTUPD_DT)")
                Else
                    db.setSQL("UPDATE XTM_LEDGERSHEET_TITLE SET TITLE=@TITLE, LASTUPDUSER_CD=@LASTUPDUSER_CD, LASTUPD_DT=@LASTUPD_DT" &
                              " WHERE FORM_ID=@FORM_ID AND TITLESERIAL_NO=@TITLESERIAL_NO")
                End If
                ' The INSERT and the UPDATE use the same five parameter names, so this one block
                ' binds values for whichever statement was chosen above.
                db.setParam("@FORM_ID", clsDB.Enum_dbType.STRING)
                db.setParam("@TITLESERIAL_NO", clsDB.Enum_dbType.INTEGER)
                db.setParam("@TITLE", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                db.setVal("@FORM_ID", getFormId())
                db.setVal("@TITLESERIAL_NO", serialNo)
                db.setVal("@TITLE", title)
                db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                db.setVal("@LASTUPD_DT", DateTime.Now)
                db.execNonQuery(False)
                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            Catch ex As Exception
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using
        ' Returned after the Using block has committed and disposed the connection. An exception
        ' thrown earlier means no number is returned.
        Return serialNo
    End Function

    ''' <summary>
    ''' タイトルを持つ画面（呼出し元の画面名）
    ''' </summary>
    Private Function getFormId() As String
        ' Relies on Load having set pFrm. After FormClosing clears pFrm, this call would fail.
        Return pFrm.Name
    End Function
#End Region

End Class
