''' <summary>
''' 性別マスタ（XTM_GENDER）の参照。
''' </summary>
Public Class clsXTM_GENDER
    Implements IDisposable

    ''' <summary>
    ''' 全性別（性別コードの順）
    ''' </summary>
    Public Function getGenderList() As DataTable
        ' Passing Nothing as the connection leaves that choice to getTable.
        Return getTable(Nothing, "SELECT GENDER_CD, GENDER_NM FROM XTM_GENDER ORDER BY GENDER_CD")
    End Function

    ''' <summary>
    ''' 性別コードの 1 件（無ければ Nothing）
    ''' </summary>
    Public Function getGenderOneRec(ByVal genderCd As String) As datXTM_GENDER_OneRec
        ' The code is bound as @GENDER_CD, not joined into the SQL. toRec maps the table onto the
        ' type passed with GetType.
        Return CType(toRec(getTable(Nothing, "SELECT GENDER_CD, GENDER_NM FROM XTM_GENDER WHERE GENDER_CD = @GENDER_CD", "@GENDER_CD", genderCd),
                           GetType(datXTM_GENDER_OneRec)), datXTM_GENDER_OneRec)
    End Function

    ''' <summary>
    ''' Nothing is released beyond suppressing finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
