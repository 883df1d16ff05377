''' <summary>
''' 環境マスタ（XTM_ENV）を読み込みます。
''' </summary>
Public Class clsEnv

    ''' <summary>
    ''' 環境マスタの1行
    ''' </summary>
    Friend NotInheritable Class datXTM_ENV
        ''' <summary>
        ''' Holds the ENV_ID and ENV_VALUE columns selected by getEnv.
        ''' </summary>
        Public ENV_ID As String = Nothing
        Public ENV_VALUE As String = Nothing
    End Class

    ''' <summary>
    ''' 環境マスタの全件を読み込んで返します。
    ''' </summary>
    ''' <param name="db">接続済みの DB クラス</param>
    Public Function getEnv(ByVal db As clsDB) As datEnv
        Dim lst As New ArrayList
        Dim env As New datEnv
        db.setSQL("SELECT ENV_ID, ENV_VALUE FROM XTM_ENV", False)
        db.execQuery(GetType(datXTM_ENV), lst, False)
        ' Rows with a Nothing ENV_ID are skipped. The ID is trimmed before it is stored, but
        ' ENV_VALUE is passed as read, so it keeps any spaces and may be Nothing.
        For Each rec As datXTM_ENV In lst
            If rec.ENV_ID IsNot Nothing Then
                env.setEnv(rec.ENV_ID.Trim, rec.ENV_VALUE)
            End If
        Next
        Return env
    End Function

End Class
