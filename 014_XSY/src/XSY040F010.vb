Imports XCM.clsSysMst

''' <summary>
''' パスワード変更（メニューの特別ボタン「パスワード」から起動）。
''' ログインユーザの現在のパスワードを確かめて、新しいパスワードを使用者マスタ（XTM_USER）に保存します。
''' </summary>
Public Class XSY040F010

#Region " イベント "

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub XSY040F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(logLevel.logDBG, "XSY040F010_Load", "フォームロード START")
        Try
            'タイトルの影
            Me.pic003XSY040F010.Size = Me.lbl002XSY040F010.Size
            ' The shadow uses the same 3-pixel offset below and right of the title label.
            Me.pic003XSY040F010.Location = New System.Drawing.Point(Me.lbl002XSY040F010.Left + 3, Me.lbl002XSY040F010.Top + 3)

            'ログインユーザ
            Me.lbl007XSY040F010.Text = _userID & "　" & _userName

            ' The current-password box gets focus first, since it is the first field chkData
            ' checks.
            Me.txt009XSY040F010.Select()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 変更ボタンクリック
    ''' </summary>
    Private Sub btn004XSY040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSY040F010.Click
        log(logLevel.logNML, "btn004XSY040F010_Click", "変更ボタンクリック START")
        Try
            UpdProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 終了ボタンクリック
    ''' </summary>
    Private Sub btn005XSY040F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XSY040F010.Click
        log(logLevel.logNML, "btn005XSY040F010_Click", "終了ボタンクリック START")
        Try
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region " 処理 "

    ''' <summary>
    ''' 変更処理：入力チェックの後、現在のパスワードが正しければ新しいパスワードを保存して画面を閉じます。
    ''' </summary>
    Private Sub UpdProc()
        log(logLevel.logDBG, "UpdProc", "パスワード変更 START")
        ' Stays False unless updPassword reports exactly one changed row.
        Dim updOk As Boolean = False
        Try
            If chkData() = False Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            updOk = updPassword()
            ' The cursor is restored before the message box. Finally also covers the early exit
            ' and any exception.
            Me.Cursor = Cursors.Default

            ' False means no row matched the login user and the current password's hash, so
            ' nothing was saved.
            If updOk = False Then
                showMsg("E0003", "現在のパスワードが正しくない", "変更", Nothing)
                Me.txt009XSY040F010.SelectAll()
                Me.txt009XSY040F010.Focus()
                Exit Sub
            End If

            showMsg("I0006", "パスワード変更", Nothing)
            ' The form closes only after a successful change; on failure it stays open for retry.
            EndProc()

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>True:正常、False:エラー（入力エラー一覧を表示済み）</returns>
    Private Function chkData() As Boolean
        log(logLevel.logDBG, "chkData", "入力チェック START")

        '必須入力
        If String.IsNullOrEmpty(Me.txt009XSY040F010.Text) Then
            addErrList("E0001", Me.txt009XSY040F010.Name, Me.lbl008XSY040F010.Text)
        End If
        If String.IsNullOrEmpty(Me.txt011XSY040F010.Text) Then
            addErrList("E0001", Me.txt011XSY040F010.Name, Me.lbl010XSY040F010.Text)
        End If
        If String.IsNullOrEmpty(Me.txt013XSY040F010.Text) Then
            addErrList("E0001", Me.txt013XSY040F010.Name, Me.lbl012XSY040F010.Text)
        End If

        '新しいパスワードと確認の一致
        If Not String.IsNullOrEmpty(Me.txt011XSY040F010.Text) AndAlso Not String.IsNullOrEmpty(Me.txt013XSY040F010.Text) AndAlso
           Me.txt011XSY040F010.Text <> Me.txt013XSY040F010.Text Then
            ' The mismatch check runs only when both boxes are filled, so an empty box gets just
            ' the required-input error.
            addErrList("E0003", Me.txt013XSY040F010.Name, Me.lbl012XSY040F010.Text, "新しいパスワードと確認のパスワードが一致しない", "変更", Nothing)
        End If

        ' All checks run before this count, so the error list shows every problem at once.
        If getErrCount() > 0 Then
            nextErrForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' ログインユーザのパスワードを、現在のパスワードが一致する場合だけ新しいパスワードに更新します。
    ''' </summary>
    ''' <returns>True:更新した、False:現在のパスワードが一致しない</returns>
    Private Function updPassword() As Boolean
        log(logLevel.logDBG, "updPassword", "使用者マスタ パスワード更新 START")
        ' One timestamp fills both LASTPASSWDUPD_DT and LASTUPD_DT through the single @UPD_DT
        ' parameter.
        Dim updDt As DateTime = DateTime.Now
        Using db As New clsDB(ctlConfigData, False)
            ' The current password is verified inside the WHERE clause, not by a separate read.
            ' The row changes only when USER_CD and the stored hash both match, and @LOGINID also
            ' fills LASTUPDUSER_CD.
            db.setSQL("UPDATE XTM_USER SET PASSWORD=@NEWPWD, LASTPASSWDUPD_DT=@UPD_DT, LASTUPDUSER_CD=@LOGINID, LASTUPD_DT=@UPD_DT" &
                      " WHERE USER_CD=@LOGINID AND PASSWORD=@PWD")
            db.setParam("@NEWPWD", clsDB.Enum_dbType.STRING)
            db.setParam("@UPD_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@LOGINID", clsDB.Enum_dbType.STRING)
            db.setParam("@PWD", clsDB.Enum_dbType.STRING)
            ' The new and current passwords are prefixed with CST_PASSWORD_CHAR and hashed with
            ' getSha1Hash the same way, so the comparison is hash to hash.
            db.setVal("@NEWPWD", clsMisc.getSha1Hash(clsConst.CST_PASSWORD_CHAR & Me.txt011XSY040F010.Text))
            db.setVal("@UPD_DT", updDt)
            db.setVal("@LOGINID", _userID)
            db.setVal("@PWD", clsMisc.getSha1Hash(clsConst.CST_PASSWORD_CHAR & Me.txt009XSY040F010.Text))
            ' Exactly one affected row means success. 0 covers a wrong current password or no row
            ' for _userID.
            Return db.execNonQuery() = 1
        End Using
    End Function

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    Private Sub EndProc()
        log(logLevel.logDBG, "EndProc", "終了処理 START")
        '入力中の項目の検証で閉じられなくならないようにする
        Me.AutoValidate = AutoValidate.Disable
        Me.Close()
    End Sub

#End Region

#Region " キー "

    ''' <summary>
    ''' F7キー（変更）
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(logLevel.logNML, "F7KeyProc", "F7キー押下 START")
        ' Uses the same path as the change button and returns True whatever the result.
        UpdProc()
        Return True
    End Function

#End Region

End Class
