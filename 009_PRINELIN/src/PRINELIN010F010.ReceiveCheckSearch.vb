' Gives the receive (受領) side of the screen its validation checks and its search query, all
' working on the same grid, dgv420PRINELIN010F010. chkRcvIchiran walks the selected grid rows and
' queues any problems through addPRINELIN_ErrList. When group grp421 is disabled it hands over to
' ChkRcvFixCode instead, and in both cases the result depends only on getPRINELIN_ErrCount over
' that shared list. getRcv builds one SQL string for one of three search modes, binds the
' parameters that same mode introduced, and returns the filled table after setPrimaryKeyMngInfo.
' The small Get* helpers turn a management item code into its fixed-code status or keep-location
' code and short name.
Option Strict Off
Option Explicit On

Imports XCM
Imports XCM.clsConst
Imports XSP

Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010
#Region "チェック処理"
    ''' <summary>
    ''' （受領）固定コード設定チェック
    ''' </summary>
    Private Function ChkRcvFixCode() As Boolean
        ' Only rows whose selection cell equals the string "-1" are examined; "-1" is the value
        ' getRcv seeds into SELECTED when chk409 is ticked. Each such row asks
        ' cliStatus.getMngItemKbn3 with the row's item code and "1". A returned record without
        ' MNGITEM_CD queues an E0009 error naming the patient, item and both division short names.
        log(clsSysMst.logLevel.logNML, "ChkRcvFixCode", "（受領）固定コード設定チェック")

        Dim rowRes As DataGridViewRow
        Dim ctlDatStatus As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            '実データでチェック
            For Each rowRes In dgv420PRINELIN010F010.Rows
                '選択されている中で
                If rowRes.Cells(COL_RECV_SELECTED).Value = CStr(-1) Then
                    ctlDatStatus = Me.cliStatus.getMngItemKbn3(rowRes.Cells(COL_RECV_MNGITEM_CD).Value, "1")
                    If ctlDatStatus.MNGITEM_CD = Nothing Then
                        addPRINELIN_ErrList("E0009", rowRes.Cells(COL_RECV_PATIENT_NO).Value, rowRes.Cells(COL_RECV_MNGITEM_CD).Value, rowRes.Cells(COL_RECV_DIV1_RNM).Value.ToString, rowRes.Cells(COL_RECV_DIV2_RNM).Value.ToString, "管理状況に固定コード３に１が設定されているデータ", "マスタの見直し", Nothing)
                    End If
                End If
            Next
            ' The count covers the whole shared error list, not just what this loop added, and the
            ' list is not cleared here. Errors queued by earlier code therefore also make this
            ' return False.
            If getPRINELIN_ErrCount() > 0 Then
                Return False
            End If
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' （受領）固定コード３からの管理状況コード取得
    ''' </summary>
    ''' <param name="pMngItemCd">管理事項コード</param>
    ''' <returns>（受領）管理状況コード</returns>
    Private Function GetRcvMngStatusCd(pMngItemCd As String) As String
        ' Uses the same getMngItemKbn3(code, "1") lookup that ChkRcvFixCode validates with. Items
        ' that passed that check therefore yield a status code here, and for other items the
        ' record's MNGSTATUS_CD is passed back as it is.
        log(clsSysMst.logLevel.logNML, "GetRcvMngStatusCd", "（受領）固定コード３からの管理状況コード取得")

        Dim strRet As String = Nothing
        Dim ctlDatRcvStatus As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            ctlDatRcvStatus = Me.cliStatus.getMngItemKbn3(pMngItemCd, "1")
            'データなしも含めReturnしn

            strRet = ctlDatRcvStatus.MNGSTATUS_CD

        Catch ex As Exception
            Throw
        End Try
        Return strRet
    End Function

    ''' <summary>
    ''' （受領）固定コード３からの管理状況略称名取得
    ''' </summary>
    ''' <param name="pMngItemCd">管理事項コード</param>
    ''' <returns>（受領）管理状況略称名</returns>
    Private Function GetRcvMngStatusRnm(pMngItemCd As String) As String
        ' Makes its own separate getMngItemKbn3 call rather than sharing the lookup with
        ' GetRcvMngStatusCd, so fetching both the code and the name costs two round trips.
        log(clsSysMst.logLevel.logNML, "GetRcvMngStatusRnm", "（受領）固定コード３からの管理状況略称名取得")

        Dim strRet As String = Nothing
        Dim ctlDatRcvStatus As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            ctlDatRcvStatus = Me.cliStatus.getMngItemKbn3(pMngItemCd, "1")
            'データなしも含めReturnしn

            strRet = ctlDatRcvStatus.MNGSTATUS_RNM

        Catch ex As Exception
            Throw
        End Try
        Return strRet
    End Function
    ''' <summary>
    ''' （受領）固定コード２からの保管場所コード取得
    ''' </summary>
    ''' <param name="pMngItemCd">管理事項コード</param>
    ''' <returns>（受領）保管場所コード</returns>
    Private Function GetRcvKeepLctCd(pMngItemCd As String) As String
        ' Asks cliKeepLct for the item's keep locations with fixed code 2 and "1", and takes
        ' KEEPLCT_CD from the first row in the order the table returns. Any further matching rows
        ' are ignored.
        log(clsSysMst.logLevel.logNML, "GetRcvKeepLctCd", "（受領）固定コード２からの保管場所コード取得")

        Dim strRet As String = Nothing
        Dim dtbRcvKeepLct As DataTable = Nothing

        Try
            dtbRcvKeepLct = Me.cliKeepLct.getLTM_MNGITEMKEEPLCT_FIXED_CD2(pMngItemCd, "1")
            'データなしも含めReturnしn

            If dtbRcvKeepLct.Rows.Count > 0 Then
                Dim rowRet As DataRow = dtbRcvKeepLct.Rows(0)
                strRet = rowRet.Item("KEEPLCT_CD")
            Else
                ' No matching location yields an empty string here, while GetRcvKeepLctRnm yields
                ' Nothing for the same case. Callers comparing the two results must allow for that
                ' difference.
                strRet = ""
            End If

        Catch ex As Exception
            Throw
        End Try
        Return strRet
    End Function

    ''' <summary>
    ''' （受領）固定コード２からの保管場所略称名取得
    ''' </summary>
    ''' <param name="pMngItemCd">管理事項コード</param>
    ''' <returns>（受領）保管場所略称名</returns>
    Private Function GetRcvKeepLctRnm(pMngItemCd As String) As String
        log(clsSysMst.logLevel.logNML, "GetRcvKeepLctRnm", "（受領）固定コード２からの保管場所略称名取得")

        Dim strRet As String = Nothing
        Dim dtbRcvKeepLct As DataTable = Nothing

        Try
            dtbRcvKeepLct = Me.cliKeepLct.getLTM_MNGITEMKEEPLCT_FIXED_CD2(pMngItemCd, "1")
            'データなしも含めReturnしn

            If dtbRcvKeepLct.Rows.Count > 0 Then
                Dim rowRet As DataRow = dtbRcvKeepLct.Rows(0)
                ' With no rows this branch is skipped and strRet keeps its initial Nothing.
                strRet = rowRet.Item("KEEPLCT_RNM")
            End If

        Catch ex As Exception
            Throw
        End Try
        Return strRet
    End Function

    ''' <summary>
    ''' （受領）受領一覧の管理状況整合性チェック
    ''' </summary>
    Private Function chkRcvIchiran() As Boolean
        ' Validates every selected row before an update. It checks that the chosen status agrees
        ' with the row's lend state, that the management item still exists, and that the first
        ' receiving date does not come after the last. Errors are queued per row rather than
        ' stopping at the first one. If any exist, the error form is shown and False is returned.
        log(clsSysMst.logLevel.logNML, "chkRcvIchiran", "（受領）受領一覧の管理状況整合性チェック")

        Dim FirstDate As String
        Dim LastDate As String
        Dim datResult As datPRINELIN010F010_MNGITEMINFO
        Dim hashtable As System.Collections.ArrayList
        Try
            ' With the group disabled, only the fixed-code check runs; the lend, deletion and date
            ' checks are all skipped.
            If grp421PRINELIN010F010.Enabled = True Then
                For Each row As DataGridViewRow In dgv420PRINELIN010F010.Rows
                    '選択されている中で
                    If row.Cells(COL_RECV_SELECTED).Value = CStr(-1) Then
                        ' A Nothing list skips every remaining check for that row.
                        hashtable = getLendCap(row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_SERIAL_NO).Value)
                        If Not hashtable Is Nothing Then
                            '貸出受領
                            If cmb429PRINELIN010F010.SelectedIndex > -1 Then
                                ' The FIXED_CD1 of the status chosen in cmb429 must agree with the
                                ' list size. A status with FIXED_CD1 "2" needs a non-empty list
                                ' and any other status needs an empty one. For example, status "2"
                                ' with a count of 0 gives E0011, and status "1" with a count of 2
                                ' gives E0003.
                                If CType(cmb429PRINELIN010F010.DataSource, DataTable).Rows(cmb429PRINELIN010F010.SelectedIndex).Item(CL_FIXED_CD1).ToString = "2" Then
                                    '貸出中の場合、管理状況が変更されてはいけない
                                    If hashtable.Count <= 0 Then
                                        addPRINELIN_ErrList("E0011", row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_DIV1_RNM).Value.ToString, row.Cells(COL_RECV_DIV2_RNM).Value.ToString, "貸出中の変更は、貸出処理で", Nothing)
                                    End If
                                Else
                                    If hashtable.Count > 0 Then
                                        addPRINELIN_ErrList("E0003", row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_DIV1_RNM).Value.ToString, row.Cells(COL_RECV_DIV2_RNM).Value.ToString, "貸出中の", "管理状況の変更は", Nothing)
                                    End If
                                End If
                            End If

                            '管理事項が削除されていたらエラー
                            datResult = getMngItemInfo(row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_SERIAL_NO).Value)
                            ' A Nothing result means the item row no longer exists. The row gets
                            ' E0007 and its date check is skipped, because there are no stored
                            ' dates to compare.
                            If datResult Is Nothing Then
                                addPRINELIN_ErrList("E0007", row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_DIV1_RNM).Value.ToString, row.Cells(COL_RECV_DIV2_RNM).Value.ToString, "削除", Nothing)
                            Else
                                ' Both dates are reset for each row so that values from the
                                ' previous row cannot carry over.
                                FirstDate = Nothing
                                LastDate = Nothing

                                ' With rdo489 on, both dates take the entered date, which matches
                                ' getRcv filtering on FIRSTRECEIVING_DT IS NULL in that mode.
                                ' Otherwise the stored first date is kept and only the last date
                                ' takes the entry. IIf evaluates both of its arguments, so
                                ' getRcvEmptyDate runs even when the entered text is used. For
                                ' example, when the stored first date is later than the entered
                                ' date in the second mode, the pair is out of order.
                                If rdo489PRINELIN010F010.Checked = True Then
                                    FirstDate = IIf(dte452PRINELIN010F010.Text Is Nothing, _
                                                getRcvEmptyDate(rdo475PRINELIN010F010, datResult.FIRSTRECEIVING_DT), _
                                                dte452PRINELIN010F010.Text)
                                    LastDate = IIf(dte452PRINELIN010F010.Text Is Nothing, _
                                                getRcvEmptyDate(rdo475PRINELIN010F010, datResult.LASTRECEIVING_DT), _
                                                dte452PRINELIN010F010.Text)
                                Else
                                    FirstDate = datResult.FIRSTRECEIVING_DT
                                    LastDate = IIf(dte452PRINELIN010F010.Text Is Nothing, _
                                                getRcvEmptyDate(rdo475PRINELIN010F010, datResult.LASTRECEIVING_DT), _
                                                dte452PRINELIN010F010.Text)
                                End If

                                '初回受領日が最終受領日を超えていたら更新できない
                                If CmpReceivingDt(FirstDate, LastDate) = 1 Then
                                    addPRINELIN_ErrList("E0003", row.Cells(COL_RECV_PATIENT_NO).Value, row.Cells(COL_RECV_MNGITEM_CD).Value, row.Cells(COL_RECV_DIV1_RNM).Value.ToString, row.Cells(COL_RECV_DIV2_RNM).Value.ToString, "初回受領日が最終受領日を超えた", "設定", Nothing)
                                End If
                            End If

                        End If
                    End If
                Next
            Else
                ' The return value is not used; the errors it queues are picked up by the count
                ' just below.
                ChkRcvFixCode()
            End If

            ' Because the list is shared, errors from ChkRcvFixCode reach here through the same
            ' count.
            If getPRINELIN_ErrCount() > 0 Then
                nextPRINELIN_ErrForm()
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "SQL処理"
    ''' <summary>
    ''' 受領検索SQL処理
    ''' </summary>
    Public Function getRcv(SelType As clsPRINELIN010F020.Enum_SelType) As DataTable
        ' The SQL has a fixed SELECT/FROM part, then conditions that depend on SelType:
        ' NormalSelect uses screen controls or barcode data, SearchSelect uses saved search
        ' results, and any other value uses the detail search form. The parameter-binding block
        ' further down branches the same way, so every placeholder that a branch adds to the text
        ' is also bound by the matching branch.
        log(clsSysMst.logLevel.logNML, "getRcv", "（受領）検索処理")
        Dim dtbRcv As DataTable = Nothing
        Try
            dtbRcv = New DataTable
            ' Using disposes the database object when the block ends, including when the query
            ' throws.
            Using ctlDB As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                With ctlDB
                    ' Declared outside the condition branches because the parameter block reads it
                    ' again and must take the same barcode route as the text.
                    Dim barcodeDivFlg As String = String.Empty
                    ' The base query adds constant columns (UPDATED 0, LENDCAP 1, LENDSERIAL_NO 0
                    ' and empty lend, slip and location fields) and formats dates with SQL Server
                    ' style 111 (yyyy/mm/dd), or '' when NULL. DIV1/DIV2 show the raw code when
                    ' the item's text flag is "1" or "2", and show the master short name
                    ' otherwise. VOLUMEKEY_NM is the child label when the row has a VOLUMEKEY.
                    ' Otherwise it is the parent label when another row points at this serial, and
                    ' empty if neither applies.
                    Dim strWork As String
                    'SQL文作成中処理

                    'クエリ定義
                    'SQL文
                    strWork = "SELECT  @SELECTED AS SELECTED,  0 AS UPDATED,  1 AS LENDCAP,  MII.SERIAL_NO,  0 AS LENDSERIAL_NO,  MII.PATIENT_NO,  BI.PATIENT_NM,  MII.MNGITEM_CD,  MI.MNGITEM_RNM,  MII.BYOREKI_NO,  '' AS SLIP_CD,  MII.DIV1_CD,  CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM,  MII.DIV2_CD,  CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM,  CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1,  CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2,  MII.DOCTOR_CD,  SF.STAFF_CD,  SF.STAFF_NM,  SF.DSPORDER AS STAFF_DSPORDER,  MII.MNGSTATUS_CD,  MIMS.MNGSTATUS_RNM,  MII.KEEPLCT_CD,  MIKL.KEEPLCT_RNM,  MII.MNGITEMCMB1 , MII.MNGITEMCMB2 ,   V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,   W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,   MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 ,   MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 ,   MII.REMARKS ,   MII.VOLUMEKEY,  CASE WHEN MII.VOLUMEKEY IS NULL THEN   CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE   END   ELSE @VOLUMEKEY_CHILD  END AS VOLUMEKEY_NM,  '' AS PROCDIV,  '' AS LENDAIM_CD,  '' AS LENDAIM_RNM,  '' AS LCT_CD,  '' AS LCT_NM,  '' AS BORROWER_CD,  '' AS BORROWER_NM,  '' AS EXPECTBACK_DT,  '' AS ISSUE_DT,  MII.RECIPIENT_CD,  RSF.STAFF_CD AS RSF_STAFF_CD,  RSF.STAFF_NM AS RSF_STAFF_NM,  CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT,  CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT FROM LTI_MNGITEMINFO MII INNER JOIN XTI_BASICINFO BI  ON MII.PATIENT_NO = BI.PATIENT_NO LEFT JOIN (  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY   FROM LTI_MNGITEMINFO   WHERE VOLUMEKEY IS NOT NULL   GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY ) MIIP  ON MII.PATIENT_NO = MIIP.PATIENT_NO  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD  AND MII.SERIAL_NO = MIIP.VOLUMEKEY LEFT JOIN LTM_MNGITEM MI  ON MII.MNGITEM_CD = MI.MNGITEM_CD LEFT JOIN LTM_DIV1 D1  ON MII.MNGITEM_CD = D1.MNGITEM_CD  AND MII.DIV1_CD = D1.DIV1_CD LEFT JOIN LTM_DIV2 D2  ON MII.MNGITEM_CD = D2.MNGITEM_CD  AND MII.DIV2_CD = D2.DIV2_CD LEFT JOIN XTM_STAFF SF  ON MII.DOCTOR_CD = SF.STAFF_CD LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD LEFT JOIN LTM_MNGITEMKEEPLCT MIKL  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD LEFT JOIN XTM_STAFF RSF  ON MII.RECIPIENT_CD = RSF.STAFF_CD"

                    'パラメータ
                    If SelType = clsPRINELIN010F020.Enum_SelType.NormalSelect Then
                        ' isFirst records whether a condition has already followed WHERE. Replace
                        ' with count 1 drops only the first " AND", so the first condition is
                        ' appended without a leading AND.
                        Dim isFirst As Boolean = True
                        strWork &= " WHERE "
                        If chk402PRINELIN010F010.Checked = True Then
                            strWork &= Replace(" AND MII.MNGITEM_CD = @MNGITEM_CD", " AND", "", , 1)
                            isFirst = False
                        End If

                        ' In manual search, an empty number box leaves only the item condition.
                        ' Patient number or BYOREKI number applies depending on which radio button
                        ' is on.
                        If rdo488PRINELIN010F010.Checked = False Then
                            '番号が空の場合は管理物だけで検索する
                            If rdo405PRINELIN010F010.Checked = True AndAlso msk407PRINELIN010F010.Text <> "" Then
                                If isFirst Then
                                    strWork &= Replace(" AND MII.PATIENT_NO = @PATIENT_NO", " AND", "", , 1)
                                Else
                                    strWork &= " AND MII.PATIENT_NO = @PATIENT_NO"
                                End If
                            ElseIf rdo406PRINELIN010F010.Checked = True AndAlso msk407PRINELIN010F010.Text <> "" Then
                                If isFirst Then
                                    strWork &= Replace(" AND MII.BYOREKI_NO = @BYOREKI_NO", " AND", "", , 1)
                                Else
                                    strWork &= " AND MII.BYOREKI_NO = @BYOREKI_NO"
                                End If
                            End If
                        Else
                            ' The BARCODE_DIV environment value decides which scanned fields
                            ' filter the search. For any value other than "I", each non-empty
                            ' barcode field adds its own condition.
                            barcodeDivFlg = XCM.clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.BARCODE_DIV)

                            If barcodeDivFlg <> "I" Then
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Patient_No) Then
                                    If isFirst Then
                                        strWork &= Replace(" AND MII.PATIENT_NO = @PATIENT_NO", " AND", "", , 1)
                                    Else
                                        strWork &= " AND MII.PATIENT_NO = @PATIENT_NO"
                                    End If

                                    isFirst = False
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.MngItem_Cd) Then
                                    If isFirst Then
                                        strWork &= Replace(" AND MII.MNGITEM_CD = @MNGITEM_CD", " AND", "", , 1)
                                    Else
                                        strWork &= " AND MII.MNGITEM_CD = @MNGITEM_CD"
                                    End If

                                    isFirst = False
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Div1_Cd) Then
                                    If isFirst Then
                                        strWork &= Replace(" AND MII.DIV1_CD = @DIV1_CD", " AND", "", , 1)
                                    Else
                                        strWork &= " AND MII.DIV1_CD = @DIV1_CD"
                                    End If

                                    isFirst = False
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Div2_Cd) Then
                                    If isFirst Then
                                        strWork &= Replace(" AND MII.DIV2_CD = @DIV2_CD", " AND", "", , 1)
                                    Else
                                        strWork &= " AND MII.DIV2_CD = @DIV2_CD"
                                    End If

                                    isFirst = False
                                End If
                            Else
                                ' In the "I" case the patient number filters only when present,
                                ' and the item condition is always added with a leading AND. That
                                ' AND is tidied later if the patient condition was absent.
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Patient_No) Then
                                    If isFirst Then
                                        strWork &= Replace(" AND MII.PATIENT_NO = @PATIENT_NO", " AND", "", , 1)
                                    Else
                                        strWork &= " AND MII.PATIENT_NO = @PATIENT_NO"
                                    End If

                                    isFirst = False
                                End If
                                strWork &= " AND MII.MNGITEM_CD = @MNGITEM_CD"
                                ' (患者番号は上で条件にしているため重複させない) strWork &= " AND MII.PATIENT_NO = @PATIENT_NO"
                            End If
                        End If

                        ' Limits the search to rows whose first receiving date is unset (rdo489
                        ' on) or set. It also drops rows whose status FIXED_CD1 equals the value
                        ' bound below. ISNULL keeps rows that have no status master entry, since
                        ' they compare as '0'.
                        If chk491PRINELIN010F010.Checked = True Then
                            If rdo489PRINELIN010F010.Checked = True Then
                                strWork &= " AND MII.FIRSTRECEIVING_DT IS NULL"
                            Else
                                strWork &= " AND MII.FIRSTRECEIVING_DT IS NOT NULL"
                            End If
                            strWork &= " AND ISNULL(MIMS.FIXED_CD1, '0') <> @FIXED_CD1"
                        End If
                    ElseIf SelType = clsPRINELIN010F020.Enum_SelType.SearchSelect Then
                        ' The join is appended straight after the base query's last LEFT JOIN,
                        ' which is why it must come before WHERE. Grouping reduces the saved
                        ' results to distinct item keys and drops the MNGITEM_CD '0' rows.
                        strWork &= " INNER JOIN (  SELECT    USER_CD,   SEARCH_NO,   PATIENT_NO,   MNGITEM_CD,    SERIAL_NO  FROM LTT_RESULT_INFO  WHERE MNGITEM_CD <> '0'  GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO ) RI  ON MII.PATIENT_NO = RI.PATIENT_NO  AND MII.MNGITEM_CD = RI.MNGITEM_CD  AND MII.SERIAL_NO = RI.SERIAL_NO"
                        strWork &= " WHERE "

                        strWork &= Replace(" AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO AND RI.MNGITEM_CD = @MNGITEM_CD", " AND", "", , 1)
                    Else
                        strWork &= " WHERE "
                        ' The detail form supplies its conditions with a leading AND, which is
                        ' stripped here. setDetailParameters must be called with the same three
                        ' flags so that its placeholders match this text.
                        strWork &= Replace(cliPRINELIN010F020.setDetailSql(frmPRINELIN010F020, True, True, False), " AND", "", , 1)
                    End If

                    '条件の無い WHERE・先頭の AND を整える
                    strWork = strWork.Replace(" WHERE  AND ", " WHERE ")
                    ' This tidies the conditions appended with a leading AND. For example, with
                    ' only chk491 ticked, " WHERE  AND MII.FIRSTRECEIVING_DT…" becomes " WHERE
                    ' MII.FIRSTRECEIVING_DT…". A WHERE with nothing after it is removed entirely.
                    If strWork.EndsWith(" WHERE ") Then strWork = strWork.Substring(0, strWork.Length - " WHERE ".Length)
                    'ソート
                    strWork &= " ORDER BY MII.MNGITEM_CD, MII.SERIAL_NO DESC, MII.PATIENT_NO"

                    ' Each placeholder is declared with setParamDa before its value is set with
                    ' setValDa. Rows are then ordered by item code, newest serial first, and then
                    ' patient number.
                    .setSQLDa(strWork, False)

                    .setParamDa("@SELECTED", 0)
                    ' Seeds each row's SELECTED column with "-1" or "0", the same string values
                    ' the check methods test for.
                    .setValDa("@SELECTED", IIf(chk409PRINELIN010F010.Checked = True, CStr(-1), CStr(0)))
                    .setParamDa("@VOLUMEKEY_PARENT", 5)
                    .setValDa("@VOLUMEKEY_PARENT", clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_PARENT))
                    .setParamDa("@VOLUMEKEY_CHILD", 5)
                    .setValDa("@VOLUMEKEY_CHILD", clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.VOLUMEKEY_CHILD))
                    .setParamDa("@VOLUMEKEY_NONE", 5)
                    ' The empty label is what rows that are neither parent nor child show in
                    ' VOLUMEKEY_NM.
                    .setValDa("@VOLUMEKEY_NONE", "")
                    .setParamDa("@TEXT_FLG", 5)
                    .setValDa("@TEXT_FLG", "1")
                    .setParamDa("@TEXT_FLG_DATE", 5)
                    .setValDa("@TEXT_FLG_DATE", "2")
                    .setParamDa("@ITEMFREECMB1", 5)
                    .setParamDa("@ITEMFREECMB2", 5)
                    ' These values choose the LTM_LENDCMB division used for free combo 1 and free
                    ' combo 2 when resolving the names for MNGITEMCMB1 and MNGITEMCMB2.
                    .setValDa("@ITEMFREECMB1", "1")
                    .setValDa("@ITEMFREECMB2", "2")

                    If SelType = clsPRINELIN010F020.Enum_SelType.NormalSelect Then
                        If rdo488PRINELIN010F010.Checked = False Then
                            .setParamDa("@MNGITEM_CD", 5)
                            .setValDa("@MNGITEM_CD", Me.cmb403PRINELIN010F010.Text)

                            If rdo405PRINELIN010F010.Checked = True AndAlso msk407PRINELIN010F010.Text <> "" Then
                                .setParamDa("@PATIENT_NO", 5)
                                .setValDa("@PATIENT_NO", Me.msk407PRINELIN010F010.Text)
                            ElseIf rdo406PRINELIN010F010.Checked = True AndAlso msk407PRINELIN010F010.Text <> "" Then
                                .setParamDa("@BYOREKI_NO", 5)
                                .setValDa("@BYOREKI_NO", Me.msk407PRINELIN010F010.Text)
                            End If
                        Else
                            ' Mirrors the text branch on barcodeDivFlg. A barcode item code takes
                            ' precedence over the cmb403 text, so if chk402 also added an item
                            ' condition, both conditions compare against the barcode value.
                            If Not (barcodeDivFlg = "I") Then
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Patient_No) Then
                                    .setParamDa("@PATIENT_NO", 5)
                                    .setValDa("@PATIENT_NO", pdatLendBarcode.Patient_No)
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.MngItem_Cd) Then
                                    .setParamDa("@MNGITEM_CD", 5)
                                    .setValDa("@MNGITEM_CD", pdatLendBarcode.MngItem_Cd)
                                ElseIf chk402PRINELIN010F010.Checked Then
                                    .setParamDa("@MNGITEM_CD", 5)
                                    .setValDa("@MNGITEM_CD", Me.cmb403PRINELIN010F010.Text)
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Div1_Cd) Then
                                    .setParamDa("@DIV1_CD", 5)
                                    .setValDa("@DIV1_CD", pdatLendBarcode.Div1_Cd)
                                End If
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Div2_Cd) Then
                                    .setParamDa("@DIV2_CD", 5)
                                    .setValDa("@DIV2_CD", pdatLendBarcode.Div2_Cd)
                                End If
                            Else
                                If Not String.IsNullOrEmpty(pdatLendBarcode.Patient_No) Then
                                    .setParamDa("@PATIENT_NO", 5)
                                    .setValDa("@PATIENT_NO", pdatLendBarcode.Patient_No)
                                End If
                                ' Always bound in the "I" route because that route always adds the
                                ' item condition to the text.
                                .setParamDa("@MNGITEM_CD", 5)
                                .setValDa("@MNGITEM_CD", Me.cmb403PRINELIN010F010.Text)
                            End If
                        End If

                        If chk491PRINELIN010F010.Checked = True Then
                            .setParamDa("@FIXED_CD1", 5)
                            ' The value "2" excludes the statuses whose FIXED_CD1 the lend check
                            ' treats as the lend-receive status.
                            .setValDa("@FIXED_CD1", "2")
                        End If
                    ElseIf SelType = clsPRINELIN010F020.Enum_SelType.SearchSelect Then
                        .setParamDa("@USER_CD", 5)
                        .setValDa("@USER_CD", Me._userID)
                        .setParamDa("@SEARCH_NO", 0)
                        ' Together with the user code, this selects only the current user's saved
                        ' result set for one search, restricted to the item in pstrMngItem_Cd.
                        .setValDa("@SEARCH_NO", piSearch_No)
                        .setParamDa("@MNGITEM_CD", 5)
                        .setValDa("@MNGITEM_CD", pstrMngItem_Cd)
                    Else
                        cliPRINELIN010F020.setDetailParameters(frmPRINELIN010F020, ctlDB, True, True, False)
                    End If

                    .execQueryDa(dtbRcv)

                    ' The table returned by setPrimaryKeyMngInfo replaces the filled one and
                    ' becomes the method's result.
                    dtbRcv = setPrimaryKeyMngInfo(dtbRcv)

                End With
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return dtbRcv
    End Function

#End Region

End Class
