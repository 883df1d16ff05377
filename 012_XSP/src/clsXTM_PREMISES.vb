''' <summary>
''' 帳票の見出しコメント（XTM_PREMISES）の参照。画面名と識別番号ごとに持ちます。
''' </summary>
Public Class clsXTM_PREMISES

    ''' <summary>
    ''' 画面名・識別番号のコメント（無ければ Nothing）
    ''' </summary>
    Public Function getPremises_OneRec_DataClass(ByVal formId As String, ByVal idNo As Integer) As datPremises_OneRec
        ' Both keys are bound as parameters, idNo as an Integer. toRec maps the five selected
        ' comment columns onto datPremises_OneRec.
        Return CType(toRec(getTable(Nothing,
                                    "SELECT COMMENT_TOP, COMMENT_LEFT, COMMENT_RIGHT, COMMENT1, COMMENT2 FROM XTM_PREMISES " &
                                    "WHERE FORM_ID = @FORM_ID AND ID_NO = @ID_NO",
                                    "@FORM_ID", formId, "@ID_NO", idNo),
                           GetType(datPremises_OneRec)), datPremises_OneRec)
    End Function

End Class
