'------------------------------------------------------------------------------
'  処理名     : 転入患者統合 
'  機能　　   :  入院患者情報（MTI_HSP）レコードクラス
'------------------------------------------------------------------------------
Friend NotInheritable Class datMAX090F010_GET_MTI_HSP_Rec

#Region "入院患者情報取得用プロパティ"
    ''' <summary>
    ''' These are plain public fields with no checks, and an unset date keeps Date's default of
    ''' 1/1/0001 00:00.
    ''' </summary>
    Public PATIENT_NO As String '' 患者ＩＤ
    Public HSP_HISTORY_NO As Integer '入院履歴No
    Public HSP_DT As Date       ' 入院年月日
    Public OUT_HSP_DT As Date       '退院年月日
#End Region

End Class
