Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "列挙体"
    ''' <summary>
    ''' 子画面から返る処理フラグ（clsPRINELIN010_FLG.pExeFlg）と、患者選択の処理区分の対応
    ''' </summary>
    Public Enum Enum_FormMode
        '患者が削除された（この画面を閉じる）
        eDelete = 0
        '貸出を削除した・患者を更新した（患者選択の処理区分 "2"）
        eAddMng = 2
        '患者が変わった・患者が削除された（患者選択の処理区分 "3"）
        eNewPatient = 3
        '貸出情報を更新した
        eAddLend = 6
    End Enum
#End Region

End Class
