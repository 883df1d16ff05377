' Two counting checks run over the same base rows, one per row, and look at the ward stays inside
' each row's department history. Each check loads the base rows with SQLID_GET_BASE on one
' database object. For every row with a non-empty CH_NO, it fetches that row's ward stays with
' SQLID_MTI_WARD_CHK3_CHK5. It then compares each stay's start date with the end date of the stay
' fetched just before it. A row is counted at most once, and the total of counted rows is
' returned; both checks show progress on the status bar and clear it when they finish.
Option Strict Off
Option Explicit On

Imports XCM.clsCLNK
Imports XCM.clsFUNC
Imports XCM.clsPROP
Imports XCM.clsCNST
Imports XCM.clsSysMsg
Partial Public Class MAX030F010
    Inherits MAX000F020

#Region "変換チェック処理"
    ''' <summary>
    ''' 前の病棟終了日より次の病棟開始日が過去日の場合、エラー
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetMTI_WARD_CHK3() As Integer

        ' Counts base rows in which a ward starts before the previous ward ended. A start that
        ' equals the previous end is not counted. Either date being empty skips that comparison.
        Call log(XCM.clsSysMst.logLevel.logDBG, "GetMTI_WARD_CHK3", "病棟開始日が前の病棟の病棟終了日より過去のチェック Start")

        ''' <summary>取得データテーブル</summary>
        Dim tbData1 As DataTable
        ''' <summary>病棟取得データテーブル</summary>
        Dim tbData_w As DataTable
        ''' <summary>エラー件数</summary>
        Dim errcnt As Integer = 0
        ''' <summary>総件数</summary>
        Dim allcnt As Integer = 0

        ' 初期化
        tbData1 = Nothing
        tbData_w = Nothing

        Try
            tbData1 = New DataTable
            tbData_w = New DataTable

            ' One database object serves the base query and every per-row ward query, and it is
            ' disposed when the Using block ends.
            Using dbControle As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' HSP_HISTORY 1行(レコード)取得
                setSQL(dbControle, Nothing, Enum_SQLID.SQLID_GET_BASE)
                dbControle.execQueryDa(tbData1)

                '==================================================================
                ' 科歴単位にチェック
                '==================================================================
                For Each row1 As DataRow In tbData1.Rows

                    Dim strPatientNo As String              ' 患者ID
                    Dim iHspHistoryNo As Integer            ' 科歴ID
                    Dim strChNo As String                   ' CHの番号

                    ' CInt throws if HSP_HISTORY_NO is DBNull or not numeric, and the exception
                    ' reaches the caller through the Catch block's rethrow.
                    strPatientNo = row1("PATIENT_NO").ToString
                    iHspHistoryNo = CInt(row1("HSP_HISTORY_NO"))
                    strChNo = row1("CH_NO").ToString

                    ' Declared inside the loop with Nothing, so the first ward of each base row
                    ' has no previous end date and is never compared.
                    Dim strWardStartDt As String = Nothing      ' 病棟開始日
                    Dim strWardEndDtBefore As String = Nothing  ' 病棟終了日(前)

                    ' 処理件数のカウント & ステータスバーの表示
                    allcnt = allcnt + 1
                    ' Shows progress with a group separator, so the 1234th row shows as "5.3
                    ' 1,234件目".
                    showMsgBar("I0015", XCM.frmBase.Enum_MsgIcon.Information, New String() {"5.3" & Space(2) & allcnt.ToString("#,##0") & "件目", Nothing})
                    ' 画面の再描画
                    sst001frmBase.Refresh()

                    '==================================================================
                    ' 病棟開始日が前の病棟終了日より過去の場合はエラー
                    '==================================================================
                    If String.IsNullOrEmpty(strChNo) = False Then

                        ' The ward table is reused for every base row; clearing it keeps the
                        ' previous row's wards out of this comparison.
                        tbData_w.Clear()
                        ' MAIN 取得
                        setSQL(dbControle, Nothing, Enum_SQLID.SQLID_MTI_WARD_CHK3_CHK5)
                        dbControle.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                        dbControle.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        dbControle.setParamDa("@CH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        dbControle.setValDa("@PATIENT_NO", strPatientNo)
                        dbControle.setValDa("@HSP_HISTORY_NO", iHspHistoryNo, False)
                        ' CInt throws if CH_NO is non-empty but not a whole number.
                        dbControle.setValDa("@CH_NO", CInt(strChNo), False)
                        dbControle.execQueryDa(tbData_w)

                        ' Pairs each ward with the row fetched just before it, so the result
                        ' depends on the order the query returns rows in.
                        For Each row1_w As DataRow In tbData_w.Rows

                            strWardStartDt = row1_w("WARD_START_DT").ToString

                            If String.IsNullOrEmpty(strWardStartDt) = False AndAlso String.IsNullOrEmpty(strWardEndDtBefore) = False Then
                                ' 病棟開始日が前の病棟終了日より過去の場合
                                If DateTime.Parse(strWardStartDt) < DateTime.Parse(strWardEndDtBefore) Then
                                    errcnt = errcnt + 1
                                    ' Leaves only the ward loop, so one base row adds at most 1 to
                                    ' the error count and the base loop goes on.
                                    Exit For
                                End If
                            End If

                            ' Read after the comparison, so the next ward is checked against this
                            ' ward's end date.
                            strWardEndDtBefore = row1_w("WARD_END_DT").ToString
                        Next
                    End If
                Next
            End Using

        Catch ex As Exception
            ' Rethrows with the original stack; the Finally block still clears the message bar and
            ' disposes both tables.
            Throw
        Finally

            '==================================================================
            ' メッセージのクリア
            '==================================================================
            clearMsgBar()

            If tbData1 IsNot Nothing Then
                tbData1.Dispose()
            End If
            If tbData_w IsNot Nothing Then
                tbData_w.Dispose()
            End If

            tbData1 = Nothing
            tbData_w = Nothing
        End Try

        ' Reached only when no exception escaped; the value is the number of base rows counted,
        ' not the number of bad ward pairs.
        Return errcnt

    End Function
    ''' <summary>
    ''' 科歴内でチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetMTI_WARD_CHK5() As Integer

        ' Uses the same queries and pairing as GetMTI_WARD_CHK3, but checks how close a ward's
        ' start is to the previous ward's end. The rule follows strENV0005.
        Call log(XCM.clsSysMst.logLevel.logDBG, "GetMTI_WARD_CHK5", "科歴内での病棟前後関係のチェック Start")

        ''' <summary>取得データテーブル</summary>
        Dim tbData1 As DataTable
        ''' <summary>病棟取得データテーブル</summary>
        Dim tbData_w As DataTable
        ''' <summary>エラー件数</summary>
        Dim errcnt As Integer = 0
        ''' <summary>総件数</summary>
        Dim allcnt As Integer = 0

        ' 初期化
        tbData1 = Nothing
        tbData_w = Nothing

        Try
            tbData1 = New DataTable
            tbData_w = New DataTable

            Using dbControle As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' HSP_HISTORY 1行(レコード)取得
                setSQL(dbControle, Nothing, Enum_SQLID.SQLID_GET_BASE)
                dbControle.execQueryDa(tbData1)

                '==================================================================
                ' 科歴単位にチェック
                '==================================================================
                For Each row1 As DataRow In tbData1.Rows

                    ' Under Option Strict Off, strENV0005 is compared with these integer
                    ' constants. Mode 0 needs the start to equal the previous end, and mode 1 also
                    ' accepts the day after it.
                    Const CHK_FLAG_SUBSEQUENT_SAME_DAY As Integer = 0       '病棟変更は同日
                    Const CHK_FLAG_SUBSEQUENT_NOT_SAME_DAY As Integer = 1   '病棟変更は同日または翌日

                    Dim strPatientNo As String              ' 患者ID
                    Dim iHspHistoryNo As Integer            ' 科歴ID
                    Dim strChNo As String                   ' CHの番号
                    ' Holds the start date minus one day as text. The Date is turned into a string
                    ' implicitly and parsed back when it is compared.
                    Dim strWardEndDtAddDay As String        ' 病棟開始日から１日を減算した値

                    strPatientNo = row1("PATIENT_NO").ToString
                    iHspHistoryNo = CInt(row1("HSP_HISTORY_NO"))
                    strChNo = row1("CH_NO").ToString

                    Dim strWardStartDt As String = Nothing                  ' 病棟開始日
                    Dim strWardEndDtBefore As String = Nothing              ' 病棟終了日(前)

                    ' 処理件数のカウント & ステータスバーの表示
                    allcnt = allcnt + 1
                    ' Same progress display as the other check, marked "5.5".
                    showMsgBar("I0015", XCM.frmBase.Enum_MsgIcon.Information, New String() {"5.5" & Space(2) & allcnt.ToString("#,##0") & "件目", Nothing})
                    ' 画面の再描画
                    sst001frmBase.Refresh()

                    '==================================================================
                    ' 病棟の前後関係が不正な場合はエラー
                    '==================================================================
                    If String.IsNullOrEmpty(strChNo) = False Then

                        tbData_w.Clear()
                        ' MAIN 取得
                        setSQL(dbControle, Nothing, Enum_SQLID.SQLID_MTI_WARD_CHK3_CHK5)
                        dbControle.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                        dbControle.setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        dbControle.setParamDa("@CH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        dbControle.setValDa("@PATIENT_NO", strPatientNo)
                        dbControle.setValDa("@HSP_HISTORY_NO", iHspHistoryNo, False)
                        dbControle.setValDa("@CH_NO", CInt(strChNo), False)
                        dbControle.execQueryDa(tbData_w)

                        For Each row1_w As DataRow In tbData_w.Rows

                            strWardStartDt = row1_w("WARD_START_DT").ToString

                            ' Evaluated for every ward row, including the first, but nothing can
                            ' be counted until a previous end date exists.
                            Select Case strENV0005

                                ' Example: the previous ward ended on day 10. A start on day 10
                                ' passes; a start on day 11 or day 9 is counted.
                                Case CHK_FLAG_SUBSEQUENT_SAME_DAY

                                    If String.IsNullOrEmpty(strWardStartDt) = False AndAlso String.IsNullOrEmpty(strWardEndDtBefore) = False Then
                                        ' 病棟開始日が前の病棟終了日と一致しない場合
                                        If DateTime.Parse(strWardStartDt) <> DateTime.Parse(strWardEndDtBefore) Then
                                            errcnt = errcnt + 1
                                            Exit For
                                        End If
                                    End If

                                Case CHK_FLAG_SUBSEQUENT_NOT_SAME_DAY

                                    If String.IsNullOrEmpty(strWardStartDt) = False AndAlso String.IsNullOrEmpty(strWardEndDtBefore) = False Then

                                        ' For a start on day 11, this gives day 10, which is then
                                        ' compared with the previous end.
                                        strWardEndDtAddDay = DateTime.Parse(strWardStartDt).AddDays(-1)

                                        ' Counted only when the start matches neither the previous
                                        ' end nor the day after it. Day 10 and day 11 pass after
                                        ' an end on day 10; day 9 and day 12 are counted.
                                        If DateTime.Parse(strWardStartDt) <> DateTime.Parse(strWardEndDtBefore) AndAlso _
                                        DateTime.Parse(strWardEndDtAddDay) <> DateTime.Parse(strWardEndDtBefore) Then

                                            errcnt = errcnt + 1
                                            Exit For
                                        End If
                                    End If

                                ' Any other value of strENV0005 skips both comparisons, so this
                                ' check returns 0.
                                Case Else

                            End Select

                            ' Updated after the Select Case whatever the mode, so each ward is
                            ' judged against its immediate predecessor.
                            strWardEndDtBefore = row1_w("WARD_END_DT").ToString
                        Next
                    End If
                Next
            End Using

        Catch ex As Exception
            Throw
        Finally

            '==================================================================
            ' メッセージのクリア
            '==================================================================
            clearMsgBar()

            If tbData1 IsNot Nothing Then
                tbData1.Dispose()
            End If
            If tbData_w IsNot Nothing Then
                tbData_w.Dispose()
            End If

            tbData1 = Nothing
            tbData_w = Nothing
        End Try

        ' Returns how many base rows broke the chosen rule; each row counts at most once because
        ' Exit For leaves its ward loop.
        Return errcnt

    End Function
#End Region

End Class
