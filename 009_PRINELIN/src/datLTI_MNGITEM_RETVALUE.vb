''' <summary>
''' Holds six string fields plus OBJECT_NM_TITLE, all starting as Nothing, set and read directly by
''' callers.
''' </summary>
Public NotInheritable Class datLTI_MNGITEM_RETVALUE

	'パラメータ`選`変数宣言域
	Public USER_CD As String = Nothing
	Public SCREEN_CD As String = Nothing
	Public MNGITEM_CD As String = Nothing
	Public OBJECT_NM As String = Nothing
	Public SAVE_FLG As String = Nothing
	Public START_FLG As String = Nothing

	Public OBJECT_NM_TITLE As String = Nothing
End Class
