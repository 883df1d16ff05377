' 画面（UI スレッド）とメッセージ ボックスを使うテストが互いに干渉しないよう、並行実行しない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テストが共通に使う補助
''' </summary>
Friend Module TestHelpers
    ''' <summary>SQL を実行する（値は @P0, @P1 … の文字列パラメーター）。</summary>
    Friend Sub exec(ByVal sql As String, ByVal ParamArray prms() As String)
        ' Opens a connection per call. The i-th value is bound as string parameter @Pi, so values
        ' never enter the SQL text.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL(sql)
            For i As Integer = 0 To prms.Length - 1
                db.setParam("@P" & i.ToString, clsDB.Enum_dbType.STRING)
                db.setVal("@P" & i.ToString, prms(i))
            Next
            db.execNonQuery()
        End Using
    End Sub

    ''' <summary>SELECT の結果を「列値|列値…」の行にする（NULL は空）。</summary>
    Friend Function rows(ByVal sql As String, ByVal ParamArray prms() As String) As String()
        Dim tbl As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            For i As Integer = 0 To prms.Length - 1
                db.setParamDa("@P" & i.ToString, clsDB.Enum_dbType.STRING)
                db.setValDa("@P" & i.ToString, prms(i))
            Next
            db.execQueryDa(tbl)
        End Using
        ' Convert.ToString turns DBNull into an empty string, so a NULL column appears as nothing
        ' between the '|' separators. Rows keep the order the query returned.
        Return tbl.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    ''' <summary>画面の部品を名前で探す。</summary>
    Friend Function ctl(Of T As Control)(ByVal frm As Control, ByVal name As String) As T
        ' Searches all nested controls and takes the first match. An unknown name makes indexing
        ' the empty result throw.
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function
End Module
