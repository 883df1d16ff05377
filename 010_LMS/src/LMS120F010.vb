''' <summary>
''' Master-maintenance form with three linked combo boxes: managed items, lending purposes, and
''' storage locations that are reloaded for the selected managed item. Load fills all three combos
''' and then runs F11KeyProc. Two private fields cache the last validated managed-item and
''' lending-purpose texts, so each Validated handler acts only when its text has changed. When row
''' selection is enabled, a change clears the search keys if needed and then calls setDataSelectData
''' to select the matching row.
''' </summary>
Public Class LMS120F010
    Inherits XMS.XMS000F030

    ''管理物コード
    Private pstrMngItem_Cd As String = String.Empty

    ''貸出目的コード
    Private pstrLendAim_Cd As String = String.Empty

    Private Sub LMS120F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skips all setup when the form is already disposed, so no control is touched.
        If Me.IsDisposed Then
            Exit Sub
        End If

        Me.log(XCM.clsSysMst.logLevel.logNML, "LMS040F010_Load", "管理物保管場所マスタ画面＿初期設定 Start")

        Dim clsLTM_MNGITEM As XSP.clsLTM_MNGITEM
        Dim clsLTM_MNGITEMKEEPLCT As XSP.clsLTM_MNGITEMKEEPLCT
        Dim clsComboCom As XSP.clsComboCom

        ''プロパティ設定
        Try
            ' Because the cache starts empty, the first validation with any non-empty managed-item
            ' text counts as a change and triggers the cascade.
            pstrMngItem_Cd = String.Empty

            clsLTM_MNGITEM = New XSP.clsLTM_MNGITEM
            clsLTM_MNGITEMKEEPLCT = New XSP.clsLTM_MNGITEMKEEPLCT
            clsComboCom = New XSP.clsComboCom

            ' Only the lending-purpose lookup receives this connection, and it closes when the
            ' block ends.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ''＜管理物＞
                cmb003LMS120F010.DataSource = clsLTM_MNGITEM.getMngItemList()
                cmb003LMS120F010.setDropDownWidth()

                ''＜貸出目的＞
                cmb006LMS120F010.DataSource = clsComboCom.getCombo(db, XSP.clsComboCom.Enum_ComboType.ComboType_LendAim)
                cmb006LMS120F010.setDropDownWidth()

                ''＜保管場所＞
                cmb009LMS120F010.DataSource = clsLTM_MNGITEMKEEPLCT.getMngKeepLctList(cmb003LMS120F010.Text)
                cmb009LMS120F010.setDropDownWidth()
            End Using
            F11KeyProc()

        Catch ex As Exception
            ' Any setup failure is reported and the screen is cancelled rather than left
            ' half-filled.
            Me.ErrorProc(ex, True)
            Me.CancelProc()
        Finally
            clsLTM_MNGITEM = Nothing
            clsLTM_MNGITEMKEEPLCT = Nothing
            clsComboCom = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' 管理物コード検証時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS120F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS120F010.Validated
        Me.log(XCM.clsSysMst.logLevel.logNML, "cmb002LMS120F010_Validated", "管理物コード検証時 Start")

        Try

            ''管理物コード値が変わった場合
            If pstrMngItem_Cd <> cmb003LMS120F010.Text Then

                ''クラスインスタンス
                Dim clsLTM_MNGITEMKEEPLCT As New XSP.clsLTM_MNGITEMKEEPLCT
                ' A changed managed item reloads storage locations for the new code and blanks
                ' both dependent combos, so no value from the old item remains.
                Dim clsCom As New XSP.clsCom

                ''＜保管場所＞
                cmb009LMS120F010.DataSource = clsLTM_MNGITEMKEEPLCT.getMngKeepLctList(cmb003LMS120F010.Text)


                ''＜貸出目的＞コンボボックス初期化
                clsCom.setComboValue(cmb006LMS120F010, String.Empty)
                ' Resetting the cache to match the blanked combo means a later lending-purpose
                ' validation with empty text is not a change and selects no row.
                pstrLendAim_Cd = String.Empty

                ''＜保管場所＞コンボボックス初期化
                clsCom.setComboValue(cmb009LMS120F010, String.Empty)


                ''管理物コードを設定
                pstrMngItem_Cd = cmb003LMS120F010.Text


                ''行選択可能な場合
                If Me.isEnableRowSelect Then
                    ''検索キークリア処理
                    F11KeyProc()

                    ''データ設定、行選択
                    Me.setDataSelectData()
                End If


            End If

        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 貸出目的コード検証時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb006LMS120F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb006LMS120F010.Validated
        Me.log(XCM.clsSysMst.logLevel.logNML, "cmb006LMS120F010_Validated", "貸出目的コード検証時 Start")

        Try

            ''貸出目的コードが変わった場合
            If pstrLendAim_Cd <> cmb006LMS120F010.Text Then

                ''行選択可能な場合
                If Me.isEnableRowSelect Then
                    ''データ設定、行選択
                    Me.setDataSelectData()
                End If

                ' The cache is updated only after selection, so if setDataSelectData throws, the
                ' old value stays and the next validation retries.
                pstrLendAim_Cd = cmb006LMS120F010.Text
            End If

        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' データ設定、行選択
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDataSelectData()
        Me.log(XCM.clsSysMst.logLevel.logDBG, "setDataSelectData", "データ設定、行選択 Start")

        Try
            Using clsMstMenteCom As New XMS.clsMstMenteCom(Me)
                ''指定条件合致行を選択状態にする
                clsMstMenteCom.selectRowFromData()
            End Using
        Catch ex As Exception
            ' Rethrows so the calling handler's ErrorProc reports the failure.
            Throw
        End Try


    End Sub
End Class
