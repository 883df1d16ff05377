'------------------------------------------------------------------------------
'  処理名     : 転入患者統合    
'  機能　　   :  医事情報（MTI_MED_COST）退院時患者情報レコードクラス
'------------------------------------------------------------------------------
Friend NotInheritable Class datMAX090F010_GET_MTW_MED_COST_INFO_Rec

#Region "医事情報（MTI_MED_COST)対象数取得用プロパティ"
    ''' <summary>
    ''' These fields are public and unchecked: an unset SERIAL_NO stays 0 and unset dates keep
    ''' Date's default.
    ''' </summary>
    Public PATIENT_NO As String '' 患者ＩＤ
    Public MED_COST_DATE As Date       ' 医療費発生日
    Public SERIAL_NO As Integer       ' シリアルNo
#End Region

End Class
