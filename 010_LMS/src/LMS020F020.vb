' Provides a management-item group master screen built on XMS000F020 that reports its outcome to
' the form that owns it. Load records the owner as the parent, and EndProc marks the result as
' UPDATE. Closing passes that result, together with an entry keyed by the form name, to the
' parent's backForm and then drops the parent reference. Leaving the group code field after
' changing it triggers a row selection through the master-maintenance helper.
Imports XCM

''' <summary>
'''   管理物グループマスタ画面クラス
''' </summary>
''' <remarks>管理物グループマスタ画面クラス</remarks>
Public Class LMS020F020
    Inherits XMS.XMS000F020

#Region "変数定義"

    ''' <summary>
    ''' Taken from Owner on load; it stays Nothing when there is no owner, and the cast fails,
    ''' cancelling the screen, if the owner is not a frmBase.
    ''' </summary>
    Dim pFrm As XCM.frmBase '親画面
    Dim fret As XCM.frmBase.Enum_FormReturn  '返り値

    ''' <summary>
    ''' Last group code that triggered a selection; it starts empty, so validating an empty field
    ''' first does nothing.
    ''' </summary>
    Dim pMngItem_Grp_Cd As String = String.Empty

#End Region

#Region " 初期設定 "

    '--------------------------------------------------
    'フォームロード処理
    '--------------------------------------------------
    Private Sub LMS020F020_Load(sender As Object, e As EventArgs) Handles Me.Load

        'タイミングによっては処理させない
        If Me.IsDisposed Then Return

        '------------------------------
        'ログ出力(ロード処理)
        '------------------------------
        Me.log(clsSysMst.logLevel.logNML, "LMS020F020_Load", "管理物グループマスタ画面＿初期設定＿初期設定 Start")

        Try

            '親画面を設定
            pFrm = CType(Me.Owner, XCM.frmBase)

        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)

            'キャンセル処理
            Me.CancelProc()

        End Try

    End Sub

#End Region

#Region " イベント処理 "

    Private Sub LMS020F020_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.log(clsSysMst.logLevel.logNML, "LMS020F020_FormClosing", "管理物グループマスタ画面＿閉じる Start")

        Dim obj As New DictionaryEntry

        Try

            '終了状態設定
            Me.setCloseFlg()

            obj = New DictionaryEntry()
            obj.Key = Me.Name
            obj.Value = Nothing


            ' Only EndProc sets fret to UPDATE. Otherwise the parent receives the enum's
            ' default value.
            If pFrm IsNot Nothing Then pFrm.backForm(False, fret, obj) 'メニューから開いた場合は呼出し元なし

            ' Exit Sub still runs the Finally block, so the parent reference is cleared on both
            ' the normal and the error path.
            Exit Sub

        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)

        Finally

            '親画面をクリアする
            pFrm = Nothing

        End Try

    End Sub

    Private Sub txt002LMS020F020_Validated(sender As Object, e As System.EventArgs) Handles txt002LMS020F020.Validated
        Me.log(clsSysMst.logLevel.logNML, "txt002LMS020F020_Validated", "管理物グループコード入力 Start")

        Try
            ' The stored code is updated only after setDataSelectData succeeds, so a failed
            ' selection is retried on the next validation without a new edit.
            If pMngItem_Grp_Cd <> txt002LMS020F020.Text Then
                setDataSelectData()
                pMngItem_Grp_Cd = txt002LMS020F020.Text
            End If

        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)

        End Try

    End Sub
#End Region

#Region " 内部処理 "

    ''' <summary>
    ''' データ設定、行選択 
    ''' </summary>
    Private Sub setDataSelectData()
        Me.log(clsSysMst.logLevel.logNML, "setDataSelectData", "データ設定、行選択 Start")

        Try

            ' The helper receives this form and is disposed as soon as the selection completes or
            ' fails.
            Using cliClass As New XMS.clsMstMenteCom(Me)
                cliClass.selectRowFromData()
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

    Public Overrides Sub EndProc()
        Me.log(clsSysMst.logLevel.logNML, "EndProc", "終了処理 START")

        Try
            ' Set before the base end processing runs, so the value is already UPDATE if that
            ' processing closes the form and FormClosing hands it to the parent.
            fret = XCM.frmBase.Enum_FormReturn.UPDATE

            MyBase.EndProc()

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
