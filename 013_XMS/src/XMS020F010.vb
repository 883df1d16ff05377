''' <summary>
''' 職員マスタ（XTM_STAFF）の保守画面。
''' 一覧から選ぶか職員コードを入力して表示し、保存(F7) で追加・変更、削除(F5) で削除します。
''' </summary>
Public Class XMS020F010

#Region "変数"
    '親画面
    Private pFrm As frmBase = Nothing
    '返り値
    Private fret As frmBase.Enum_FormReturn = frmBase.Enum_FormReturn.CLOSE
#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub XMS020F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Nothing is set up if the form was already disposed before Load ran.
        If Me.IsDisposed Then Return
        log(clsSysMst.logLevel.logNML, "XMS020F010_Load", "職員画面＿初期設定 START")
        Try
            ' An owner that is not a frmBase leaves pFrm as Nothing, and closing then skips
            ' backForm.
            pFrm = TryCast(Me.Owner, frmBase)

            '職員区分コンボ
            Me.cmb006XMS020F010.DataSource = getStaffDivList()
            Me.cmb006XMS020F010.setDropDownWidth()

            '新規入力状態
            F11KeyProc()

        Catch ex As Exception
            ErrorProc(ex, True)
            ' On any setup failure, the error is reported and the screen is cancelled.
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' フォームクローズ：呼出し元に戻ります。
    ''' </summary>
    Private Sub XMS020F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "XMS020F010_FormClosing", "職員画面＿閉じる START")
        Try
            setCloseFlg()
            If pFrm IsNot Nothing Then
                ' Hands fret and this form's name back to the owner screen.
                pFrm.backForm(False, fret, New DictionaryEntry(Me.Name, Nothing))
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Cleared in Finally so that a later FormClosing does not call backForm again, even if
            ' backForm threw.
            pFrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 職員コード入力後：一致する行を表示します。
    ''' </summary>
    Private Sub txt002XMS020F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt002XMS020F010.Validated
        Try
            ' Rows are looked up only when isEnableRowSelect allows it, and the helper is disposed
            ' by Using.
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

#Region "処理"
    ''' <summary>
    ''' 職員区分の一覧（表示順）
    ''' </summary>
    Private Function getStaffDivList() As DataTable
        Dim tbl As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Codes break ties in DSPORDER so the combo order is stable.
            db.setSQLDa("SELECT STAFFDIV_CD, STAFFDIV_NM FROM XTM_STAFFDIV ORDER BY DSPORDER, STAFFDIV_CD", False)
            db.execQueryDa(tbl)
        End Using
        Return tbl
    End Function
#End Region

End Class
