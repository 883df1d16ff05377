' Holds one row of management item information, plus display names looked up from the item master,
' and can copy that row field by field. Each field starts from the Visual Basic default that
' Nothing gives its type: Nothing for String, 0 for Integer and Date.MinValue for Date. A Date or
' check value of that default therefore cannot be told apart from one that was set to the same
' value. The second class keeps the same table columns but leaves out the five master names, so a
' row used for the update-conflict check carries fewer columns.
Option Strict Off
Option Explicit On

''' <summary>
''' 管理項目情報(LTI_MNGITEMINFO)取得・更新・作成用データクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class datPRINELIN010F060_MngInfo
    '取得値
    '患者番号
    Public PATIENT_NO As String = Nothing
    '管理項目コード
    Public MNGITEM_CD As String = Nothing
    '管理情報連番
    Public SERIAL_NO As Integer = Nothing
    'カルテNO
    Public BYOREKI_NO As String = Nothing
    '管理項目区分①
    Public DIV1_CD As String = Nothing
    '管理項目区分②
    Public DIV2_CD As String = Nothing
    '初回受領日
    Public FIRSTRECEIVING_DT As Date = Nothing
    '最終受領日
    Public LASTRECEIVING_DT As Date = Nothing
    '受領者コード
    Public RECIPIENT_CD As String = Nothing
    '届出場所コード
    Public KEEPLCT_CD As String = Nothing
    '管理状態コード
    Public MNGSTATUS_CD As String = Nothing
    '備考
    Public REMARKS As String = Nothing
    '年月日１
    Public DATE1 As Date = Nothing
    '年月日２
    Public DATE2 As Date = Nothing
    '主治医コード
    Public DOCTOR_CD As String = Nothing
    '管理項目用追加情報選択１（コンボボックス）
    Public MNGITEMCMB1 As String = Nothing
    '管理項目用追加情報選択２（コンボボックス）
    Public MNGITEMCMB2 As String = Nothing
    '管理項目用追加情報テキスト１
    Public MNGITEMTEXT1 As String = Nothing
    '管理項目用追加情報テキスト２
    Public MNGITEMTEXT2 As String = Nothing
    '管理項目用追加情報選択チェック１
    Public MNGITEMCHK1 As Integer = Nothing
    '管理項目用追加情報選択チェック２
    Public MNGITEMCHK2 As Integer = Nothing
    '管理項目用追加情報選択チェック３
    Public MNGITEMCHK3 As Integer = Nothing
    '管理項目用追加情報選択チェック４
    Public MNGITEMCHK4 As Integer = Nothing
    '巻数キー
    Public VOLUMEKEY As String = Nothing
    '最終更新者コード
    Public LASTUPDUSER_CD As String = Nothing
    '最終更新日時
    Public LASTUPD_DT As Date = Nothing

    '項目マスタより取得
    '項目名称
    Public MNGITEM_NM As String = Nothing
    '管理項目（区分1）名称
    Public DIV1_NM As String = Nothing
    '管理項目（区分２）名称
    Public DIV2_NM As String = Nothing
    '管理状態名称
    Public MNGSTATUS_NM As String = Nothing
    '所在名称
    Public KEEPLCT_NM As String = Nothing

    ''' <summary>
    ''' Builds a new instance and assigns every field, including the master names, from this one.
    ''' Integers and Dates are values, and Strings are immutable, so changing the copy never affects
    ''' the source. A field added to the class must also be added here, or copies will silently lose
    ''' it.
    ''' </summary>
    Public Function copy() As datPRINELIN010F060_MngInfo
        Try
            ' Assigning to the function's own name sets the return value. VB matches names
            ' regardless of case, so Copy here is the same as copy, and the With block fills in
            ' that returned object.
            Copy = New datPRINELIN010F060_MngInfo
            With Copy
                .PATIENT_NO = PATIENT_NO
                .MNGITEM_CD = MNGITEM_CD
                .SERIAL_NO = SERIAL_NO
                .BYOREKI_NO = BYOREKI_NO
                .DIV1_CD = DIV1_CD
                .DIV2_CD = DIV2_CD
                .FIRSTRECEIVING_DT = FIRSTRECEIVING_DT
                .LASTRECEIVING_DT = LASTRECEIVING_DT
                .RECIPIENT_CD = RECIPIENT_CD
                .KEEPLCT_CD = KEEPLCT_CD
                .MNGSTATUS_CD = MNGSTATUS_CD
                .REMARKS = REMARKS
                .DATE1 = DATE1
                .DATE2 = DATE2
                .DOCTOR_CD = DOCTOR_CD
                .MNGITEMCMB1 = MNGITEMCMB1
                .MNGITEMCMB2 = MNGITEMCMB2
                .MNGITEMTEXT1 = MNGITEMTEXT1
                .MNGITEMTEXT2 = MNGITEMTEXT2
                .MNGITEMCHK1 = MNGITEMCHK1
                .MNGITEMCHK2 = MNGITEMCHK2
                .MNGITEMCHK3 = MNGITEMCHK3
                .MNGITEMCHK4 = MNGITEMCHK4
                .VOLUMEKEY = VOLUMEKEY
                .LASTUPDUSER_CD = LASTUPDUSER_CD
                .LASTUPD_DT = LASTUPD_DT
                ' These five names come from the item master, not from the table columns. They are
                ' copied as well, so a copy still displays the same labels without a second
                ' lookup.
                .MNGITEM_NM = MNGITEM_NM
                .DIV1_NM = DIV1_NM
                .DIV2_NM = DIV2_NM
                .MNGSTATUS_NM = MNGSTATUS_NM
                .KEEPLCT_NM = KEEPLCT_NM
            End With
        Catch ex As Exception
            ' Throw without an argument rethrows the caught exception with its original stack
            ' trace. The caller then receives the same failure, and no partly built copy is
            ' returned.
            Throw

        End Try

    End Function

End Class

' 更新排他チェック用はカラムをできるだけ減らす
' で上記クラスは外す
''' <summary>
''' 管理項目情報(LTI_MNGITEMINFO)取得・更新・作成用データクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class datPRINELIN010F060_MngInfo_Lock
    '取得値
    '患者番号
    Public PATIENT_NO As String = Nothing
    '管理項目コード
    Public MNGITEM_CD As String = Nothing
    '管理情報連番
    Public SERIAL_NO As Integer = Nothing
    'カルテNO
    Public BYOREKI_NO As String = Nothing
    '管理項目区分①
    Public DIV1_CD As String = Nothing
    '管理項目区分②
    Public DIV2_CD As String = Nothing
    '初回受領日
    Public FIRSTRECEIVING_DT As Date = Nothing
    '最終受領日
    Public LASTRECEIVING_DT As Date = Nothing
    '受領者コード
    Public RECIPIENT_CD As String = Nothing
    '届出場所コード
    Public KEEPLCT_CD As String = Nothing
    '管理状態コード
    Public MNGSTATUS_CD As String = Nothing
    '備考
    Public REMARKS As String = Nothing
    '年月日１
    Public DATE1 As Date = Nothing
    '年月日２
    Public DATE2 As Date = Nothing
    '主治医コード
    Public DOCTOR_CD As String = Nothing
    '管理項目用追加情報選択１（コンボボックス）
    Public MNGITEMCMB1 As String = Nothing
    '管理項目用追加情報選択２（コンボボックス）
    Public MNGITEMCMB2 As String = Nothing
    '管理項目用追加情報テキスト１
    Public MNGITEMTEXT1 As String = Nothing
    '管理項目用追加情報テキスト２
    Public MNGITEMTEXT2 As String = Nothing
    '管理項目用追加情報選択チェック１
    Public MNGITEMCHK1 As Integer = Nothing
    '管理項目用追加情報選択チェック２
    Public MNGITEMCHK2 As Integer = Nothing
    '管理項目用追加情報選択チェック３
    Public MNGITEMCHK3 As Integer = Nothing
    '管理項目用追加情報選択チェック４
    Public MNGITEMCHK4 As Integer = Nothing
    '巻数キー
    Public VOLUMEKEY As String = Nothing
    '最終更新者コード
    Public LASTUPDUSER_CD As String = Nothing
    '最終更新日時
    Public LASTUPD_DT As Date = Nothing
End Class
