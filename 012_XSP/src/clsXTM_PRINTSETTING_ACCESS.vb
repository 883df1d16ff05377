''' <summary>
''' 帳票出力設定（Access）マスタ（XTM_PRINTSETTING_ACCESS）の参照。
''' </summary>
Public Class clsXTM_PRINTSETTING_ACCESS

    ''' <summary>
    ''' The two keys are bound as parameters, never joined into the text.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT FILE_NM, REPORT_NM, NUMBERPRINTED FROM XTM_PRINTSETTING_ACCESS " &
        "WHERE SCREEN_CD=@SCREEN_CD AND PRT_ID=@PRT_ID"

    ''' <summary>
    ''' 画面と帳票IDの帳票出力設定を返します。無い場合は Nothing（呼出し元は何も印刷しません）。
    ''' </summary>
    ''' <param name="screenCd">画面ID（呼出し元フォームの Name）</param>
    ''' <param name="prtId">帳票ID</param>
    Public Function getAccessSettingOneRec(ByVal screenCd As String, ByVal prtId As String) As datXTM_PRINTSETTING_ACCESS_OneRec
        Dim lst As New ArrayList
        ' Using closes the connection on every exit, including the Return inside it.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL(CST_SQL_SEL, False)
            ' Parameters are declared before their values are set.
            db.setParam("@SCREEN_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@PRT_ID", clsDB.Enum_dbType.STRING)
            db.setVal("@SCREEN_CD", screenCd, False)
            db.setVal("@PRT_ID", prtId, False)
            ' If several rows match, only the first one in lst is returned.
            If db.execQuery(GetType(datXTM_PRINTSETTING_ACCESS_OneRec), lst, False) > 0 Then
                Return CType(lst(0), datXTM_PRINTSETTING_ACCESS_OneRec)
            End If
        End Using
        Return Nothing
    End Function

End Class
