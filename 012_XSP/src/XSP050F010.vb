Imports XCM

''' <summary>
''' 頭書登録画面。帳票の頭書（XTM_PREMISES：上部・左・右のコメントとコメント１・２）を、
''' 呼出し元の画面名（FORM_ID）と識別番号（ID_NO）ごとに登録します。
''' 呼出し元の rcvData には、キー "XSP050F010"、登録した場合は処理結果 OK、終了時は CANCEL、値は Nothing を返します。
''' </summary>
Public Class XSP050F010

#Region "列挙"
    ''' <summary>
    ''' 起動モード
    ''' </summary>
    Public Enum Enum_ExeMode
        CREATE_LTP_ATM = 0      '貸出一覧の帳票の頭書を登録する
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' Confirmation message code whose {0} placeholder F7KeyProc fills with the action text before
    ''' asking the user.
    ''' </summary>
    Private Const CST_MSG_CONFIRM As String = "Q0005"       '{0}しますか？
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>起動モード</summary>
    Private pMode As Enum_ExeMode = Enum_ExeMode.CREATE_LTP_ATM
    ''' <summary>識別番号</summary>
    Private pIdNo As Integer = 0
    ''' <summary>親画面に返す処理結果</summary>
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 頭書登録画面を作ります。
    ''' </summary>
    ''' <param name="mode">起動モード</param>
    ''' <param name="idNo">識別番号（帳票が頭書を読む番号）</param>
    Public Sub New(ByVal mode As Enum_ExeMode, ByVal idNo As Integer)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' Stored but not read by any code in this class; loading and saving key rows only by the
        ' owner form's Name and pIdNo.
        pMode = mode
        ' pIdNo and the owner form's Name together form the key of the single XTM_PREMISES row
        ' that Load reads and exeRegist replaces.
        pIdNo = idNo
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP050F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP050F010_Load", "頭書登録画面 表示 START")
        Try
            ' exeRegist needs pFrm for the FORM_ID key. If the owner is not a frmBase, the cast
            ' throws and ErrorProc receives it, so nothing is read.
            pFrm = CType(Me.Owner, frmBase)

            ' When no row exists yet for this form and number, rec is Nothing and the text boxes
            ' keep their designer values.
            Dim rec As datPremises_OneRec = New clsXTM_PREMISES().getPremises_OneRec_DataClass(pFrm.Name, pIdNo)
            If rec IsNot Nothing Then
                ' Each text box maps to one column. exeRegist writes them back with the same
                ' mapping: 006 top, 008 left, 010 right, 012 comment 1, 014 comment 2.
                txt006XSP050F010.Text = rec.COMMENT_TOP
                txt008XSP050F010.Text = rec.COMMENT_LEFT
                txt010XSP050F010.Text = rec.COMMENT_RIGHT
                txt012XSP050F010.Text = rec.COMMENT1
                txt014XSP050F010.Text = rec.COMMENT2
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP050F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP050F010_FormClosing", "頭書登録画面 終了 START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' fret is still CANCEL unless F7KeyProc finished a save. The value is always
                ' Nothing, so the caller learns only whether a save happened.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, Nothing))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Cleared in Finally so a second closing event cannot call backForm again for the same
            ' result.
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP050F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP050F010.Click
        Try
            ' An exception thrown inside exeRegist arrives here. The form then stays open, and
            ' fret remains CANCEL.
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP050F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP050F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "ファンクションキー"
    ''' <summary>Ｆ７キー：登録</summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "登録 START")
        ' Any answer other than Yes returns without saving and leaves the screen open.
        If confMsg(CST_MSG_CONFIRM, "頭書を登録") <> MsgBoxResult.Yes Then
            Return True
        End If
        ' If exeRegist throws, the next lines are skipped, so the form neither reports OK nor
        ' closes.
        exeRegist()
        fret = frmBase.Enum_FormReturn.OK
        Me.Close()
        Return True
    End Function
#End Region

#Region "登録"
    ''' <summary>
    ''' 画面の頭書で、呼出し元画面・識別番号の行を置き換えます。
    ''' </summary>
    Private Sub exeRegist()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Try
                ' The delete and the insert share one transaction. If the insert fails, the
                ' rollback restores the old row instead of leaving the key with none.
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                ' Deleting and then inserting handles both cases in one path. On a first save the
                ' delete simply matches zero rows.
                db.setSQL("DELETE FROM XTM_PREMISES WHERE FORM_ID=@FORM_ID AND ID_NO=@ID_NO")
                db.setParam("@FORM_ID", clsDB.Enum_dbType.STRING)
                db.setParam("@ID_NO", clsDB.Enum_dbType.INTEGER)
                db.setVal("@FORM_ID", pFrm.Name)
                db.setVal("@ID_NO", pIdNo)
                db.execNonQuery(False)

                db.setSQL("INSERT INTO XTM_PREMISES (FORM_ID, ID_NO, COMMENT_TOP, COMMENT_LEFT, COMMENT_RIGHT, COMMENT1, COMMENT2, LASTUPDUSER_CD, LASTUPD_DT)" &
                          " VALUES (@FORM_ID, @ID_NO, @COMMENT_TOP, @COMMENT_LEFT, @COMMENT_RIGHT, @COMMENT1, @COMMENT2, @LASTUPDUSER_CD, @LASTUPD_DT)")
                db.setParam("@FORM_ID", clsDB.Enum_dbType.STRING)
                db.setParam("@ID_NO", clsDB.Enum_dbType.INTEGER)
                db.setParam("@COMMENT_TOP", clsDB.Enum_dbType.STRING)
                db.setParam("@COMMENT_LEFT", clsDB.Enum_dbType.STRING)
                db.setParam("@COMMENT_RIGHT", clsDB.Enum_dbType.STRING)
                db.setParam("@COMMENT1", clsDB.Enum_dbType.STRING)
                db.setParam("@COMMENT2", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                db.setVal("@FORM_ID", pFrm.Name)
                db.setVal("@ID_NO", pIdNo)
                ' The third argument is True exactly when the box is empty. For example, a blank
                ' top comment passes ("", True), and "ABC" passes ("ABC", False).
                db.setVal("@COMMENT_TOP", txt006XSP050F010.Text, String.IsNullOrEmpty(txt006XSP050F010.Text))
                db.setVal("@COMMENT_LEFT", txt008XSP050F010.Text, String.IsNullOrEmpty(txt008XSP050F010.Text))
                db.setVal("@COMMENT_RIGHT", txt010XSP050F010.Text, String.IsNullOrEmpty(txt010XSP050F010.Text))
                db.setVal("@COMMENT1", txt012XSP050F010.Text, String.IsNullOrEmpty(txt012XSP050F010.Text))
                db.setVal("@COMMENT2", txt014XSP050F010.Text, String.IsNullOrEmpty(txt014XSP050F010.Text))
                db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                ' The timestamp comes from the client clock, not from the database server.
                db.setVal("@LASTUPD_DT", DateTime.Now)
                db.execNonQuery(False)
                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            Catch ex As Exception
                ' Rolls back only when a transaction is still open. The bare Throw then sends the
                ' original exception on to F7KeyProc's caller.
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using
    End Sub
#End Region

End Class
