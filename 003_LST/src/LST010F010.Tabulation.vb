' Builds and fills the count grid behind the LST010F010 printouts. CreateArrayYoko lays out the
' columns in cliYoko. CreateArrayTate adds one row per code to cliTate, handing each row cliYoko,
' so the columns are built first. SetCountToTate then runs the count query for pPrintMode and adds
' each grouped count into the grid through SetCountToTateYoko and SetTateYoko, so all three steps
' have to see the same mode. The class also moves Enter/Tab focus through a fixed chain of search
' controls and applies a value returned from a child screen.
Imports XCM
Imports XCM.clsFunc.Fnc
Imports System.Windows
Imports VB = Microsoft.VisualBasic
Partial Public Class LST010F010
    Inherits LST000F010

#Region "定数宣言"
#End Region
#Region "列挙型定数"
#Region "Enum_Event"
    ''' <summary>
    ''' Event codes for this screen, numbered 0 through 4 in hexadecimal notation.
    ''' </summary>
    Private Enum Enum_Event As Integer
        Initialize = &H0
        PrintModeSelect = &H1
        Update = &H2
        Save = &H3
        Cancel = &H4
    End Enum
#End Region

#End Region
#Region "メンバー変数"
#End Region
#Region "初期処理"
#Region "私のメソッド"

#End Region
#End Region
#Region "メインモード"
#Region "入力チェック"

#End Region
#Region "Enter処理"

#End Region
#Region "帳票印刷処理"
#Region "帳票出力"

#End Region
#Region "印刷処理(クラスモジュールへ持っていく)"
    ''' <summary>
    ''' Appends the column headers to cliYoko and counts them in pCntYoko. Every mode starts with
    ''' its total column or columns. Stat_OnBusiness keys its columns by a pair: operation group
    ''' "1", "2" or "3", then an item code. The other modes use a single key with Nothing as the
    ''' second part. Returns False early when the master lookup for the mode yields no rows, leaving
    ''' only the total columns added. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Function CreateArrayYoko() As Boolean
        log(clsSysMst.logLevel.logDBG, "CreateArrayYoko", "横軸作成 Start")
        CreateArrayYoko = False

        Try
            ' Restarted at zero; each Add below is paired with an increment, so the value equals
            ' the number of columns this call appends.
            pCntYoko = 0

            ' Stat_OnBusiness gets one total column per operation group so each group is summed on
            ' its own; SetCountToTateYoko later adds into (group, "TOTAL").
            If pPrintMode = clsLST010F010.Enum_PrintMode.Stat_OnBusiness Then
                cliYoko.Add(New clsLST010F010.clsYoko("1", "TOTAL", "総数", 0))
                cliYoko.Add(New clsLST010F010.clsYoko("2", "TOTAL", "総数", 0))
                cliYoko.Add(New clsLST010F010.clsYoko("3", "TOTAL", "総数", 0))
                pCntYoko += 3
            Else
                ' Single-key modes use ("TOTAL", Nothing) as the grand-total column that
                ' SetCountToTateYoko adds every count into.
                cliYoko.Add(New clsLST010F010.clsYoko("TOTAL", Nothing, "総数", 0))
                pCntYoko += 1
            End If

            ' After the totals, the mode decides the remaining columns: lending purposes,
            ' management items repeated per group, or one column per month.
            Select Case pPrintMode
                Case clsLST010F010.Enum_PrintMode.L_DivByPurpose
                    ' 貸出目的

                    Dim dtTemp As DataTable = Nothing

                    Try
                        dtTemp = GetLendAim(True)
                        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                            ' The NONE column comes first so a purpose code that matches no listed
                            ' purpose still has a column to land in (see SetTateYoko).
                            cliYoko.Add(New clsLST010F010.clsYoko("NONE", Nothing, "該当無し", 0))
                            pCntYoko += 1

                            For Each dr As DataRow In dtTemp.Rows
                                cliYoko.Add(New clsLST010F010.clsYoko(dr.Item("LENDAIM_CD"), Nothing, dr.Item("LENDAIM_NM"), 0))
                                pCntYoko += 1
                            Next
                        Else
                            ' 空なら終了
                            CreateArrayYoko = False
                            ' Exit Function still runs the Finally below, so the table is disposed
                            ' while the result stays False.
                            Exit Function
                        End If
                    Finally
                        If dtTemp IsNot Nothing Then
                            dtTemp.Dispose()
                        End If
                    End Try

                Case clsLST010F010.Enum_PrintMode.Stat_OnBusiness
                    'Stat_Business

                    Dim dtTemp As DataTable = Nothing

                    Try
                        dtTemp = GetMngItem()
                        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                            ' One NONE column per group, keyed (group, "NONE"), is where
                            ' SetTateYoko sends an item code not found within that group.
                            cliYoko.Add(New clsLST010F010.clsYoko("1", "NONE", "該当無し", 0))
                            cliYoko.Add(New clsLST010F010.clsYoko("2", "NONE", "該当無し", 0))
                            cliYoko.Add(New clsLST010F010.clsYoko("3", "NONE", "該当無し", 0))


                            pCntYoko += 3
                            ' Each item is repeated for all three groups: with 4 items this loop
                            ' adds 12 columns, giving 18 in all with the 3 totals and 3 NONE
                            ' columns.
                            For Each dr As DataRow In dtTemp.Rows
                                cliYoko.Add(New clsLST010F010.clsYoko("1", dr.Item("MNGITEM_CD"), dr.Item("MNGITEM_NM"), 0))
                                cliYoko.Add(New clsLST010F010.clsYoko("2", dr.Item("MNGITEM_CD"), dr.Item("MNGITEM_NM"), 0))
                                cliYoko.Add(New clsLST010F010.clsYoko("3", dr.Item("MNGITEM_CD"), dr.Item("MNGITEM_NM"), 0))

                                pCntYoko += 3
                            Next
                        Else
                            ' 空なら終了
                            CreateArrayYoko = False
                            Exit Function
                        End If
                    Finally
                        If dtTemp IsNot Nothing Then
                            dtTemp.Dispose()
                        End If
                    End Try

                ' Month modes get only the total column plus one column per month from the start
                ' month to the end month; no NONE column is added here.
                Case Else
                    ' 上記以外

                    Dim strCntDtTo As String = dte009LST010F010.DateValue.ToString(CST_FMT_YYYYMM)
                    ' The start date is moved to day 1, so stepping by whole months never drifts
                    ' onto a shortened month end and the start month is included whatever its day.
                    ' For example, a start on the 20th of one month and an end two months later
                    ' yields three month columns.
                    Dim dtmCntDt As DateTime = DateSerial(dte007LST010F010.DateValue.Year, dte007LST010F010.DateValue.Month, 1)
                    Dim strCntDt As String = dtmCntDt.ToString(CST_FMT_YYYYMM)

                    ' The loop compares the formatted strings, not dates. Each column's key is the
                    ' month string and its caption the slash form; counts reach a month column
                    ' only when ISSUE_DT_YM from SetCountToTate matches that key.
                    While (strCntDt <= strCntDtTo)
                        cliYoko.Add(New clsLST010F010.clsYoko(strCntDt, Nothing, dtmCntDt.ToString(CST_FMT_YYYYMM_AddSlash), 0))
                        pCntYoko += 1
                        dtmCntDt = DateAdd(DateInterval.Month, 1, dtmCntDt)
                        strCntDt = dtmCntDt.ToString(CST_FMT_YYYYMM)
                    End While
            End Select

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function


#End Region
#Region "処理関数(クラスモジュールへ持っていく)"
    ''' <summary>
    ''' Appends the row axis to cliTate and counts the rows in pCntTate. Each row is constructed
    ''' with cliYoko, and SetTateYoko later uses positions found in cliYoko on the row's
    ''' LstYokoData, so the columns must be complete before this runs. The first two rows are TOTAL
    ''' and NONE; the rest come from the master table for the mode. Returns False when that table is
    ''' empty, leaving only those two rows.
    ''' </summary>
    Private Function CreateArrayTate() As Boolean
        log(clsSysMst.logLevel.logDBG, "CreateArrayTate", "縦軸作成 Start")
        CreateArrayTate = False

        Try
            pCntTate = 0

            cliTate.Add(New clsLST010F010.clsTate("TOTAL", "総数", cliYoko))
            pCntTate += 1

            cliTate.Add(New clsLST010F010.clsTate("NONE", "該当無し", cliYoko))
            pCntTate += 1

            Select Case pPrintMode
                ' Both modes break counts down by borrower division, matching the STAFFDIV_CD
                ' column that SetCountToTate groups on for them.
                Case clsLST010F010.Enum_PrintMode.L_DivByPurpose, clsLST010F010.Enum_PrintMode.U_DivByMonth

                    Dim dtTemp As DataTable = Nothing

                    Try
                        dtTemp = GetBorrowerDiv()
                        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                            For Each dr As DataRow In dtTemp.Rows
                                cliTate.Add(New clsLST010F010.clsTate(dr.Item("STAFFDIV_CD"), dr.Item("STAFFDIV_NM"), cliYoko))
                                pCntTate += 1
                            Next
                        Else
                            ' 空なら終了
                            CreateArrayTate = False
                            Exit Function
                        End If
                    Finally
                        If dtTemp IsNot Nothing Then
                            dtTemp.Dispose()
                        End If
                    End Try

                ' Purposes form the rows here while months form the columns.
                Case clsLST010F010.Enum_PrintMode.L_PurposeByMonth

                    Dim dtTemp As DataTable = Nothing

                    Try
                        dtTemp = GetLendAim(False)
                        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                            For Each dr As DataRow In dtTemp.Rows
                                cliTate.Add(New clsLST010F010.clsTate(dr.Item("LENDAIM_CD"), dr.Item("LENDAIM_NM"), cliYoko))
                                pCntTate += 1
                            Next
                        Else
                            ' 空なら終了
                            CreateArrayTate = False
                            Exit Function
                        End If
                    Finally
                        If dtTemp IsNot Nothing Then
                            dtTemp.Dispose()
                        End If
                    End Try

                ' The remaining modes, Stat_OnBusiness and U_BorrowerByMonth among them, get one
                ' row per staff code; SetCountToTate groups them by STAFF_CD or BORROWER_CD to
                ' match.
                Case Else
                    ' 貸出係・返却係・登録係

                    Dim dtTemp As DataTable = Nothing

                    Try
                        dtTemp = GetStaff()
                        If dtTemp IsNot Nothing AndAlso dtTemp.Rows.Count > 0 Then
                            For Each dr As DataRow In dtTemp.Rows
                                cliTate.Add(New clsLST010F010.clsTate(dr.Item("STAFF_CD"), dr.Item("STAFF_NM"), cliYoko))
                                pCntTate += 1
                            Next
                        Else
                            ' 空なら終了
                            CreateArrayTate = False
                            Exit Function
                        End If
                    Finally
                        If dtTemp IsNot Nothing Then
                            dtTemp.Dispose()
                        End If
                    End Try
            End Select

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function SetCountToTate() As Boolean
        log(clsSysMst.logLevel.logDBG, "SetCountToTate", "件数を縦軸に設定 Start")
        SetCountToTate = False

        Try
            Dim dtRecp As DataTable = Nothing
            Dim dtIssue As DataTable = Nothing
            Dim dtBack As DataTable = Nothing

            Dim dtMain As DataTable = Nothing

            ' Starts as the number of grouped result rows; if the zero-row filter runs, it becomes
            ' the number of rows kept.
            Dim intCount As Integer
            ' colYoko and colTate name the result columns that hold the column code and the row
            ' code for the chosen mode.
            Dim colYoko As String
            Dim colTate As String

            Select Case pPrintMode
                ' The left join maps each borrower to a division. A borrower missing from
                ' XTM_STAFF gives a null division, which ToString turns into an empty code; unless
                ' some row has that code, it is counted under NONE.
                Case clsLST010F010.Enum_PrintMode.L_DivByPurpose
                    ' 貸出部署別

                    dtMain = GetCount("SELECT " & _
                                      " XTM.STAFFDIV_CD," & _
                                      "A.LENDAIM_CD, " & _
                                      "COUNT(A.PATIENT_NO) AS COUNT " & _
                                      "FROM LTI_LENDINFO A " & _
                                      "LEFT JOIN XTM_STAFF XTM " & _
                                      "ON A.BORROWER_CD = XTM.STAFF_CD " & _
                                      "WHERE A.MNGITEM_CD = @MNGITEM_CD " & _
                                      "AND A.ISSUE_DT >= @ISSUE_DT_FROM " & _
                                      "AND A.ISSUE_DT <= @ISSUE_DT_TO " & _
                                      "AND A.BACK_DT IS NULL " & _
                                      " GROUP BY XTM.STAFFDIV_CD,A.LENDAIM_CD " & _
                                      "", chk011LST010F010.Checked)
                    intCount = dtMain.Rows.Count
                    colYoko = "LENDAIM_CD"
                    colTate = "STAFFDIV_CD"
                ' ISSUE_DT_YM is the first six characters of SQL Server style 112 (yyyymmdd), i.e.
                ' year and month, compared later with the month column keys; a null issue date
                ' would give an empty string.
                Case clsLST010F010.Enum_PrintMode.L_PurposeByMonth
                    ' 貸出目的

                    dtMain = GetCount("SELECT " & _
                                      " LTI_SEL.LENDAIM_CD," & _
                                      "LTI_SEL.ISSUE_DT_YM, " & _
                                      "COUNT(LTI_SEL.PATIENT_NO) AS COUNT " & _
                                      "FROM " & _
                                      "(" & _
                                      "SELECT " & _
                                      " A.PATIENT_NO " & _
                                      ",A.LENDAIM_CD " & _
                                      ",CASE WHEN A.ISSUE_DT IS NULL THEN '' ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6) END AS ISSUE_DT_YM " & _
                                      " FROM LTI_LENDINFO A " & _
                                      " WHERE A.MNGITEM_CD = @MNGITEM_CD AND A.ISSUE_DT >= @ISSUE_DT_FROM AND A.ISSUE_DT <= @ISSUE_DT_TO AND A.BACK_DT IS NULL " & _
                                      ") LTI_SEL " & _
                                      " GROUP BY LTI_SEL.LENDAIM_CD,LTI_SEL.ISSUE_DT_YM" _
                                      , chk011LST010F010.Checked)
                    intCount = dtMain.Rows.Count
                    colYoko = "ISSUE_DT_YM"
                    colTate = "LENDAIM_CD"

                ' Unlike the two purpose modes, this query passes True, not chk011's state, as
                ' GetCount's second argument.
                Case clsLST010F010.Enum_PrintMode.U_DivByMonth
                    ' 貸出部署別（月別）

                    dtMain = GetCount("SELECT " & _
                                      " XTM.STAFFDIV_CD," & _
                                      "LTI_SEL.ISSUE_DT_YM, " & _
                                      "COUNT(LTI_SEL.PATIENT_NO) AS COUNT " & _
                                      "FROM " & _
                                      "(" & _
                                      "SELECT " & _
                                      " A.PATIENT_NO " & _
                                      ",A.BORROWER_CD " & _
                                      ",CASE WHEN A.ISSUE_DT IS NULL THEN '' ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6) END AS ISSUE_DT_YM " & _
                                      "FROM LTI_LENDINFO A " & _
                                      "WHERE A.MNGITEM_CD = @MNGITEM_CD " & _
                                      "AND A.ISSUE_DT >= @ISSUE_DT_FROM " & _
                                      "AND A.ISSUE_DT <= @ISSUE_DT_TO " & _
                                      "AND A.BACK_DT IS NULL " & _
                                      ") LTI_SEL " & _
                                      "LEFT JOIN XTM_STAFF XTM " & _
                                      "ON LTI_SEL.BORROWER_CD = XTM.STAFF_CD " & _
                                      "GROUP BY XTM.STAFFDIV_CD,LTI_SEL.ISSUE_DT_YM" _
                                      , True)
                    intCount = dtMain.Rows.Count
                    colYoko = "ISSUE_DT_YM"
                    colTate = "STAFFDIV_CD"

                ' Groups by borrower code with no staff join, so BORROWER_CD values are matched
                ' against the STAFF_CD rows built from GetStaff.
                Case clsLST010F010.Enum_PrintMode.U_BorrowerByMonth
                    ' 貸出者

                    dtMain = GetCount("SELECT " & _
                                      " LTI_SEL.BORROWER_CD," & _
                                      "LTI_SEL.ISSUE_DT_YM, " & _
                                      "COUNT(LTI_SEL.PATIENT_NO) AS COUNT " & _
                                      "FROM " & _
                                      "(" & _
                                      "SELECT " & _
                                      " A.PATIENT_NO " & _
                                      ",A.BORROWER_CD " & _
                                      ",CASE WHEN A.ISSUE_DT IS NULL THEN '' ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6) END AS ISSUE_DT_YM " & _
                                      "FROM LTI_LENDINFO A " & _
                                      "WHERE A.MNGITEM_CD = @MNGITEM_CD " & _
                                      "AND A.ISSUE_DT >= @ISSUE_DT_FROM " & _
                                      "AND A.ISSUE_DT <= @ISSUE_DT_TO " & _
                                      "AND A.BACK_DT IS NULL " & _
                                      ") LTI_SEL " & _
                                      "GROUP BY LTI_SEL.BORROWER_CD,LTI_SEL.ISSUE_DT_YM" _
                                      , True)
                    intCount = dtMain.Rows.Count
                    colYoko = "ISSUE_DT_YM"
                    colTate = "BORROWER_CD"

                ' Three separate counts per item and staff member: receipts by RECIPIENT_CD on
                ' first receiving date, issues by LENDCLERK_CD on issue date, and returns by
                ' BACKCLERK_CD on return date. Each is aliased to STAFF_CD so one column name
                ' serves all three, and they feed column groups "1", "2" and "3" in that order.
                Case clsLST010F010.Enum_PrintMode.Stat_OnBusiness
                    ' 業務別統計

                    dtRecp = GetCountStatisticsOnBusiness("SELECT " & _
                                                          " A.MNGITEM_CD" & _
                                                          ",A.RECIPIENT_CD AS STAFF_CD " & _
                                                          ",COUNT(MNGITEM_CD) AS COUNT " & _
                                                          "FROM LTI_MNGITEMINFO A " & _
                                                          " WHERE " & _
                                                          " A.FIRSTRECEIVING_DT >= @BASE_DT_FROM AND A.FIRSTRECEIVING_DT <= @BASE_DT_TO" & _
                                                          " GROUP BY A.MNGITEM_CD,A.RECIPIENT_CD " _
                                                          )
                    dtIssue = GetCountStatisticsOnBusiness("SELECT " & _
                                                          " A.MNGITEM_CD" & _
                                                          ",A.LENDCLERK_CD AS STAFF_CD " & _
                                                          ",COUNT(MNGITEM_CD) AS COUNT " & _
                                                          "FROM LTI_LENDINFO A " & _
                                                          " WHERE " & _
                                                          " A.ISSUE_DT >= @BASE_DT_FROM AND A.ISSUE_DT <= @BASE_DT_TO" & _
                                                          " GROUP BY A.MNGITEM_CD,A.LENDCLERK_CD" _
                                                          )
                    dtBack = GetCountStatisticsOnBusiness("SELECT " & _
                                                          " A.MNGITEM_CD" & _
                                                          ",A.BACKCLERK_CD AS STAFF_CD " & _
                                                          ",COUNT(MNGITEM_CD) AS COUNT " & _
                                                          "FROM LTI_LENDINFO A " & _
                                                          " WHERE " & _
                                                          " A.BACK_DT >= @BASE_DT_FROM AND A.BACK_DT <= @BASE_DT_TO" & _
                                                          " GROUP BY A.MNGITEM_CD,A.BACKCLERK_CD" _
                                                          )
                    ' The three row counts are summed, so rows in any one table are enough to go
                    ' on; e.g. 0 + 0 + 2 proceeds.
                    intCount = dtRecp.Rows.Count + dtIssue.Rows.Count + dtBack.Rows.Count
                    colYoko = "MNGITEM_CD"
                    colTate = "STAFF_CD"

                ' An unlisted mode runs no query; intCount 0 leads to message E0004 below.
                Case Else
                    intCount = 0
                    colYoko = Nothing
                    colTate = Nothing
            End Select

            Dim blnErrFlg As Boolean = False
            ' Set per row when its total is above zero, deciding whether the filter keeps that
            ' row.
            Dim blnFlgConbo As Boolean

            ' 0件の場合、メッセージ表示
            If intCount > 0 Then
                ' Each result row goes through SetCountToTateYoko, which also updates the row,
                ' column and grand totals; the first False stops the loop and skips the later
                ' tables.
                Select Case pPrintMode
                    Case clsLST010F010.Enum_PrintMode.Stat_OnBusiness
                        'Stat_Business

                        For Each dr As DataRow In dtRecp.Rows
                            ' Receipts go to group "1", with the staff code as the row and the
                            ' item code as the second column key.
                            If Not SetCountToTateYoko(dr(colTate).ToString(), "1", dr(colYoko).ToString(), CLng(dr("COUNT").ToString())) Then
                                ' 横軸-縦軸に件数を設定
                                blnErrFlg = True
                                Exit For
                            End If
                        Next
                        If Not blnErrFlg Then
                            For Each dr As DataRow In dtIssue.Rows
                                If Not SetCountToTateYoko(dr(colTate).ToString(), "2", dr(colYoko).ToString(), CLng(dr("COUNT").ToString())) Then
                                    ' 横軸-縦軸に件数を設定
                                    blnErrFlg = True
                                    Exit For
                                End If
                            Next
                        End If
                        If Not blnErrFlg Then
                            For Each dr As DataRow In dtBack.Rows
                                If Not SetCountToTateYoko(dr(colTate).ToString(), "3", dr(colYoko).ToString(), CLng(dr("COUNT").ToString())) Then
                                    ' 横軸-縦軸に件数を設定
                                    blnErrFlg = True
                                    Exit For
                                End If
                            Next
                        End If
                    Case Else
                        For Each dr As DataRow In dtMain.Rows
                            ' Single-key modes pass Nothing as the second column key, which makes
                            ' SetCountToTateYoko use ("TOTAL", Nothing) as the total column.
                            If Not SetCountToTateYoko(dr(colTate).ToString(), dr(colYoko).ToString(), Nothing, CLng(dr("COUNT").ToString())) Then
                                ' 横軸-縦軸に件数を設定
                                blnErrFlg = True
                                Exit For
                            End If
                        Next
                End Select

                ' When cmb053 shows "0", rows with a zero total are removed and intCount becomes
                ' the kept-row count, so a grid with no nonzero rows also ends in E0004. Any other
                ' value keeps every row.
                Select Case cmb053LST010F010.Text
                    Case "0"
                        ' Declared as Object, so the Add calls and the assignment back to cliTate
                        ' are late bound.
                        Dim objlist As Object = New List(Of clsLST010F010.clsTate)
                        For intCntCol As Integer = 0 To cliTate.Count - 1
                            blnFlgConbo = False
                            If pPrintMode = clsLST010F010.Enum_PrintMode.Stat_OnBusiness Then
                                ' A staff row is kept when any of its group totals (1, TOTAL), (2,
                                ' TOTAL) or (3, TOTAL) is above zero. These cells are looked up in
                                ' the row's own LstYokoData.
                                If cliTate(intCntCol).LstYokoData(cliLST010F010.GetYokoFindIndex(cliTate(intCntCol).LstYokoData, "1", "TOTAL")).YokoValue > 0 = True OrElse _
                                    cliTate(intCntCol).LstYokoData(cliLST010F010.GetYokoFindIndex(cliTate(intCntCol).LstYokoData, "2", "TOTAL")).YokoValue > 0 = True OrElse _
                                    cliTate(intCntCol).LstYokoData(cliLST010F010.GetYokoFindIndex(cliTate(intCntCol).LstYokoData, "3", "TOTAL")).YokoValue > 0 = True Then
                                    blnFlgConbo = True
                                End If
                            Else
                                ' The TOTAL row receives every count, so it is kept whenever any
                                ' count above zero was added.
                                If cliTate(intCntCol).LstYokoData(cliLST010F010.GetYokoFindIndex(cliTate(intCntCol).LstYokoData, "TOTAL", Nothing)).YokoValue > 0 Then
                                    blnFlgConbo = True
                                End If
                            End If
                            If blnFlgConbo Then
                                objlist.Add(cliTate(intCntCol))
                            End If
                        Next
                        cliTate = objlist
                        intCount = cliTate.Count
                End Select
            End If
            ' Reached both when the queries return nothing and when the filter removes every row.
            If intCount = 0 Then
                ' E0004メッセージ表示
                showMsg("E0004")
                blnErrFlg = True
            End If
            If Not blnErrFlg Then
                '印刷できればTrue
                SetCountToTate = True
            Else
                SetCountToTate = False
            End If

            ' 解放処理
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            ' dtRecp, dtIssue and dtBack are filled only in Stat_OnBusiness and dtMain only in the
            ' other modes, so the null checks skip the tables left unused.
            If dtRecp IsNot Nothing Then
                dtRecp.Dispose()
            End If
            If dtIssue IsNot Nothing Then
                dtIssue.Dispose()
            End If
            If dtBack IsNot Nothing Then
                dtBack.Dispose()
            End If

            ' オブジェクト破棄
            dtMain = Nothing
            dtRecp = Nothing
            dtIssue = Nothing
            dtBack = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 件数を横軸・縦軸へセットする
    ''' </summary>
    ''' <param name="pTate">設定する縦軸項目</param>
    ''' <param name="pYoko1">設定する横軸項目1</param>
    ''' <param name="pYoko2">設定する横軸項目2</param>
    ''' <param name="pCnt">件数</param>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Private Function SetCountToTateYoko(pTate As String, pYoko1 As String, pYoko2 As String, pCnt As Integer) As Boolean
        ' Adds one count to four cells so the totals stay consistent: the exact cell, the row's
        ' total column, the TOTAL row's matching column and the TOTAL row's total column. With
        ' single keys, division D1, purpose A2 and count 5 add 5 to D1/A2, D1/TOTAL, TOTAL/A2 and
        ' TOTAL/TOTAL. With pairs, staff S, group "2", item M and count 4 add to S/(2,M),
        ' S/(2,TOTAL), TOTAL/(2,M) and TOTAL/(2,TOTAL).
        log(clsSysMst.logLevel.logDBG, "SetCountToTateYoko", "件数を縦横配列に設定 Start")
        SetCountToTateYoko = False

        Try
            Dim strTate As String
            Dim strYoko1 As String
            Dim strYoko2 As String

            strTate = "TOTAL"
            ' An empty second key means single-key columns, whose total is ("TOTAL", Nothing);
            ' otherwise the total stays inside group pYoko1.
            If String.IsNullOrEmpty(pYoko2) Then
                strYoko1 = "TOTAL"
                strYoko2 = Nothing
            Else
                strYoko1 = pYoko1
                strYoko2 = "TOTAL"
            End If
            ' Each step ends the method on a False result, leaving the additions already made in
            ' place.
            If Not SetTateYoko(pTate, pYoko1, pYoko2, pCnt) Then Exit Function
            If Not SetTateYoko(pTate, strYoko1, strYoko2, pCnt) Then Exit Function
            If Not SetTateYoko(strTate, pYoko1, pYoko2, pCnt) Then Exit Function
            If Not SetTateYoko(strTate, strYoko1, strYoko2, pCnt) Then Exit Function

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 件数を横軸・縦軸間へセットする
    ''' </summary>
    ''' <param name="pTate">設定する縦軸項目</param>
    ''' <param name="pYoko1">設定する横軸項目1</param>
    ''' <param name="pYoko2">設定する横軸項目2</param>
    ''' <param name="pCnt">件数</param>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Private Function SetTateYoko(pTate As String, pYoko1 As String, pYoko2 As String, pCnt As Integer) As Boolean
        ' Adds pCnt to one cell of the grid. The row code is looked up in cliTate and replaced by
        ' NONE if absent. The column key is looked up in cliYoko and replaced by NONE, or by
        ' (pYoko1, NONE) for a pair, if absent. The position found in cliYoko is then used
        ' directly on the row's LstYokoData, which relies on that list lining up with cliYoko.
        log(clsSysMst.logLevel.logDBG, "SetTateYoko", "縦横配列の設定 Start")
        SetTateYoko = False

        Try
            Dim intTateIdx As Integer
            Dim intYoko1Idx As Integer
            Dim strTate As String
            Dim strYoko1 As String
            Dim strYoko2 As String

            strTate = pTate
            intTateIdx = cliLST010F010.GetTateFindIndex(cliTate, strTate)
            ' For example, a staff code with no row, or an empty code from a null join, is counted
            ' under the NONE row.
            If intTateIdx < 0 Then
                strTate = "NONE"
                intTateIdx = cliLST010F010.GetTateFindIndex(cliTate, strTate)
            End If

            strYoko1 = pYoko1
            strYoko2 = pYoko2
            intYoko1Idx = cliLST010F010.GetYokoFindIndex(cliYoko, strYoko1, strYoko2)
            If intYoko1Idx < 0 Then
                ' Two-part keys stay within their group: an unknown item in group "3" goes to (3,
                ' NONE).
                If String.IsNullOrEmpty(pYoko2) Then
                    strYoko1 = "NONE"
                    strYoko2 = Nothing
                Else
                    strYoko1 = pYoko1
                    strYoko2 = "NONE"
                End If
                intYoko1Idx = cliLST010F010.GetYokoFindIndex(cliYoko, strYoko1, strYoko2)
            End If

            ' Counts accumulate: two calls for the same cell leave the sum of both, and nothing
            ' here resets the grid.
            With cliTate(intTateIdx).LstYokoData(intYoko1Idx)
                .YokoValue += pCnt
            End With

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region
#End Region
#End Region
#Region "ステータスバーボタン制御"

#End Region
#Region "ファンクションキーイベント"
    ''' <summary>
    ''' Overrides key handling to move focus between the search controls in a fixed order. Enter or
    ''' Tab moves forward and Shift+Enter or Shift+Tab moves back; controls outside the chain hand
    ''' off to EnterProc or ShiftEnterProc. Returning True marks the key as handled, and other keys
    ''' and messages go to the base implementation. An exception is passed to ErrorProc, after which
    ''' the function returns its default False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal KeyData As System.Windows.Forms.Keys) As Boolean
        log(clsSysMst.logLevel.logDBG, "ProcessCmdKey", "ファンクションキーイベント Start")

        Dim fncKey As Keys

        Try
            ' WM_KEYDOWN
            If msg.Msg = &H100 Then
                ' Masking with Keys.KeyCode drops modifier flags, so Ctrl+Enter or Alt+Tab also
                ' count as Enter or Tab in the forward branch; the Shift combinations are tested
                ' first against the full KeyData.
                fncKey = (KeyData And Keys.KeyCode)

                Dim blnFocusflg As Boolean

                If KeyData.Equals(Keys.Shift Or Keys.Enter) _
                OrElse KeyData.Equals(Keys.Shift Or Keys.Tab) Then
                    ' Shift+Enter、Shift+Tab

                    ' ↓ Focusされてるコントロールで判断 ↓
                    blnFocusflg = True

                    ' With blnFocusflg True, each test means "this control has focus". The
                    ' backward chain runs rdo021 to chk011, rdo023 to rdo021, rdo033 to rdo023,
                    ' rdo035 to rdo033, dte039 to rdo035 and rdo042 to dte041.
                    If blnFocusflg = rdo021LST010F010.Focused() Then
                        'chk011LST010F010
                        Me.chk011LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo023LST010F010.Focused() Then
                        'rdo021LST010F010
                        Me.rdo021LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo033LST010F010.Focused() Then
                        'rdo023LST010F010
                        Me.rdo023LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo035LST010F010.Focused() Then
                        'rdo033LST010F010
                        Me.rdo033LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = dte039LST010F010.Focused() Then
                        'rdo035LST010F010
                        Me.rdo035LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo042LST010F010.Focused() Then
                        'dte041LST010F010
                        Me.dte041LST010F010.Focus()
                        Me.Show()
                    Else
                        ' Controls not in the chain use the shared backward handling, whose result
                        ' is returned as is.
                        Return ShiftEnterProc()
                    End If
                    Return True
                ElseIf fncKey = Keys.Enter OrElse fncKey = Keys.Tab Then
                    'Enter,Tab

                    If TypeOf Me.ActiveControl Is System.Windows.Forms.Button OrElse _
                        TypeOf Me.ActiveControl Is XCM.BT_Button Then
                        ' On a button, False is returned so Enter and Tab keep their usual
                        ' behaviour, such as pressing the button.
                        Return False
                    End If

                    blnFocusflg = True

                    ' The forward chain runs chk011 to rdo021, rdo021 to rdo023, rdo023 to rdo033,
                    ' rdo033 to rdo035, rdo035 to dte039 and dte041 to rdo042; dte039 and rdo042
                    ' are not listed, so they reach EnterProc.
                    If blnFocusflg = chk011LST010F010.Focused() Then
                        'rdo021LST010F010
                        Me.rdo021LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo021LST010F010.Focused() Then
                        'rdo023LST010F010
                        Me.rdo023LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo023LST010F010.Focused() Then
                        'rdo033LST010F010
                        Me.rdo033LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo033LST010F010.Focused() Then
                        'rdo035LST010F010
                        Me.rdo035LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = rdo035LST010F010.Focused() Then
                        'dte039LST010F010
                        Me.dte039LST010F010.Focus()
                        Me.Show()
                    ElseIf blnFocusflg = dte041LST010F010.Focused() Then
                        'rdo042LST010F010
                        Me.rdo042LST010F010.Focus()
                        Me.Show()
                    Else
                        Return EnterProc()
                    End If
                    Return True
                End If
            End If

            ' Reached for key-up and other messages, and for keys other than Enter and Tab.
            Return MyBase.ProcessCmdKey(msg, KeyData)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Function
#End Region
#Region "以降にロジックを記述"

#End Region
#Region "子画面へのデータ返し"
    ''' <summary>
    ''' Receives the result of a child screen. When the child keyed C_XSP240F010_ID closes with OK,
    ''' its returned value is set into cmb003 through XSP.clsCom; other keys or results change
    ''' nothing here. The base rcvData is then called unless an exception was thrown.
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        Dim clsCom As XSP.clsCom

        ' Logs through the top-level control cast to frmBase; CType throws if that control is not
        ' a frmBase.
        CType(Me.TopLevelControl, XCM.frmBase).log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")

        Try
            clsCom = New XSP.clsCom

            Select Case de.Key.ToString()
                Case C_XSP240F010_ID
                    If ret = XCM.frmBase.Enum_FormReturn.OK Then
                        ' 適用ならコンボエリアへセット
                        clsCom.setComboValue(cmb003LST010F010, de.Value)
                    End If
            End Select

            ' Runs after the combo has been set, whichever key was received.
            MyBase.rcvData(ret, de)

        Catch ex As Exception
            Throw
        Finally
            clsCom = Nothing
        End Try
    End Sub
#End Region
End Class
