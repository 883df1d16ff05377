''' <summary>
''' Holds SQL Server statement text and parameter names for login, logout, start-status update,
''' facility-name, product and password-date queries. Each constant's @ name must match the
''' placeholders written in the statements.
''' </summary>
Public NotInheritable Class sqlBT4MenuLogin
    Public Const prmID As String = "@LOGINID"
    Public Const prmPWD As String = "@PWD"
    Public Const prmDate As String = "@LOGINDATE"
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmUSER_NM As String = "@USER_NM"
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmFNC_CD As String = "@FNC_CD"

    ''' <summary>
    ''' ID and password must both match. UPDLOCK, ROWLOCK and NOWAIT lock the user row, so if
    ''' another transaction already holds it the query fails at once instead of waiting. The LEFT
    ''' JOIN keeps users with no staff row, and STAFF_NM is then NULL.
    ''' </summary>
    Public Const sel4Usql As String = "SELECT USER_CD," & _
                                "STAFF_NM,ENABLED_FLG,ENABLED_FLG2,ENABLED_FLG3,ENABLED_FLG4,ENABLED_FLG5, " & _
                                "ENABLED_FLG6,ENABLED_FLG7,ENABLED_FLG8,ENABLED_FLG9,ENABLED_FLG10, " & _
                                "ENABLED_FLG11,ENABLED_FLG12,ENABLED_FLG13,ENABLED_FLG14,ENABLED_FLG15, " & _
                                "ENABLED_FLG16,ENABLED_FLG17,ENABLED_FLG18,ENABLED_FLG19,ENABLED_FLG20, " & _
                                "DETAIL_FLG, LASTLOGIN_DT,LOGIN_FLG,LASTPASSWDUPD_DT " & _
                                "FROM XTM_USER WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                " LEFT JOIN XTM_STAFF ON USER_CD=STAFF_CD " & _
                                " WHERE USER_CD=@LOGINID AND PASSWORD=@PWD"


    ''' <summary>
    ''' Login sets LOGIN_FLG to '1' and records the login time, and updEndSql below clears the flag
    ''' back to NULL.
    ''' </summary>
    Public Const updStartSql As String = "UPDATE XTM_USER SET LASTLOGIN_DT=@LOGINDATE,LOGIN_FLG='1' WHERE USER_CD=@LOGINID"

    Public Const updEndSql As String = "UPDATE XTM_USER SET LOGIN_FLG=NULL WHERE USER_CD=@LOGINID"

    Public Const updStartStatusSql As String = "UPDATE XTI_STARTSTATUS SET USER_CD=@USER_CD WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD "

    Public Const selHspName As String = "SELECT HSP_NM FROM XTM_HSPNAME WHERE ID='1'"

    ''' <summary>
    ''' TOP 1 with ORDER BY PRD_NO picks the name from the lowest-numbered product that has one.
    ''' </summary>
    Public Const selLicHspName As String = "SELECT TOP 1 HSP_NM FROM XTM_PRODUCT WHERE HSP_NM IS NOT NULL ORDER BY PRD_NO ASC"

    Public Const selProduct As String = "SELECT PRD_NO, REQ_ACTIVATION, LIC_NUM, HASH_CD, PRD_START_DT, PRD_END_DT FROM XTM_PRODUCT"

    Public Const selUserPass As String = "SELECT LASTPASSWDUPD_DT FROM XTM_USER " & _
                                     " WHERE USER_CD=@USER_CD"


End Class
