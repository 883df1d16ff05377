' Loads the lists, counts and detail rows behind the statistics screen, writes them to Excel or
' CSV, and saves statistics definitions. The master lookups copy client-class rows into small
' two-column tables ordered by the sort combo. The count and detail queries bind the managed-item
' code and issue-date range, or the base-date range, from screen controls. CSV export is split
' into three steps: GetFileNmForCSV names the file, GetStatisticsDataForCsv fills the table, and
' PutCSV writes it, flattening each row through SetDetailToArray and ConvComma. pPrintMode and the
' name and order combos are read by several methods, so they must already hold the wanted values,
' and definitions are read as a pair of code suffixes and written back by update-or-insert inside
' one transaction.
Option Explicit On

Imports XCM
Imports XCM.clsCaptions
Imports XCM.clsSysMst
Imports XCM.clsGamen
Imports XCM.clsCommon
Imports XCM.cmnFile
Imports XCM.clsCBItem
Imports XSP

''' <summary>
''' 統計資料（９種類）
''' </summary>
''' <remarks></remarks>
Partial Public Class LST010F010
    Inherits LST000F010

#Region "定数"

    ''CSVファイル(文字列連結)　帳票タイトル[管理物]_年月日時分秒.CSV

    ''置換用文字列項目

    ''CSVヘッダ情報
    Private Const CST_CSV_HEADER As String = _
                                  "連番" & _
                            ",患者番号" & _
                          ",管理物コード" & _
                          ",管理物名称" & _
                          ",区分１コード" & _
                          ",区分１名称" & _
                          ",区分２コード" & _
                          ",区分２名称" & _
                            ",物番号" & _
                          ",伝票コード" & _
                            ",貸出日" & _
                       ",返却予定日" & _
                         ",返却督促日" & _
                           ",返却日" & _
                       ",借用者コード" & _
                       ",帯出者コード" & _
                         ",縦軸コード" & _
                           ",縦軸名" & _
                         ",横軸コード" & _
                           ",横軸名"

    ''CSV出力項目

#End Region

#Region "変数"

    '初期化用クラス

    'メインロジッククラス

    '印刷モードの選択 ※PrintMode

    'ゼロ表示変更文字列(0, -, NULL)

#End Region

#Region "コントロール"

#End Region

#Region "処理"

#Region "初期表示処理"

#Region "初期処理"

#End Region

#End Region

#Region "管理物コードの取得"
    ''' <summary>
    ''' 管理物コードの取得
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function GetMngItem() As DataTable

        log(clsSysMst.logLevel.logDBG, "GetMngItem", "管理物コードの取得 Start")

        Dim supDtMngItem As DataTable = Nothing
        Dim itemNm As String

        Try
            ' The table always gets the two columns MNGITEM_CD and MNGITEM_NM, so callers can bind
            ' it even when the master returns nothing; only the rows vary.
            supDtMngItem = New DataTable
            supDtMngItem.Columns.Add("MNGITEM_CD", GetType(System.String))   '管理物コード
            supDtMngItem.Columns.Add("MNGITEM_NM", GetType(System.String))   '管理物名称
            supDtMngItem.Rows.Clear()

            '管理物名称の時は略称項目、略称は名称項目
            Select Case cmb056LST010F010.Text
                ' When the name-style combo reads "1", the short-name column MNGITEM_RNM fills the
                ' MNGITEM_NM output column; any other text, including empty, uses the full name.
                Case "1"
                    itemNm = "MNGITEM_RNM"
                Case Else
                    itemNm = "MNGITEM_NM"
            End Select

            Using dtTemp As DataTable = cliLTM_MNGITEM.getMngItemList()

                ' A Nothing or empty master shows message E0015 naming the master and then returns
                ' the table with its columns but no rows, not Nothing.
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    Using dv As DataView = dtTemp.DefaultView
                        ' Text is compared with the number 2, so VB converts it to a number first;
                        ' 2 sorts by code alone, anything else by display order and then code,
                        ' which keeps rows with equal DSPORDER in a fixed order.
                        If cmb059LST010F010.Text = 2 Then
                            '昇順(２)の場合、並び順を管理物コードとする
                            dv.Sort = "MNGITEM_CD"
                        Else
                            dv.Sort = "DSPORDER,MNGITEM_CD"
                        End If
                        ' Rows are copied in the view's sorted order, so the returned table is
                        ' already in display order; ToString turns database NULLs into empty
                        ' strings.
                        For Each drv As DataRowView In dv
                            Dim drMngItem As DataRow = supDtMngItem.NewRow
                            drMngItem("MNGITEM_CD") = drv("MNGITEM_CD").ToString
                            drMngItem("MNGITEM_NM") = drv(itemNm).ToString
                            supDtMngItem.Rows.Add(drMngItem)
                        Next
                    End Using
                Else
                    Call showMsg("E0015", New String() {"管理物マスタ", Nothing})
                    supDtMngItem.Rows.Clear()
                End If

            End Using

        Catch ex As Exception
            Throw
        End Try

        ' The table is returned on the empty-master path too; only an exception skips this return.
        Return supDtMngItem

    End Function
#End Region

#Region "借用者部門の取得"
    ''' <summary>
    ''' 借用者部門の取得
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function GetBorrowerDiv() As DataTable

        log(clsSysMst.logLevel.logDBG, "GetBorrowerDiv", "借用者部門の取得 Start")

        Dim supDtBorrowerDiv As DataTable = Nothing

        Try
            ' Same shape as the managed-item list: fixed STAFFDIV_CD and STAFFDIV_NM columns
            ' filled from the staff-division master.
            supDtBorrowerDiv = New DataTable
            supDtBorrowerDiv.Columns.Add("STAFFDIV_CD", GetType(System.String))     '職員部門コード               
            supDtBorrowerDiv.Columns.Add("STAFFDIV_NM", GetType(System.String))     '職員部門名称
            supDtBorrowerDiv.Rows.Clear()

            Using dtTemp As DataTable = cliXTM_STAFFDIV.getAllStaffDiv()
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    Using dv As DataView = dtTemp.DefaultView
                        ' Only the code-order choice 2 sets a sort here; otherwise the view keeps
                        ' the order in which getAllStaffDiv returned the rows, whereas GetMngItem
                        ' sorts by DSPORDER in that case.
                        If cmb059LST010F010.Text = 2 Then
                            dv.Sort = "STAFFDIV_CD"
                        End If
                        For Each drv As DataRowView In dv
                            Dim drBorrowerDiv As DataRow = supDtBorrowerDiv.NewRow
                            drBorrowerDiv("STAFFDIV_CD") = drv("STAFFDIV_CD").ToString
                            drBorrowerDiv("STAFFDIV_NM") = drv("STAFFDIV_NM").ToString
                            supDtBorrowerDiv.Rows.Add(drBorrowerDiv)
                        Next
                    End Using
                Else
                    ' An empty or Nothing master shows E0015 for the staff-division master and the
                    ' method returns the empty two-column table.
                    Call showMsg("E0015", New String() {"職員部門マスタ", Nothing})
                    supDtBorrowerDiv.Rows.Clear()
                End If
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return supDtBorrowerDiv

    End Function
#End Region

#Region "業務量統計"
#Region "職員の取得"
    ''' <summary>
    ''' 職員の取得
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function GetStaff() As DataTable

        log(clsSysMst.logLevel.logDBG, "GetStaff", "職員の取得 Start")

        Dim supDtStaff As DataTable = Nothing

        Try
            ' Builds the STAFF_CD and STAFF_NM list used by the workload statistics from the full
            ' staff master.
            supDtStaff = New DataTable
            supDtStaff.Columns.Add("STAFF_CD", GetType(System.String))     '職員コード
            supDtStaff.Columns.Add("STAFF_NM", GetType(System.String))     '職員名称
            supDtStaff.Rows.Clear()

            Using dtTemp As DataTable = cliXTM_STAFF.getALL_Staff()
                If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                    Using dv As DataView = dtTemp.DefaultView
                        ' As in GetBorrowerDiv, only choice 2 re-sorts, by staff code; any other
                        ' value leaves the master's returned order.
                        If cmb059LST010F010.Text = 2 Then
                            dv.Sort = "STAFF_CD"
                        End If
                        For Each drv As DataRowView In dv
                            Dim drSTAFF As DataRow = supDtStaff.NewRow
                            drSTAFF("STAFF_CD") = drv("STAFF_CD").ToString
                            drSTAFF("STAFF_NM") = drv("STAFF_NM").ToString
                            supDtStaff.Rows.Add(drSTAFF)
                        Next
                    End Using
                Else
                    ' With no staff rows, E0015 names the staff master and the empty table is
                    ' returned.
                    Call showMsg("E0015", New String() {"職員マスタ", Nothing})
                    supDtStaff.Rows.Clear()
                End If
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return supDtStaff

    End Function
#End Region
#End Region

#Region "DB検索"
    ''' <summary>
    ''' 件数を取得
    ''' </summary>
    ''' <param name="pSql"></param>
    ''' <param name="pbBackDtNull">戻し日NULLのデータを対象に含めるか？</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function GetCount(ByVal pSql As String, ByVal pbBackDtNull As Boolean) As DataTable

        log(clsSysMst.logLevel.logDBG, "GetCount", "件数を取得（業務量統計以外） Start")

        Dim dt As DataTable = Nothing
        Dim sSql As String

        Try
            dt = New DataTable

            Using db As New XCM.clsDB(ctlConfigData, False)
                ' pSql must carry the exact text " AND A.BACK_DT IS NULL", leading space included;
                ' when rows with a back date are to be counted as well, that text is cut out. If
                ' the caller spells the condition differently nothing is removed and the filter
                ' stays.
                If pbBackDtNull = False Then
                    sSql = pSql.Replace(" AND A.BACK_DT IS NULL", Nothing)
                Else
                    sSql = pSql
                End If
                ' The SQL can use three bound values: the managed-item code from cmb003LST010F010
                ' and the issue-date bounds from dte007LST010F010 and dte009LST010F010.
                db.setSQLDa(sSql, False)
                db.setParamDa("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                db.setValDa("@MNGITEM_CD", Me.cmb003LST010F010.Text)
                db.setParamDa("@ISSUE_DT_FROM", clsDB.Enum_dbType.DATE)
                db.setValDa("@ISSUE_DT_FROM", Me.dte007LST010F010.DateValue)
                db.setParamDa("@ISSUE_DT_TO", clsDB.Enum_dbType.DATE)
                db.setValDa("@ISSUE_DT_TO", Me.dte009LST010F010.DateValue)
                ' The result fills the new table; on an error the Using block disposes the
                ' connection object before the exception is rethrown.
                db.execQueryDa(dt)
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' 件数を取得（業務量統計用）
    ''' </summary>
    ''' <param name="pSql"></param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Private Function GetCountStatisticsOnBusiness(ByVal pSql As String) As DataTable

        log(clsSysMst.logLevel.logDBG, "GetCountStatisticsOnBusiness", "件数を取得（業務量統計用） Start")

        Dim dt As DataTable = Nothing

        Try
            dt = New DataTable

            Using db As New XCM.clsDB(ctlConfigData, False)
                ' Only @BASE_DT_FROM and @BASE_DT_TO are bound, from dte039LST010F010 and
                ' dte041LST010F010; no managed-item code and no back-date handling apply to the
                ' workload SQL.
                db.setSQLDa(pSql, False)
                db.setParamDa("@BASE_DT_FROM", clsDB.Enum_dbType.DATE)
                db.setValDa("@BASE_DT_FROM", Me.dte039LST010F010.DateValue)
                db.setParamDa("@BASE_DT_TO", clsDB.Enum_dbType.DATE)
                db.setValDa("@BASE_DT_TO", Me.dte041LST010F010.DateValue)
                db.execQueryDa(dt)
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return dt

    End Function
#End Region

#Region "Excel作成"
    ''' <summary>
    ''' Excel作成
    ''' </summary>
    ''' <param name="cTate">縦軸情報</param>
    ''' <param name="pPrintFlg">印刷フラグ</param>
    ''' <returns>TRUE:成功、FALSE:失敗</returns>
    ''' <remarks></remarks>
    Private Function PutExcel(ByVal cTate As List(Of clsLST010F010.clsTate), ByVal pPrintFlg As Boolean) As Boolean

        log(clsSysMst.logLevel.logDBG, "PutExcel", "Excel作成 Start")

        Dim bRet As Boolean = False

        Try
            ' Settings are handed to the logic class before printing: the form and the
            ' zero-display string pRepZeroChr go in first, then ExePrint receives the class's own
            ' pPrmShtData with cTate and the print flag, and its Boolean is returned unchanged.
            cliLST010F010.SetVariousInfo(Me, pRepZeroChr, False)
            bRet = cliLST010F010.ExePrint(Me, cliLST010F010.pPrmShtData, cTate, pPrintFlg)

        Catch ex As Exception
            Throw
        End Try

        Return bRet

    End Function
#End Region

#Region "CSV出力"
    ''' <summary>
    ''' CSV出力先ファイル名取得
    ''' </summary>
    ''' <returns>ファイル名</returns>
    ''' <remarks></remarks>
    Private Function GetFileNmForCSV() As String

        log(clsSysMst.logLevel.logDBG, "GetFileNmForCSV", "CSV出力先ファイル名取得 Start")

        Dim sFileNm As String = Nothing

        Try
            ' CST_CSV_FILENM holds three placeholders, replaced in turn by the trimmed title text,
            ' the trimmed managed-item label and the current local time as 14 digits in
            ' yyyyMMddHHmmss (24-hour) form, so exports made in different seconds get different
            ' names.
            sFileNm = CST_CSV_FILENM.Replace(CST_CSV_TITLE, txt051LST010F010.Text.Trim) _
                                    .Replace(CST_CSV_MNGITEM, lbl004LST010F010.Text.Trim) _
                                    .Replace(CST_CSV_DATE, Now.ToString("yyyyMMddHHmmss"))

        Catch ex As Exception
            Throw
        End Try

        Return sFileNm

    End Function

    ''' <summary>
    ''' 統計データ取得（CSV用）
    ''' </summary>
    ''' <param name="dtCsvData">CSV出力データ</param>
    ''' <returns>TRUE:データあり、FALSE:データなし</returns>
    ''' <remarks></remarks>
    Private Function GetStatisticsDataForCsv(ByRef dtCsvData As DataTable) As Boolean

        log(clsSysMst.logLevel.logDBG, "GetStatisticsDataForCsv", "統計データ取得（CSV用） Start")

        Dim bRet As Boolean = False
        ' True keeps the unreturned-only condition on A.BACK_DT; False removes it so returned
        ' lendings are exported too.
        Dim bBackDtNull As Boolean
        Dim sOrder As String
        Dim sSql As String

        Try
            ' The marker "ORDER BY orderKey" appears twice, inside ROW_NUMBER and at the end; the
            ' Replace further down swaps both for one clause, so SEQ numbers rows 1, 2, 3 in the
            ' order they come back. Lendings need a matching LTI_MNGITEMINFO row (inner join),
            ' while names come through left joins and may be NULL. ISSUE_DT_YM keeps the first six
            ' characters of style 112 (yyyymm) and ISSUE_DT_YM_NM the first seven of style 111
            ' (yyyy/mm); NULL dates become ''.
            sSql = "SELECT " & _
                   " ROW_NUMBER() OVER ( ORDER BY orderKey ) AS SEQ " & _
                   ",B.PATIENT_NO " & _
                   ",B.MNGITEM_CD " & _
                   ",F.MNGITEM_NM " & _
                   ",B.DIV1_CD " & _
                   ",C.DIV1_NM " & _
                   ",B.DIV2_CD " & _
                   ",D.DIV2_NM " & _
                   ",B.BYOREKI_NO " & _
                   ",A.SLIP_CD " & _
                   ",CASE WHEN A.ISSUE_DT IS NULL THEN '' " & _
                   " ELSE CONVERT(VARCHAR,A.ISSUE_DT,111) " & _
                   " END AS ISSUE_DT " & _
                   ",CASE WHEN A.EXPECTBACK_DT IS NULL THEN '' " & _
                   " ELSE CONVERT(VARCHAR,A.EXPECTBACK_DT,111) " & _
                   " END AS EXPECTBACK_DT " & _
                   ",CASE WHEN A.URGEDBACK_DT IS NULL THEN '' " & _
                   " ELSE CONVERT(VARCHAR,A.URGEDBACK_DT,111) " & _
                   " END AS URGEDBACK_DT " & _
                   ",CASE WHEN A.BACK_DT IS NULL THEN '' " & _
                   " ELSE CONVERT(VARCHAR,A.BACK_DT,111) " & _
                   " END AS BACK_DT " & _
                   ",A.BORROWER_CD " & _
                   ",A.TAKER_CD " & _
                   ",A.LENDAIM_CD " & _
                   ",E.LENDAIM_NM " & _
                   ",E.LENDAIM_RNM " & _
                   ",CASE WHEN A.ISSUE_DT IS NULL THEN '' " & _
                   " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6) " & _
                   " END AS ISSUE_DT_YM " & _
                   ",CASE WHEN A.ISSUE_DT IS NULL THEN '' " & _
                   " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,111),7) " & _
                   " END AS ISSUE_DT_YM_NM " & _
                   ",H.STAFFDIV_CD " & _
                   ",H.STAFFDIV_NM " & _
                   ",G.STAFF_NM " & _
                   ",A.BORROWER_NM " & _
                   "FROM LTI_LENDINFO A " & _
                   "INNER JOIN LTI_MNGITEMINFO B " & _
                   "ON A.PATIENT_NO = B.PATIENT_NO " & _
                   "AND A.MNGITEM_CD = B.MNGITEM_CD " & _
                   "AND A.SERIAL_NO = B.SERIAL_NO " & _
                   "LEFT JOIN LTM_DIV1 C " & _
                   "ON A.MNGITEM_CD = C.MNGITEM_CD " & _
                   "AND B.DIV1_CD = C.DIV1_CD " & _
                   "LEFT JOIN LTM_DIV2 D " & _
                   "ON A.MNGITEM_CD = D.MNGITEM_CD " & _
                   "AND B.DIV2_CD = D.DIV2_CD " & _
                   "LEFT JOIN LTM_LENDAIM E " & _
                   "ON A.LENDAIM_CD = E.LENDAIM_CD " & _
                   "LEFT JOIN LTM_MNGITEM F " & _
                   "ON A.MNGITEM_CD = F.MNGITEM_CD " & _
                   "LEFT JOIN XTM_STAFF G " & _
                   "ON A.BORROWER_CD = G.STAFF_CD " & _
                   "LEFT JOIN XTM_STAFFDIV H " & _
                   "ON G.STAFFDIV_CD = H.STAFFDIV_CD " & _
                   "WHERE A.MNGITEM_CD = @MNGITEM_CD " & _
                   "AND A.ISSUE_DT >= @ISSUE_DT_FROM " & _
                   "AND A.ISSUE_DT <= @ISSUE_DT_TO " & _
                   "AND A.BACK_DT IS NULL " & _
                   "ORDER BY orderKey"

            sOrder = Nothing

            ' The two L_ modes follow checkbox chk011LST010F010 for the back-date rule, while
            ' U_DivByMonth and every other mode always keep only unreturned rows. Sorts group by
            ' staff division, lending purpose or borrower, with issue date as the last key in all
            ' modes except L_DivByPurpose.
            Select Case pPrintMode
                Case clsLST010F010.Enum_PrintMode.L_DivByPurpose
                    bBackDtNull = chk011LST010F010.Checked
                    sOrder = "ORDER BY H.DSPORDER, H.STAFFDIV_CD, E.DSPORDER, A.LENDAIM_CD"
                Case clsLST010F010.Enum_PrintMode.L_PurposeByMonth
                    bBackDtNull = chk011LST010F010.Checked
                    sOrder = "ORDER BY E.DSPORDER, A.LENDAIM_CD, A.ISSUE_DT"
                Case clsLST010F010.Enum_PrintMode.U_DivByMonth
                    bBackDtNull = True
                    sOrder = "ORDER BY H.DSPORDER, H.STAFFDIV_CD, A.ISSUE_DT"
                Case Else
                    bBackDtNull = True
                    sOrder = "ORDER BY G.DSPORDER, A.BORROWER_CD, A.ISSUE_DT"
            End Select

            ' Each removal pattern includes the trailing comma and space, and every DSPORDER in
            ' these clauses precedes another key, so the result stays valid; for example "ORDER BY
            ' H.DSPORDER, H.STAFFDIV_CD, E.DSPORDER, A.LENDAIM_CD" becomes "ORDER BY
            ' H.STAFFDIV_CD, A.LENDAIM_CD".
            If cmb059LST010F010.Text = 2 Then
                '昇順(２)の場合、表示順を並び順から外す
                sOrder = sOrder.Replace("E.DSPORDER, ", Nothing).Replace("G.DSPORDER, ", Nothing).Replace("H.DSPORDER, ", Nothing)
            End If

            ' String.Replace changes every occurrence, so the ROW_NUMBER ordering and the result
            ' ordering get the same clause.
            sSql = sSql.Replace("ORDER BY orderKey", sOrder)

            ' The removal text starts with a space, matching the space that ends the preceding
            ' fragment; Nothing as the replacement deletes it.
            If Not bBackDtNull Then
                sSql = sSql.Replace(" AND A.BACK_DT IS NULL", Nothing)
            End If

            ' Binding matches GetCount: item code from cmb003LST010F010 and issue dates from
            ' dte007LST010F010 to dte009LST010F010, both ends included by >= and <=; rows go into
            ' the caller's dtCsvData.
            Using db As New XCM.clsDB(ctlConfigData, False)
                db.setSQLDa(sSql, False)
                db.setParamDa("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                db.setValDa("@MNGITEM_CD", Me.cmb003LST010F010.Text)
                db.setParamDa("@ISSUE_DT_FROM", clsDB.Enum_dbType.DATE)
                db.setValDa("@ISSUE_DT_FROM", Me.dte007LST010F010.DateValue)
                db.setParamDa("@ISSUE_DT_TO", clsDB.Enum_dbType.DATE)
                db.setValDa("@ISSUE_DT_TO", Me.dte009LST010F010.DateValue)
                db.execQueryDa(dtCsvData)
            End Using

            ' An empty result shows E0004 and returns False, meaning there is nothing to export.
            If dtCsvData IsNot Nothing AndAlso dtCsvData.Rows.Count > 0 Then
                bRet = True
            Else
                Call showMsg("E0004", New String() {})
                bRet = False
            End If

        Catch ex As Exception
            Throw
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' CSV出力
    ''' </summary>
    ''' <param name="pFilePath">出力先パス</param>
    ''' <param name="pFileNm">ファイル名</param>
    ''' <param name="dtCsvData">CSV出力データ</param>
    ''' <returns>TRUE:成功、FALSE:失敗</returns>
    ''' <remarks></remarks>
    Private Function PutCSV(ByVal pFilePath As String, ByVal pFileNm As String, ByVal dtCsvData As DataTable) As Boolean

        log(clsSysMst.logLevel.logDBG, "PutCSV", "CSV出力 Start")

        Dim arCsvData As ArrayList
        Dim arDetail As ArrayList
        Dim bRet As Boolean = False
        arCsvData = Nothing
        arDetail = Nothing

        Try
            arCsvData = New ArrayList

            ' A file of the same name already in pFilePath is deleted first, so every export
            ' starts a fresh file.
            Using csv As New clsCSV(pFileNm, pFilePath)
                If csv.chkFileFind() Then
                    If csv.chkFileFind() Then
                        csv.delFile()
                    End If
                End If

                'ヘッダ出力
                csv.putCSV(Split(CST_CSV_HEADER, ","))

                '明細出力
                For Each dr As DataRow In dtCsvData.Rows
                    ' Each row gets a new list filled by SetDetailToArray; a shallow Clone is
                    ' stored so that the Clear on the next lines does not empty the stored copy.
                    arDetail = New ArrayList
                    SetDetailToArray(dr, arDetail)
                    arCsvData.Add(arDetail.Clone)
                    arDetail.Clear()
                    arDetail = Nothing
                Next

                ' All detail rows are written in one call after the header, in the row order of
                ' dtCsvData.
                csv.putCSV_Array(arCsvData)

                ' Success message I0006 reports the location returned by the CSV object, and True
                ' is set only after every write has completed.
                Call showMsg("I0006", New String() {"CSV出力", "出力場所：" & csv.getCSVPutPath()})
                bRet = True
            End Using

        Catch ex As Exception
            Throw
        Finally
            ' The lists are cleared and released whether or not writing failed; a rethrown
            ' exception still reaches the caller after this block.
            If arCsvData IsNot Nothing Then
                arCsvData.Clear()
            End If
            If arDetail IsNot Nothing Then
                arDetail.Clear()
            End If
            arCsvData = Nothing
            arDetail = Nothing
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' 明細を配列に設定
    ''' </summary>
    ''' <param name="pDataRow">明細行</param>
    ''' <param name="pArData">設定先配列</param>
    ''' <remarks></remarks>
    Private Sub SetDetailToArray(ByVal pDataRow As DataRow, ByRef pArData As ArrayList)

        log(clsSysMst.logLevel.logDBG, "SetDetailToArray", "明細を配列に設定 Start")

        Try
            ' Every row gets the csvCommon columns first, then the axis columns of the current
            ' pPrintMode, so the field order has to line up with CST_CSV_HEADER; each name must
            ' exist as a column in the query result or the Item lookup throws.
            With pDataRow
                '共通項目
                For i As Integer = 0 To csvCommon.Length - 1
                    ' ToString turns a DBNull into an empty string before commas are replaced.
                    pArData.Add(ConvComma(.Item(csvCommon(i)).ToString))
                Next

                '縦軸・横軸項目
                Select Case pPrintMode
                    Case clsLST010F010.Enum_PrintMode.L_DivByPurpose
                        For j As Integer = 0 To csv_L_DivByPurpose.Length - 1
                            ' Only in L_DivByPurpose with the name combo at "1" is the LENDAIM_NM
                            ' slot filled from LENDAIM_RNM instead, matching the short-name choice
                            ' in GetMngItem; the field count stays the same.
                            If cmb056LST010F010.Text = "1" AndAlso csv_L_DivByPurpose(j) = "LENDAIM_NM" Then
                                pArData.Add(ConvComma(.Item("LENDAIM_RNM").ToString))
                            Else
                                pArData.Add(ConvComma(.Item(csv_L_DivByPurpose(j)).ToString))
                            End If
                        Next
                    Case clsLST010F010.Enum_PrintMode.L_PurposeByMonth
                        For k As Integer = 0 To csv_L_PurposeByMonth.Length - 1
                            pArData.Add(ConvComma(.Item(csv_L_PurposeByMonth(k)).ToString))
                        Next
                    Case clsLST010F010.Enum_PrintMode.U_DivByMonth
                        For l As Integer = 0 To csv_U_DivByMonth.Length - 1
                            pArData.Add(ConvComma(.Item(csv_U_DivByMonth(l)).ToString))
                        Next
                    ' Any mode not named above uses csv_U_BorrowerByMonth, the same fallback the
                    ' sort choice uses in GetStatisticsDataForCsv.
                    Case Else
                        For m As Integer = 0 To csv_U_BorrowerByMonth.Length - 1
                            pArData.Add(ConvComma(.Item(csv_U_BorrowerByMonth(m)).ToString))
                        Next
                End Select
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' カンマをアンダーバーに変更
    ''' </summary>
    ''' <param name="pPrevString">変換前文字列</param>
    ''' <returns>変換後文字列</returns>
    ''' <remarks></remarks>
    Private Function ConvComma(ByVal pPrevString As String) As String

        log(clsSysMst.logLevel.logDBG, "ConvComma", "カンマをアンダーバーに変更 Start")

        Dim sRet As String = Nothing

        Try
            ' Every comma becomes an underscore, so "A,B" becomes "A_B" and a value cannot add a
            ' field to the comma-separated line.
            sRet = pPrevString.Replace(",", "_")

        Catch ex As Exception
            Throw
        End Try

        Return sRet

    End Function
#End Region

#Region "DB更新"
#Region "統計定義を取得"
    ''' <summary>
    ''' 統計定義を取得
    ''' </summary>
    ''' <param name="pDefinitionCd_Prefix">統計定義コード・プレフィックス</param>
    ''' <returns>帳票シートデータ ArrayList</returns>
    ''' <remarks></remarks>
    Private Function GetStatisticsDefinition(ByVal pDefinitionCd_Prefix As String) As ArrayList

        log(clsSysMst.logLevel.logDBG, "GetStatisticsDefinition", "統計定義を取得 Start")

        Dim rtItems As ArrayList = Nothing

        Try
            rtItems = New ArrayList(0)
            Using db As New XCM.clsDB(ctlConfigData, False)
                ' Requests the rows for prefix plus "10" and prefix plus "11"; with prefix "L01"
                ' these are "L0110" and "L0111". DSPORDER comes back as trimmed text, so STR gives
                ' a padded "5" that is trimmed to "5", and a NULL comes back as ''.
                db.setSQL(" SELECT " & _
                            "DEFINITION_CD" & _
                            ", LEDGERSHEET_TITLE" & _
                            ", FILE_NM" & _
                            ", SHEET_NM" & _
                            ", CASE WHEN DSPORDER IS NULL THEN '' ELSE RTRIM(LTRIM(STR(DSPORDER))) END AS DSPORDER" & _
                            ", ZEROLINE_DSP" & _
                            ", RNM_DSP" & _
                            ", LASTUPDUSER_CD" & _
                            ", LASTUPD_DT " & _
                            " FROM MTM_STATISTICS_DEFINITION " & _
                            " WHERE DEFINITION_CD = @DEFINITION_CD_DEF " & _
                            " OR DEFINITION_CD = @DEFINITION_CD_SAV " & _
                            " ORDER BY DEFINITION_CD DESC", False)

                ' Descending code order puts the row bound through @DEFINITION_CD_SAV (suffix
                ' "11") ahead of the one bound through @DEFINITION_CD_DEF (suffix "10") when both
                ' exist.
                db.setParam("@DEFINITION_CD_DEF", clsDB.Enum_dbType.STRING)
                db.setVal("@DEFINITION_CD_DEF", pDefinitionCd_Prefix & "10")

                db.setParam("@DEFINITION_CD_SAV", clsDB.Enum_dbType.STRING)
                db.setVal("@DEFINITION_CD_SAV", pDefinitionCd_Prefix & "11")

                ' Matching rows are read into rtItems as items of the row type passed in.
                db.execQuery(GetType(datLST010F010_STATISTICS_DEFINITION), rtItems, True)
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return rtItems

    End Function
#End Region

#Region "統計定義の追加・更新"
    ''' <summary>
    ''' 統計定義の追加・更新
    ''' </summary>
    ''' <param name="pDat">datLST010F010_STATISTICS_DEFINITION</param>
    ''' <returns>TRUE:成功、FALSE:失敗</returns>
    ''' <remarks></remarks>
    Private Function UpdStatisticsDefinition(ByVal pDat As datLST010F010_STATISTICS_DEFINITION) As Boolean

        log(clsSysMst.logLevel.logDBG, "UpdStatisticsDefinition", "統計定義の追加・更新 Start")

        Dim rc As Integer = 0
        Dim rcErr As Boolean = False
        Dim iRet As Integer

        Try
            Using db As New XCM.clsDB(ctlConfigData, False)
                With db
                    ' The existence check and the write run in one transaction, so the row locked
                    ' by the check stays locked until commit or rollback.
                    .ctlTran(clsDB.Enum_TranCtl.tranStart, False) ' Tran開始

                    Try
                        ' 既存チェック
                        Dim rtItems As New ArrayList

                        ' UPDLOCK with ROWLOCK holds an update lock on the row, so another session
                        ' cannot change it between this check and the write. NOWAIT makes the read
                        ' fail at once instead of waiting when the row is already locked, and that
                        ' error lands in the Catch below, which rolls back.
                        .setSQL(" SELECT " & _
                                "DEFINITION_CD" & _
                                ", LEDGERSHEET_TITLE" & _
                                ", FILE_NM" & _
                                ", SHEET_NM" & _
                                ", CASE WHEN DSPORDER IS NULL THEN '' ELSE RTRIM(LTRIM(STR(DSPORDER))) END AS DSPORDER" & _
                                ", ZEROLINE_DSP" & _
                                ", RNM_DSP" & _
                                ", LASTUPDUSER_CD" & _
                                ", LASTUPD_DT " & _
                                " FROM MTM_STATISTICS_DEFINITION " & _
                                " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                " WHERE DEFINITION_CD = @DEFINITION_CD ", False)

                        .setParam("@DEFINITION_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@DEFINITION_CD", pDat.DEFINITION_CD)

                        .execQuery(GetType(datLST010F010_STATISTICS_DEFINITION), rtItems, False)
                        ' Only the count is kept: an existing row leads to UPDATE, none leads to
                        ' INSERT.
                        If rtItems IsNot Nothing Then
                            rc = rtItems.Count ' 件数セット
                            rtItems.Clear()
                        End If
                        rtItems = Nothing

                        ' SQL作成
                        If rc > 0 Then  ' 存在した場合UPDATE
                            .setSQL("UPDATE MTM_STATISTICS_DEFINITION " & _
                                    "SET LEDGERSHEET_TITLE=@LEDGERSHEET_TITLE" & _
                                    ",FILE_NM=@FILE_NM" & _
                                    ",SHEET_NM=@SHEET_NM" & _
                                    ",DSPORDER=@DSPORDER" & _
                                    ",ZEROLINE_DSP=@ZEROLINE_DSP" & _
                                    ",RNM_DSP=@RNM_DSP" & _
                                    ",LASTUPDUSER_CD=@LASTUPDUSER_CD" & _
                                    ",LASTUPD_DT=@LASTUPD_DT " & _
                                    "WHERE DEFINITION_CD = @DEFINITION_CD ", False)

                        Else    'していない場合INSERT
                            .setSQL("INSERT INTO MTM_STATISTICS_DEFINITION" & _
                                        "(DEFINITION_CD" & _
                                        ",LEDGERSHEET_TITLE" & _
                                        ",FILE_NM" & _
                                        ",SHEET_NM" & _
                                        ",DSPORDER" & _
                                        ",ZEROLINE_DSP" & _
                                        ",RNM_DSP" & _
                                        ",LASTUPDUSER_CD" & _
                                        ",LASTUPD_DT ) " & _
                                    "VALUES (@DEFINITION_CD " & _
                                        ",@LEDGERSHEET_TITLE " & _
                                        ",@FILE_NM " & _
                                        ",@SHEET_NM " & _
                                        ",@DSPORDER " & _
                                        ",@ZEROLINE_DSP " & _
                                        ",@RNM_DSP " & _
                                        ",@LASTUPDUSER_CD " & _
                                        ",@LASTUPD_DT)", False)
                        End If

                        ' Both statements use the same parameter set; the UPDATE uses
                        ' @DEFINITION_CD only in its WHERE clause.
                        .setParam("@DEFINITION_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@DEFINITION_CD", pDat.DEFINITION_CD)
                        .setParam("@LEDGERSHEET_TITLE", clsDB.Enum_dbType.STRING)
                        .setVal("@LEDGERSHEET_TITLE", pDat.LEDGERSHEET_TITLE)
                        .setParam("@FILE_NM", clsDB.Enum_dbType.STRING)
                        .setVal("@FILE_NM", pDat.FILE_NM)
                        .setParam("@SHEET_NM", clsDB.Enum_dbType.STRING)
                        .setVal("@SHEET_NM", pDat.SHEET_NM)
                        .setParam("@DSPORDER", clsDB.Enum_dbType.NUMBER)
                        ' An empty or Nothing DSPORDER is written as a database NULL, the reverse
                        ' of the '' that GetStatisticsDefinition returns for NULL, so a
                        ' read-and-save round trip keeps NULL.
                        Dim bIsNull As Boolean = False
                        If String.IsNullOrEmpty(pDat.DSPORDER) Then bIsNull = True
                        .setVal("@DSPORDER", pDat.DSPORDER, bIsNull)
                        .setParam("@ZEROLINE_DSP", clsDB.Enum_dbType.STRING)
                        .setVal("@ZEROLINE_DSP", pDat.ZEROLINE_DSP)
                        .setParam("@RNM_DSP", clsDB.Enum_dbType.STRING)
                        .setVal("@RNM_DSP", pDat.RNM_DSP)
                        .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@LASTUPDUSER_CD", pDat.LASTUPDUSER_CD)
                        .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                        .setVal("@LASTUPD_DT", pDat.LASTUPD_DT)

                        iRet = .execNonQuery(False) 'SQL文実行

                        ' Exactly one affected row counts as success; any other count rolls back
                        ' and returns False instead of throwing.
                        If iRet <> 1 Then
                            rcErr = True
                        End If

                        If rcErr Then
                            '異常処理
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False) ' Rollback
                            Return False
                        Else
                            '正常処理
                            db.ctlTran(clsDB.Enum_TranCtl.tranCom, False) ' Commit
                            Return True
                        End If

                    Catch ex As Exception
                        ' ステータス情報確認
                        If db.statTran() Then
                            ' Rollback is issued only when statTran returns True, and the
                            ' exception is then rethrown to the caller.
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False) ' Rollback
                        End If
                        Throw
                    End Try
                End With
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region
#End Region

#End Region

End Class
