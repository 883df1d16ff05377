' Shows one lending record of a managed item for a patient and lets the user change its return
' date, delete it or cancel its return, or only view it when opened in reference mode. Load checks
' that the patient, the item and the lend row still exist, and Shown calls repaint, which reads
' the row through getLendInfo. The delete, update and return-cancel actions each pass through
' chkData, a confirmation prompt and an exe method. Each exe method opens its own clsDB, reads the
' target rows WITH(UPDLOCK,ROWLOCK,NOWAIT) and writes inside one transaction. Each result is
' appended to retArData as a clsPRINELIN010_FLG, and each close the code performs goes through
' EndProc, whose Close raises FormClosing, where backForm passes the list, BackRepaintFlg and
' retStrExeFlg to the parent. The pValue key fields are set only in the constructor and cleared
' only in FormClosing.
Imports XCM
Imports XCM.clsCtl_adv

Public Class PRINELIN010F080
    Inherits PRINELIN000F010

#Region "定義"
    'データ取得用SQLパラメタ
    Private Enum Enum_SqlParamIndex
        ''' <summary>
        ''' Selects which parameters setSqlParam defines and fills. Values start at 1, and each SQL
        ''' statement in this class passes its own member, so the set of parameters always matches
        ''' the placeholders of the statement set just before the call.
        ''' </summary>
        sqlRepaint = 1
        sqlTblLendInfo_Lock
        sqlUpdLendInfo
        sqlDel
        sqlTblMngInfo_Lock
        sqlUpdMngInfo
        sqlChkLendInfo
        sqlUpdLendInfo_HenkyakuTorikesi
    End Enum

    ''' <summary>
    ''' Names the action being checked. chkData uses it to pick the validations to run, and
    ''' chkFindLendInfo_SelLock uses it to word its error message and to choose the execQuery flag,
    ''' which differs for exeHenkyaku.
    ''' </summary>
    Private Enum Enum_Syori
        exeHenkyaku = 0
        exeDel
        exeUpd
    End Enum

#End Region

#Region "定数"
    ''' <summary>
    ''' Form name of the patient selection sub form. rcvData compares the key of the returned
    ''' DictionaryEntry with this value to know that the result came from that form.
    ''' </summary>
    Private Const CST_SHOW_XSP070F010 As String = "XSP070F010"
#End Region

#Region "起動モード"
    ''' <summary>
    ''' Launch mode. eReference prefixes the title in Load, and in repaint it locks the return date
    ''' and hides the return-cancel, delete and update buttons. F5 and F7 act only in eIns.
    ''' </summary>
    Public Enum Enum_PRINELIN010F080_Show
        eIns = 0
        eReference = 1
    End Enum
#End Region

#Region "引数用変数"
    ''' <summary>
    ''' Key of the lend row, set once in the constructor and read by every query through
    ''' setSqlParam. The serial and lend serial are kept as strings and converted back with CInt
    ''' wherever a number is needed.
    ''' </summary>
    Private pValuePatientNo As String = Nothing
    Private pValueMngItemCd As String = Nothing
    Private pValueSerialNo As String = Nothing
    Private pValueLendSerialNo As String = Nothing
    Private pValueMode As Enum_PRINELIN010F080_Show
    ''' <summary>
    ''' Fixed codes of the item's current management status, copied by repaint from FIXED_CD1 and
    ''' FIXED_CD2. chkData refuses a return cancel when strKoteiCd2 is "1", so its value comes from
    ''' the last repaint.
    ''' </summary>
    Private strKoteiCd1 As String = Nothing
    Private strKoteiCd2 As String = Nothing
#End Region

#Region "クラス変数"
    'Ctlの初期カラー
    Private CR_DEFAULTFORECOLOR As System.Drawing.Color = System.Drawing.SystemColors.ControlText

    '自分を呼び出した親フォーム
    Private mFrm As XCM.frmBase

    '自クラスで参照する他クラス（データベース操作用等）
    Private cliLTM_MNGITEMMNGSTATUS As XSP.clsLTM_MNGITEMMNGSTATUS          '管理番号マスタ（副フォームで利用）
    ''' <summary>
    ''' Database helpers created in Load and disposed in FormClosing. The Load checks, repaint and
    ''' rcvData read through them, while the write paths open their own clsDB connections instead.
    ''' </summary>
    Private cliPRINELIN_LENDFREEITEM As XSP.clsLTM_LENDFREEITEM                  '貸出フリー項目マスタ
    Private cliLTI_MNGITEMINFO As XSP.clsLTI_MNGITEMINFO                    '管理物情報
    Private cliLTI_LENDINFO As XSP.clsLTI_LENDINFO                          '貸出情報
    Private cliXTI_BASICINFO As XCM.clsXTI_BASICINFO                        '患者基本情報

    '副フォーム変数（副フォームはFormの仕様に準じる）
    Private fXSP070F010 As XSP.XSP070F010 = Nothing

#End Region

#Region "親フォームから渡される情報"
    ''' <summary>
    ''' BackRepaintFlg, retArData and retStrExeFlg are handed to the parent in FormClosing.
    ''' retArData collects one clsPRINELIN010_FLG per outcome, tagged by pExeFlg.
    ''' </summary>
    Private BackRepaintFlg As Boolean = False   '親フォームに返却する再描画用フラグ
    '戻り値（自分自身が呼ばれたときに設定された値を引き継いで使い回す）
    Private retArData As ArrayList              '親フォームに返却する配列
    ''' <summary>
    ''' Form result given to backForm in FormClosing. EndProc and rcvData never replace an UPDATE
    ''' already stored here with BACK or with a sub form's result, and exeHenkyakuTorikesi sets
    ''' UPDATE directly.
    ''' </summary>
    Private retStrExeFlg As frmBase.Enum_FormReturn = 0
#End Region

#Region "画面生成時に渡されたデータを保持する"
    ''' <summary>
    ''' Patient and item records handed over by the caller. repaint shows their names without a
    ''' query, and rcvData replaces the patient record when another patient is chosen.
    ''' </summary>
    Private datPRINELIN_BASICINFO As XCM.datXTI_BASICINFO_OneRec = Nothing
    Private datPRINELIN_MNGITEM As XSP.datLTI_MNGITEMINFO_Join_OneRec = Nothing

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Stores the key and the caller's records only, and no database access happens until Load. The
    ''' serial numbers arrive as Integer and are kept as strings: pSerialNo 3 becomes "3", and CInt
    ''' turns it back into 3 when a query parameter or a result item needs it.
    ''' </summary>
    Public Sub New(ByVal pMode As Enum_PRINELIN010F080_Show, ByVal pPantientNo As String, ByVal pMngItem As String, ByVal pSerialNo As Integer, ByVal pLendSerialNo As Integer, ByVal pPRINELIN_BASIC As XCM.datXTI_BASICINFO_OneRec, ByVal pPRINELIN_MNGITEM As XSP.datLTI_MNGITEMINFO_Join_OneRec)
        ' この呼び出しはﾃﾞｻﾞｲﾅｰで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        pValuePatientNo = pPantientNo
        pValueMngItemCd = pMngItem
        pValueSerialNo = CStr(pSerialNo)
        pValueLendSerialNo = CStr(pLendSerialNo)
        datPRINELIN_BASICINFO = pPRINELIN_BASIC
        datPRINELIN_MNGITEM = pPRINELIN_MNGITEM
        pValueMode = pMode
    End Sub
#End Region

#Region "フォームがロードされた時の処理"
    ''' <summary>
    ''' Runs three existence checks in turn (patient, managed item, lend row) and stops at the first
    ''' that fails. On a failure it shows a message, records one result, sets the parent's cancel
    ''' flag and closes with UPDATE. If all three pass, the form stays open and Shown fills it.
    ''' retArData receives the .Copy results, and the two local work objects are disposed in
    ''' Finally.
    ''' </summary>
    Private Sub PRINELIN010F080_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F080_Load", "画面ロード START")

        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing

        Try

            '起動モードがINSERTではない場合
            If pValueMode = Enum_PRINELIN010F080_Show.eReference Then
                '画面タイトル設定
                Me.Text = CST_TITLE_REF & Me.Text
            End If

            'メンバ初期化
            cliLTM_MNGITEMMNGSTATUS = New XSP.clsLTM_MNGITEMMNGSTATUS()
            cliPRINELIN_LENDFREEITEM = New XSP.clsLTM_LENDFREEITEM()
            cliLTI_MNGITEMINFO = New XSP.clsLTI_MNGITEMINFO()
            cliLTI_LENDINFO = New XSP.clsLTI_LENDINFO()
            cliXTI_BASICINFO = New XCM.clsXTI_BASICINFO()
            ' retArData starts empty on each load. The later actions, the lock checks and rcvData
            ' only append to it or merge into it.
            retArData = New ArrayList()
            retBoolData = New clsPRINELIN010_FLG()
            retData = New clsPRINELIN010()

            '自分を呼び出した親フォーム情報の取得
            mFrm = CType(Me.Owner, XCM.frmBase)

            '患者情報存在チェック
            If cliXTI_BASICINFO.getPatientOneRec(pValuePatientNo) Is Nothing Then
                '「{0}対象のデータがありません。」
                showMsg("E0007", New String() {"削除", Nothing})
                ' A missing patient is recorded with pExeFlg "0", no item code and serial 0.
                ' BackRepaintFlg stays False, so the parent is not asked to repaint.
                retBoolData.pExeFlg = CStr(0)

                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = Nothing
                retData.SERIAL_NO = 0

                retBoolData.pArMngItem.Add(retData.Copy)
                retArData.Add(retBoolData.Copy)

                BackRepaintFlg = False
                ' The parent's cancel flag is raised before closing in each failed check, and in
                ' the Catch below as well.
                mFrm.setCancelFlg(True)
                Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
                Exit Sub
            End If

            '管理物情報存在チェック
            If cliLTI_MNGITEMINFO.chkMngItemFind(pValuePatientNo, pValueMngItemCd, CInt(pValueSerialNo)) = False Then
                '「[該当の管理物コードが{2}されました。]」
                showMsg("E0003", New String() { _
                                 "管理物が存在しない" _
                               , "表示" _
                               , "診療科一覧を再度開き直して、処理を行ってください。" _
                               })
                ' A missing managed item is reported with PG_EXE_DELETE and the item key.
                ' BackRepaintFlg is True here, so the parent redraws.
                retBoolData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE

                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)

                retBoolData.pArMngItem.Add(retData.Copy)
                retArData.Add(retBoolData.Copy)
                BackRepaintFlg = True
                mFrm.setCancelFlg(True)
                Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
                Exit Sub
            End If

            '貸し出し情報存在チェック
            If cliLTI_LENDINFO.chkLendInfoFind(pValuePatientNo, pValueMngItemCd, CInt(pValueSerialNo), CInt(pValueLendSerialNo)) = False Then
                '「[該当の管理物コードが{2}されました。]」
                showMsg("E0003", New String() { _
                                 "貸出情報が存在しない" _
                               , "表示" _
                               , "貸出履歴画面を再度開き直して、処理を行ってください。" _
                               })

                ' A missing lend row is reported like a deleted one: pExeFlg "2" with the lend
                ' serial in arLendSerialNo. This is the same shape that FuncDel, chkData and
                ' chkFindLendInfo_SelLock produce.
                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)
                retData.arLendSerialNo.Add(pValueLendSerialNo)
                retBoolData.pArMngItem.Add(retData.Copy)
                retBoolData.pExeFlg = CStr(2)

                retArData.Add(retBoolData.Copy)
                BackRepaintFlg = True
                mFrm.setCancelFlg(True)
                Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception during the checks is shown, and the form then closes with BACK and no
            ' repaint request, after the parent's cancel flag is set.
            ErrorProc(ex, True)
            BackRepaintFlg = False
            CType(Me.Owner, frmBase).setCancelFlg(True)
            EndProc(frmBase.Enum_FormReturn.BACK)

        Finally
            If Not retData Is Nothing Then
                retData.Dispose()
            End If
            If Not retBoolData Is Nothing Then
                retBoolData.Dispose()
            End If
            retBoolData = Nothing
            retData = Nothing
        End Try

    End Sub
#End Region

#Region "フォームが表示された時の処理"
    ''' <summary>
    ''' repaint is called only here, after Load's checks have passed. An error while drawing is
    ''' shown by ErrorProc, and the form stays open.
    ''' </summary>
    Private Sub PRINELIN010F080_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F080_Shown", "画面表示 START")

        Try
            repaint()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "終了ボタン"
    ''' <summary>
    ''' Closes with BACK. EndProc keeps an UPDATE that was already stored, so work done earlier in
    ''' this form still reaches the parent as UPDATE.
    ''' </summary>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタンクリック START")

        Try
            Me.EndProc(frmBase.Enum_FormReturn.BACK)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "削除"
    ''' <summary>
    ''' The wait cursor is restored in Finally whether FuncDel completes, stops at a check or throws
    ''' into ErrorProc.
    ''' </summary>
    Private Sub btn005PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005PRINELIN000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn005PRINELIN000F010_Click", "削除ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            FuncDel()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "更新"
    ''' <summary>
    ''' Same cursor handling as the delete button, around FuncUpd.
    ''' </summary>
    Private Sub btn006PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006PRINELIN000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn006PRINELIN000F010_Click", "更新ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            FuncUpd()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "詳細情報の表示 患者選択画面を表示"
    ''' <summary>
    ''' Opens the patient selection sub form in its select mode and passes the patient number
    ''' currently shown. The result comes back through rcvData, which also disposes the sub form.
    ''' </summary>
    Private Sub btn002PRINELIN010F080_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn002PRINELIN010F080.Click
        log(clsSysMst.logLevel.logDBG, "btn002PRINELIN010F080_Click", "患者番号クリック START")

        Try
            Me.Cursor = Cursors.WaitCursor
            fXSP070F010 = Nothing
            fXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, btn002PRINELIN010F080.Text, Nothing, False)
            Call nextForm(fXSP070F010)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "返却取消"
    ''' <summary>
    ''' Same cursor and error handling as the other action buttons, around FuncHenkyakuTorikesi.
    ''' </summary>
    Private Sub btn004PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004PRINELIN000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn004PRINELIN000F010_Click", "返却取消ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            FuncHenkyakuTorikesi()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "画面破棄時処理"
    ''' <summary>
    ''' Packs retArData under this form's Name, so the parent receives the list keyed by the child
    ''' that produced it. It hands the list, BackRepaintFlg and retStrExeFlg to backForm before
    ''' anything is released. The Finally then clears the key fields, helpers and results.
    ''' </summary>
    Private Sub PRINELIN010F080_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F080_FormClosing", "画面クローズ START")

        Dim retData As New DictionaryEntry

        Try
            retData = New DictionaryEntry(Me.Name, retArData)
            Call setCloseFlg()
            mFrm.Select()
            mFrm.backForm(BackRepaintFlg, retStrExeFlg, retData)
            ' The helpers are disposed only after backForm has received the results.
            If Not cliPRINELIN_LENDFREEITEM Is Nothing Then
                cliPRINELIN_LENDFREEITEM.Dispose()
            End If
            If Not cliLTI_MNGITEMINFO Is Nothing Then
                cliLTI_MNGITEMINFO.Dispose()
            End If
            If Not cliLTI_LENDINFO Is Nothing Then
                cliLTI_LENDINFO.Dispose()
            End If
            If Not cliXTI_BASICINFO Is Nothing Then
                cliXTI_BASICINFO.Dispose()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally

            retData = Nothing
            mFrm = Nothing
            cliLTM_MNGITEMMNGSTATUS = Nothing
            cliLTI_MNGITEMINFO = Nothing
            cliLTI_LENDINFO = Nothing
            cliPRINELIN_LENDFREEITEM = Nothing
            cliXTI_BASICINFO = Nothing
            datPRINELIN_BASICINFO = Nothing
            pValuePatientNo = Nothing
            pValueMngItemCd = Nothing
            pValueSerialNo = Nothing
            pValueLendSerialNo = Nothing
            strKoteiCd1 = Nothing
            strKoteiCd2 = Nothing
            BackRepaintFlg = False
            retArData = Nothing
            retStrExeFlg = 0
            datPRINELIN_MNGITEM = Nothing
        End Try

    End Sub
#End Region

#Region "貸出情報の更新処理"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     貸し出し情報の更新処理 </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub FuncUpd()
        ' Validates the return date, asks for confirmation and then writes the date through
        ' exeUpd. A result is recorded and the form closed only when the write succeeds. The
        ' result has pExeFlg "6" and one lend record carrying the key and the new BACK_DT, for
        ' example lend serial "2" with the date from dte047, so the parent can refresh that row. A
        ' vanished row is handled inside exeUpd's lock check, which closes the form itself.
        log(clsSysMst.logLevel.logDBG, "FuncUpd", "貸出更新処理 START")
        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing
        Try
            retBoolData = New clsPRINELIN010_FLG()
            retData = New clsPRINELIN010()

            'データチェック
            If chkData(Enum_Syori.exeUpd) = False Then
                Exit Sub
            End If
            '「{0}してもよろしいですか？」
            If confMsg("Q0005", New String() {"更新", Nothing}) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            '貸出情報更新
            If exeUpd() Then
                ' The repaint flag is set only after the commit inside exeUpd has succeeded.
                BackRepaintFlg = True
                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)
                retData.arLendSerialNo.Add(pValueLendSerialNo)
                'LendDataを追加
                retData.arLendData.Add(New XSP.datLTI_LENDINFO_OneRec())

                ' The With targets the entry just added, found as the last element at Count - 1.
                With CType(retData.arLendData(retData.arLendData.Count - 1), XSP.datLTI_LENDINFO_OneRec)
                    '管理物情報キー
                    .PATIENT_NO = pValuePatientNo
                    .MNGITEM_CD = pValueMngItemCd
                    .SERIAL_NO = CInt(pValueSerialNo)
                    '貸出情報キー
                    .LENDSERIAL_NO = CInt(pValueLendSerialNo)
                    '返却日
                    .BACK_DT = dte047PRINELIN010F080.DateValue
                End With

                retBoolData.pArMngItem.Add(retData.Copy)
                '常に削除・更新時にFlg0で、管理物情報も表示している状況が親の呼び出しと同じ
                retBoolData.pExeFlg = CStr(6)

                retArData.Add(retBoolData.Copy)

                Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
            End If

        Catch ex As Exception
            Throw
        Finally
            If Not retBoolData Is Nothing Then
                retBoolData.Dispose()
            End If
            retBoolData = Nothing
        End Try

    End Sub
#End Region

#Region "返却取消処理"
    ''' <summary>
    ''' Cancels the return of the newest lend. chkData first checks the status fixed code and that
    ''' this row has the highest lend serial. The status code looked up with KASISYUTU_TYUU for this
    ''' item code is then fetched, because exeHenkyakuTorikesi writes it to the managed item.
    ''' Without that status the action stops with a message. With it, the user confirms, and both
    ''' updates run in one transaction.
    ''' </summary>
    Private Sub FuncHenkyakuTorikesi()
        log(clsSysMst.logLevel.logDBG, "FuncHenkyakuTorikesi", "返却取消処理 START")

        Dim datKbn As XSP.datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            'データチェック
            If chkData(Enum_Syori.exeHenkyaku) = False Then
                Exit Sub
            End If

            ' The lookup takes the item code, so the status written back is the one defined for
            ' this managed item.
            datKbn = cliLTM_MNGITEMMNGSTATUS.getMngItemKbn1(pValueMngItemCd, XCM.clsConst.Enum_MngItemStat_Fix1.KASISYUTU_TYUU)

            With datKbn

                ' A Nothing result and a record without MNGITEM_CD are both treated as not found.
                If (datKbn Is Nothing OrElse datKbn.MNGITEM_CD Is Nothing) Then
                    Call showMsg("E0003", New String() {"貸出中を示す、管理状況コードが存在しない", "返却取消", Nothing})
                    Exit Sub
                End If

                '「{0}してもよろしいですか？」
                If confMsg("Q0005", New String() {"返却取消", Nothing}) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If

                ' The results for the parent are appended inside exeHenkyakuTorikesi and its lock
                ' checks, so only the repaint flag and the close are handled here.
                If exeHenkyakuTorikesi(datKbn) Then
                    BackRepaintFlg = True
                    Call Me.EndProc(frmBase.Enum_FormReturn.UPDATE)

                End If
            End With

        Catch ex As Exception
            Throw
        Finally
            datKbn = Nothing

        End Try

    End Sub
#End Region

#Region "貸出情報の削除処理"
    ''' <summary>
    ''' Deletes the lend row after confirmation. chkData has no rule for exeDel and returns True, so
    ''' the first real check is the lock query inside exeDel. On success the result has pExeFlg "2"
    ''' with the lend serial, the same shape used when the row is found missing, so the parent gets
    ''' the same kind of result for a deleted row and a vanished one.
    ''' </summary>
    Private Sub FuncDel()
        log(clsSysMst.logLevel.logDBG, "FuncDel", "貸出情報削除処理 START")

        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing
        Try
            retBoolData = New clsPRINELIN010_FLG()
            retData = New clsPRINELIN010()

            'データチェック
            If chkData(Enum_Syori.exeDel) = False Then
                Exit Sub
            End If

            '確認メッセージ表示
            '「{0}してもよろしいですか？」
            If confMsg("Q0005", New String() {"削除", Nothing}) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            If exeDel() Then
                BackRepaintFlg = True
                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)
                retData.arLendSerialNo.Add(pValueLendSerialNo)

                retBoolData.pArMngItem.Add(retData.Copy)
                retBoolData.pExeFlg = CStr(2)

                '呼出しもとに渡す配列を保存
                retArData.Add(retBoolData.Copy)

                Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
            End If

        Catch ex As Exception
            Throw
        Finally
            retBoolData = Nothing
            retData = Nothing

        End Try

    End Sub
#End Region

#Region "貸出情報の取得処理"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     貸出情報ワークを取得する。    </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Function getLendInfo() As datPRINELIN010F080_LendInfo
        ' Reads the lend row together with display names: the item name, the lend aim name, two
        ' combo names, the two clerk names from the staff master, and the item's current status
        ' with its fixed codes. LEFT JOINs keep the row when a master entry is missing. Only the
        ' first returned row is used, and no row gives Nothing, which repaint turns into cleared
        ' labels.
        log(clsSysMst.logLevel.logDBG, "getLendInfo", "貸出情報取得 START")
        Dim datWork As ArrayList = Nothing
        Try
            '作業用DataSet生成
            datWork = New ArrayList

            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    '貸出情報取得
                    Call .setSQL(" " _
                        & "SELECT" _
                        & " A.PATIENT_NO" _
                        & " , A.MNGITEM_CD" _
                        & " ,B.MNGITEM_NM" _
                        & " , A.SERIAL_NO" _
                        & " ,A.LENDSERIAL_NO" _
                        & " ,A.SLIP_CD" _
                        & " , A.LENDAIM_CD" _
                        & " ,C.LENDAIM_NM" _
                        & " , A.LCT_CD" _
                        & " ,A.LCT_NM" _
                        & " , A.ISSUE_DT" _
                        & " ,A.EXPECTBACK_DT" _
                        & " ,A.URGEDBACK_DT" _
                        & " ,A.BACK_DT" _
                        & " , A.BORROWER_CD" _
                        & " ,A.BORROWER_NM" _
                        & " ,A.TAKER_CD" _
                        & " , A.TAKER_NM" _
                        & " , A.LENDCLERK_CD" _
                        & " ,G.STAFF_NM AS LENDCLERK_NM" _
                        & " , A.LENDCMB1" _
                        & ", E.CMBCNT_NM AS CMBCNT_NM1" _
                        & ", A.LENDCMB2" _
                        & " ,F.CMBCNT_NM AS CMBCNT_NM2" _
                        & ", A.PERSONOFBACK_CD" _
                        & " ," _
                        & "A.PERSONOFBACK_NM" _
                        & ", I.MNGSTATUS_CD, J.FIXED_CD1, J.FIXED_CD2" _
                        & ", A.BACKCLERK_CD" _
                        & " ,H.STAFF_NM AS BACKCLERK_NM" _
                        & ", A.REMARKS" _
                        & " ,A.LENDTEXT1" _
                        & " ,A.LENDTEXT2" _
                        & " ,A.LENDCHK1" _
                        & " ,A.LENDCHK2" _
                        & " ,A.LASTUPDUSER_CD" _
                        & " ,A.LASTUPD_DT" _
                        & " FROM LTI_LENDINFO A" _
                        & " LEFT JOIN LTM_MNGITEM B" _
                        & " ON A.MNGITEM_CD = B.MNGITEM_CD" _
                        & " LEFT JOIN LTM_LENDAIM C" _
                        & " ON A.LENDAIM_CD = C.LENDAIM_CD" _
                        & " LEFT JOIN LTM_LENDCMB E" _
                        & " ON 'XX' = E.MNGITEM_CD" _
                        & " AND E.DIV_CD = @LENDCMB1" _
                        & " AND A.LENDCMB1 = E.CMB_CD" _
                        & " LEFT JOIN LTM_LENDCMB F" _
                        & " ON 'XX' = F.MNGITEM_CD" _
                        & " AND F.DIV_CD = @LENDCMB2" _
                        & " AND A.LENDCMB2 = F.CMB_CD" _
                        & " LEFT JOIN XTM_STAFF G" _
                        & " ON A.LENDCLERK_CD = G.STAFF_CD" _
                        & " LEFT JOIN XTM_STAFF H" _
                        & " ON A.BACKCLERK_CD = H.STAFF_CD" _
                        & " LEFT JOIN LTI_MNGITEMINFO I ON A.PATIENT_NO=I.PATIENT_NO AND A.MNGITEM_CD=I.MNGITEM_CD AND A.SERIAL_NO=I.SERIAL_NO" _
                        & " LEFT JOIN LTM_MNGITEMMNGSTATUS J ON I.MNGITEM_CD=J.MNGITEM_CD AND I.MNGSTATUS_CD=J.MNGSTATUS_CD" _
                        & " WHERE" _
                        & " A.PATIENT_NO" _
                        & " =@" _
                        & "PATIENTNO" _
                        & " AND A.MNGITEM_CD" _
                        & " =@" _
                        & "MNGITEM_CD" _
                        & " AND A.SERIAL_NO" _
                        & " =@" _
                        & "SERIAL_NO" _
                        & " AND A.LENDSERIAL_NO" _
                        & " =@" _
                        & "LENDSERIAL_NO" _
                        & " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, A.SERIAL_NO, A.LENDSERIAL_NO" _
                    , False)

                    'SQLパラメータセット
                    Call setSqlParam(db, Enum_SqlParamIndex.sqlRepaint)
                    ' The combo joins compare DIV_CD with @LENDCMB1 and @LENDCMB2, which
                    ' setSqlParam defines only for sqlRepaint, so this query must use that index.
                    Call .execQuery(GetType(datPRINELIN010F080_LendInfo), datWork, True)

                    ' A Nothing or empty list means the row is gone, and the caller decides what
                    ' to show.
                    If Not datWork Is Nothing AndAlso 0 < datWork.Count Then
                        Return CType(datWork(0), datPRINELIN010F080_LendInfo)
                    Else
                        Return Nothing
                    End If
                End With
            End Using

        Catch ex As Exception
            Throw
        Finally
            datWork = Nothing
        End Try
    End Function
#End Region

#Region "削除処理"
    ''' <summary>
    ''' Opens its own connection and checks the row with chkFindLendInfo_SelLock. It then starts a
    ''' transaction if none is open, deletes by the full four-part key and commits. If the lock
    ''' check fails, it leaves with the default False, and the form has already been closed by that
    ''' check. Any exception rolls back an open transaction and is rethrown to the button handler's
    ''' ErrorProc.
    ''' </summary>
    Private Function exeDel() As Boolean
        log(clsSysMst.logLevel.logDBG, "exeDel", "削除処理 START")

        Try
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    Try
                        If chkFindLendInfo_SelLock(db, Enum_Syori.exeDel) = False Then
                            Exit Function
                        End If

                        If Not .statTran Then
                            'トランザクション開始
                            .ctlTran(0, False)
                        End If

                        '削除処理
                        Call .setSQL(" " _
                        & "DELETE" _
                        & " FROM LTI_LENDINFO " _
                        & " WHERE" _
                        & " PATIENT_NO" _
                        & " =@" _
                        & "PATIENTNO" _
                        & " AND MNGITEM_CD" _
                        & " =@" _
                        & "MNGITEM_CD" _
                        & " AND SERIAL_NO" _
                        & " =@" _
                        & "SERIAL_NO" _
                        & " AND LENDSERIAL_NO" _
                        & " =@" _
                        & "LENDSERIAL_NO" _
                        , False)

                        'SQLパラメータセット
                        Call setSqlParam(db, Enum_SqlParamIndex.sqlDel)
                        '貸出情報テーブル削除実行
                        Call .execNonQuery(False)

                        'コミット
                        Call db.ctlTran(1, False)

                    Catch ex As Exception
                        ' The rollback is guarded by statTran because the exception can come from
                        ' the lock query, which runs before ctlTran(0).
                        If .statTran Then
                            'ロールバック
                            Call .ctlTran(2, False)
                        End If

                        Throw
                    End Try
                End With
            End Using

            ' Reached only after the commit has succeeded.
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

#Region "パラメータ設定処理"
    ''' <summary>
    ''' Defines and fills the parameters that the statement chosen by idx needs, and each name must
    ''' match a placeholder in the SQL set just before the call. The three item-key parameters are
    ''' set for every index. The lend serial is set only for statements that filter on
    ''' LENDSERIAL_NO, so sqlTblMngInfo_Lock, sqlUpdMngInfo and sqlChkLendInfo leave it out. The
    ''' three UPDATE indexes also get the login id and Now as last-update values.
    ''' </summary>
    Private Sub setSqlParam(ByVal db As XCM.clsDB _
                          , ByVal idx As Enum_SqlParamIndex _
                          , Optional ByVal NullDate As Boolean = False _
                          , Optional ByVal datStatsu As XSP.datLTM_MNGITEMMNGSTATUS_Kbn = Nothing _
                           )
        log(clsSysMst.logLevel.logDBG, "setSqlParam", "SQLのパラメタセット START")

        Try
            With db
                'パラメータ定義
                .setParam("@PATIENTNO", 5)
                .setParam("@MNGITEM_CD", 5)
                .setParam("@SERIAL_NO", 0)

                'パラメータセット
                '患者番号
                .setVal("@PATIENTNO", pValuePatientNo)
                '管理番号コード
                .setVal("@MNGITEM_CD", pValueMngItemCd)
                'シリアル番号
                .setVal("@SERIAL_NO", pValueSerialNo, False)

                '貸出情報関連
                If idx = Enum_SqlParamIndex.sqlDel _
                OrElse idx = Enum_SqlParamIndex.sqlRepaint _
                OrElse idx = Enum_SqlParamIndex.sqlTblLendInfo_Lock _
                OrElse idx = Enum_SqlParamIndex.sqlUpdLendInfo _
                OrElse idx = Enum_SqlParamIndex.sqlUpdLendInfo_HenkyakuTorikesi _
                Then
                    ' This block covers both queries that read the lend row and the statements
                    ' that change or delete it.
                    .setParam("@LENDSERIAL_NO", 0)
                    .setVal("@LENDSERIAL_NO", pValueLendSerialNo, False)
                End If

                Select Case idx
                    Case Enum_SqlParamIndex.sqlUpdLendInfo, Enum_SqlParamIndex.sqlUpdLendInfo_HenkyakuTorikesi
                        '返却日
                        .setParam("@BACK_DT", 2)
                        ' Only the return-cancel update passes NullDate True. The third setVal
                        ' argument True writes BACK_DT as NULL, next to the NULLs that UPDATE puts
                        ' into the return clerk and returner columns. The normal update writes the
                        ' date control's value instead.
                        If NullDate Then
                            .setVal("@BACK_DT", System.DateTime.MinValue, True)
                        Else
                            .setVal("@BACK_DT", dte047PRINELIN010F080.DateValue)
                        End If
                    ' sqlUpdMngInfo needs datStatsu. exeHenkyakuTorikesi passes the status found
                    ' by FuncHenkyakuTorikesi, and its MNGSTATUS_CD becomes the item's new status.
                    Case Enum_SqlParamIndex.sqlUpdMngInfo
                        '管理状況コード
                        .setParam("@MNGSTATUS_CD", 5)
                        .setVal("@MNGSTATUS_CD", datStatsu.MNGSTATUS_CD)
                End Select

                '管理物情報関連
                If idx = Enum_SqlParamIndex.sqlUpdLendInfo _
                OrElse idx = Enum_SqlParamIndex.sqlUpdMngInfo _
                OrElse idx = Enum_SqlParamIndex.sqlUpdLendInfo_HenkyakuTorikesi _
                Then

                    '更新者コード
                    .setParam("@LASTUPDUSER_CD", 5)
                    '更新日
                    .setParam("@LASTUPD_DT", 2)

                    '更新者コード
                    .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId)
                    '更新日
                    .setVal("@LASTUPD_DT", Now)

                End If

                ' Only the lend query joins LTM_LENDCMB, and its two DIV_CD filters take the fixed
                ' values "3" for combo 1 and "4" for combo 2.
                If idx = Enum_SqlParamIndex.sqlRepaint Then
                    '貸出コンボ１
                    .setParam("@LENDCMB1", 5)
                    '貸出コンボ２
                    .setParam("@LENDCMB2", 5)
                    '貸出コンボ１
                    .setVal("@LENDCMB1", CStr(3))
                    '貸出コンボ２
                    .setVal("@LENDCMB2", CStr(4))

                End If

            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#Region "更新処理"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     貸出情報ワークを更新する。（ヘッダ・主に返却日）
    ''' </summary>
    ''' <returns>True:更新成功    False:更新失敗</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Function exeUpd() As Boolean
        ' Follows the same pattern as exeDel: lock check, transaction, one UPDATE by the full key,
        ' commit. Only BACK_DT and the last-update columns change. The date comes from dte047
        ' through setSqlParam, and chkData has already required it to be set. A failed lock check
        ' returns False, so FuncUpd records nothing further, and the form is already closing.
        log(clsSysMst.logLevel.logDBG, "exeUpd", "更新処理 START")

        Try
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    Try
                        If chkFindLendInfo_SelLock(db, Enum_Syori.exeUpd) = False Then
                            Return False
                        End If

                        If Not .statTran Then
                            'トランザクション開始
                            .ctlTran(0, False)
                        End If

                        '更新処理
                        Call .setSQL(" " _
                            & "UPDATE LTI_LENDINFO" _
                            & " SET" _
                            & " BACK_DT=@BACK_DT" _
                            & " ,LASTUPDUSER_CD=@LASTUPDUSER_CD" _
                            & " ,LASTUPD_DT=@LASTUPD_DT" _
                            & " WHERE" _
                            & " PATIENT_NO" _
                            & " =@" _
                            & "PATIENTNO" _
                            & " AND MNGITEM_CD" _
                            & " =@" _
                            & "MNGITEM_CD" _
                            & " AND SERIAL_NO" _
                            & " =@" _
                            & "SERIAL_NO" _
                            & " AND LENDSERIAL_NO" _
                            & " =@" _
                            & "LENDSERIAL_NO" _
                        , False)

                        'SQLパラメータセット
                        Call setSqlParam(db, Enum_SqlParamIndex.sqlUpdLendInfo)
                        'データ更新実行
                        Call .execNonQuery(False)

                        'コミット
                        Call .ctlTran(1, False)

                    Catch ex As Exception
                        If .statTran Then
                            'ロールバック
                            Call .ctlTran(2, False)
                        End If

                        Throw
                    End Try
                End With
            End Using

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

#Region "貸出情報レコード存在チェック（レコードロックでの確認も行う）"
    ''' <summary>
    ''' Reads the lend row WITH(UPDLOCK,ROWLOCK,NOWAIT) on the caller's clsDB. Because of NOWAIT, a
    ''' row already locked by another session raises an error at once instead of waiting, and the
    ''' Catch then rolls back and rethrows. When no row is found, it reports the action named by
    ''' idx, appends a pExeFlg "2" result, sets BackRepaintFlg and closes the form, and it returns
    ''' False so the caller stops. True means the row was found.
    ''' </summary>
    Private Function chkFindLendInfo_SelLock(ByRef db As XCM.clsDB, ByVal idx As Enum_Syori) As Boolean
        log(clsSysMst.logLevel.logDBG, "chkFind_SelLock", "貸出レコード存在チェック（レコードロックでの確認も行う） START")

        Dim list As ArrayList = Nothing
        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing
        Dim flag As Boolean = False
        Try
            list = New ArrayList
            retBoolData = New clsPRINELIN010_FLG()
            retData = New clsPRINELIN010()
            With db
                'SQL文設定
                Call .setSQL(" " _
                & "SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, SLIP_CD, LENDAIM_CD, LCT_CD, ISSUE_DT, EXPECTBACK_DT, URGEDBACK_DT, BACK_DT, BORROWER_CD, BORROWER_NM, TAKER_CD, TAKER_NM, LENDCLERK_CD, PERSONOFBACK_CD, BACKCLERK_CD, REMARKS, LENDCMB1, LENDCMB2, LENDTEXT1, LENDTEXT2, LENDCHK1, LENDCHK2, LASTUPDUSER_CD, LASTUPD_DT FROM LTI_LENDINFO  WITH(UPDLOCK,ROWLOCK,NOWAIT)  WHERE PATIENT_NO =@PATIENTNO AND MNGITEM_CD =@MNGITEM_CD AND SERIAL_NO =@SERIAL_NO AND LENDSERIAL_NO =@LENDSERIAL_NO" _
                , False)

                'SQLパラメータセット
                Call setSqlParam(db, Enum_SqlParamIndex.sqlTblLendInfo_Lock)
                ' The return-cancel path passes False as execQuery's third argument and the other
                ' paths pass True. On the return-cancel path, chkFindMngInfo_SelLock has already
                ' run a query on the same db.
                If idx = Enum_Syori.exeHenkyaku Then
                    Call .execQuery(GetType(datPRINELIN010F080_LendInfo_Lock), list, False)
                Else
                    Call .execQuery(GetType(datPRINELIN010F080_LendInfo_Lock), list, True)
                End If

            End With

            ' The result is judged only by whether any row came back.
            If list.Count > 0 Then
                flag = True
            Else
                Select Case idx
                    Case Enum_Syori.exeDel
                        Call showMsg("E0003", New String() {"貸出情報が存在しない", "削除", "貸出履歴画面を再度開き直して、処理を行ってください。"})
                    Case Enum_Syori.exeUpd
                        Call showMsg("E0003", New String() {"貸出情報が存在しない", "更新", "貸出履歴画面を再度開き直して、処理を行ってください。"})
                    Case Enum_Syori.exeHenkyaku
                        Call showMsg("E0003", New String() {"貸出情報が存在しない", "返却取消", "貸出履歴画面を再度開き直して、処理を行ってください。"})
                End Select

                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)
                retData.arLendSerialNo.Add(pValueLendSerialNo)

                retBoolData.pArMngItem.Add(retData.Copy)
                retBoolData.pExeFlg = CStr(2)

                retArData.Add(retBoolData.Copy)

                BackRepaintFlg = True

                If Not db.statTran Then
                    'ロールバック
                    Call db.ctlTran(2, False)
                End If

                Call Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
            End If

        Catch ex As Exception
            'ロールバック
            If db.statTran Then
                Call db.ctlTran(2, False)
            End If
            Throw
        Finally
            If Not retBoolData Is Nothing Then
                retBoolData.Dispose()
            End If
            If Not retData Is Nothing Then
                retData.Dispose()
            End If
            retData = Nothing
            retBoolData = Nothing
            list = Nothing
        End Try

        Return flag
    End Function
#End Region

#Region "データチェック"
    ''' <summary>
    ''' Returns False to stop the action. A return cancel is refused when strKoteiCd2 is "1" and
    ''' when this row is not the item's newest lend. For example, with lend serials 1, 2 and 3 on
    ''' file, a form opened on 2 gets 3 from getMaxLendInfo and is refused, while a form opened on 3
    ''' passes. If no lend row remains (-1), it records a pExeFlg "2" result and closes. An update
    ''' runs ValidateChildren and requires a return date. A delete has no checks.
    ''' </summary>
    Private Function chkData(ByVal idx As Enum_Syori) As Boolean
        log(clsSysMst.logLevel.logDBG, "chkData", "画面データチェック START")
        Dim iMaxLendInfo As Integer = 0
        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing

        Try
            retBoolData = New clsPRINELIN010_FLG()
            retData = New clsPRINELIN010()

            Select Case idx
                Case Enum_Syori.exeHenkyaku
                    If strKoteiCd2 = CStr(1) Then
                        '「該当の{2}はありません。」
                        Call showMsg("E0003", New String() {"管理状況が貸出不可状態の", "返却取消", Nothing})
                        Return False
                    End If

                    '貸し出し情報最大連番の取得（返却されていない件数が１件となる）
                    iMaxLendInfo = getMaxLendInfo()
                    ' -1 is getMaxLendInfo's value for an item with no lend rows left, so the form
                    ' is closed as for a vanished row.
                    If iMaxLendInfo = -1 Then
                        '[該当のシリアル番号([XXXXXXXXXXXXXXXX])が{2}されました。]
                        Call showMsg("E0003", New String() {"貸出情報が存在しない", "返却取消", "貸出履歴画面を再度開き直して、処理を行ってください。"})

                        retData.PATIENT_NO = pValuePatientNo
                        retData.MNGITEM_CD = pValueMngItemCd
                        retData.SERIAL_NO = CInt(pValueSerialNo)
                        retData.arLendSerialNo.Add(pValueLendSerialNo)

                        retBoolData.pArMngItem.Add(retData.Copy)
                        retBoolData.pExeFlg = CStr(2)

                        retArData.Add(retBoolData.Copy)

                        BackRepaintFlg = True
                        Call Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
                        Return False
                    End If
                    '連番が最大ではない
                    If iMaxLendInfo <> pValueLendSerialNo Then
                        'このデータは、最新の貸し出し情報ではありません。
                        Call showMsg("E0003", New String() {"最新の貸出情報ではない", "返却取消", Nothing})
                        Return False
                    End If

                Case Enum_Syori.exeUpd

                    '別の同時処理による更新アラートチェック
                    If ValidateChildren() = False Then
                        Return False
                    End If

                    '返却日必須チェック
                    With dte047PRINELIN010F080.DateValue
                        ' DateTime.MinValue is the value repaint uses for no date, so an unset
                        ' return date is added to the error list under the date control's name and
                        ' its caption text.
                        If .Equals(DateTime.MinValue) Then
                            addErrList("E0001", _
                                       dte047PRINELIN010F080.Name _
                                     , lbl046PRINELIN010F080.Text _
                                     , Nothing _
                                     )
                        End If
                    End With
                    'エラーリストの件数が１件より多ければエラー
                    If getErrCount() > 0 Then
                        ' Any collected error stops the update and keeps the form open for
                        ' correction.
                        Call nextErrForm()
                        Return False
                    End If


                Case Else
                    Return True
            End Select

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "返却取消"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     返却処理 </summary>
    ''' <param name="datMngStatus">貸出中を示す管理状況</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Function exeHenkyakuTorikesi(ByVal datMngStatus As XSP.datLTM_MNGITEMMNGSTATUS_Kbn) As Boolean
        ' Checks the managed item first and then the lend row, both on one connection. AndAlso
        ' skips the lend check when the item check fails, and either failing check has already
        ' closed the form, so the function leaves with False. Inside one transaction it sets the
        ' item's status to datMngStatus and clears BACK_DT, the return clerk and the returner on
        ' the lend row. A failure anywhere after the transaction starts rolls back both updates.
        log(clsSysMst.logLevel.logDBG, "exeHenkyakuTorikesi", "返却取消 START")

        Dim flag As Boolean = False
        Dim retData As clsPRINELIN010 = Nothing
        Dim retBoolData As clsPRINELIN010_FLG = Nothing

        Try

            retData = New clsPRINELIN010()
            retBoolData = New clsPRINELIN010_FLG()

            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    Try
                        If chkFindMngInfo_SelLock(db, datMngStatus) = True AndAlso chkFindLendInfo_SelLock(db, Enum_Syori.exeHenkyaku) = True Then
                        Else
                            Exit Function
                        End If

                        ' The transaction starts only after both checks have passed, so the two
                        ' updates commit or roll back together.
                        If Not .statTran Then
                            'トランザクション開始
                            .ctlTran(0, False)
                        End If

                        '管理物情報更新
                        Call .setSQL(" " _
                            & "UPDATE LTI_MNGITEMINFO" _
                            & " SET" _
                            & " MNGSTATUS_CD=@MNGSTATUS_CD" _
                            & " ,LASTUPDUSER_CD=@LASTUPDUSER_CD" _
                            & " ,LASTUPD_DT=@LASTUPD_DT" _
                            & " WHERE" _
                            & " PATIENT_NO" _
                            & " =@" _
                            & "PATIENTNO" _
                            & " AND MNGITEM_CD" _
                            & " =@" _
                            & "MNGITEM_CD" _
                            & " AND SERIAL_NO" _
                            & " =@" _
                            & "SERIAL_NO" _
                        , False)

                        'SQLパラメータセット
                        Call setSqlParam(db, Enum_SqlParamIndex.sqlUpdMngInfo, False, datMngStatus)
                        'データ更新実行
                        Call .execNonQuery(False)

                        '貸出情報更新
                        Call .setSQL(" " _
                            & "UPDATE LTI_LENDINFO" _
                            & " SET" _
                            & " BACK_DT=@BACK_DT" _
                            & " ,BACKCLERK_CD=NULL" _
                            & " ,PERSONOFBACK_CD=NULL" _
                            & " ,PERSONOFBACK_NM=NULL" _
                            & " ,LASTUPDUSER_CD=@LASTUPDUSER_CD" _
                            & " ,LASTUPD_DT=@LASTUPD_DT" _
                            & " WHERE" _
                            & " PATIENT_NO" _
                            & " =@" _
                            & "PATIENTNO" _
                            & " AND MNGITEM_CD" _
                            & " =@" _
                            & "MNGITEM_CD" _
                            & " AND SERIAL_NO" _
                            & " =@" _
                            & "SERIAL_NO" _
                            & " AND LENDSERIAL_NO" _
                            & " =@" _
                            & "LENDSERIAL_NO" _
                        , False)

                        'SQLパラメータセット
                        Call setSqlParam(db, Enum_SqlParamIndex.sqlUpdLendInfo_HenkyakuTorikesi, True)
                        'データ更新実行
                        Call .execNonQuery(False)

                        ' chkFindMngInfo_SelLock has already appended a pExeFlg "5" entry for the
                        ' status change. Together with this pExeFlg "6" entry, a successful cancel
                        ' leaves two entries in retArData, one for the item status and one for the
                        ' lend row.
                        retData.PATIENT_NO = pValuePatientNo
                        retData.MNGITEM_CD = pValueMngItemCd
                        retData.SERIAL_NO = CInt(pValueSerialNo)
                        retData.arLendSerialNo.Add(pValueLendSerialNo)

                        'LendDataを追加
                        retData.arLendData.Add(New XSP.datLTI_LENDINFO_OneRec())
                        ' The lend record sent back has BACK_DT at MinValue and empty returner
                        ' fields, matching the values just cleared in the database.
                        With CType(retData.arLendData(retData.arLendData.Count - 1), XSP.datLTI_LENDINFO_OneRec)
                            '管理物情報キー
                            .PATIENT_NO = pValuePatientNo
                            .MNGITEM_CD = pValueMngItemCd
                            .SERIAL_NO = CInt(pValueSerialNo)
                            '貸出情報キー
                            .LENDSERIAL_NO = CInt(pValueLendSerialNo)
                            '絞込み条件（最新返却情報を取得するため、明示的にクリア）
                            .BACK_DT = DateTime.MinValue
                            .PERSONOFBACK_CD = Nothing
                            .BACKCLERK_CD = Nothing
                        End With
                        retBoolData.pArMngItem.Add(retData.Copy)
                        retBoolData.pExeFlg = CStr(6)
                        retArData.Add(retBoolData.Copy)

                        ' retStrExeFlg is set to UPDATE directly. FuncHenkyakuTorikesi then calls
                        ' EndProc with UPDATE, which leaves it unchanged.
                        retStrExeFlg = frmBase.Enum_FormReturn.UPDATE

                        BackRepaintFlg = True
                        'トランザクション確定
                        Call .ctlTran(1, False)

                    Catch ex As Exception
                        If .statTran Then
                            'ロールバック
                            Call .ctlTran(2, False)
                        End If

                        Throw
                    End Try
                End With
            End Using

            Return True

        Catch ex As Exception
            Throw
        Finally
            flag = Nothing
            datMngStatus = Nothing
        End Try
    End Function
#End Region

#Region "管理物レコード存在チェック（レコードロックでの確認も行う）"
    ''' <summary>
    ''' Reads the managed item row with the same NOWAIT update lock as the lend check, on the
    ''' caller's connection. For each row found, it adds an item to one pExeFlg "5" result, carrying
    ''' the key, a copy of the new status and the slip code shown in lbl011. That result is added to
    ''' retArData before any write is made. With no row, it reports, records PG_EXE_DELETE and
    ''' closes the form.
    ''' </summary>
    Private Function chkFindMngInfo_SelLock(ByRef db As XCM.clsDB, ByVal datStatus As XSP.datLTM_MNGITEMMNGSTATUS_Kbn) As Boolean
        log(clsSysMst.logLevel.logDBG, "chkFindMngInfo_SelLock", "管理物レコード存在チェック（レコードロックでの確認も行う） START")

        Dim list As ArrayList = Nothing
        Dim flag As Boolean = False
        Dim retData As clsPRINELIN010 = Nothing
        Dim retBoolData As clsPRINELIN010_FLG = Nothing

        Try
            list = New ArrayList
            retData = New clsPRINELIN010()
            retBoolData = New clsPRINELIN010_FLG()
            With db
                'SQL文設定
                .setSQL(" " _
                    & "SELECT PATIENT_NO , MNGITEM_CD , " _
                    & " SERIAL_NO , DIV1_CD , DIV2_CD , " _
                    & " FIRSTRECEIVING_DT ,LASTRECEIVING_DT , RECIPIENT_CD , " _
                    & " KEEPLCT_CD , MNGSTATUS_CD , REMARKS , " _
                    & " DATE1 , DATE2 , " _
                    & " DOCTOR_CD , " _
                    & " MNGITEMCMB1 , MNGITEMCMB2 , " _
                    & " MNGITEMTEXT1 , MNGITEMTEXT2 , " _
                    & " MNGITEMCHK1 , MNGITEMCHK2 , MNGITEMCHK3 , MNGITEMCHK4, " _
                    & " VOLUMEKEY , " _
                    & " LASTUPDUSER_CD , LASTUPD_DT  " _
                    & " FROM LTI_MNGITEMINFO  WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
                    & " WHERE " _
                    & " PATIENT_NO =  @" _
                    & "PATIENTNO" _
                    & " AND MNGITEM_CD = @MNGITEM_CD" _
                    & " AND SERIAL_NO =@SERIAL_NO" _
                , False)

                'SQLパラメータセット
                Call setSqlParam(db, Enum_SqlParamIndex.sqlTblMngInfo_Lock)
                'データ取得実行
                Call .execQuery(GetType(datPRINELIN010F080_MngInfo_Lock), list, True)
            End With

            If list.Count > 0 Then
                ' retData is reused on each pass, and each pass adds a Copy of it, so one result
                ' can hold several items.
                For Each tmpInfo As datPRINELIN010F080_MngInfo_Lock In list
                    '管理物情報更新処理向けにデータコピー
                    retBoolData.pExeFlg = CStr(5)

                    retData.PATIENT_NO = tmpInfo.PATIENT_NO
                    retData.MNGITEM_CD = tmpInfo.MNGITEM_CD
                    retData.SERIAL_NO = tmpInfo.SERIAL_NO
                    retData.datLTM_MNGITEMMNGSTATUS = datStatus.Copy
                    retData.SLIP_CD = lbl011PRINELIN010F080.Text
                    retBoolData.pArMngItem.Add(retData.Copy)
                Next
                retArData.Add(retBoolData.Copy)                 'コピーした配列を追加
                flag = True
            Else
                ' A missing item is reported as in Load, with PG_EXE_DELETE, and the form closes.
                Call showMsg("E0003", New String() {"管理物が存在しない", "返却取消", "診療科一覧を再度開き直して、処理を行ってください。"})

                retBoolData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE

                retData.PATIENT_NO = pValuePatientNo
                retData.MNGITEM_CD = pValueMngItemCd
                retData.SERIAL_NO = CInt(pValueSerialNo)

                retBoolData.pArMngItem.Add(retData.Copy)
                retArData.Add(retBoolData.Copy)

                BackRepaintFlg = True
                Call Me.EndProc(frmBase.Enum_FormReturn.UPDATE)
            End If

        Catch ex As Exception
            Throw
        Finally
            If Not retData Is Nothing Then
                retData.Dispose()
            End If
            If Not retBoolData Is Nothing Then
                retBoolData.Dispose()
            End If
            retData = Nothing
            retBoolData = Nothing
            list = Nothing
        End Try

        Return flag
    End Function
#End Region

#Region "終了処理"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     終了処理 </summary>
    ''' <param name="pReturnValue">呼出元に返す戻り値</param>
    ''' <remarks>
    '''     フォームの戻り値を指定するため、終了処理は必ずこの関数を経由して実行すること。
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Sub EndProc(ByVal pReturnValue As XCM.frmBase.Enum_FormReturn)
        ' Decides retStrExeFlg before Close raises FormClosing, which reads it. A BACK request
        ' never replaces a stored UPDATE: after a successful return cancel has set UPDATE, a later
        ' BACK still reports UPDATE. Any other value is stored as given.
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            '２回目以降、戻り値が変わるケース
            If pReturnValue = frmBase.Enum_FormReturn.BACK AndAlso retStrExeFlg <> frmBase.Enum_FormReturn.UPDATE Then
                retStrExeFlg = pReturnValue
            ElseIf pReturnValue = frmBase.Enum_FormReturn.BACK AndAlso retStrExeFlg = frmBase.Enum_FormReturn.UPDATE Then
                '何もしない
            Else
                '始めて戻り値を設定するケース
                retStrExeFlg = pReturnValue
            End If

            '自動検証機能を無効に設定（自動検証で不要な再描画されるのを防ぐ為）
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            ' Close raises FormClosing, whose Finally clears the key fields, and each caller stops
            ' its action after calling EndProc.
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#Region "貸出情報MAX連番の取得"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     貸し出し情報の登録の通番を取得します。（該当患者に同一管理物の登録がある場合、該当貸出情報の最大連番を返却）
    ''' </summary>
    ''' <returns>該当の管理番号別の最大シリアル番号（該当データなしの場合-1）</returns>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Private Function getMaxLendInfo() As Integer
        ' Gets the highest LENDSERIAL_NO for this patient, item code and serial by ordering
        ' descending and taking TOP 1. sqlChkLendInfo leaves out the lend serial filter, so every
        ' lend of the item is considered. Returns -1 when the item has no lend rows.
        log(clsSysMst.logLevel.logDBG, "getMaxLendInfo", "貸出情報MAX連番取得 START")

        Dim datWork As ArrayList = Nothing
        Dim retVal As Integer

        Try
            '作業用DataSet生成
            datWork = New ArrayList()

            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    '同一管理物最新レコード取得
                    Call .setSQL(" " _
                    & "SELECT TOP 1 LENDSERIAL_NO FROM LTI_LENDINFO" _
                    & " WHERE PATIENT_NO =@" & "PATIENTNO" _
                    & " AND MNGITEM_CD =@" & "MNGITEM_CD" _
                    & " AND SERIAL_NO =@" & "SERIAL_NO" _
                    & " ORDER BY LENDSERIAL_NO DESC" _
                    , False)

                    'SQLパラメータセット
                    Call setSqlParam(db, Enum_SqlParamIndex.sqlChkLendInfo)
                    '全件登録データ取得実行
                    Call .execQuery(GetType(datPRINELIN010F080_ChkLendInfo), datWork, True)
                End With
            End Using

            If Not datWork Is Nothing AndAlso 0 < datWork.Count Then
                retVal = DirectCast(datWork(0), datPRINELIN010F080_ChkLendInfo).LENDSERIAL_NO

            Else
                retVal = -1
            End If

            Return retVal

        Catch ex As Exception
            Throw
        Finally

            datWork = Nothing
        End Try
    End Function
#End Region

#Region "画面描画"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     管理音の管理物情報および、貸出情報を取得し、画面を再描画します。
    ''' </summary>
    ''' <remarks>
    '''  検索後の画面初期表示、検索、新規入力、登録（更新追加）、更新、削除後に実行されます。
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Public Overrides Sub repaint()
        ' Fills the form from three sources: the lend free item master for the optional field
        ' titles, the patient and item records passed in, and the lend row from getLendInfo. An
        ' empty title hides that free field's caption and value labels, and a missing master hides
        ' all twelve free-field controls. Dates equal to DateTime.MinValue are not written to
        ' their labels. It also stores the status fixed codes that chkData uses.
        log(clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")

        Dim retLendFreeItemOneRec As XSP.datLTM_LENDFREEITEMOneRec = Nothing
        Dim retLendInfo As datPRINELIN010F080_LendInfo = Nothing

        Try

            '貸し出し設定の取得
            retLendFreeItemOneRec = cliPRINELIN_LENDFREEITEM.getLendFreeItemOneRec()


            '貸し出し設定に情報がある場合、表示
            If Not retLendFreeItemOneRec Is Nothing Then

                '貸出フリー項目コンボボックス名称設定
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDCMB1TITLE_NM) Then
                    ' Combo 1 has a caption label and two value labels (code and name), and all
                    ' three are hidden together. Combo 2 below is handled the same way.
                    lbl031PRINELIN010F080.Visible = False
                    lbl032PRINELIN010F080.Visible = False
                    lbl033PRINELIN010F080.Visible = False
                Else
                    lbl031PRINELIN010F080.Text = retLendFreeItemOneRec.LENDCMB1TITLE_NM
                End If
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDTEXT1TITLE_NM) Then
                    lbl034PRINELIN010F080.Visible = False
                    lbl035PRINELIN010F080.Visible = False
                Else
                    lbl034PRINELIN010F080.Text = retLendFreeItemOneRec.LENDTEXT1TITLE_NM
                End If
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDCHK1TITLE_NM) Then
                    chk036PRINELIN010F080.Visible = False
                Else
                    chk036PRINELIN010F080.Text = retLendFreeItemOneRec.LENDCHK1TITLE_NM
                End If
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDCMB2TITLE_NM) Then
                    lbl037PRINELIN010F080.Visible = False
                    lbl038PRINELIN010F080.Visible = False
                    lbl039PRINELIN010F080.Visible = False
                Else
                    lbl037PRINELIN010F080.Text = retLendFreeItemOneRec.LENDCMB2TITLE_NM
                End If
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDTEXT2TITLE_NM) Then
                    lbl040PRINELIN010F080.Visible = False
                    lbl041PRINELIN010F080.Visible = False
                Else
                    lbl040PRINELIN010F080.Text = retLendFreeItemOneRec.LENDTEXT2TITLE_NM
                End If
                If String.IsNullOrEmpty(retLendFreeItemOneRec.LENDCHK2TITLE_NM) Then
                    chk042PRINELIN010F080.Visible = False
                Else
                    chk042PRINELIN010F080.Text = retLendFreeItemOneRec.LENDCHK2TITLE_NM
                End If
            Else
                lbl031PRINELIN010F080.Visible = False
                lbl032PRINELIN010F080.Visible = False
                lbl033PRINELIN010F080.Visible = False
                lbl034PRINELIN010F080.Visible = False
                lbl035PRINELIN010F080.Visible = False
                chk036PRINELIN010F080.Visible = False
                lbl037PRINELIN010F080.Visible = False
                lbl038PRINELIN010F080.Visible = False
                lbl039PRINELIN010F080.Visible = False
                lbl040PRINELIN010F080.Visible = False
                lbl041PRINELIN010F080.Visible = False
                chk042PRINELIN010F080.Visible = False
            End If

            ' 患者番号と患者氏名
            btn002PRINELIN010F080.Text = pValuePatientNo
            ' The patient name comes from the record passed in, and no query is made here.
            If Not datPRINELIN_BASICINFO Is Nothing Then
                lbl003PRINELIN010F080.Text = datPRINELIN_BASICINFO.PATIENT_NM
            Else
                lbl003PRINELIN010F080.Text = ""
            End If

            ' 管理物名称
            If Not datPRINELIN_MNGITEM Is Nothing Then

                With datPRINELIN_MNGITEM
                    lbl004PRINELIN010F080.Text = .MNGITEM_NM         ' 管理物名称
                    ' The division and history labels are shown only when the item record has a
                    ' title for them. Nothing in this class sets Visible back to True, so a label
                    ' hidden here stays hidden.
                    If Not String.IsNullOrEmpty(.DIV1TITLE) Then
                        lbl005PRINELIN010F080.Text = .DIV1_NM  ' 区分1
                    Else
                        lbl005PRINELIN010F080.Visible = False ' 区分1
                    End If
                    If Not String.IsNullOrEmpty(.DIV2TITLE) Then
                        lbl006PRINELIN010F080.Text = .DIV2_NM  ' 区分2
                    Else
                        lbl006PRINELIN010F080.Visible = False ' 区分2
                    End If

                    If Not String.IsNullOrEmpty(.BYOREKITITLE) Then
                        lbl008PRINELIN010F080.Text = .BYOREKI_NO
                    Else
                        lbl008PRINELIN010F080.Visible = False ' 病歴名称
                    End If

                End With
            Else
                lbl004PRINELIN010F080.Text = ""         ' 管理物名称
                lbl005PRINELIN010F080.Visible = False   ' 区分1
                lbl006PRINELIN010F080.Visible = False   ' 区分2
                lbl007PRINELIN010F080.Visible = False   ' 病歴名称
                lbl008PRINELIN010F080.Visible = False   ' 病歴名称
            End If
            ' The lend row is read fresh on each repaint, so the values shown reflect the database
            ' at that moment.
            retLendInfo = getLendInfo()

            ' 貸し出し情報
            If Not retLendInfo Is Nothing Then
                With retLendInfo

                    lbl011PRINELIN010F080.Text = .SLIP_CD             ' 伝票コード

                    ' MinValue stands for an unset date, so such a date leaves its label unchanged
                    ' instead of showing a year-one date.
                    If Not .ISSUE_DT.Equals(System.DateTime.MinValue) Then
                        lbl019PRINELIN010F080.Text = .ISSUE_DT.ToString("yyyy/MM/dd")     ' 発行日
                    End If
                    lbl021PRINELIN010F080.Text = .BORROWER_CD       ' 借用者コード
                    lbl022PRINELIN010F080.Text = .BORROWER_NM        '   借用者名
                    lbl016PRINELIN010F080.Text = .LENDAIM_CD         '   貸出目的コード
                    lbl017PRINELIN010F080.Text = .LENDAIM_NM         ' 貸出目的
                    If Not .EXPECTBACK_DT.Equals(System.DateTime.MinValue) Then
                        lbl027PRINELIN010F080.Text = .EXPECTBACK_DT.ToString("yyyy/MM/dd") ' 返却予定日
                    End If
                    lbl029PRINELIN010F080.Text = .TAKER_CD           ' 帯出者コード
                    lbl030PRINELIN010F080.Text = .TAKER_NM           '   帯出者名
                    lbl024PRINELIN010F080.Text = .LCT_CD             ' 貸出場所コード
                    lbl025PRINELIN010F080.Text = .LCT_NM             '   貸出場所名

                    ' The return date control is set only for a stored date. Otherwise it keeps
                    ' its current value, which chkData later requires to be set for an update.
                    If Not .BACK_DT.Equals(System.DateTime.MinValue) Then
                        dte047PRINELIN010F080.DateValue = .BACK_DT   ' 返却日
                    End If
                    lbl049PRINELIN010F080.Text = .PERSONOFBACK_CD
                    lbl050PRINELIN010F080.Text = .PERSONOFBACK_NM

                    lbl013PRINELIN010F080.Text = .LENDCLERK_CD       ' 取扱者コード
                    lbl014PRINELIN010F080.Text = .LENDCLERK_NM       '   取扱者名
                    lbl032PRINELIN010F080.Text = .LENDCMB1           ' コンボ区分値 
                    lbl033PRINELIN010F080.Text = .CMBCNT_NM1         '   コンボ項目名
                    lbl035PRINELIN010F080.Text = .LENDTEXT1          ' テキスト
                    ' The check box is ticked only when the stored value is the string "-1". Any
                    ' other value, empty included, leaves it clear.
                    chk036PRINELIN010F080.Checked = CBool(IIf(.LENDCHK1 = CStr(-1), True, False))    '   チェックボックス
                    lbl052PRINELIN010F080.Text = .BACKCLERK_CD       ' 返却取扱者コード
                    lbl053PRINELIN010F080.Text = .BACKCLERK_NM       '   返却取扱者名
                    lbl038PRINELIN010F080.Text = .LENDCMB2           ' コンボ区分値 
                    lbl039PRINELIN010F080.Text = .CMBCNT_NM2         '   コンボ項目名
                    lbl041PRINELIN010F080.Text = .LENDTEXT2          ' テキスト
                    chk042PRINELIN010F080.Checked = CBool(IIf(.LENDCHK2 = CStr(-1), True, False))    '   チェックボックス
                    lbl044PRINELIN010F080.Text = .REMARKS            ' 連絡事項  

                    '貸出不可管理状況フラグセット
                    strKoteiCd1 = .FIXED_CD1
                    strKoteiCd2 = .FIXED_CD2

                End With
            Else

                ' With no lend row, every value label is cleared and the return date is reset to
                ' MinValue, so chkData's required-date check fails if an update is attempted.
                ' strKoteiCd1 and strKoteiCd2 keep their previous values.
                lbl019PRINELIN010F080.Text = ""  ' 発行日
                lbl022PRINELIN010F080.Text = ""  ' 借用者名

                lbl016PRINELIN010F080.Text = ""  ' 貸出目的コード
                lbl017PRINELIN010F080.Text = ""  ' 貸出目的
                lbl027PRINELIN010F080.Text = ""  ' 返却予定日

                lbl030PRINELIN010F080.Text = ""  ' 帯出者名
                lbl024PRINELIN010F080.Text = ""  ' 貸出場所コード
                lbl025PRINELIN010F080.Text = ""  ' 貸出場所

                dte047PRINELIN010F080.DateValue = DateTime.MinValue  ' 返却日
                lbl014PRINELIN010F080.Text = ""  ' 取扱者名

                lbl032PRINELIN010F080.Text = ""  ' コンボ区分値 
                lbl033PRINELIN010F080.Text = ""  ' コンボ項目名

                lbl035PRINELIN010F080.Text = ""  ' テキスト
                chk036PRINELIN010F080.Checked = False  ' チェックボックス
                lbl053PRINELIN010F080.Text = ""  ' 返却取扱者名
                lbl038PRINELIN010F080.Text = ""  ' コンボ区分値 
                lbl039PRINELIN010F080.Text = ""  ' コンボ項目名

                lbl041PRINELIN010F080.Text = ""  ' テキスト
                chk042PRINELIN010F080.Checked = False  ' チェックボックス
                lbl044PRINELIN010F080.Text = ""  ' 連絡事項  

                lbl011PRINELIN010F080.Text = ""  ' 伝票コード
                lbl013PRINELIN010F080.Text = ""  ' 取扱者コード
                lbl021PRINELIN010F080.Text = ""  ' 借用者コード
                lbl029PRINELIN010F080.Text = ""  ' 帯出者コード
                lbl049PRINELIN010F080.Text = ""  ' 返却者コード
                lbl052PRINELIN010F080.Text = ""  ' 返却取扱者コード

            End If

            ' In reference mode the return date is locked and the three action buttons are hidden,
            ' leaving only closing and the patient button. F5 and F7 check eIns themselves.
            If pValueMode = Enum_PRINELIN010F080_Show.eReference Then
                lbl046PRINELIN010F080.ForeColor = CR_DEFAULTFORECOLOR
                dte047PRINELIN010F080.CanInput = False
                btn004PRINELIN000F010.Visible = False
                btn005PRINELIN000F010.Visible = False
                btn006PRINELIN000F010.Visible = False
            End If


        Catch ex As Exception

            Throw
        End Try


    End Sub
#End Region

#Region "F12キー押下時に実行される関数"
    ''' <summary>
    ''' Behaves like the end button: it closes with BACK, which keeps an UPDATE already stored.
    ''' Errors go to ErrorProc.
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キーイベント START")

        Try
            '終了ボタン押下処理へ
            EndProc(frmBase.Enum_FormReturn.BACK)

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Function
#End Region

#Region "F7キー押下時に実行される関数"
    ''' <summary>
    ''' Runs the update only in eIns, matching the update button hidden in reference mode. Errors
    ''' are shown by ErrorProc rather than passed up.
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F7KeyProc", "F7キーイベント START")

        Try
            '起動モード
            If pValueMode = Enum_PRINELIN010F080_Show.eIns Then
                '更新ボタン
                FuncUpd()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Function
#End Region

#Region "F5キー押下時に実行される関数"
    ''' <summary>
    ''' Runs the delete only in eIns, matching the delete button hidden in reference mode.
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F5KeyProc", "F5キークリック START")

        Try
            '起動モード
            If pValueMode = Enum_PRINELIN010F080_Show.eIns Then
                '削除ボタン
                FuncDel()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Function
#End Region

#Region "フォーム復帰時受取用関数"
    ''' -----------------------------------------------------------------------
    ''' <summary>
    '''     フォーム復帰時に親フォームが当関数を呼び出すので、オーバーライドして
    '''     戻り値を受け取る処理を実装する </summary>
    ''' <param name="ret">戻り値</param>
    ''' <param name="de">戻り値個別データ</param>
    ''' <remarks>
    '''     副フォームから復帰時の戻り値を受け取る場合、親フォーム側でオーバーライドする必要がある。
    ''' </remarks>
    ''' -----------------------------------------------------------------------
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        ' Handles the result of the patient selection sub form. The sub form's return value is
        ' adopted unless UPDATE is already stored. A clsXSP000F030 result with pExeMode other than
        ' "0" becomes a result for the parent. Mode "3" records pExeFlg "0" and closes this form
        ' with UPDATE at the end. Mode "2" records pExeFlg "3", reloads the patient record and
        ' shows its number and name. The sub form is disposed for that key in every case.
        log(clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")
        Dim iIndex As Integer = -1
        Dim retBoolData As clsPRINELIN010_FLG = Nothing
        Dim retData As clsPRINELIN010 = Nothing
        Dim flg As Boolean = False
        Dim bolTmp As Boolean = False

        Try

            Select Case de.Key

                Case CST_SHOW_XSP070F010

                    If retStrExeFlg <> frmBase.Enum_FormReturn.UPDATE Then
                        retStrExeFlg = ret
                    End If

                    ' A Nothing value, a value of another type or pExeMode "0" records nothing,
                    ' and only the return value is kept.
                    If Not de.Value Is Nothing AndAlso TypeOf de.Value Is XSP.clsXSP000F030 AndAlso CType(de.Value, XSP.clsXSP000F030).pExeMode <> CStr(0) Then

                        retData = New clsPRINELIN010()
                        retBoolData = New clsPRINELIN010_FLG()

                        retData.PATIENT_NO = CType(de.Value, XSP.clsXSP000F030).pPatientNo
                        Select Case CType(de.Value, XSP.clsXSP000F030).pExeMode
                            Case CStr(3)
                                retBoolData.pExeFlg = CStr(0)
                                flg = True

                            Case CStr(2)
                                bolTmp = True
                                retBoolData.pExeFlg = CStr(3)
                                ' The new record replaces datPRINELIN_BASICINFO and is shown
                                ' directly in the patient button and the name label.
                                retData.datPATIENT = cliXTI_BASICINFO.getPatientOneRec(CType(de.Value, XSP.clsXSP000F030).pPatientNo)
                                datPRINELIN_BASICINFO = retData.datPATIENT.Copy
                                btn002PRINELIN010F080.Text = retData.datPATIENT.PATIENT_NO
                                lbl003PRINELIN010F080.Text = retData.datPATIENT.PATIENT_NM
                        End Select
                        retBoolData.pArMngItem.Add(retData.Copy)
                        ' Looks for an existing retArData entry with the same pExeFlg. For
                        ' example, if the user picks a patient twice, the second mode "2" result
                        ' finds the first pExeFlg "3" entry and replaces the patient on its first
                        ' item instead of adding a second entry.
                        For intCnt As Integer = 0 To retArData.Count - 1
                            If retBoolData.pExeFlg = CType(retArData(intCnt), clsPRINELIN010_FLG).pExeFlg Then
                                iIndex = intCnt
                                Exit For
                            End If
                        Next
                        If iIndex <> -1 Then
                            If bolTmp Then
                                CType(CType(retArData(iIndex), clsPRINELIN010_FLG).pArMngItem(0), clsPRINELIN010).datPATIENT = retData.datPATIENT.Copy
                            Else
                                ' For other flags, the new items are added to the existing entry,
                                ' so repeated results build up under one pExeFlg.
                                For Each tmp As clsPRINELIN010 In retBoolData.pArMngItem
                                    CType(retArData(iIndex), clsPRINELIN010_FLG).pArMngItem.Add(tmp.Copy)
                                Next
                            End If
                            iIndex = -1
                        Else
                            ' With no matching entry, the new result is appended as its own entry.
                            retArData.Add(retBoolData.Copy)
                        End If
                    End If

            End Select

            Select Case de.Key

                Case CST_SHOW_XSP070F010
                    If Not fXSP070F010 Is Nothing Then
                        fXSP070F010.Dispose()
                        fXSP070F010 = Nothing
                    End If

            End Select
            ' The close happens last, after the merge and after the sub form is disposed.
            If (flg) Then
                Call EndProc(frmBase.Enum_FormReturn.UPDATE)
            End If

        Catch ex As Exception
            Throw

        Finally

            If Not retData Is Nothing Then
                retData.Dispose()
            End If
            If Not retBoolData Is Nothing Then
                retBoolData.Dispose()
            End If
            iIndex = Nothing
            retBoolData = Nothing
            retData = Nothing

        End Try

    End Sub
#End Region

End Class
