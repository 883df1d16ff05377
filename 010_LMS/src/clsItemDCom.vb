''' <summary>
''' 管理物マスタ（LTM_MNGITEM）の物番号詳細設定の区分値（LMS020F030）
''' </summary>
''' <remarks>重複チェック「同一患者」は ALLFLGKBN_YES と同じ値で保存・読込みします。</remarks>
Public NotInheritable Class clsItemDCom

    Private Sub New()
    End Sub

    ''' <summary>
    ''' 患者番号指定（PATIENT_NO_SET_FLG）・重複チェック（DUPLICATION_CHK_FLG）の有無
    ''' </summary>
    Public Enum Enum_FLG_KBN
        ALLFLGKBN_NO = 0        'なし
        ALLFLGKBN_YES = 1       'あり
    End Enum

    ''' <summary>
    ''' 重複チェックの範囲（DUPLICATION_CHK_FLG）
    ''' </summary>
    Public Enum Enum_WORKING_RANGE
        THIS_PATIENT = 1        '同一患者
        DIV1 = 2                '区分１
        DIV1_DIV2 = 3           '区分１・区分２
    End Enum

End Class
