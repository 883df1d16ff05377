''' <summary>
''' 貸出自由項目マスタ（LTM_LENDFREEITEM、1 行）の参照。貸出のコンボ・テキスト・チェックの見出しです。
''' </summary>
Public Class clsLTM_LENDFREEITEM
    Implements IDisposable

    ''' <summary>
    ''' No WHERE or ORDER BY: the table is read whole and used as a single row of heading texts. It
    ''' holds a name and short name for each of two combos, two texts and two checks.
    ''' </summary>
    Private Const CST_SQL_SEL As String =
        "SELECT LENDCMB1TITLE_NM, LENDCMB1TITLE_RNM, LENDCMB2TITLE_NM, LENDCMB2TITLE_RNM, " &
        "LENDTEXT1TITLE_NM, LENDTEXT1TITLE_RNM, LENDTEXT2TITLE_NM, LENDTEXT2TITLE_RNM, " &
        "LENDCHK1TITLE_NM, LENDCHK1TITLE_RNM, LENDCHK2TITLE_NM, LENDCHK2TITLE_RNM FROM LTM_LENDFREEITEM"

    ''' <summary>
    ''' 見出しの行（無ければ Nothing）
    ''' </summary>
    Public Function getLendFreeItemOneRec() As datLTM_LENDFREEITEMOneRec
        ' Runs the same query as getLendFreeItem and converts the result through toRec into the
        ' typed record.
        Return CType(toRec(getTable(Nothing, CST_SQL_SEL), GetType(datLTM_LENDFREEITEMOneRec)), datLTM_LENDFREEITEMOneRec)
    End Function

    ''' <summary>
    ''' 見出しの行（DataTable）
    ''' </summary>
    Public Function getLendFreeItem(Optional ByVal db As clsDB = Nothing) As DataTable
        Return getTable(db, CST_SQL_SEL)
    End Function

    ''' <summary>
    ''' The class holds no resources. Dispose only suppresses finalization, so callers can wrap the
    ''' class in a Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GC.SuppressFinalize(Me)
    End Sub

End Class
