' Reads the lending-purpose to keep-location master, joined with the managed-item keep-location
' master that supplies names, display order and fixed codes. getLendAimKeepLctList loads every row
' into a DataTable, which callers can keep as a cache. getLendAimKeepLctCD resolves one keep
' location for a managed-item code and lending-purpose code. It queries through an open clsDB when
' one is given; otherwise it filters such a cached table in memory.
Imports XSP.clsCom
Imports XCM.clsSysMst
Imports XCM.clsDB

Public Class clsLMNCOMMON

    ''' <summary>
    ''' 利用目的-預かり場所マスタの一覧データ取得処理
    ''' </summary>
    ''' <returns>Datatable</returns>
    ''' <remarks></remarks>
    Public Function getLendAimKeepLctList() As DataTable

        ' The table is created before the Try, so a failed query reaches the caller as an
        ' exception rather than as a partly filled table.
        Dim dtLendAimKeepLct As New DataTable

        Try
            ' The Using block disposes the clsDB connection even when the query throws.
            Using db As New XCM.clsDB(ctlConfigData, False)

                'SQL文の編集
                db.setSQLDa(String.Concat(
                                "SELECT ",
                                "LKLC.MNGITEM_CD, ",
                                "LKLC.LENDAIM_CD, ",
                                "LKLC.KEEPLCT_CD, ",
                                "MIKL.KEEPLCT_NM, ",
                                "MIKL.KEEPLCT_RNM, ",
                                "MIKL.DSPORDER, ",
                                "MIKL.FIXED_CD1, ",
                                "MIKL.FIXED_CD2 ",
                            "FROM LTM_LENDAIM_KEEPLCT AS LKLC ",
                            "LEFT JOIN LTM_MNGITEMKEEPLCT MIKL ON LKLC.MNGITEM_CD = MIKL.MNGITEM_CD  AND LKLC.KEEPLCT_CD = MIKL.KEEPLCT_CD "
                        ), False)

                'SQL実行
                db.execQueryDa(dtLendAimKeepLct)

            End Using
        Catch ex As Exception
            ' Throw rethrows the exception with its original stack trace, so callers see the real
            ' failure point.
            Throw
        End Try

        Return dtLendAimKeepLct
    End Function

    ''' <summary>
    ''' 利用目的-預かり場所マスタより一致する預かり場所コードを取得する
    ''' </summary>
    ''' <param name="db">XCM.clsDB</param>
    ''' <param name="dtLendAimKeepLct">利用目的-預かり場所マスタデータが確保されているdatatable(省略可)</param>
    ''' <param name="strMngItem_cd">管理品目コード</param>
    ''' <param name="strLendAim_cd">利用目的コード</param>
    ''' <param name="strtKeepLctCd">預かり場所コード格納先</param>
    ''' <param name="strtKeepLctnm">預かり場所Nm格納先</param>
    ''' <param name="strtKeepLctRnm">預かり場所Rnm格納先</param>
    ''' <remarks></remarks>
    Public Sub getLendAimKeepLctCD(ByVal db As XCM.clsDB,
                                       ByVal dtLendAimKeepLct As DataTable,
                                       ByVal strMngItem_cd As String,
                                       ByVal strLendAim_cd As String,
                                       ByRef strtKeepLctCd As String,
                                       ByRef strtKeepLctNm As String,
                                       ByRef strtKeepLctRnm As String)
        ' The outputs are cleared first, so a caller receives empty strings when no source is
        ' given or no row matches.
        strtKeepLctCd = ""
        strtKeepLctNm = ""
        strtKeepLctRnm = ""

        Dim clsCom As XSP.clsCom
        Try
            clsCom = New XSP.clsCom

            ' Select Case True runs the first case that is true. A non-null db therefore wins over
            ' dtLendAimKeepLct, and the cached table is used only when db is Nothing.
            Select Case True
                Case Not db Is Nothing
                    With db
                        '利用目的-預かり場所マスタ取得
                        Using dt As New DataTable
                            .setSQLDa(String.Concat(
                                "SELECT ",
                                "LKLC.MNGITEM_CD, ",
                                "LKLC.LENDAIM_CD, ",
                                "LKLC.KEEPLCT_CD, ",
                                "MIKL.KEEPLCT_NM, ",
                                "MIKL.KEEPLCT_RNM, ",
                                "MIKL.DSPORDER, ",
                                "MIKL.FIXED_CD1, ",
                                "MIKL.FIXED_CD2 ",
                            "FROM LTM_LENDAIM_KEEPLCT AS LKLC ",
                                    "LEFT JOIN LTM_MNGITEMKEEPLCT MIKL ON LKLC.MNGITEM_CD = MIKL.MNGITEM_CD  ",
                                    "AND LKLC.KEEPLCT_CD = MIKL.KEEPLCT_CD ",
                                "WHERE ",
                                    "LKLC.MNGITEM_CD =@MNGITEM_CD ",
                                    " AND ",
                                    "LKLC.LENDAIM_CD =@LENDAIM_CD"), False)
                            ' Both codes are bound as string parameters instead of being joined
                            ' into the SQL text.
                            .setParamDa("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            .setParamDa("@LENDAIM_CD", clsDB.Enum_dbType.STRING)
                            .setValDa("@MNGITEM_CD", strMngItem_cd)
                            .setValDa("@LENDAIM_CD", strLendAim_cd)

                            .execQueryDa(dt)

                            ' Only the first returned row is read. The query has no ORDER BY, so
                            ' if several rows match, which one is used is not fixed. Because of
                            ' the LEFT JOIN, the name columns can be DBNull, and ToString turns
                            ' that into an empty string.
                            If dt.Rows.Count > 0 Then
                                strtKeepLctCd = dt.Rows(0).Item("KEEPLCT_CD").ToString
                                strtKeepLctNm = dt.Rows(0).Item("KEEPLCT_NM").ToString
                                strtKeepLctRnm = dt.Rows(0).Item("KEEPLCT_RNM").ToString
                            End If
                        End Using
                    End With

                Case Not dtLendAimKeepLct Is Nothing

                    Dim strSelectFilter As String = ""
                    ' The filter uses DataTable.Select expression syntax, with each code passed
                    ' through clsCom.getDtItmValue first. For codes A1 and B2, the shape is
                    ' MNGITEM_CD = '…' AND LENDAIM_CD = '…', with the processed values inside the
                    ' quotes.
                    strSelectFilter = "MNGITEM_CD = '" _
                                        & clsCom.getDtItmValue(strMngItem_cd) _
                                        & "' AND LENDAIM_CD = '" _
                                        & clsCom.getDtItmValue(strLendAim_cd) _
                                        & "'"
                    ' Select returns an empty array, not Nothing, when no row matches, so the
                    ' Length check is enough.
                    Dim drSeqct As DataRow() = dtLendAimKeepLct.Select(strSelectFilter)
                    If drSeqct.Length > 0 Then
                        strtKeepLctCd = drSeqct(0)("KEEPLCT_CD").ToString
                        strtKeepLctNm = drSeqct(0)("KEEPLCT_NM").ToString
                        strtKeepLctRnm = drSeqct(0)("KEEPLCT_RNM").ToString
                    End If
                ' With neither a database nor a cached table, the outputs keep the empty strings
                ' set at entry.
                Case Else
                    '何もしない

            End Select

        Catch ex As Exception
            Throw
        Finally
            ' The helper reference is released on both the normal path and the exception path.
            clsCom = Nothing

        End Try
    End Sub


End Class
