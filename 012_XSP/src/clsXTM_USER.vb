''' <summary>
''' 使用者マスタ（XTM_USER）の権限の参照。
''' </summary>
Public Class clsXTM_USER

    ''' <summary>
    ''' 権限（値は XTM_USER.DETAIL_FLG の桁の位置、0 始まり）
    ''' </summary>
    Public Enum Enum_Authority
        ''' <summary>
        ''' The value 2 refers to the third character of DETAIL_FLG.
        ''' </summary>
        EditStatistics = 2      '統計の個別設定
    End Enum

    ''' <summary>
    ''' ログインユーザがその権限を持てば True（DETAIL_FLG のその桁が "1"。管理者はすべての権限を持ちます）。
    ''' </summary>
    Public Function getAuthority(ByVal authority As Enum_Authority) As Boolean
        Dim userCd As String = clsSysMst.getLoginId()
        If String.IsNullOrEmpty(userCd) Then
            Return False
        End If
        ' The administrator is granted every authority without a query.
        If userCd = clsConst.CST_ADMIN_USER Then
            Return True
        End If
        Dim tbl As DataTable = getTable(Nothing, "SELECT DETAIL_FLG FROM XTM_USER WHERE USER_CD = @USER_CD", "@USER_CD", userCd)
        If tbl.Rows.Count = 0 Then
            ' An unknown user code has no authority.
            Return False
        End If
        Dim flg As String = tbl.Rows(0)("DETAIL_FLG").ToString
        Dim idx As Integer = CInt(authority)
        ' A flag string too short for the index means no authority, e.g. "001" gives True for
        ' index 2, while "10" gives False.
        Return idx < flg.Length AndAlso flg.Chars(idx) = "1"c
    End Function

End Class
