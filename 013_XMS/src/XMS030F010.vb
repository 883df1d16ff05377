''' <summary>
''' 使用者マスタ（XTM_USER）の保守画面。
''' 使用者は職員から選び、パスワードと使用できる業務（ENABLED_FLG～ENABLED_FLG20：業務 FNC_NO の使用可否を
''' FNC_NO - 1 桁目の "1"／"0" で、1列に20業務ずつ）を保存します。
''' パスワードは入力した場合だけ保存します（追加時は必須）。保存する値は clsMisc.getSha1Hash(CST_PASSWORD_CHAR ＆ パスワード) です。
''' </summary>
Public Class XMS030F010

#Region "定数"
    '使用可否の列の数と、1列の桁数
    Private Const CST_FLG_COUNT As Integer = 20
    ''' <summary>
    ''' Twenty columns of twenty characters give 400 flag positions, which covers FNC_NO 1 to 400.
    ''' </summary>
    Private Const CST_FLG_LENGTH As Integer = 20
#End Region

#Region "変数"
    '親画面
    Private pFrm As frmBase = Nothing
    '返り値
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CLOSE
    '表示中の使用者の使用可否（業務の一覧に無い業務の桁もそのまま保存するため）
    Private pUseFlg() As Char = Nothing
#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub XMS030F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.IsDisposed Then Return
        log(clsSysMst.logLevel.logNML, "XMS030F010_Load", "使用者画面＿初期設定 START")
        Try
            pFrm = TryCast(Me.Owner, frmBase)

            ' One connection serves both lookups and is closed before F11KeyProc runs.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                '使用者コンボ（職員）
                Me.cmb002XMS030F010.DataSource = getTable(db, "SELECT STAFF_CD, STAFF_NM FROM XTM_STAFF ORDER BY DSPORDER, STAFF_CD")
                Me.cmb002XMS030F010.setDropDownWidth()

                '業務の一覧
                For Each row As DataRow In getTable(db, "SELECT XTM_FUNCTION.FNC_NO, XTM_FUNCTION.FNC_NM, XTM_PRODUCT.PRD_NM FROM XTM_FUNCTION" &
                                                        " LEFT JOIN XTM_PRODUCT ON XTM_FUNCTION.PRD_NO = XTM_PRODUCT.PRD_NO" &
                                                        " ORDER BY XTM_PRODUCT.DSPORDER, XTM_FUNCTION.PRD_NO, XTM_FUNCTION.DSPORDER, XTM_FUNCTION.FNC_NO").Rows
                    ' Each grid row starts unchecked; setDetailEx sets the checkbox from the
                    ' loaded flags.
                    Dim idx As Integer = Me.dgv009XMS030F010.Rows.Add(row("PRD_NM").ToString, row("FNC_NM").ToString, False)
                    ' The row keeps its FNC_NO in Tag; setDetailEx and modifyDataExUpdate map it
                    ' to a flag position.
                    Me.dgv009XMS030F010.Rows(idx).Tag = CInt(row("FNC_NO"))
                Next
                Me.dgv009XMS030F010.ClearSelection()
            End Using

            '新規入力状態
            F11KeyProc()

        Catch ex As Exception
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' フォームクローズ：呼出し元に戻ります。
    ''' </summary>
    Private Sub XMS030F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XMS030F010_FormClosing", "使用者画面＿閉じる START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, Nothing))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 使用者入力後：一致する行を表示します。
    ''' </summary>
    Private Sub cmb002XMS030F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb002XMS030F010.Validated
        Try
            If isEnableRowSelect() Then
                Using cmn As New clsMstMenteCom(Me)
                    cmn.selectRowFromData()
                End Using
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "基底の処理"
    ''' <summary>
    ''' 行の表示後：使用可否を表示し、パスワードの入力を消します（row が Nothing なら使用可否もすべて消します）。
    ''' </summary>
    Friend Overrides Sub setDetailEx(ByVal row As DataRow)
        ' Reset to 400 "0" characters on every call, so flags from the previously shown user never
        ' carry over.
        pUseFlg = (New String("0"c, CST_FLG_COUNT * CST_FLG_LENGTH)).ToCharArray
        If row IsNot Nothing Then
            For n As Integer = 1 To CST_FLG_COUNT
                Dim flg As String = row(getFlgColumn(n)).ToString
                ' A longer value is cut to 20 characters so it cannot spill into the next column's
                ' block; a shorter one leaves its remaining positions "0".
                If flg.Length > CST_FLG_LENGTH Then flg = flg.Substring(0, CST_FLG_LENGTH)
                flg.CopyTo(0, pUseFlg, (n - 1) * CST_FLG_LENGTH, flg.Length)
            Next
        End If
        For Each gr As DataGridViewRow In Me.dgv009XMS030F010.Rows
            ' Example: FNC_NO 23 gives idx 22, which is character 3 of ENABLED_FLG2 (block 2
            ' starts at 20).
            Dim idx As Integer = CInt(gr.Tag) - 1
            ' Functions whose position falls outside the 400 characters are shown unchecked.
            gr.Cells(Me.clm012XMS030F010.Index).Value = (idx >= 0 AndAlso idx < pUseFlg.Length AndAlso pUseFlg(idx) = "1"c)
        Next
        ' The password fields are always emptied, so saving without typing a password leaves the
        ' stored one unchanged.
        Me.txt005XMS030F010.Text = String.Empty
        Me.txt007XMS030F010.Text = String.Empty
    End Sub

    ''' <summary>
    ''' 入力チェック：追加時はパスワード必須。パスワードと確認の一致。
    ''' </summary>
    Friend Overrides Sub chkDataEx(ByVal updFlg As Boolean)
        ' An empty password is an error only when adding (updFlg False).
        If Not updFlg AndAlso String.IsNullOrEmpty(Me.txt005XMS030F010.Text) Then
            addErrList("E0001", Me.txt005XMS030F010.Name, Me.lbl004XMS030F010.Text)
        End If
        ' Two empty fields count as matching, which allows an update without a password change.
        If Me.txt005XMS030F010.Text <> Me.txt007XMS030F010.Text Then
            addErrList("E0003", Me.txt007XMS030F010.Name, Me.lbl006XMS030F010.Text, "パスワードと確認のパスワードが一致しない", "保存", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 使用者の追加・更新と同じトランザクションで、使用可否と（入力があれば）パスワードを保存します。
    ''' </summary>
    Public Overrides Sub modifyDataExUpdate(ByVal db As XCM.clsDB)
        ' The base save runs first on the same db, so this UPDATE shares its transaction and finds
        ' the user row.
        MyBase.modifyDataExUpdate(db)

        ' Commits a pending checkbox edit so the value read below reflects the last click.
        Me.dgv009XMS030F010.EndEdit()
        For Each gr As DataGridViewRow In Me.dgv009XMS030F010.Rows
            Dim idx As Integer = CInt(gr.Tag) - 1
            ' Positions with no grid row keep the values loaded in setDetailEx, so they are
            ' written back unchanged.
            If idx >= 0 AndAlso idx < pUseFlg.Length Then
                pUseFlg(idx) = If(CBool(gr.Cells(Me.clm012XMS030F010.Index).Value), "1"c, "0"c)
            End If
        Next

        ' With no password typed, PASSWORD and LASTPASSWDUPD_DT are left out of the UPDATE and
        ' keep their values.
        Dim pwdFlg As Boolean = Not String.IsNullOrEmpty(Me.txt005XMS030F010.Text)
        Dim sets As New List(Of String)
        For n As Integer = 1 To CST_FLG_COUNT
            sets.Add(getFlgColumn(n) & "=@" & getFlgColumn(n))
        Next
        If pwdFlg Then
            sets.Add("PASSWORD=@PASSWORD")
            sets.Add("LASTPASSWDUPD_DT=@LASTPASSWDUPD_DT")
        End If
        db.setSQL("UPDATE XTM_USER SET " & String.Join(", ", sets.ToArray) & " WHERE USER_CD=@USER_CD", False)
        For n As Integer = 1 To CST_FLG_COUNT
            db.setParam("@" & getFlgColumn(n), clsDB.Enum_dbType.STRING)
            ' Each column receives its own 20-character slice, so the slice for n=3 is characters
            ' 40 to 59.
            db.setVal("@" & getFlgColumn(n), New String(pUseFlg, (n - 1) * CST_FLG_LENGTH, CST_FLG_LENGTH))
        Next
        If pwdFlg Then
            db.setParam("@PASSWORD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTPASSWDUPD_DT", clsDB.Enum_dbType.DATE)
            ' Only the SHA-1 hash of the prefix plus the typed text is stored.
            db.setVal("@PASSWORD", clsMisc.getSha1Hash(clsConst.CST_PASSWORD_CHAR & Me.txt005XMS030F010.Text))
            db.setVal("@LASTPASSWDUPD_DT", DateTime.Now)
        End If
        db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
        ' The user is matched by the trimmed combo text.
        db.setVal("@USER_CD", getControlText(Me.cmb002XMS030F010).Trim)
        db.execNonQuery(False)
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' 使用可否の列名（1 は ENABLED_FLG、2 以降は ENABLED_FLGn）
    ''' </summary>
    Private Shared Function getFlgColumn(ByVal n As Integer) As String
        ' Only column 1 has no number suffix; n=2 gives ENABLED_FLG2.
        If n = 1 Then
            Return "ENABLED_FLG"
        End If
        Return "ENABLED_FLG" & n.ToString
    End Function

    ''' <summary>
    ''' Uses the caller's db and leaves opening and disposing it to the caller.
    ''' </summary>
    Private Shared Function getTable(ByVal db As clsDB, ByVal sql As String) As DataTable
        Dim tbl As New DataTable
        db.setSQLDa(sql, False)
        db.execQueryDa(tbl)
        Return tbl
    End Function
#End Region

End Class
