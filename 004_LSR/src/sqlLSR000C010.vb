Imports XSP

'''******************************************************************************
'''*【アクセスSQL】ユーザー検索　実行結果（モード２）管理テーブルアクセスSQL定義クラス *
'''******************************************************************************
''' <summary>
''' Reads back the stored screen state of one search run for one user. Each row holds one control's
''' value (SCREEN_CD, CTRL_CD, CTRL_VAL) and is keyed by USER_CD and SEARCH_NO, so both parameters
''' must be supplied. Rows come ordered by SERIAL_NO, so a caller that applies them in turn sees
''' them in stored order.
''' </summary>
Public NotInheritable Class sqlLSR000C010

    '''======================================================================
    '''アクセスＳＱＬ
    '''======================================================================

#Region "アクセスＳＱＬ"
    '''<summary>アクセスＳＱＬ：検索結果（モード２）の取得</summary>
    '''<version>1.00.00</version>
    Public Const strSqlSel_Result_Dsp2 As String = _
          "SELECT " & _
          " USER_CD, " & _
          " SEARCH_NO, " & _
          " SERIAL_NO, " & _
          " SCREEN_CD, " & _
          " CTRL_CD, " & _
          " CTRL_VAL, " & _
          " LASTUPDUSER_CD " & _
          "FROM LTT_RESULT_DSP2 RD2 " & _
          "WHERE USER_CD = @USER_CD " & _
          "  AND SEARCH_NO = @SEARCH_NO " & _
          "ORDER BY SERIAL_NO"
#End Region

    '''======================================================================
    '''ＳＱＬパラメータ
    '''======================================================================

#Region "ＳＱＬパラメータ定義"
    '''<summary>ＳＱＬパラメータ：ユーザーCD</summary>
    '''<version>1.00.00</version>
    Public Const prmUSER_CD As String = "@USER_CD"                  '01:ユーザーCD

    '''<summary>ＳＱＬパラメータ：見出しCD</summary>
    '''<version>1.00.00</version>
    Public Const prmTABLE_CD As String = "@TABLE_CD"                '02:見出しCD

    '''<summary>ＳＱＬパラメータ：最終更新ユーザーCD</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"    '50:最終更新ユーザーCD

    '''<summary>ＳＱＬパラメータ：最終更新日時</summary>
    '''<version>1.00.00</version>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"            '51:最終更新日時

    '''<summary>ＳＱＬパラメータ：検索実行番号</summary>
    '''<version>1.00.00</version>
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"              '50:検索実行番号

#End Region

End Class
