' Handles what comes back when a child screen closes. It first disposes the child form that
' returned, then merges that screen's result into the shared retArData list and the shared
' retStrExeFlg, and finally decides whether this screen ends. PRINELIN010F030, 060 and 070 send an
' ArrayList of clsPRINELIN010_FLG records. Each record is merged into the first retArData entry
' with the same pExeFlg, or appended as a copy if there is none. A pick from XSP070F010 is first
' built into one such record. A pick from XSP170F010 instead starts the patient through
' updStartStatus and repaints the grid.
Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "内部定数定義"
#End Region

#Region "画面間のデータ引渡し用定義"
    '----------------------------------
    ' デリゲートを利用した値の設定
    '----------------------------------

    Public Enum Enum_PRINELIN010F050_Mode
        ''' <summary>
        ''' rcvData compares pValueMode with eSansyou: a CLOSE return from XSP170F010 in that mode
        ''' ends this screen as well.
        ''' </summary>
        eBunsatu
        eSansyou
    End Enum

#End Region

#Region "内部変数定義"

#End Region

#Region "コントロール定義"
#End Region

#Region "SQL用定数"
    ''' <summary>
    ''' Indices start at 1 and the later members follow as 2, 3 and 4.
    ''' </summary>
    Private Enum Enum_SqlIdx As Integer
        sqlSel_MngInfo = 1
        sqlSel_LendInfo
        sqlSel_LendInfo_BackDt_Find
        sqlSEl_MngInfo_Latest
    End Enum
#End Region

#Region "画面遷移から戻ってきたときの処理(overrides)"
    ''' <summary>
    ''' The ret and de parameters come from the closed screen: de.Key holds that screen's ID
    ''' constant and de.Value holds its payload, whose type depends on the key. ret is the screen's
    ''' return code.
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)

        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")

        ' -1 means no retArData entry with a matching pExeFlg was found. After a merge it is reset
        ' to -1 so the next record searches again.
        Dim intIdxDtl_Upd As Integer = -1
        Dim clsADDInfo As clsPRINELIN010 = Nothing
        Dim clsAddInfoFlg As clsPRINELIN010_FLG = Nothing
        Dim blnExitFlg As Boolean = False
        ' These flags are set while records are scanned and are never cleared inside the loop.
        ' Once a record sets one, it stays set for every later record in the same list.
        Dim blnNewPatient As Boolean = False
        Dim blnAddData As Boolean = False
        Dim blnNewMngItm As Boolean = False

        Try
#Region "選択画面関連のインスタンス破棄"
            ' The payload travels in de and not in the form, so the returning form is disposed and
            ' its field cleared before the result is read. Keys not listed here leave every form
            ' field as it is.
            Select Case de.Key
                '------------------------------------------------------
                '前頁引渡:PRINELIN010F030<-PRINELIN010F050 修正、追加、利用者
                '------------------------------------------------------
                Case CST_SHOW_PRINELIN010F030_ID
                    If Not fPRINELIN010F030 Is Nothing Then
                        fPRINELIN010F030.Dispose()
                        fPRINELIN010F030 = Nothing
                    End If

                    '------------------------------------------------------
                    '前頁引渡:PRINELIN010F070<-PRINELIN010F050 次回検診予定日の設定
                    '------------------------------------------------------
                Case CST_SHOW_PRINELIN010F070_ID
                    If Not fPRINELIN010F070 Is Nothing Then
                        fPRINELIN010F070.Dispose()
                        fPRINELIN010F070 = Nothing
                    End If
                    '------------------------------------------------------
                    '実行結果なし:患者選択呼出(XSN)
                    '------------------------------------------------------
                Case CST_SHOW_XSP070F010_ID
                    If Not fXSP070F010 Is Nothing Then
                        fXSP070F010.Dispose()
                        fXSP070F010 = Nothing
                    End If
                    '------------------------------------------------------
                    '実行結果なし:患者選択呼出(PRINELIN)
                    '------------------------------------------------------
                Case CST_SHOW_PRINELIN010F060_ID
                    If Not fPRINELIN010F060 Is Nothing Then
                        fPRINELIN010F060.Dispose()
                        fPRINELIN010F060 = Nothing
                    End If

                    '------------------------------------------------------
                    '実行結果なし:患者選択呼出(XST)
                    '------------------------------------------------------
                Case CST_SHOW_XSP170F010_ID
                    If Not fXSP170F010 Is Nothing Then
                        fXSP170F010.Dispose()
                        fXSP170F010 = Nothing
                    End If
                    '------------------------------------------------------
                    '実行結果なし:患者選択呼出(XSB)
                    '------------------------------------------------------
                Case CST_SHOW_XSP040F010_ID
                    If Not fXSP040F010 Is Nothing Then
                        fXSP040F010.Dispose()
                        fXSP040F010 = Nothing
                    End If
            End Select
#End Region

#Region " 選択画面からの戻りを処理  "
            '------------------------------------------------------
            '次頁へ画面遷移する前にユーザーが閉じるボタン
            '又は外枠の×ボタンを押下した場合
            '------------------------------------------------------
            Select Case de.Key
                Case CST_SHOW_PRINELIN010F030_ID, CST_SHOW_PRINELIN010F060_ID,
                     CST_SHOW_PRINELIN010F070_ID
                    ' Once any return has stored OK, it stays OK. For example, an OK return
                    ' followed by a CLOSE return still leaves OK, which is later passed to
                    ' EndProc.
                    If retStrExeFlg <> Enum_FormReturn.OK Then
                        retStrExeFlg = ret
                    End If
                    If Not de.Value Is Nothing OrElse TypeOf de.Value Is ArrayList Then

                        Dim oneRec As clsPRINELIN010_FLG

                        For Each oneRec In CType(de.Value, ArrayList)

                            ' Only the first entry whose pExeFlg equals the record's flag is used.
                            ' For example, if the entries hold eAddMng at index 0 and eAddLend at
                            ' index 1, an eAddLend record merges into index 1.
                            For k As Integer = 0 To retArData.Count - 1
                                If oneRec.pExeFlg = CType(retArData(k), clsPRINELIN010_FLG).pExeFlg Then
                                    intIdxDtl_Upd = k
                                    Exit For
                                End If
                            Next
                            '終了フラグ取得
                            If oneRec.pExeFlg = CStr(Enum_FormMode.eDelete) Then
                                blnExitFlg = True
                            End If
                            If oneRec.pExeFlg = CStr(Enum_FormMode.eNewPatient) Then
                                blnNewPatient = True
                                ' The patient record is taken from the first managed item. It is
                                ' copied into datPRINELIN_BASICINFO, and its number and name are
                                ' shown in the header button and label.
                                datPRINELIN_BASICINFO = CType(oneRec.pArMngItem.Item(0), clsPRINELIN010).datPATIENT.Copy()
                                btn002PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NO
                                lbl003PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NM
                            End If
                            If oneRec.pExeFlg = CStr(Enum_FormMode.eAddLend) OrElse oneRec.pExeFlg = CStr(Enum_FormMode.eAddMng) Then
                                blnAddData = True
                            End If

                            If intIdxDtl_Upd <> -1 Then

                                If blnNewPatient = True Then
                                    ' For a new-patient record, only the patient data of the first
                                    ' item of the existing entry is replaced. No items are added.
                                    CType(CType(Me.retArData.Item(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem.Item(0), clsPRINELIN010).datPATIENT = CType(oneRec.pArMngItem.Item(0), clsPRINELIN010).datPATIENT.Copy()
                                ElseIf blnAddData = True Then

                                    '管理アイテムを検索して追加する
                                    For Each oneMngItm As clsPRINELIN010 In oneRec.pArMngItem

                                        ' Here True means an item with the same patient number,
                                        ' item code and serial number already exists. If none
                                        ' matches, the item is appended afterwards.
                                        blnNewMngItm = False

                                        For Each ExistsMngItm As clsPRINELIN010 In CType(Me.retArData(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem
                                            If oneMngItm.PATIENT_NO = ExistsMngItm.PATIENT_NO AndAlso
                                               oneMngItm.MNGITEM_CD = ExistsMngItm.MNGITEM_CD AndAlso
                                               oneMngItm.SERIAL_NO = ExistsMngItm.SERIAL_NO Then
                                                blnNewMngItm = True
                                                ' arLendSerialNo and arLendData are parallel lists
                                                ' read by the same index i. For eAddLend, a serial
                                                ' not yet present adds both the serial and a copy of
                                                ' its lend data. A serial already present replaces
                                                ' the stored lend record with the same
                                                ' LENDSERIAL_NO. For example, existing {3,5} and
                                                ' incoming {5,7} add 7 and refresh the data for 5.
                                                For i As Integer = 0 To oneMngItm.arLendSerialNo.Count - 1
                                                    If oneRec.pExeFlg = CStr(Enum_FormMode.eAddLend) Then
                                                        If ExistsMngItm.arLendSerialNo.Contains(oneMngItm.arLendSerialNo.Item(i)) = False Then
                                                            ExistsMngItm.arLendSerialNo.Add(oneMngItm.arLendSerialNo.Item(i))
                                                            ExistsMngItm.arLendData.Add(CType(oneMngItm.arLendData.Item(i), XSP.datLTI_LENDINFO_OneRec).Copy())
                                                        Else
                                                            Dim datTmp_Lend As XSP.datLTI_LENDINFO_OneRec
                                                            For j As Integer = 0 To ExistsMngItm.arLendData.Count - 1
                                                                datTmp_Lend = CType(oneMngItm.arLendData.Item(i), XSP.datLTI_LENDINFO_OneRec)
                                                                If CType(ExistsMngItm.arLendData.Item(j), XSP.datLTI_LENDINFO_OneRec).LENDSERIAL_NO = datTmp_Lend.LENDSERIAL_NO Then
                                                                    ExistsMngItm.arLendData.Item(j) = datTmp_Lend.Copy()
                                                                End If
                                                                datTmp_Lend = Nothing
                                                            Next
                                                        End If
                                                    Else
                                                        ' For other flags, such as eAddMng, only missing
                                                        ' serial numbers are added and the existing lend
                                                        ' data is left unchanged.
                                                        If ExistsMngItm.arLendSerialNo.Contains(oneMngItm.arLendSerialNo.Item(i)) = False Then
                                                            ExistsMngItm.arLendSerialNo.Add(oneMngItm.arLendSerialNo.Item(i))
                                                        End If
                                                    End If

                                                Next
                                            End If

                                        Next
                                        If blnNewMngItm = False Then
                                            ' A copy is stored, so later changes to the returned
                                            ' list cannot affect retArData.
                                            CType(Me.retArData(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem.Add(oneMngItm.Copy)
                                        End If
                                    Next
                                Else
                                    '管理アイテムを検索して追加する
                                    For Each oneMngItm As clsPRINELIN010 In oneRec.pArMngItem
                                        '追加
                                        CType(Me.retArData(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem.Add(oneMngItm.Copy)
                                    Next
                                End If

                                intIdxDtl_Upd = -1
                            Else
                                ' With no entry for this flag, the whole record is appended as a
                                ' copy and becomes the merge target for later records with the
                                ' same flag.
                                Me.retArData.Add(oneRec.Copy)
                            End If
                        Next
                    End If

                    '------------------------------------------------------
                    '前頁で選択された患者を取得
                    '------------------------------------------------------
                Case CST_SHOW_XSP070F010_ID
                    If retStrExeFlg <> Enum_FormReturn.OK Then
                        retStrExeFlg = ret
                    End If
                    If Not de.Value Is Nothing AndAlso TypeOf de.Value Is XSP.clsXSP000F030 Then
                        ' A pick closed with eClose adds nothing to retArData. The result flag is
                        ' still updated above.
                        If CType(de.Value, XSP.clsXSP000F030).pExeMode <> CStr(clsXSP000F030.Enum_ExeMode.eClose) Then
                            Dim strMode As String

                            clsADDInfo = New clsPRINELIN010
                            clsAddInfoFlg = New clsPRINELIN010_FLG


                            clsADDInfo.PATIENT_NO = CType(de.Value, XSP.clsXSP000F030).pPatientNo
                            strMode = CType(de.Value, XSP.clsXSP000F030).pExeMode

                            ' The picker's mode is mapped to a different stored flag. eNewPatient
                            ' is stored as eDelete and ends this screen at the exit check below.
                            ' eAddMng is stored as eNewPatient, loads the patient's basic
                            ' information and refreshes the header. For any other mode, pExeFlg is
                            ' not set here.
                            Select Case strMode
                                '患者選択からの場合
                                '新規登録ボタンを押下した場合
                                Case CStr(Enum_FormMode.eNewPatient)
                                    clsAddInfoFlg.pExeFlg = Enum_FormMode.eDelete
                                    blnExitFlg = True
                                Case CStr(Enum_FormMode.eAddMng)
                                    blnNewPatient = True
                                    clsAddInfoFlg.pExeFlg = Enum_FormMode.eNewPatient

                                    '患者の基本情報を取得
                                    clsADDInfo.datPATIENT = cliLNM_BASICINFO.getPatientOneRec(CType(de.Value, XSP.clsXSP000F030).pPatientNo)
                                    datPRINELIN_BASICINFO = clsADDInfo.datPATIENT.Copy
                                    btn002PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NO
                                    lbl003PRINELIN010F050.Text = datPRINELIN_BASICINFO.PATIENT_NM
                            End Select

                            ' The record always holds exactly one item, a copy of clsADDInfo.
                            clsAddInfoFlg.pArMngItem.Add(clsADDInfo.Copy)

                            For k As Integer = 0 To retArData.Count - 1
                                If clsAddInfoFlg.pExeFlg = CType(retArData(k), clsPRINELIN010_FLG).pExeFlg Then
                                    intIdxDtl_Upd = k
                                    Exit For
                                End If
                            Next
                            If intIdxDtl_Upd <> -1 Then
                                If blnNewPatient = True Then
                                    ' An existing new-patient entry only has the patient data of
                                    ' its first item replaced.
                                    CType(CType(Me.retArData.Item(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem.Item(0), clsPRINELIN010).datPATIENT = clsADDInfo.datPATIENT.Copy()
                                Else
                                    For Each oneMngItm As clsPRINELIN010 In clsAddInfoFlg.pArMngItem
                                        '追加
                                        CType(Me.retArData(intIdxDtl_Upd), clsPRINELIN010_FLG).pArMngItem.Add(oneMngItm.Copy)
                                    Next
                                End If
                                intIdxDtl_Upd = -1
                            Else
                                ' Copies are stored because Finally disposes clsADDInfo and
                                ' clsAddInfoFlg when this method leaves.
                                Me.retArData.Add(clsAddInfoFlg.Copy)
                            End If
                        End If
                    End If

                Case CST_SHOW_XSP170F010_ID
                    If retStrExeFlg <> Enum_FormReturn.OK Then
                        retStrExeFlg = ret
                    End If

                    ' Only an OK return carrying a basic-info record starts the patient. Any other
                    ' payload just updates the result flag.
                    If ret = Enum_FormReturn.OK AndAlso
                        Not de.Value Is Nothing AndAlso
                        TypeOf de.Value Is XCM.datXTI_BASICINFO_OneRec Then

                        '-----------------------------------------------------------------------------
                        '一覧データに対して『スタート』を実施していないので、
                        '同時に『スタート』を実行する
                        '-----------------------------------------------------------------------------
                        If Me.updStartStatus(CType(de.Value, XCM.datXTI_BASICINFO_OneRec).PATIENT_NO) = False Then
                            '障害の発生が考えられるため、XSP170(XST呼出患者選択)を表示する
                            Call exeShownXSP170F010()
                            ' Exit Sub still runs Finally, but it skips the exit check at the end
                            ' of the method.
                            Exit Sub
                        End If

                        ' The patient number is set before repaint, and focus then moves to the
                        ' list grid.
                        pValuePatientNo = CType(de.Value, XCM.datXTI_BASICINFO_OneRec).PATIENT_NO
                        Me.repaint()
                        dgv013PRINELIN010F050.Focus()
                        dgv013PRINELIN010F050.Select()
                    ElseIf ret = Enum_FormReturn.CLOSE AndAlso
                           pValueMode = Enum_PRINELIN010F050_Mode.eSansyou Then
                        Call EndProc(Enum_FormReturn.CLOSE)
                    End If

            End Select
#End Region
            Select Case de.Key
                ' A return from PRINELIN010F030 always ends this screen, passing on the accumulated
                ' result flag.
                Case CST_SHOW_PRINELIN010F030_ID
                    '遷移元画面(PRINELIN010F030)で閉じるボタンを押下の場合
                    '画面を終了する
                    Me.EndProc(retStrExeFlg)

            End Select

            ' blnExitFlg is set by an eDelete record from a child screen or by an eNewPatient pick
            ' from XSP070F010. Either case ends this screen with OK. After a PRINELIN010F030
            ' return, this follows the EndProc call above.
            If blnExitFlg = True Then
                Me.EndProc(Enum_FormReturn.OK)
                Exit Sub
            End If

        Catch ex As Exception
            ' The exception is rethrown unchanged, and Finally still disposes the working objects
            ' first.
            Throw
        Finally
            ' Only the two objects built for an XSP070F010 pick are disposed here. Everything
            ' stored in retArData is a copy, so it is not affected.
            If Not clsADDInfo Is Nothing Then
                clsADDInfo.Dispose()
            End If
            If Not clsAddInfoFlg Is Nothing Then
                clsAddInfoFlg.Dispose()
            End If
            intIdxDtl_Upd = 0
            clsADDInfo = Nothing
            clsAddInfoFlg = Nothing
        End Try

    End Sub
#End Region

End Class
