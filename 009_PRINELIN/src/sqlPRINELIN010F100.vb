''' <summary>
''' Holds column names for a DataTable of error rows. ERR_NO through ERR_CD make up the first group,
''' and the search columns from ERR_MNGITEM_CD on make up the second. The class only names columns
''' and does not build or fill the table.
''' </summary>
Public NotInheritable Class sqlPRINELIN010F100

'選択データの対象となる項目名

	'itmDataTable用`選`
	Public Const itmERR_NO As String = "ERR_NO"                '項番
	Public Const itmERR_MNGITEM As String = "ERR_MNGITEM"      '管理事項区分
	Public Const itmERR_PATIENT As String = "ERR_PATIENT"      '患者単位台帳区分
	Public Const itmERR_DIV1 As String = "ERR_DIV1"            '区分1区分
	Public Const itmERR_DIV2 As String = "ERR_DIV2"            '区分2区分
	Public Const itmERR_MSG As String = "ERR_MSG"              'エラーメッセージ
	Public Const itmERR_CD As String = "ERR_CD"                'エラーコード

	'検索項目
	Public Const itmERR_MNGITEM_CD As String = "ERR_MNGITEM_CD"                  '管理事項項目コード
	Public Const itmERR_MNGITEM_NM As String = "ERR_MNGITEM_NM"                  '管理事項項目名称
	''' <summary>
	''' DIV1 and DIV2 each get the same three columns: a title, the title's name, and a text-input
	''' flag.
	''' </summary>
	Public Const itmERR_DIV1TITLE As String = "ERR_DIV1TITLE"                '管理事項項目コード
	Public Const itmERR_DIV1TITLE_RNM As String = "ERR_DIV1TITLE_RNM"          '管理事項項目名称
	Public Const itmERR_DIV1TEXT_FLG As String = "ERR_DIV1TEXT_FLG"          '管理事項項目入力フラグ
	Public Const itmERR_DIV2TITLE As String = "ERR_DIV2TITLE"                '管理事項項目コード
	Public Const itmERR_DIV2TITLE_RNM As String = "ERR_DIV2TITLE_RNM"          '管理事項項目名称
	Public Const itmERR_DIV2TEXT_FLG As String = "ERR_DIV2TEXT_FLG"          '管理事項項目入力フラグ

End Class
