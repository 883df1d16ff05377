' Drives a detail form for one management item, with a source panel and a destination panel of
' matching controls. The constructor stores the patient number, item code, serial number and
' basic-info record. Load reads the item definition and the staff, status, storage and
' lend-category lists for that item code, and binds each list to one combo in each panel. Shown
' repaints the screen, and a change in either status combo recomputes which controls are required.
' Register validates and saves, exit records a cancel, and both close the form; FormClosing then
' hands the repaint flag, the result code and a name-keyed return entry to the owning form before
' releasing the client objects and fields.
Imports XCM.clsComFnc

''' <summary>
''' PRINELIN010F030 - 細目画面
''' </summary>
''' <remarks>
''' 細目画面の処理を行います
''' </remarks>
''' <history>
''' 2010.05.18 画面共通化対応
''' </history>
Partial Public Class PRINELIN010F030
    Inherits PRINELIN.PRINELIN000F010

    ''' <summary>
    ''' Colour pair kept as instance fields; FormClosing resets both to Color.Empty by assigning
    ''' Nothing.
    ''' </summary>
    Private CST_HISSU_COLOR As Color = Color.Blue
    Private CST_DEFAULT_COLOR As Color = Color.Black
    ''' <summary>
    ''' Passed to the owner's backForm on closing. Only a successful registration sets it True, and
    ''' the exit button forces it False, so the owner is asked to repaint only after data was saved.
    ''' </summary>
    Private BackRepaintFlg As Boolean = False

    ''' <summary>
    ''' コンストラクタ処理
    ''' </summary>
    ''' <param name="pPantientNo">患者番号</param>
    ''' <param name="pMngItem">管理項目</param>
    ''' <param name="pSerialNo">シリアルNo</param>
    ''' <remarks>
    ''' コンストラクタの処理を行います
    ''' </remarks>
    ''' <history>
    ''' 2010.01.26 新規作成
    ''' </history>
    Public Sub New(ByVal pPantientNo As String, _
                    ByVal pMngItem As String, _
                    ByVal pSerialNo As Integer, _
                    ByVal pPRINELIN_BASIC As XCM.datXTI_BASICINFO_OneRec)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で、初期化を追加します。
        Me.pValuePatientNo = pPantientNo
        ' These values must be in place before Load runs, because Load uses pValueMngcd as the key
        ' for the item definition and every combo list.
        Me.pValueMngcd = pMngItem
        Me.pValueSerialno = pSerialNo
        Me.datPRINELIN_BASICINFO = pPRINELIN_BASIC
    End Sub
    ''' <summary>
    ''' 帳票画面用ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.01.26 新規作成
    ''' 2010.05.18 画面共通化対応
    ''' </history>
    Private Sub PRINELIN010F030_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load builds every data client first, then fills the combos only when the form has an
        ' owner. Any exception cancels the owner's operation and closes this form before it is
        ' shown.
        Me.log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F030_Load", "画面ロード START")
        'データの取得
        Dim dtbDMng As DataTable = Nothing
        Dim dtbStaff As DataTable = Nothing
        Dim dtbMngStt As DataTable = Nothing
        Dim dtbKeep As DataTable = Nothing
        Dim dtbLend1 As DataTable = Nothing
        Dim dtbLend2 As DataTable = Nothing
        ' Each table is declared outside the Try so that the Finally block can dispose of whatever
        ' was fetched, even when a later fetch throws.
        Try
            'INSTANCE
            cliMngInfo = New XSP.clsLTM_MNGITEM
            cliXTM_STAFF = New XSP.clsXTM_STAFF
            cliLTM_MNGITEMMNGSTATUS = New XSP.clsLTM_MNGITEMMNGSTATUS
            cliLTM_MNGITEMKEEPLCT = New XSP.clsLTM_MNGITEMKEEPLCT
            cliLTM_LENDCMB = New XSP.clsLTM_LENDCMB
            cliStaff = New XSP.clsStaff
            cliLTI_LENDINFO = New XSP.clsLTI_LENDINFO
            cliCom = New XSP.clsCom
            retArData = New System.Collections.ArrayList()

            'キャリアフレームにキャスト
            mFrm = DirectCast(Me.Owner, XCM.frmBase)
            ' A form opened without an owner gets Nothing from the cast and skips all loading, so
            ' its combos stay unbound and cliLTI_MNGINFO stays Nothing.
            If (Not mFrm Is Nothing) Then
                ' The owner must be an PRINELIN010F050; any other frmBase owner throws here, and the
                ' Catch then cancels and closes the form.
                Dim pFrm As PRINELIN.PRINELIN010F050 = DirectCast(mFrm, PRINELIN.PRINELIN010F050)

                ' Holds the single item-definition record; setControlText later copies its title
                ' fields onto the labels, and it is never refreshed while the form is open.
                cliLTI_MNGINFO = cliMngInfo.getMngItem_OneRec(Me.pValueMngcd)

                'スタッフマスタより医師一覧を取得
                dtbDMng = Me.cliXTM_STAFF.getDoctorList()

                'スタッフマスタより事務員一覧を取得
                dtbStaff = Me.cliXTM_STAFF.getALL_Staff()

                ' 管理状況コード取得
                dtbMngStt = cliLTM_MNGITEMMNGSTATUS.getMngItemMngStatusList(Me.pValueMngcd)
                ' 保存場所コード取得
                dtbKeep = cliLTM_MNGITEMKEEPLCT.getMngKeepLctList(Me.pValueMngcd)
                ' 貸出区分１コンボボックス取得
                dtbLend1 = cliLTM_LENDCMB.getLendCmbList(Me.pValueMngcd, 1)
                ' 貸出区分２コンボボックス取得
                dtbLend2 = cliLTM_LENDCMB.getLendCmbList(Me.pValueMngcd, 2)

                ' Each master list feeds a source-panel combo and a destination-panel combo. Each
                ' combo gets its own Copy, so the two do not share a binding position and one
                ' selection does not move the other. The copies also outlive the originals, which
                ' the Finally block disposes. A list that comes back Nothing leaves both of its
                ' combos unbound and their drop-down width untouched.
                If Not dtbDMng Is Nothing Then
                    Me.cmb038PRINELIN010F030.DataSource = dtbDMng.Copy
                    Me.cmb077PRINELIN010F030.DataSource = dtbDMng.Copy
                    Me.cmb038PRINELIN010F030.setDropDownWidth()
                    Me.cmb077PRINELIN010F030.setDropDownWidth()
                End If

                If Not dtbStaff Is Nothing Then
                    Me.cmb042PRINELIN010F030.DataSource = dtbStaff.Copy
                    Me.cmb081PRINELIN010F030.DataSource = dtbStaff.Copy
                    Me.cmb042PRINELIN010F030.setDropDownWidth()
                    Me.cmb081PRINELIN010F030.setDropDownWidth()
                End If

                If Not dtbMngStt Is Nothing Then
                    Me.cmb027PRINELIN010F030.DataSource = dtbMngStt.Copy
                    Me.cmb066PRINELIN010F030.DataSource = dtbMngStt.Copy
                    Me.cmb027PRINELIN010F030.setDropDownWidth()
                    Me.cmb066PRINELIN010F030.setDropDownWidth()
                End If

                If Not dtbKeep Is Nothing Then
                    Me.cmb035PRINELIN010F030.DataSource = dtbKeep.Copy
                    Me.cmb074PRINELIN010F030.DataSource = dtbKeep.Copy
                    Me.cmb035PRINELIN010F030.setDropDownWidth()
                    Me.cmb074PRINELIN010F030.setDropDownWidth()
                End If

                If Not dtbLend1 Is Nothing Then
                    Me.cmb013PRINELIN010F030.DataSource = dtbLend1.Copy
                    Me.cmb052PRINELIN010F030.DataSource = dtbLend1.Copy
                    Me.cmb013PRINELIN010F030.setDropDownWidth()
                    Me.cmb052PRINELIN010F030.setDropDownWidth()
                End If

                If Not dtbLend2 Is Nothing Then
                    Me.cmb017PRINELIN010F030.DataSource = dtbLend2.Copy
                    Me.cmb056PRINELIN010F030.DataSource = dtbLend2.Copy
                    Me.cmb017PRINELIN010F030.setDropDownWidth()
                    Me.cmb056PRINELIN010F030.setDropDownWidth()
                End If

                pFrm = Nothing
            End If
        Catch ex As Exception
            ' The error is reported first. The owner's cancel flag is then set so that it treats
            ' the open as failed, and Exit Sub skips any later load work.
            Me.ErrorProc(ex, True)
            DirectCast(Me.Owner, XCM.frmBase).setCancelFlg(True)
            Close()
            Exit Sub
        Finally
            '後処理
            If Not dtbDMng Is Nothing Then dtbDMng.Dispose()
            ' The fetched originals are disposed on both the success path and the failure path.
            ' The combos do not depend on them because each was bound to a Copy.
            If Not dtbStaff Is Nothing Then dtbStaff.Dispose()
            If Not dtbMngStt Is Nothing Then dtbMngStt.Dispose()
            If Not dtbKeep Is Nothing Then dtbKeep.Dispose()
            If Not dtbLend1 Is Nothing Then dtbLend1.Dispose()
            If Not dtbLend2 Is Nothing Then dtbLend2.Dispose()
            dtbDMng = Nothing
            dtbStaff = Nothing
            dtbMngStt = Nothing
            dtbKeep = Nothing
            dtbLend1 = Nothing
            dtbLend2 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 帳票画面終了時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.01.26 新規作成
    ''' 2010.01.26 終了時キャビネットヘ返却するリターンをキー管理IDからキー項目配列に変更
    ''' </history>
    Private Sub PRINELIN010F030_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F030_FormClosing", "フォームクローズ START")
        Dim RetData As System.Collections.DictionaryEntry = Nothing
        Try
            ' The return value is keyed by this form's Name and carries the retArData list. Load
            ' creates that list empty, and nothing in this file adds to it.
            RetData = New System.Collections.DictionaryEntry(Me.Name, retArData)

            ' Marks the form as closing before control returns to the owner.
            Me.setCloseFlg()

            ' The owner is selected before backForm is called so that it regains focus, with its
            ' earlier field values, before it processes the result.
            mFrm.Select()                                                          '20100524 追加 前に開いた画面の項目が復活する
            ' The owner receives whatever BackRepaintFlg and retStrExeFlg the register or exit
            ' button left. For example, after a successful registration it gets True and OK, and
            ' after the exit button it gets False and CANCEL, unless OK was already recorded.
            mFrm.backForm(BackRepaintFlg, retStrExeFlg, RetData)

            ' Only these two clients and the patient-information form are disposed explicitly; the
            ' other clients are merely set to Nothing in the Finally block.
            If Not cliMngInfo Is Nothing Then cliMngInfo.Dispose()

            If (Not Me.fXSP070F010 Is Nothing) Then
                Me.fXSP070F010.Dispose()
            End If

            If Not cliLTI_LENDINFO Is Nothing Then cliLTI_LENDINFO.Dispose()
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            ' The Finally block runs even if the hand-back fails. It resets every field to its
            ' default: Nothing for references, 0 for the serial number, False for the flag and
            ' Color.Empty for the colours. Code must not read these fields after FormClosing.
            RetData = Nothing

            mFrm = Nothing
            cliMngInfo = Nothing
            cliXTM_STAFF = Nothing
            cliLTM_MNGITEMMNGSTATUS = Nothing
            cliLTM_MNGITEMKEEPLCT = Nothing
            cliLTM_LENDCMB = Nothing
            cliLTI_MNGINFO = Nothing
            cliLTI_LENDINFO = Nothing
            cliStaff = Nothing
            cliCom = Nothing
            datMainMngInfo = Nothing
            datBunMngInfo = Nothing
            Shown_Status_Data = Nothing
            pValuePatientNo = Nothing
            pValueMngcd = Nothing
            pValueSerialno = Nothing
            CST_HISSU_COLOR = Nothing
            CST_DEFAULT_COLOR = Nothing
            BackRepaintFlg = Nothing
            retArData = Nothing
            retStrExeFlg = Nothing
            datPRINELIN_BASICINFO = Nothing
            fXSP070F010 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 細目画面表示時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.01.26 新規作成
    ''' </history>
    Private Sub PRINELIN010F030_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.log(XCM.clsSysMst.logLevel.logDBG, "PRINELIN010F030_Shown", "画面表示 START")
        Try
            ' Runs after Load has bound the combos and the form is visible. Any failure is
            ' reported, but the form is left open.
            repaint()

        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 終了ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタンクリック START")

        Try
            ' Exit never asks the owner to repaint, even if something was saved earlier in the
            ' form's life.
            Me.BackRepaintFlg = False

            ' A result of OK already recorded is kept, and any other value becomes CANCEL. Closing
            ' then raises FormClosing, which passes the result to the owner.
            If Me.retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then
                Me.retStrExeFlg = XCM.frmBase.Enum_FormReturn.CANCEL
            End If
            Me.Close()
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 登録ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn006PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006PRINELIN000F010.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn006PRINELIN000F010_Click", "登録ボタンクリック START")

        Try
            ' The cursor is set to waiting before validation and saving. The Finally block
            ' restores it whichever way the method ends, including through Exit Try.
            Me.Cursor = Cursors.WaitCursor
            'チェック処理
            If Not Me.chkData() Then
                'チェックで　True　以外は　チェックエラー
                Exit Try
            End If

            '更新
            If Not Me.exeFunc() Then
                ' When chkData or exeFunc returns False, Exit Try skips the rest, so the form
                ' stays open with the user's input and no result is recorded.
                Exit Try
            End If

            ' Only this path sets both the repaint request and OK before closing, so the owner
            ' refreshes only after exeFunc succeeded.
            Me.BackRepaintFlg = True
            Me.retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK
            Me.Close()

        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 医師（分冊元）ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn037PRINELIN010F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn037PRINELIN010F030.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn037PRINELIN010F030_Click", "医師（分冊元）ボタンクリック START")

        ' The staff selector receives the names of the target combo and its label, not the
        ' controls themselves, and opens in search mode with the combo's DoctorFlg. The other
        ' three staff buttons follow the same pattern for combo 042 with label 043, combo 077 with
        ' label 078 and combo 081 with label 081's partner 082.
        Try
            'スピン処理(開始)
            Me.Cursor = Cursors.WaitCursor
            'スタッフフォームの表示
            Me.cliStaff.dspStaffForm(Me, Me.cmb038PRINELIN010F030.Name, Me.lbl039PRINELIN010F030.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, Me.cmb038PRINELIN010F030.DoctorFlg)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            'スピン処理(終了)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 受領者（分冊元）ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn041PRINELIN010F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn041PRINELIN010F030.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn041PRINELIN010F030_Click", "受領者（分冊元）ボタンクリック START")

        ' Same as the source-panel doctor button, but it targets combo 042 and label 043.
        Try
            'スピン処理(開始)
            Me.Cursor = Cursors.WaitCursor
            'スタッフフォームの表示
            Me.cliStaff.dspStaffForm(Me, Me.cmb042PRINELIN010F030.Name, Me.lbl043PRINELIN010F030.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, Me.cmb042PRINELIN010F030.DoctorFlg)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            'スピン処理(終了)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 医師（分冊先）ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn076PRINELIN010F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn076PRINELIN010F030.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn076PRINELIN010F030_Click", "医師（分冊先）ボタンクリック START")

        ' Same pattern, targeting the destination-panel combo 077 and label 078.
        Try
            'スピン処理(開始)
            Me.Cursor = Cursors.WaitCursor
            'スタッフフォームの表示
            Me.cliStaff.dspStaffForm(Me, Me.cmb077PRINELIN010F030.Name, Me.lbl078PRINELIN010F030.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, Me.cmb077PRINELIN010F030.DoctorFlg)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            'スピン処理(終了)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 受領者（分冊先）ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub btn080PRINELIN010F030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn080PRINELIN010F030.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn080PRINELIN010F030_Click", "受領者（分冊先）ボタンクリック START")

        ' Same pattern, targeting the destination-panel combo 081 and label 082.
        Try
            'スピン処理(開始)
            Me.Cursor = Cursors.WaitCursor
            'スタッフフォームの表示
            Me.cliStaff.dspStaffForm(Me, Me.cmb081PRINELIN010F030.Name, Me.lbl082PRINELIN010F030.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, Me.cmb081PRINELIN010F030.DoctorFlg)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            'スピン処理(終了)
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' 情報画面の「患者情報」ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2012.04.18 新規作成
    ''' </history>
    Private Sub btn002PRINELIN010F030_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btn002PRINELIN010F030.Click
        Me.log(XCM.clsSysMst.logLevel.logDBG, "btn002PRINELIN010F050_Click", "患者番号クリック START")

        Try
            'スピン処理(開始)
            Me.Cursor = Cursors.WaitCursor

            'フォームの表示
            fXSP070F010 = Nothing
            ' Each click builds a new selector form in select mode, with the button's caption as
            ' its text argument, and stores it in fXSP070F010. FormClosing disposes only the
            ' instance stored last.
            fXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, Me.btn002PRINELIN010F030.Text, Nothing, False)
            ' The new form is opened through the base class's nextForm, so it follows the same
            ' owner and hand-back path that this form uses with its own owner.
            Me.nextForm(fXSP070F010)
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        Finally
            'スピン処理(終了)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 管理状況コード変更イベント（分冊元）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub cmb027PRINELIN010F030_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb027PRINELIN010F030.SelectedIndexChanged
        Try
            ' Both branches write the same log line, so CanFocus does not change behaviour here.
            ' Whether the change came from the user or from code, the required-field state is
            ' recomputed.
            If Me.cmb027PRINELIN010F030.CanFocus Then
                Me.log(XCM.clsSysMst.logLevel.logDBG, "cmb027PRINELIN010F030_SelectedIndexChanged", "管理状況コード変更イベント（分冊元）")
            Else
                Me.log(XCM.clsSysMst.logLevel.logDBG, "cmb027PRINELIN010F030_SelectedIndexChanged", "管理状況コード変更イベント（分冊元）")
            End If

            ' This can also fire while Load assigns the DataSource, so setRequiredControl must
            ' cope with a form that is only partly initialised.
            Me.setRequiredControl()
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理状況コード変更イベント（分冊先）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub cmb066PRINELIN010F030_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb066PRINELIN010F030.SelectedIndexChanged
        Try
            If cmb066PRINELIN010F030.CanFocus Then
                Me.log(XCM.clsSysMst.logLevel.logDBG, "cmb066PRINELIN010F030_SelectedIndexChanged", "管理状況コード変更イベント（分冊先）")
            Else
                Me.log(XCM.clsSysMst.logLevel.logDBG, "cmb066PRINELIN010F030_SelectedIndexChanged", "管理状況コード変更イベント（分冊先）")
            End If

            ' The destination status combo shares the same recomputation as the source one, so a
            ' change in either panel updates the required-field markings for the whole form.
            Me.setRequiredControl()
        Catch ex As Exception
            Me.ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' コントロールの状態を設定
    ''' </summary>
    ''' <param name="pState">コントロールの状態(true:フォーム表示時，false:登録モード変更時)</param>
    ''' <remarks>フォーム起動時及び登録ボタン押下時にコントロールの状態を設定する</remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub setControlState(ByVal pState As Boolean)
        Me.log(XCM.clsSysMst.logLevel.logDBG, "setControlState", "コントロールの状態を設定 START")

        Try

            ' Titles are refreshed on every call. Only a False argument goes on to adjust
            ' visibility; True does nothing further.
            setControlText()

            If pState Then
            Else
                Call Me.setControl_Visible()
            End If
        Catch ex As Exception
            ' Rethrows with the stack intact so that the calling event handler reports the error
            ' through ErrorProc.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' タイトルセット
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2010.05.18 新規作成
    ''' </history>
    Private Sub setControlText()
        Me.log(XCM.clsSysMst.logLevel.logDBG, "setControlText", "タイトルセット START")
        Try

            ' When no item-definition record was loaded, for example because the form had no
            ' owner, every label and check box keeps its designer caption. Otherwise each title is
            ' written to both panels, so matching source and destination controls always carry the
            ' same caption, and the TEXT3 title labels both list captions.
            If Not Me.cliLTI_MNGINFO Is Nothing Then

                'データセットに代入
                ' 日付１タイトル（分冊元）
                Me.lbl010PRINELIN010F030.Text = Me.cliLTI_MNGINFO.DATE1TITLE
                ' 日付２タイトル（分冊元）
                Me.lbl019PRINELIN010F030.Text = Me.cliLTI_MNGINFO.DATE2TITLE
                ' 管理項目コンボボックス１タイトル（分冊元）
                Me.lbl012PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCMB1TITLE
                ' 管理項目コンボボックス２タイトル（分冊元）
                Me.lbl016PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCMB2TITLE
                ' 管理項目テキスト１タイトル（分冊元）
                Me.lbl021PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT1TITLE
                ' 管理項目テキスト２タイトル（分冊元）
                Me.lbl029PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT2TITLE
                ' 管理項目チェック１タイトル（分冊元）
                Me.chk015PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK1TITLE
                ' 管理項目チェック２タイトル（分冊元）
                Me.chk023PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK2TITLE
                ' 管理項目チェック３タイトル（分冊元）
                Me.chk031PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK3TITLE
                ' 管理項目チェック４タイトル（分冊元）
                Me.chk040PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK4TITLE
                ' 日付１タイトル（分冊先）
                Me.lbl049PRINELIN010F030.Text = Me.cliLTI_MNGINFO.DATE1TITLE
                ' 日付２タイトル（分冊先）
                Me.lbl058PRINELIN010F030.Text = Me.cliLTI_MNGINFO.DATE2TITLE
                ' 管理項目コンボボックス１タイトル（分冊先）
                Me.lbl051PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCMB1TITLE
                ' 管理項目コンボボックス２タイトル（分冊先）
                Me.lbl055PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCMB2TITLE
                ' 管理項目テキスト１タイトル（分冊先）
                Me.lbl060PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT1TITLE
                ' 管理項目テキスト２タイトル（分冊先）
                Me.lbl068PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT2TITLE
                ' 管理項目チェック１タイトル（分冊先）
                Me.chk054PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK1TITLE
                ' 管理項目チェック２タイトル（分冊先）
                Me.chk062PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK2TITLE
                ' 管理項目チェック３タイトル（分冊先）
                Me.chk070PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK3TITLE
                ' 管理項目チェック４タイトル（分冊先）
                Me.chk079PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMCHK4TITLE

                ' 貸出情報一覧タイトル
                Me.lbl087PRINELIN010F030.Text = Me.cliLTI_MNGINFO.BYOREKITITLE
                ' テキスト(貸出情報一覧)
                Me.lbl044PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT3TITLE

                ' テキスト(返却状況一覧)
                Me.lbl083PRINELIN010F030.Text = Me.cliLTI_MNGINFO.MNGITEMTEXT3TITLE


            End If
        Catch ex As Exception
            ' Errors propagate to the caller's handler instead of being reported here.
            Throw
        End Try
    End Sub

End Class
