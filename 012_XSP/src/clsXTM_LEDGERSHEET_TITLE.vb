''' <summary>
''' 台帳タイトル（XTM_LEDGERSHEET_TITLE）の参照。タイトルは画面ごとに、タイトル番号（TITLESERIAL_NO）で持ちます。
''' </summary>
Public Class clsXTM_LEDGERSHEET_TITLE

    ''' <summary>
    ''' 画面のタイトル（TITLESERIAL_NO, TITLE。タイトル番号の順）
    ''' </summary>
    ''' <param name="formId">画面名</param>
    Public Function getTitle(ByVal formId As String) As DataTable
        ' The form name is bound as @FORM_ID, and no caller connection is passed to getTable.
        Return getTable(Nothing, "SELECT TITLESERIAL_NO, TITLE FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID = @FORM_ID ORDER BY TITLESERIAL_NO",
                        "@FORM_ID", formId)
    End Function

End Class
