''' <summary>
''' 検索結果の表示情報（LTT_RESULT_DSP）の参照。
''' </summary>
Public Class clsLTT_RESULT_DSP

    ''' <summary>
    ''' 使用者・検索番号の表示情報（無ければ Nothing）
    ''' </summary>
    Public Function getResultDsp(ByVal userId As String, ByVal searchNo As Integer) As datLTT_RESULT_DSP
        ' The row is keyed by user and search number, so the same number used by two users gives
        ' separate rows. searchNo is passed as an Integer, not text.
        Return CType(toRec(getTable(Nothing,
                                    "SELECT USER_CD, SEARCH_NO, START_DT, END_DT, PATIENT_NUM, MNGITEM_NUM, LEND_NUM, PATIENT_FLG, MNGITEM_FLG " &
                                    "FROM LTT_RESULT_DSP WHERE USER_CD = @USER_CD AND SEARCH_NO = @SEARCH_NO",
                                    "@USER_CD", userId, "@SEARCH_NO", searchNo),
                           GetType(datLTT_RESULT_DSP)), datLTT_RESULT_DSP)
    End Function

End Class
