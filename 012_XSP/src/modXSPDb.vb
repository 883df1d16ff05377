Imports System.Reflection

''' <summary>
''' テーブルクラス共通の読込み処理。呼出し元の接続（db）があればそれを使い、無ければ環境定義の設定で接続を開いて閉じます。
''' パラメータは名前と値の組で渡します（値の型で DB の型を決めます：Integer/Date/Decimal/それ以外は文字列）。
''' </summary>
Friend Module modXSPDb

    ''' <summary>
    ''' SELECT を実行して DataTable を返します（0 件は空の DataTable）。
    ''' </summary>
    ''' <param name="db">呼出し元の接続（Nothing なら自前で接続）</param>
    ''' <param name="sql">SQL 文</param>
    ''' <param name="prms">パラメータ名と値の組（"@A", 値, "@B", 値 ...）</param>
    Friend Function getTable(ByVal db As clsDB, ByVal sql As String, ByVal ParamArray prms() As Object) As DataTable
        ' The table is created before the branch, so the caller gets a DataTable even when the
        ' query returns no rows.
        Dim tbl As New DataTable
        If db Is Nothing Then
            ' Without a caller connection, one is opened from the environment settings. Using
            ' disposes it when fill ends, also when fill throws.
            Using ownDb As New clsDB(clsSysMst.ctlConfigData, False)
                fill(ownDb, sql, prms, tbl)
            End Using
        Else
            ' A caller connection is used as is and stays open; closing it is the caller's job.
            fill(db, sql, prms, tbl)
        End If
        Return tbl
    End Function

    ''' <summary>
    ''' 更新系の SQL を実行して件数を返します（呼出し元の接続があれば、そのトランザクションの中で実行します）。
    ''' </summary>
    Friend Function execute(ByVal db As clsDB, ByVal sql As String, ByVal ParamArray prms() As Object) As Integer
        ' An own connection has no caller transaction, so exec receives True.
        If db Is Nothing Then
            Using ownDb As New clsDB(clsSysMst.ctlConfigData, False)
                Return exec(ownDb, sql, prms, True)
            End Using
        End If
        ' With a caller connection, the flag passed to execNonQuery is True only when statTran
        ' reports no open transaction, so the statement joins the caller's transaction when one is
        ' running.
        Return exec(db, sql, prms, Not db.statTran())
    End Function

    Private Sub fill(ByVal db As clsDB, ByVal sql As String, ByVal prms() As Object, ByVal tbl As DataTable)
        db.setSQLDa(sql, False)
        If prms IsNot Nothing Then
            For i As Integer = 0 To prms.Length - 2 Step 2
                Dim name As String = CStr(prms(i))
                Dim val As Object = prms(i + 1)
                ' Select Case True takes the first case that holds. Integer matches only a boxed
                ' Int32, so a Long, Short or Boolean falls to Case Else and is sent as text (5L
                ' becomes "5", True becomes "True").
                Select Case True
                    Case TypeOf val Is Integer
                        db.setParamDa(name, clsDB.Enum_dbType.INTEGER)
                        db.setValDa(name, CInt(val), False)
                    Case TypeOf val Is Date
                        db.setParamDa(name, clsDB.Enum_dbType.DATE)
                        db.setValDa(name, CDate(val), False)
                    Case TypeOf val Is Decimal
                        db.setParamDa(name, clsDB.Enum_dbType.NUMBER)
                        db.setValDa(name, CDec(val), False)
                    ' Nothing and DBNull get a string-typed parameter and the one-argument
                    ' setValDa form, which this document uses for NULL values.
                    Case val Is Nothing OrElse TypeOf val Is DBNull
                        db.setParamDa(name, clsDB.Enum_dbType.STRING)
                        db.setValDa(name)
                    Case Else
                        db.setParamDa(name, clsDB.Enum_dbType.STRING)
                        db.setValDa(name, val.ToString, False)
                End Select
            Next
        End If
        ' The query runs only after every parameter is set.
        db.execQueryDa(tbl)
    End Sub

    ''' <summary>
    ''' Same pairing and type rules as fill, but on the non-Da command (setSQL, setParam, setVal). A
    ''' type added to one method must also be added to the other.
    ''' </summary>
    Private Function exec(ByVal db As clsDB, ByVal sql As String, ByVal prms() As Object, ByVal autoTran As Boolean) As Integer
        db.setSQL(sql, False)
        If prms IsNot Nothing Then
            For i As Integer = 0 To prms.Length - 2 Step 2
                Dim name As String = CStr(prms(i))
                Dim val As Object = prms(i + 1)
                Select Case True
                    Case TypeOf val Is Integer
                        db.setParam(name, clsDB.Enum_dbType.INTEGER)
                        db.setVal(name, CInt(val), False)
                    Case TypeOf val Is Date
                        db.setParam(name, clsDB.Enum_dbType.DATE)
                        db.setVal(name, CDate(val), False)
                    Case TypeOf val Is Decimal
                        db.setParam(name, clsDB.Enum_dbType.NUMBER)
                        db.setVal(name, CDec(val), False)
                    Case val Is Nothing OrElse TypeOf val Is DBNull
                        db.setParam(name, clsDB.Enum_dbType.STRING)
                        db.setVal(name)
                    Case Else
                        db.setParam(name, clsDB.Enum_dbType.STRING)
                        db.setVal(name, val.ToString, False)
                End Select
            Next
        End If
        ' Returns the row count reported by execNonQuery. autoTran is passed through unchanged.
        Return db.execNonQuery(autoTran)
    End Function

    ''' <summary>
    ''' 1 行目を t の新しいインスタンスにして返します（0 件は Nothing）。
    ''' t の Public フィールドに同じ名前の列の値を入れます（列が無い・NULL のフィールドは既定値のまま）。
    ''' </summary>
    Friend Function toRec(ByVal tbl As DataTable, ByVal t As Type) As Object
        ' An empty table gives Nothing, not a record of default values. Only the first row is
        ' used; further rows are ignored.
        If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim row As DataRow = tbl.Rows(0)
        ' Activator.CreateInstance needs a public parameterless constructor, which every
        ' field-only dat class has implicitly.
        Dim obj As Object = Activator.CreateInstance(t)
        For Each fi As FieldInfo In t.GetFields(BindingFlags.Public Or BindingFlags.Instance)
            ' Only public instance fields are filled, matched by column name. A missing or NULL
            ' column leaves the field's initializer value, such as Nothing or 0.
            If tbl.Columns.Contains(fi.Name) AndAlso Not row.IsNull(fi.Name) Then
                fi.SetValue(obj, convValue(row(fi.Name), fi.FieldType))
            End If
        Next
        Return obj
    End Function

    ''' <summary>
    ''' 列の値をフィールドの型に合わせます（日時を文字列にする場合は yyyy/MM/dd HH:mm:ss）。
    ''' </summary>
    Private Function convValue(ByVal val As Object, ByVal fType As Type) As Object
        ' A value whose type already fits, or any value for an Object field, is returned
        ' unchanged. Object fields therefore keep the provider's own boxed type.
        If fType.IsInstanceOfType(val) OrElse fType Is GetType(Object) Then
            Return val
        End If
        If fType Is GetType(String) Then
            If TypeOf val Is Date Then
                Return CDate(val).ToString("yyyy/MM/dd HH:mm:ss")
            End If
            ' The invariant culture keeps the result independent of the machine's locale: a
            ' Decimal 1.5 becomes "1.5", never "1,5".
            Return Convert.ToString(val, Globalization.CultureInfo.InvariantCulture)
        End If
        ' Any other target goes through Convert.ChangeType. A Decimal 3 becomes Integer 3, and a
        ' Decimal 2.5 rounds to even, giving 2. A value that cannot convert throws, and the
        ' exception reaches the caller of toRec.
        Return Convert.ChangeType(val, fType, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Public フィールドを全部写した新しいインスタンス（レコードクラスの Copy）
    ''' </summary>
    Friend Function copyRec(ByVal src As Object) As Object
        ' A src of Nothing throws at GetType. The copy has the runtime type of src, so a derived
        ' record copies as its own class.
        Dim t As Type = src.GetType
        Dim obj As Object = Activator.CreateInstance(t)
        For Each fi As FieldInfo In t.GetFields(BindingFlags.Public Or BindingFlags.Instance)
            ' Field values are assigned, not cloned, so a reference-type field would end up shared
            ' by both instances.
            fi.SetValue(obj, fi.GetValue(src))
        Next
        Return obj
    End Function

End Module
