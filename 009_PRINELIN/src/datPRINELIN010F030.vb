''' -------------------------------------------------------------------------------
''' <summary>
'''     管理項目情報の下部データグリッドのデータ取得用のキー情報を表します。</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F030_MngInfo

    'プロパティ
    Public PATIENT_NO As String = Nothing
    ''' <summary>
    ''' Together with PATIENT_NO and SERIAL_NO, this code forms the key that sqlPRINELIN010F030 uses
    ''' in the WHERE clauses of its select, lock and update statements on LTI_MNGITEMINFO. A row is
    ''' only found or changed when all three match.
    ''' </summary>
    Public MNGITEM_CD As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0. An instance that was never filled therefore carries
    ''' serial 0, not a missing value, and a lookup with it matches only a row whose SERIAL_NO is
    ''' really 0.
    ''' </summary>
    Public SERIAL_NO As Integer = Nothing
    Public BYOREKI_NO As String = Nothing
    Public DIV1_CD As String = Nothing
    Public DIV2_CD As String = Nothing
    ''' <summary>
    ''' Nothing on a Date gives Date.MinValue, which clsDB.setVal writes as NULL.
    ''' </summary>
    Public FIRSTRECEIVING_DT As Date = Nothing
    Public LASTRECEIVING_DT As Date = Nothing
    Public RECIPIENT_CD As String = Nothing
    Public KEEPLCT_CD As String = Nothing
    Public MNGSTATUS_CD As String = Nothing
    Public REMARKS As String = Nothing
    Public DATE1 As Date = Nothing
    Public DATE2 As Date = Nothing
    Public DOCTOR_CD As String = Nothing
    Public MNGITEMCMB1 As String = Nothing
    Public MNGITEMCMB2 As String = Nothing
    Public MNGITEMTEXT1 As String = Nothing
    Public MNGITEMTEXT2 As String = Nothing
    ''' <summary>
    ''' The four check fields are Integers that default to 0. A box stored as unchecked (0) and a
    ''' field never set from the database look the same here.
    ''' </summary>
    Public MNGITEMCHK1 As Integer = Nothing
    Public MNGITEMCHK2 As Integer = Nothing
    Public MNGITEMCHK3 As Integer = Nothing
    Public MNGITEMCHK4 As Integer = Nothing
    ''' <summary>
    ''' This is kept as a String. sqlPRINELIN010F030_CNTBUNSATUGRP puts VOLUMEKEY and SERIAL_NO in
    ''' one CASE, so a row with a NULL VOLUMEKEY is grouped by its own SERIAL_NO and the other rows
    ''' by this key.
    ''' </summary>
    Public VOLUMEKEY As String = Nothing
    Public LASTUPDUSER_CD As String = Nothing
    ''' <summary>
    ''' Both LASTUPDUSER_CD and LASTUPD_DT are selected by the read and lock queries and written by
    ''' the insert and update statements.
    ''' </summary>
    Public LASTUPD_DT As Date = Nothing

    '以下は参照テーブルより取得
    Public MNGITEM_NM As String = Nothing
    ''' <summary>
    ''' These names are filled only through the LEFT JOINs in sqlPRINELIN010F030_MngInfo. They come
    ''' back NULL when no master row matches, and no insert or update statement writes them back.
    ''' </summary>
    Public DIV1_NM As String = Nothing
    Public DIV2_NM As String = Nothing
    Public MNGSTATUS_NM As String = Nothing
    Public KEEPLCT_NM As String = Nothing

    ''' -------------------------------------------------------------------------------
    ''' <summary>
    '''     プロパティを自身と同じ値を持つデータチェッククラスのインスタンスを生成します。</summary>
    ''' <returns>
    '''     プロパティを自身と同じ値を持つデータチェッククラスのインスタンス。</returns>
    ''' -------------------------------------------------------------------------------
    Public Function copy() As datPRINELIN010F030_MngInfo

        ' This is declared outside the Try so the Return can use it. If construction throws, the
        ' exception leaves the method and nothing is returned.
        Dim datPRINELIN010F030_MngInfoData As datPRINELIN010F030_MngInfo = Nothing

        Try
            datPRINELIN010F030_MngInfoData = New datPRINELIN010F030_MngInfo

            ' Every field is copied one by one. Integers and Dates are value types and Strings are
            ' immutable, so changing a field on the copy never touches the original. A field later
            ' added to the class must be added here, or the copy will silently carry that field's
            ' default.
            With datPRINELIN010F030_MngInfoData
                .PATIENT_NO = Me.PATIENT_NO
                .MNGITEM_CD = Me.MNGITEM_CD
                .SERIAL_NO = Me.SERIAL_NO
                .BYOREKI_NO = Me.BYOREKI_NO
                .DIV1_CD = Me.DIV1_CD
                .DIV2_CD = Me.DIV2_CD
                .FIRSTRECEIVING_DT = Me.FIRSTRECEIVING_DT
                .LASTRECEIVING_DT = Me.LASTRECEIVING_DT
                .RECIPIENT_CD = Me.RECIPIENT_CD
                .KEEPLCT_CD = Me.KEEPLCT_CD
                .MNGSTATUS_CD = Me.MNGSTATUS_CD
                .REMARKS = Me.REMARKS
                .DATE1 = Me.DATE1
                .DATE2 = Me.DATE2
                .DOCTOR_CD = Me.DOCTOR_CD
                .MNGITEMCMB1 = Me.MNGITEMCMB1
                .MNGITEMCMB2 = Me.MNGITEMCMB2
                .MNGITEMTEXT1 = Me.MNGITEMTEXT1
                .MNGITEMTEXT2 = Me.MNGITEMTEXT2
                .MNGITEMCHK1 = Me.MNGITEMCHK1
                .MNGITEMCHK2 = Me.MNGITEMCHK2
                .MNGITEMCHK3 = Me.MNGITEMCHK3
                .MNGITEMCHK4 = Me.MNGITEMCHK4
                .VOLUMEKEY = Me.VOLUMEKEY
                .LASTUPDUSER_CD = Me.LASTUPDUSER_CD
                .LASTUPD_DT = Me.LASTUPD_DT
                ' The lookup names are copied as well, so the copy keeps the same display names
                ' without another query.
                .MNGITEM_NM = Me.MNGITEM_NM
                .DIV1_NM = Me.DIV1_NM
                .DIV2_NM = Me.DIV2_NM
                .MNGSTATUS_NM = Me.MNGSTATUS_NM
                .KEEPLCT_NM = Me.KEEPLCT_NM
            End With

            Return datPRINELIN010F030_MngInfoData
        Catch ex As Exception
            ' This rethrows the same exception with its stack trace kept. The Catch does no
            ' handling of its own.
            Throw
        End Try
    End Function
End Class

''' -------------------------------------------------------------------------------
''' <summary>
'''     管理項目情報ロック画面_ロック中情報取得に使用する項目を表します。</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F030_MngInfo_Lock
    ''' <summary>
    ''' This class has the same 26 columns, in the same order, as sqlPRINELIN010F030_MngInfo_Lock.
    ''' It has none of the lookup names because that lock query reads LTI_MNGITEMINFO alone, under
    ''' UPDLOCK, ROWLOCK and NOWAIT.
    ''' </summary>
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = Nothing
    Public BYOREKI_NO As String = Nothing
    Public DIV1_CD As String = Nothing
    Public DIV2_CD As String = Nothing
    Public FIRSTRECEIVING_DT As Date = Nothing      '初回受診日
    Public LASTRECEIVING_DT As Date = Nothing       '最終受診日
    Public RECIPIENT_CD As String = Nothing                    '受領者
    Public KEEPLCT_CD As String = Nothing                      '保管場所
    Public MNGSTATUS_CD As String = Nothing            '管理状態
    Public REMARKS As String = Nothing        '備考
    Public DATE1 As Date = Nothing                  '日付1
    Public DATE2 As Date = Nothing                  '日付2
    Public DOCTOR_CD As String = Nothing                         '医師
    Public MNGITEMCMB1 As String = Nothing                    'コンボ・チェック1
    Public MNGITEMCMB2 As String = Nothing                    'コンボ・チェック2
    Public MNGITEMTEXT1 As String = Nothing                    'テキスト1
    Public MNGITEMTEXT2 As String = Nothing                    'テキスト2
    Public MNGITEMCHK1 As Integer = Nothing                    'チェック1
    Public MNGITEMCHK2 As Integer = Nothing                    'チェック2
    Public MNGITEMCHK3 As Integer = Nothing                    'チェック3
    Public MNGITEMCHK4 As Integer = Nothing                    'チェック4
    Public VOLUMEKEY As String = Nothing         '分冊キー
    Public LASTUPDUSER_CD As String = Nothing
    Public LASTUPD_DT As Date = Nothing
End Class

''' -------------------------------------------------------------------------------
''' <summary>
'''     SERIAL_NO取得データチェック用</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F030_ChkMngInfo
    ''' <summary>
    ''' This matches the single column of sqlPRINELIN010F030_ChkMaxMngSerial, which orders by
    ''' SERIAL_NO descending and takes TOP 1, giving the highest serial for one patient and item.
    ''' With no rows for that pair, the query returns no row.
    ''' </summary>
    Public SERIAL_NO As Integer = 0
End Class

''' -------------------------------------------------------------------------------
''' <summary>
'''     分冊グループ件数取得用</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F030_BunsatuGrp
    ''' <summary>
    ''' This matches COUNT(*) AS CNT in sqlPRINELIN010F030_CNTBUNSATUGRP. COUNT always yields
    ''' exactly one row, with 0 when nothing in the group matches.
    ''' </summary>
    Public CNT As Integer = 0
End Class

''' -------------------------------------------------------------------------------
''' <summary>
'''     貸出し情報取得キーデータ</summary>
''' -------------------------------------------------------------------------------
Public NotInheritable Class datPRINELIN010F030_LendInfo_BackDt_Find
    ''' <summary>
    ''' These fields match the four columns of sqlPRINELIN010F030_LendInfo_BackDt_Find. That query
    ''' returns only lend rows whose BACK_DT is NULL for the given patient, item and serial.
    ''' </summary>
    Public PATIENT_NO As String = Nothing
    Public MNGITEM_CD As String = Nothing
    Public SERIAL_NO As Integer = Nothing
    ''' <summary>
    ''' LENDSERIAL_NO distinguishes several lend rows that share the same patient, item and serial.
    ''' </summary>
    Public LENDSERIAL_NO As Integer = Nothing
End Class
