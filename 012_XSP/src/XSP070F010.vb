Imports XCM

''' <summary>
''' 患者一覧画面。患者を検索して選び（確定）、または患者情報画面（XSP000F030）で参照・更新・削除します。
''' directFlg が True の場合は、受け取った患者の患者情報画面をすぐに開き、それが閉じるとこの画面も閉じます。
''' 閉じるとき、呼出し元の rcvData にキー "XSP070F010"、値 clsXSP000F030 を返します。
''' pExeMode は "2"（患者を選んだ、または受け取った患者を更新した）、"3"（受け取った患者を削除した）、
''' "0"（どちらでもない）で、処理結果は "0" 以外なら OK、"0" なら CANCEL です。
''' </summary>
Public Class XSP070F010

#Region "定数"
    ''' <summary>
    ''' Used both for an empty search result and when no row is selected.
    ''' </summary>
    Private Const CST_MSG_NODATA As String = "E0004"        '処理対象データがありません。
#End Region

#Region "メンバ変数"
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>患者情報画面の起動モード</summary>
    Private pMode As XSP000F030.Enum_XSP000F030_ExeMode = XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT
    ''' <summary>呼出し元の患者番号</summary>
    Private pPatientNo As String = Nothing
    ''' <summary>患者情報画面を直接開く</summary>
    Private pDirectFlg As Boolean = False
    ''' <summary>表示中の患者情報画面</summary>
    Private fXSP000F030 As XSP000F030 = Nothing
    ''' <summary>呼出し元に返す処理区分と患者番号</summary>
    Private pExeMode As clsXSP000F030.Enum_ExeMode = clsXSP000F030.Enum_ExeMode.eClose
    ''' <summary>
    ''' Starts as the caller's number. Closing without a selection therefore returns the caller's
    ''' patient together with eClose.
    ''' </summary>
    Private pRetPatientNo As String = Nothing
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 患者一覧画面を作ります。
    ''' </summary>
    ''' <param name="mode">患者情報画面の起動モード（Refer_Mode は参照のみ）</param>
    ''' <param name="patientNo">呼出し元の患者番号（この番号で検索を始めます）</param>
    ''' <param name="prm">未使用（呼出し元は Nothing を渡します）</param>
    ''' <param name="directFlg">True なら患者番号の患者情報画面をすぐに開く</param>
    Public Sub New(ByVal mode As XSP000F030.Enum_XSP000F030_ExeMode, ByVal patientNo As String, ByVal prm As Object, ByVal directFlg As Boolean)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        pMode = mode
        pPatientNo = patientNo
        ' The caller's number is also the default return value. rcvData compares later results
        ' with pPatientNo to decide whether they concern the caller's patient.
        pRetPatientNo = patientNo
        pDirectFlg = directFlg
    End Sub
#End Region

#Region "画面イベント"
    Private Sub XSP070F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "XSP070F010_Load", "患者一覧画面 表示 START")
        Try
            pFrm = CType(Me.Owner, frmBase)
            ' Only the designer columns are shown. getSelectedPatientNo reads the patient number
            ' from the designer column c01012.
            dgv012XSP070F010.AutoGenerateColumns = False

            ' The caller's number is placed in the first search condition. A search runs at once
            ' only when that number is given.
            txt006XSP070F010.Text = pPatientNo
            If Not String.IsNullOrEmpty(pPatientNo) Then
                exeSearch()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP070F010_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If pDirectFlg Then
                ' Shown fires after the form is first displayed, so in direct mode the detail
                ' screen opens on top of a visible list.
                dspDetail(pPatientNo)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub XSP070F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XSP070F010_FormClosing", "患者一覧画面 終了 START")
        Dim ret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CANCEL
        Try
            setCloseFlg()
            ' Any result other than eClose, such as a selection, an update or a deletion, is
            ' reported as OK. Only eClose gives CANCEL.
            If pExeMode <> clsXSP000F030.Enum_ExeMode.eClose Then
                ret = frmBase.Enum_FormReturn.OK
            End If
            If pFrm IsNot Nothing Then
                ' A result object is sent even on cancel. It carries pExeMode and pRetPatientNo,
                ' so the caller always gets a patient number.
                pFrm.backForm(False, ret, New DictionaryEntry(Me.Name, New clsXSP000F030(pExeMode, pRetPatientNo)))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            pFrm = Nothing
        End Try
    End Sub

    Private Sub btn003XSP070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003XSP070F010.Click
        Try
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn004XSP070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004XSP070F010.Click
        Try
            F12KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn011XSP070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn011XSP070F010.Click
        Try
            F11KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub btn013XSP070F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn013XSP070F010.Click
        Try
            ' This button opens the detail screen through F8, not a confirm.
            F8KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub dgv012XSP070F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv012XSP070F010.CellDoubleClick
        Try
            ' RowIndex is -1 for the column header row, so double-clicking a header does not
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
        ' Nothing means no row is selected. The message has already been shown.
        Dim patientNo As String = getSelectedPatientNo()
        If patientNo Is Nothing Then
            Return True
        End If
        pExeMode = clsXSP000F030.Enum_ExeMode.eUpdate
        pRetPatientNo = patientNo
        Me.Close()
        Return True
    End Function

    ''' <summary>Ｆ８キー：選んだ患者の患者情報画面を開く</summary>
    Public Overrides Function F8KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F8KeyProc", "詳細 START")
        Dim patientNo As String = getSelectedPatientNo()
        If patientNo IsNot Nothing Then
            dspDetail(patientNo)
        End If
        Return True
    End Function

    ''' <summary>Ｆ１１キー：検索</summary>
    Public Overrides Function F11KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F11KeyProc", "検索 START")
        exeSearch()
        Return True
    End Function
#End Region

#Region "子画面"
    ''' <summary>
    ''' 患者情報画面を開きます。
    ''' </summary>
    Private Sub dspDetail(ByVal patientNo As String)
        ' A new detail screen is created on every call. Its reference is kept until rcvData
        ' receives its result.
        fXSP000F030 = New XSP000F030(pMode, patientNo)
        nextForm(fXSP000F030)
    End Sub

    ''' <summary>
    ''' 患者情報画面からの戻り。呼出し元の患者を更新・削除した場合はそれを呼出し元に返す結果にします。
    ''' 直接開いた場合はこの画面も閉じ、それ以外は一覧を検索し直します。
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理 START")
        Try
            ' Replies are recognised by the detail screen's type name. Replies from any other
            ' screen are ignored.
            If de.Key.ToString <> GetType(XSP000F030).Name Then
                Exit Sub
            End If
            If TypeOf de.Value Is clsXSP000F030 Then
                Using res As clsXSP000F030 = CType(de.Value, clsXSP000F030)
                    ' Only an OK result for the caller's own patient changes what is returned. For
                    ' example, if the caller passed "100" and the user updates "200" from the
                    ' list, pExeMode and pRetPatientNo stay unchanged.
                    If ret = frmBase.Enum_FormReturn.OK AndAlso res.pPatientNo = pPatientNo Then
                        ' Going through CInt carries the numeric value of res.pExeMode over into
                        ' this form's enum type.
                        pExeMode = CType(CInt(res.pExeMode), clsXSP000F030.Enum_ExeMode)
                        pRetPatientNo = res.pPatientNo
                    End If
                End Using
            End If
            fXSP000F030 = Nothing

            If pDirectFlg Then
                '患者情報画面が閉じ終わってから閉じる
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            ElseIf ret = frmBase.Enum_FormReturn.OK Then
                ' After a successful change the list is searched again. After a cancel the current
                ' list is kept.
                exeSearch()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "検索"
    ''' <summary>
    ''' 画面の条件で検索して一覧に表示します。
    ''' </summary>
    Private Sub exeSearch()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Uses the three trimmed condition boxes. Load has placed the caller's patient number
            ' in the first one.
            dgv012XSP070F010.DataSource = XSP010F010.getPatientList(txt006XSP070F010.Text.Trim, txt008XSP070F010.Text.Trim, txt010XSP070F010.Text.Trim)
            If dgv012XSP070F010.Rows.Count = 0 Then
                ' An empty result shows the no-data message in the bar. Otherwise clearMsgBar
                ' removes any message left from an earlier search.
                showMsgBar(CST_MSG_NODATA)
            Else
                clearMsgBar()
            End If
        Finally
            ' Restored in Finally, so a failed search still resets the cursor. The exception
            ' itself goes on to the caller.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 一覧で選ばれている患者番号（無ければメッセージを表示して Nothing）
    ''' </summary>
    Private Function getSelectedPatientNo() As String
        If dgv012XSP070F010.CurrentRow Is Nothing Then
            showMsg(CST_MSG_NODATA)
            Return Nothing
        End If
        ' Reads the patient number from designer column c01012 of the current row.
        Return CStr(dgv012XSP070F010.CurrentRow.Cells(c01012XSP070F010.Name).Value)
    End Function
#End Region

End Class
