''' <summary>
''' Holds one row read by sqlPRINELIN010F080_MngInfo_Lock, and the field names match its column list.
''' As with every field here, an Integer or Date set to Nothing holds 0 or 01/01/0001. A
''' database NULL cannot be told apart from those values once stored.
''' </summary>
Public NotInheritable Class datPRINELIN010F080_MngInfo_Lock
	Public PATIENT_NO As String = Nothing             '患者番号
	Public MNGITEM_CD As String = Nothing             '管理項目コード
	Public SERIAL_NO As Integer = Nothing             '通番
	Public DIV1_CD As String = Nothing                '区分１コード
	Public DIV2_CD As String = Nothing                '区分２コード
	Public FIRSTRECEIVING_DT As Date = Nothing        '初回受診日
	Public LASTRECEIVING_DT As Date = Nothing         '最終受診日
	Public RECIPIENT_CD As String = Nothing           '記載者コード
	Public KEEPLCT_CD As String = Nothing             '保管場所コード
	Public MNGSTATUS_CD As String = Nothing           '管理事項状態コード
	Public REMARKS As String = Nothing                '備考
	Public DATE1 As Date = Nothing                    '出来事日付１
	Public DATE2 As Date = Nothing                    '出来事日付２
	Public DOCTOR_CD As String = Nothing              '主治医コード
	Public MNGITEMCMB1 As String = Nothing            '管理項目コンボボックス１
	Public MNGITEMCMB2 As String = Nothing            '管理項目コンボボックス２
	Public MNGITEMTEXT1 As String = Nothing           '管理項目テキスト１
	Public MNGITEMTEXT2 As String = Nothing           '管理項目テキスト２
	Public MNGITEMCHK1 As Integer = Nothing           '管理項目チェックボックス１
	Public MNGITEMCHK2 As Integer = Nothing           '管理項目チェックボックス２
	Public MNGITEMCHK3 As Integer = Nothing           '管理項目チェックボックス３
	Public MNGITEMCHK4 As Integer = Nothing           '管理項目チェックボックス４
	Public VOLUMEKEY As String = Nothing              'ボリュームキー
	Public LASTUPDUSER_CD As String = Nothing         '最終更新者コード
	Public LASTUPD_DT As Date = Nothing               '最終更新日時
End Class

''' <summary>
''' Holds one row read by sqlPRINELIN010F080_LendInfo_Lock, which reads LTI_LENDINFO alone, so there
''' are no name fields and PERSONOFBACK_NM is not present.
''' </summary>
Public NotInheritable Class datPRINELIN010F080_LendInfo_Lock
	Public PATIENT_NO As String = Nothing                          '患者番号
	Public MNGITEM_CD As String = Nothing                          '管理項目コード
	Public SERIAL_NO As Integer = Nothing                          '通番
	Public LENDSERIAL_NO As Integer = Nothing                      '貸出通番
	Public SLIP_CD As String = Nothing                             '伝票区分
	Public LENDAIM_CD As String = Nothing                          '貸出目的コード
	Public LCT_CD As String = Nothing                              '現在場所コード
	Public ISSUE_DT As Date = Nothing                              '貸出日
	Public EXPECTBACK_DT As Date = Nothing                         '返却予定日
	Public URGEDBACK_DT As Date = Nothing                          '返却督促日
	Public BACK_DT As Date = Nothing                               '返却日
	Public BORROWER_CD As String = Nothing                         '借用者コード
	Public BORROWER_NM As String = Nothing                         '借用者名
	Public TAKER_CD As String = Nothing                            '持出者コード
	Public TAKER_NM As String = Nothing                            '持出者名
	Public LENDCLERK_CD As String = Nothing                        '貸出事務コード
	Public PERSONOFBACK_CD As String = Nothing                     '返却届出人コード
	Public BACKCLERK_CD As String = Nothing                        '返却事務コード
	Public REMARKS As String = Nothing                             '備考
	Public LENDCMB1 As String = Nothing                            '貸出項目コンボボックス1
	Public LENDCMB2 As String = Nothing                            '貸出項目コンボボックス2
	Public LENDTEXT1 As String = Nothing                           '貸出項目テキスト1
	Public LENDTEXT2 As String = Nothing                           '貸出項目テキスト2
	Public LENDCHK1 As Integer = Nothing                           '貸出項目チェックボックス1
	Public LENDCHK2 As Integer = Nothing                           '貸出項目チェックボックス2
	Public LASTUPDUSER_CD As String = Nothing                      '最終更新者コード
	Public LASTUPD_DT As Date = Nothing                            '最終更新日時
End Class

''' <summary>
''' Holds one row of sqlPRINELIN010F080_LendInfo. The name fields come from LEFT JOINs and are empty
''' when no master row matches. MNGSTATUS_CD, FIXED_CD1 and FIXED_CD2 come from the item's
''' LTI_MNGITEMINFO row and its status master, not from the loan row.
''' </summary>
Public NotInheritable Class datPRINELIN010F080_LendInfo
	Public PATIENT_NO As String = Nothing                          '患者番号
	Public MNGITEM_CD As String = Nothing                          '管理項目コード
	Public MNGITEM_NM As String = Nothing                          '管理項目名
	Public SERIAL_NO As Integer = Nothing                          '通番
	Public LENDSERIAL_NO As Integer = Nothing                      '貸出通番
	Public SLIP_CD As String = Nothing                             '伝票区分
	Public LENDAIM_CD As String = Nothing                          '貸出目的コード
	Public LENDAIM_NM As String = Nothing                          '貸出目的名
	Public LCT_CD As String = Nothing                              '現在場所コード
	Public LCT_NM As String = Nothing                              '現在場所名
	Public ISSUE_DT As Date = Nothing                              '貸出日
	Public EXPECTBACK_DT As Date = Nothing                         '返却予定日
	Public URGEDBACK_DT As Date = Nothing                          '返却督促日
	Public BACK_DT As Date = Nothing                               '返却日
	Public BORROWER_CD As String = Nothing                         '借用者コード
	Public BORROWER_NM As String = Nothing                         '借用者名
	Public TAKER_CD As String = Nothing                            '持出者コード
	Public TAKER_NM As String = Nothing                            '持出者名
	Public LENDCLERK_CD As String = Nothing                        '貸出事務コード
	Public LENDCLERK_NM As String = Nothing                        '貸出事務名称
	Public MNGSTATUS_CD As String = Nothing                        '管理事項状態
	Public PERSONOFBACK_NM As String = Nothing                     '返却届出人名
	''' <summary>
	''' The update of MNGSTATUS_CD on return entry is described as applying when FIXED_CD1 holds
	''' a value other than "0".
	''' </summary>
	Public FIXED_CD1 As String = Nothing                           '固定コードキー1
	Public FIXED_CD2 As String = Nothing                           '固定コードキー2

	'貸出項目コンボボックス1
	Public LENDCMB1 As String = Nothing
	''' <summary>
	''' Name of the LENDCMB1 choice, looked up in LTM_LENDCMB under MNGITEM_CD 'XX'.
	''' </summary>
	Public CMBCNT_NM1 As String = Nothing

	'貸出項目コンボボックス2
	Public LENDCMB2 As String = Nothing
	Public CMBCNT_NM2 As String = Nothing

	'返却届出人コード
	Public PERSONOFBACK_CD As String = Nothing

	'返却事務コード
	Public BACKCLERK_CD As String = Nothing
	Public BACKCLERK_NM As String = Nothing

	Public REMARKS As String = Nothing                             '備考
	Public LENDTEXT1 As String = Nothing                           '貸出項目テキスト1
	Public LENDTEXT2 As String = Nothing                           '貸出項目テキスト2
	Public LENDCHK1 As Integer = Nothing                           '貸出項目チェックボックス1
	Public LENDCHK2 As Integer = Nothing                           '貸出項目チェックボックス2
	Public LASTUPDUSER_CD As String = Nothing                      '最終更新者コード
	Public LASTUPD_DT As Date = Nothing                            '最終更新日時
End Class

''' <summary>
''' Holds the single column of sqlPRINELIN010F080_ChkMaxLendSerial. When the item has no loans, that
''' query returns no row, leaving nothing to load.
''' </summary>
Public NotInheritable Class datPRINELIN010F080_ChkLendInfo
	Public LENDSERIAL_NO As Integer = Nothing                      '貸出通番
End Class
