' 画面（UI スレッド）とメッセージ ボックスを使うテストが互いに干渉しないよう、並行実行しない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テストが共通に使う補助
''' </summary>
Friend Module TestHelpers
    ''' <summary>SQL を実行する（値は @P0, @P1 … の文字列パラメーター）。</summary>
    Friend Sub exec(ByVal sql As String, ByVal ParamArray prms() As String)
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL(sql)
            For i As Integer = 0 To prms.Length - 1
                db.setParam("@P" & i.ToString, clsDB.Enum_dbType.STRING)
                db.setVal("@P" & i.ToString, prms(i))
            Next
            db.execNonQuery()
        End Using
    End Sub

    ''' <summary>画面の部品を名前で探す。</summary>
    Friend Function ctl(Of T As Control)(ByVal frm As Control, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function
End Module
