' Fills the lend-aim and location combo boxes on load, then runs F11KeyProc; any load failure is
' reported and CancelProc is called. Each combo's Validated handler compares its text with the
' last validated value. Only on a change, and only when isEnableRowSelect allows it, does it
' reselect the matching data row through clsMstMenteCom.
Option Explicit On

Imports XSP.clsLTM_MNGITEMLCT
Imports XCM.clsDB
Public Class LMS130F010

#Region "メンバー変数"

    ''' <summary>
    ''' Both start empty, so the first validation with non-empty text counts as a change.
    ''' </summary>
    Private pstrLendAim_Cd As String = String.Empty '前選択行：貸出目的コード
    Private pstrLct_Cd As String = String.Empty     '前選択行：所在場所コード

#End Region

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub LMS130F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'フォームの終了判定
        If Me.IsDisposed Then
            Exit Sub
        End If
        log(XCM.clsSysMst.logLevel.logNML, "LMS040F010_Load", "管理物保管場所マスタ画面＿初期設定 Start")

        Dim clsMngLct As XSP.clsLTM_MNGITEMLCT = Nothing
        Dim clsCombo As XSP.clsComboCom = Nothing
        Try
            clsMngLct = New XSP.clsLTM_MNGITEMLCT
            clsCombo = New XSP.clsComboCom
            ' The connection is only needed for the lend-aim list, and Using closes it before
            ' F11KeyProc runs.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                cmb002LMS130F010.DataSource = clsCombo.getCombo(db, XSP.clsComboCom.Enum_ComboType.ComboType_LendAim)
                cmb002LMS130F010.setDropDownWidth()
                cmb005LMS130F010.DataSource = clsMngLct.getAll_MngLct
                cmb005LMS130F010.setDropDownWidth()
            End Using

            F11KeyProc()
        Catch ex As Exception
            Me.ErrorProc(ex, True)
            CancelProc()
        Finally
            clsMngLct = Nothing
            clsCombo = Nothing
        End Try
    End Sub

    Private Sub cmb002LMS130F010_Validated(sender As System.Object, e As System.EventArgs) Handles cmb002LMS130F010.Validated
        Try
            If pstrLendAim_Cd <> cmb002LMS130F010.Text Then
                If isEnableRowSelect() Then
                    setDataSelectData()
                End If
                ' Updated even when row selection is disabled. For example, after "01" becomes
                ' "02", validating "02" again does nothing.
                pstrLendAim_Cd = cmb002LMS130F010.Text
            End If
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    Private Sub cmb005LMS130F010_Validated(sender As System.Object, e As System.EventArgs) Handles cmb005LMS130F010.Validated
        Try
            If pstrLct_Cd <> cmb005LMS130F010.Text Then
                If isEnableRowSelect() Then
                    setDataSelectData()
                End If
                ' Same rule as the lend-aim combo, but tracked separately, so a change in either
                ' combo triggers reselection.
                pstrLct_Cd = cmb005LMS130F010.Text
            End If
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub


    Private Sub setDataSelectData()
        log(XCM.clsSysMst.logLevel.logDBG, "setDataSelectData", "データ設定、行選択 Start")
        Try
            Using clsMchk As New XMS.clsMstMenteCom(Me)
                'データ設定、行選択
                clsMchk.selectRowFromData()
            End Using
        Catch ex As Exception
            ' Rethrown so that the calling Validated handler reports it through ErrorProc.
            Throw
        End Try
    End Sub

End Class
