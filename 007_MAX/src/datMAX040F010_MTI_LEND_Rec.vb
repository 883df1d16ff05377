''' <summary>
''' Holds one lending row: patient, history, CH_NO and item code. The two numeric fields are plain
''' Integer, so an unset value reads as 0.
''' </summary>
Friend NotInheritable Class datMAX040F010_MTI_LEND_Rec                  'MAX040F010_MTI_LEND ﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Integer              ' 入院履歴番号
    Public CH_NO As Integer
    Public LENDITEM_CD As String               ' 借用物品コード
End Class
