''' <summary>
''' 病院名マスタ（XTM_HSPNAME の ID '1'、ログイン画面に表示する病院名）の保守画面。保存(F7) で保存します。
''' </summary>
Public Class XMS040F010

#Region "定数"
    '病院名の行の ID
    Private Const CST_HSPNAME_ID As String = "1"
#End Region

#Region "変数"
    '親画面
    Private pFrm As frmBase = Nothing
    '返り値
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CLOSE
#End Region

#Region "データクラス"
    ''' <summary>
    ''' 病院名
    ''' </summary>
    Private NotInheritable Class datHspName
        ''' <summary>
        ''' Receives the HSP_NM value that execQuery returns, since the SELECT asks for exactly this
        ''' one column.
        ''' </summary>
        Public HSP_NM As String = Nothing
    End Class
#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームロード：病院名を表示します。
    ''' </summary>
    Private Sub XMS040F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A form that is already disposed runs no query and takes no owner link.
        If Me.IsDisposed Then Return
        log(clsSysMst.logLevel.logNML, "XMS040F010_Load", "病院名画面＿初期設定 START")
        Try
            ' The owner is kept so FormClosing can return the result through backForm. TryCast
            ' leaves Nothing when there is no owner or it is not a frmBase, and closing then skips
            ' that call.
            pFrm = TryCast(Me.Owner, frmBase)

            Dim lst As New ArrayList
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                db.setSQL("SELECT HSP_NM FROM XTM_HSPNAME WHERE ID=@ID", False)
                db.setParam("@ID", clsDB.Enum_dbType.STRING)
                db.setVal("@ID", CST_HSPNAME_ID)
                ' Only the fixed ID is queried, so lst ends with zero or one row.
                db.execQuery(GetType(datHspName), lst, False)
            End Using
            ' With no row yet, the text box keeps its designer text, and the first save goes down
            ' the INSERT path in UpdProc.
            If lst.Count > 0 Then
                Me.txt002XMS040F010.Text = CType(lst(0), datHspName).HSP_NM
            End If

        Catch ex As Exception
            ' The error is reported before CancelProc runs, so the message appears even when the
            ' screen is abandoned.
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' フォームクローズ：呼出し元に戻ります。
    ''' </summary>
    Private Sub XMS040F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XMS040F010_FormClosing", "病院名画面＿閉じる START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' fret is never reassigned in this class, so the owner always receives CLOSE, with
                ' this form's Name as the key and no value.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, Nothing))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Clearing the reference in Finally drops the owner link even when backForm throws.
            pFrm = Nothing
        End Try
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' Ｆ７キー：保存
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 START")
        ' Returns True whether the save ran or input validation stopped it. Exceptions from
        ' UpdProc are not caught here.
        UpdProc()
        Return True
    End Function

    ''' <summary>
    ''' 保存：病院名の行を更新し、無ければ追加します。
    ''' </summary>
    Private Sub UpdProc()
        log(clsSysMst.logLevel.logDBG, "UpdProc", "病院名保存 START")

        ' Validate commits the focused control's pending edit before the text is read.
        Me.Validate()
        ' A name of only spaces counts as empty. The same trimmed text is what setParams stores.
        If String.IsNullOrEmpty(Me.txt002XMS040F010.Text.Trim) Then
            addErrList("E0001", Me.txt002XMS040F010.Name, Me.lbl001XMS040F010.Text)
            nextErrForm()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                    db.setSQL("UPDATE XTM_HSPNAME SET HSP_NM=@HSP_NM, LASTUPDUSER_CD=@LASTUPDUSER_CD, LASTUPD_DT=@LASTUPD_DT WHERE ID=@ID", False)
                    setParams(db)
                    ' This is an upsert. The UPDATE runs first; 0 affected rows means the ID row
                    ' does not exist yet, so the INSERT runs in the same transaction. Example: an
                    ' empty table gives 0 from the UPDATE, then the INSERT creates the row.
                    If db.execNonQuery(False) = 0 Then
                        db.setSQL("INSERT INTO XTM_HSPNAME (ID, HSP_NM, LASTUPDUSER_CD, LASTUPD_DT) VALUES (@ID, @HSP_NM, @LASTUPDUSER_CD, @LASTUPD_DT)", False)
                        ' Parameters are bound again after the new setSQL. LASTUPD_DT takes a
                        ' fresh DateTime.Now.
                        setParams(db)
                        db.execNonQuery(False)
                    End If
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)
                Catch ex As Exception
                    ' Rollback is tried only while a transaction is open. Rethrowing skips the
                    ' success message below.
                    If db.statTran() Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw
                End Try
            End Using
        Finally
            ' The cursor is restored whether the save succeeded or threw.
            Me.Cursor = Cursors.Default
        End Try

        showMsg("I0006", "病院名の保存", Nothing)
    End Sub

    ''' <summary>
    ''' Binds the four values used by both the UPDATE and the INSERT. UpdProc calls it after each
    ''' setSQL.
    ''' </summary>
    Private Sub setParams(ByVal db As clsDB)
        db.setParam("@ID", clsDB.Enum_dbType.STRING)
        db.setParam("@HSP_NM", clsDB.Enum_dbType.STRING)
        db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
        db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
        db.setVal("@ID", CST_HSPNAME_ID)
        db.setVal("@HSP_NM", Me.txt002XMS040F010.Text.Trim)
        db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
        db.setVal("@LASTUPD_DT", DateTime.Now)
    End Sub
#End Region

End Class
