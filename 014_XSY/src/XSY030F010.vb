Imports XCM.clsSysMst

''' <summary>
''' ライセンス登録（メニューの特別ボタン「ライセンス登録」から起動）。
''' 製品（XTM_PRODUCT）ごとのライセンス数と、この端末の使用端末登録（XTM_ACTIVATION）を表示し、
''' 選んだ製品のライセンスキーを登録します。キーは clsLicense.chkHash が認めたものだけを登録します：
''' この端末の使用端末登録のキーなら XTM_ACTIVATION に、製品ライセンスのキーなら XTM_PRODUCT.HASH_CD に。
''' </summary>
Public Class XSY030F010

    '使用端末登録の表示
    Private Const CST_ACT_ON As String = "登録済"
    ''' <summary>
    ''' Shown when no activation row for this host passes chkHash, including when a row exists but
    ''' its key fails the check.
    ''' </summary>
    Private Const CST_ACT_OFF As String = "未登録"

#Region " データクラス "

    ''' <summary>
    ''' 製品マスタの1行
    ''' </summary>
    Friend NotInheritable Class datXSY030F010_Product
        Public PRD_NO As Integer = 0
        Public PRD_NM As String = Nothing
        ''' <summary>
        ''' REQ_ACTIVATION, LIC_NUM and the two dates are inputs to the product-license form of
        ''' chkHash in RegProc. LIC_NUM is also shown in the grid.
        ''' </summary>
        Public REQ_ACTIVATION As Integer = 0
        Public LIC_NUM As Integer = 0
        ''' <summary>
        ''' New Date is Date.MinValue, which is the value toDateStr turns into Nothing.
        ''' </summary>
        Public PRD_START_DT As New Date
        Public PRD_END_DT As New Date
    End Class

    ''' <summary>
    ''' 使用端末管理の1行
    ''' </summary>
    Friend NotInheritable Class datXSY030F010_Activation
        Public PRD_NO As Integer = 0
        ''' <summary>
        ''' A stored row counts as registered only after chkHash checks it against this product
        ''' number and host name.
        ''' </summary>
        Public HASH_CD As String = Nothing
    End Class

#End Region

#Region " イベント "

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub XSY030F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(logLevel.logDBG, "XSY030F010_Load", "フォームロード START")
        Try
            'タイトルの影
            Me.pic003XSY030F010.Size = Me.lbl002XSY030F010.Size
            ' The shadow is the same size as the title label and offset 3 pixels right and down.
            ' Example: a label at (20,10) puts the shadow at (23,13).
            Me.pic003XSY030F010.Location = New System.Drawing.Point(Me.lbl002XSY030F010.Left + 3, Me.lbl002XSY030F010.Top + 3)

            ' CST_HOST_NM is both shown here and used as the host key in every XTM_ACTIVATION
            ' query and hash check on this form.
            Me.lbl007XSY030F010.Text = clsConst.CST_HOST_NM
            dspData()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 登録ボタンクリック
    ''' </summary>
    Private Sub btn004XSY030F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSY030F010.Click
        log(logLevel.logNML, "btn004XSY030F010_Click", "登録ボタンクリック START")
        Try
            ' Failures in RegProc, including database errors rethrown after a rollback, are
            ' reported here.
            RegProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 終了ボタンクリック
    ''' </summary>
    Private Sub btn005XSY030F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005XSY030F010.Click
        log(logLevel.logNML, "btn005XSY030F010_Click", "終了ボタンクリック START")
        Try
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region " 処理 "

    ''' <summary>
    ''' 製品ごとのライセンス数と、この端末の使用端末登録を一覧に表示します。
    ''' </summary>
    Private Sub dspData()
        log(logLevel.logDBG, "dspData", "製品一覧表示 START")
        Dim prdList As New ArrayList
        Dim actList As New ArrayList
        ' The selected product is remembered so the same row can be reselected after the grid is
        ' rebuilt. -1 stands for no selection.
        Dim selPrdNo As Integer = -1

        If Me.dgv008XSY030F010.CurrentRow IsNot Nothing Then
            ' Each row's Tag holds its datXSY030F010_Product, set during the refill below. The
            ' read must happen before Rows.Clear.
            selPrdNo = CType(Me.dgv008XSY030F010.CurrentRow.Tag, datXSY030F010_Product).PRD_NO
        End If

        Using db As New clsDB(ctlConfigData, False)
            ' Products are ordered by DSPORDER, with PRD_NO breaking ties.
            db.setSQL("SELECT PRD_NO, PRD_NM, REQ_ACTIVATION, LIC_NUM, PRD_START_DT, PRD_END_DT FROM XTM_PRODUCT ORDER BY DSPORDER, PRD_NO")
            db.execQuery(GetType(datXSY030F010_Product), prdList)

            ' Only this host's activation rows are loaded, so other hosts never affect the status
            ' column.
            db.setSQL("SELECT PRD_NO, HASH_CD FROM XTM_ACTIVATION WHERE HOST_NM=@HOST_NM")
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.execQuery(GetType(datXSY030F010_Activation), actList)
        End Using

        Me.dgv008XSY030F010.Rows.Clear()
        For Each prd As datXSY030F010_Product In prdList
            Dim actDsp As String = CST_ACT_OFF
            ' One valid row is enough, and a later invalid row does not reset the status. Example:
            ' product 3 has two rows, the first key fails and the second passes, so it shows 登録済.
            For Each act As datXSY030F010_Activation In actList
                'メニューと同じく、キーが正しい登録だけを登録済とする
                If act.PRD_NO = prd.PRD_NO AndAlso clsLicense.chkHash(act.HASH_CD, CStr(prd.PRD_NO), clsConst.CST_HOST_NM) Then
                    actDsp = CST_ACT_ON
                End If
            Next
            ' Rows.Add returns the new row's index, which is used to attach the Tag and to
            ' reselect the row.
            Dim idx As Integer = Me.dgv008XSY030F010.Rows.Add(prd.PRD_NO.ToString, prd.PRD_NM, prd.LIC_NUM.ToString, actDsp)
            Me.dgv008XSY030F010.Rows(idx).Tag = prd
            If prd.PRD_NO = selPrdNo Then
                ' If the earlier product is no longer in the list, no row is explicitly
                ' reselected.
                Me.dgv008XSY030F010.CurrentCell = Me.dgv008XSY030F010.Rows(idx).Cells(0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 登録処理：選んだ製品のライセンスキーを、chkHash が認めた場合だけ登録します。
    ''' </summary>
    Private Sub RegProc()
        log(logLevel.logDBG, "RegProc", "ライセンス登録 START")

        If chkData() = False Then
            Exit Sub
        End If

        ' chkData has already ensured CurrentRow is not Nothing, so the Tag cast has a row to
        ' read.
        Dim prd As datXSY030F010_Product = CType(Me.dgv008XSY030F010.CurrentRow.Tag, datXSY030F010_Product)
        Dim key As String = Me.txt010XSY030F010.Text.Trim

        ' The host-bound form is tried first: a key that passes with the product number and this
        ' host name is stored as an activation. Only if it fails is the product-license form
        ' tried, using the product's activation flag, license count and period dates. A key that
        ' fails both is rejected and nothing is written.
        If clsLicense.chkHash(key, CStr(prd.PRD_NO), clsConst.CST_HOST_NM) Then
            'この端末の使用端末登録
            regActivation(prd.PRD_NO, key)
        ElseIf clsLicense.chkHash(key, CStr(prd.PRD_NO), prd.REQ_ACTIVATION, prd.LIC_NUM, toDateStr(prd.PRD_START_DT), toDateStr(prd.PRD_END_DT)) Then
            '製品ライセンス
            regLicense(prd.PRD_NO, key)
        Else
            log(logLevel.logALL, "RegProc", prd.PRD_NO & ":ライセンスキー NG")
            showMsg("E0003", "ライセンスキーが正しくない", "登録", Nothing)
            ' The rejected key is selected and focused so it can be retyped.
            Me.txt010XSY030F010.SelectAll()
            Me.txt010XSY030F010.Focus()
            Exit Sub
        End If

        log(logLevel.logALL, "RegProc", prd.PRD_NO & ":ライセンスキー OK")
        showMsg("I0006", "ライセンス登録", Nothing)
        Me.txt010XSY030F010.Text = String.Empty
        ' Clearing the key and reloading lets the status column show the new registration.
        dspData()
    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>True:正常、False:エラー（入力エラー一覧を表示済み）</returns>
    Private Function chkData() As Boolean
        log(logLevel.logDBG, "chkData", "入力チェック START")

        ' Both checks run before the count is tested, so every missing item appears in one error
        ' list.
        If Me.dgv008XSY030F010.CurrentRow Is Nothing Then
            addErrList("E0001", Me.dgv008XSY030F010.Name, Me.c08002XSY030F010.HeaderText)
        End If
        ' A key of only spaces counts as missing. RegProc uses the same trimmed text.
        If String.IsNullOrEmpty(Me.txt010XSY030F010.Text.Trim) Then
            addErrList("E0001", Me.txt010XSY030F010.Name, Me.lbl009XSY030F010.Text)
        End If

        If getErrCount() > 0 Then
            nextErrForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' この端末の使用端末登録（XTM_ACTIVATION）を登録します。
    ''' </summary>
    Private Sub regActivation(ByVal prdNo As Integer, ByVal key As String)
        log(logLevel.logDBG, "regActivation", "使用端末登録 START")
        Using db As New clsDB(ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)

                ' Delete-then-insert in one transaction leaves one row from this path for the
                ' product and host. If the INSERT fails, the rollback keeps the old row.
                db.setSQL("DELETE FROM XTM_ACTIVATION WHERE PRD_NO=@PRD_NO AND HOST_NM=@HOST_NM")
                db.setParam("@PRD_NO", clsDB.Enum_dbType.INTEGER)
                db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                db.setVal("@PRD_NO", prdNo, False)
                db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                db.execNonQuery(False)

                db.setSQL("INSERT INTO XTM_ACTIVATION (PRD_NO, HOST_NM, HASH_CD, LASTUPDUSER_CD, LASTUPD_DT) VALUES (@PRD_NO, @HOST_NM, @HASH_CD, @LASTUPDUSER_CD, @LASTUPD_DT)")
                db.setParam("@PRD_NO", clsDB.Enum_dbType.INTEGER)
                db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                db.setParam("@HASH_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                db.setVal("@PRD_NO", prdNo, False)
                db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                db.setVal("@HASH_CD", key)
                db.setVal("@LASTUPDUSER_CD", _userID)
                db.setVal("@LASTUPD_DT", DateTime.Now)
                db.execNonQuery(False)

                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            Catch ex As Exception
                ' Rollback is tried only while a transaction is open. The rethrow reaches the
                ' button or F7 handler.
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' 製品ライセンスのキー（XTM_PRODUCT.HASH_CD）を登録します。
    ''' </summary>
    Private Sub regLicense(ByVal prdNo As Integer, ByVal key As String)
        log(logLevel.logDBG, "regLicense", "製品ライセンス登録 START")
        Using db As New clsDB(ctlConfigData, False)
            ' A single UPDATE runs without an explicit transaction. The product number comes from
            ' the grid just loaded from XTM_PRODUCT.
            db.setSQL("UPDATE XTM_PRODUCT SET HASH_CD=@HASH_CD, LASTUPDUSER_CD=@LASTUPDUSER_CD, LASTUPD_DT=@LASTUPD_DT WHERE PRD_NO=@PRD_NO")
            db.setParam("@HASH_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@PRD_NO", clsDB.Enum_dbType.INTEGER)
            db.setVal("@HASH_CD", key)
            db.setVal("@LASTUPDUSER_CD", _userID)
            db.setVal("@LASTUPD_DT", DateTime.Now)
            db.setVal("@PRD_NO", prdNo, False)
            db.execNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' ライセンス期間の日付（メニューのライセンス確認と同じ yyyy/MM/dd、無い場合は Nothing）
    ''' </summary>
    Private Shared Function toDateStr(ByVal dt As Date) As String
        ' Date.MinValue means no date and is passed to chkHash as Nothing.
        If dt.Equals(Date.MinValue) Then
            Return Nothing
        End If
        ' In a custom format, "/" is replaced by the current culture's date separator.
        Return dt.ToString("yyyy/MM/dd")
    End Function

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    Private Sub EndProc()
        log(logLevel.logDBG, "EndProc", "終了処理 START")
        ' With validation disabled, a control holding invalid input cannot block Close.
        Me.AutoValidate = AutoValidate.Disable
        Me.Close()
    End Sub

#End Region

#Region " キー "

    ''' <summary>
    ''' F7キー（登録）
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(logLevel.logNML, "F7KeyProc", "F7キー押下 START")
        ' Uses the same path as the register button and returns True whatever the outcome.
        RegProc()
        Return True
    End Function

#End Region

End Class
