''' <summary>
''' 検索条件の組立て。datSearchInput で登録した条件のうち、画面でチェックされ値が入力されたものを getSearch で読み取り、
''' getSqlWhere で WHERE の条件文（値はパラメータ @SCHn_m）を、setDbParam / setDbParamDa でそのパラメータを作ります。
''' 条件文は条件ごとに "AND 条件 " をつないだもので、flg が True なら先頭の AND を WHERE にします。
''' テーブルコードが Nothing（空）ならすべてのテーブルの条件です。
''' </summary>
Public Class clsSearch
    Implements IDisposable

#Region "列挙"
    ''' <summary>
    ''' 条件の種類
    ''' </summary>
    Public Enum ENUM_SEARCH_TYPE
        SEARCH_EQUAL = 0    '一致
        ''' <summary>
        ''' With SEARCH_RANGE, only SQL_START and SQL_END controls produce &gt;= and &lt;= (or &lt;
        ''' the next day for dates). A SQL_CONDITION control under this type falls through to the
        ''' equality branch of makeCond.
        ''' </summary>
        SEARCH_RANGE = 1    '範囲（開始・終了）
        ''' <summary>
        ''' With SEARCH_LIKE, every used value becomes a STRING parameter, whatever the control's
        ''' DbType. The shape of the pattern comes from the condition's SQL_LIKE control.
        ''' </summary>
        SEARCH_LIKE = 2     'あいまい（一致条件のコントロールで前方・後方・部分・完全）
    End Enum

    ''' <summary>
    ''' 値のコントロールの役割
    ''' </summary>
    Public Enum ENUM_SQL_CTYPE
        SQL_CONDITION = 0   '条件の値
        SQL_START = 1       '範囲の開始
        SQL_END = 2         '範囲の終了
        ''' <summary>
        ''' A SQL_LIKE control only supplies the matching mode. makeCond never makes a parameter
        ''' from it.
        ''' </summary>
        SQL_LIKE = 3        '一致条件（BT_Like）
        SQL_NOTUSE = 4      '条件に使わない
    End Enum
#End Region

#Region "内部クラス"
    ''' <summary>
    ''' 読み取った条件 1 件（条件文とパラメータ）
    ''' </summary>
    Private Class datCond
        ''' <summary>
        ''' Compared with the table code given to getSqlWhere and setDbParam. A condition whose
        ''' TableCd is Nothing is picked up only when those are called with an empty code.
        ''' </summary>
        Public TableCd As String = Nothing
        Public SqlText As String = Nothing
        ''' <summary>
        ''' One entry per placeholder written into SqlText, so setDbParam declares exactly the names
        ''' the WHERE text uses.
        ''' </summary>
        Public Params As New List(Of datParam)
    End Class

    Private Class datParam
        Public Name As String = Nothing
        Public DbType As clsDB.Enum_dbType = clsDB.Enum_dbType.STRING
        Public Value As Object = Nothing
    End Class
#End Region

    '登録した条件
    Private lstInput As New List(Of datSearchInput)
    'getSearch で読み取った条件
    Private lstCond As New List(Of datCond)

#Region "登録"
    ''' <summary>
    ''' 登録した条件と読み取った条件を消します。
    ''' </summary>
    Public Sub delControl()
        ' Both lists are cleared together so getSqlWhere cannot return conditions built from
        ' inputs that are no longer registered.
        lstInput.Clear()
        lstCond.Clear()
    End Sub

    ''' <summary>
    ''' 条件を登録します。
    ''' </summary>
    Public Sub addContorl(ByVal inputs() As datSearchInput)
        If inputs Is Nothing Then
            Exit Sub
        End If
        ' The position of an entry in lstInput becomes n in the parameter name @SCHn_m, which
        ' keeps names from different conditions apart.
        lstInput.AddRange(inputs)
    End Sub
#End Region

#Region "読取り"
    ''' <summary>
    ''' 画面（form の中から名前で探したコントロール）の入力を読み取ります。
    ''' チェックボックスがチェックされ、値が一つでも入力された条件を使います。使う条件が無ければ False。
    ''' </summary>
    Public Function getSearch(ByVal form As Control) As Boolean
        ' Cleared first so that a call with nothing checked leaves no conditions from the previous
        ' search.
        lstCond.Clear()
        For i As Integer = 0 To lstInput.Count - 1
            Dim inp As datSearchInput = lstInput(i)
            'チェックボックス（またはラジオボタン）が選ばれた条件だけ
            Dim chk As Control = findControl(form, inp.CheckBoxName)
            ' The check control must be a CheckBox or RadioButton and must be checked. A missing
            ' control, any other control type, or an entry with no linked controls skips the
            ' condition.
            If Not ((TypeOf chk Is CheckBox AndAlso CType(chk, CheckBox).Checked) OrElse (TypeOf chk Is RadioButton AndAlso CType(chk, RadioButton).Checked)) OrElse inp.LinkControls Is Nothing Then
                Continue For
            End If
            ' The registered index i is passed, not the count of kept conditions, so skipped
            ' entries leave gaps in the numbering, e.g. @SCH0_0 followed by @SCH2_0.
            Dim cond As datCond = makeCond(form, inp, i)
            If cond IsNot Nothing Then
                lstCond.Add(cond)
            End If
        Next
        ' True only when at least one checked condition produced a value.
        Return lstCond.Count > 0
    End Function

    ''' <summary>
    ''' 条件 1 件の条件文とパラメータ（値が無ければ Nothing）
    ''' </summary>
    Private Function makeCond(ByVal form As Control, ByVal inp As datSearchInput, ByVal no As Integer) As datCond
        Dim cond As New datCond With {.TableCd = inp.TableCd}
        Dim texts As New List(Of String)
        ' Forward matching is used when no SQL_LIKE control is linked or it cannot be found on the
        ' form.
        Dim likeMode As BT_Like.Enum_MatchingCriteria = BT_Like.Enum_MatchingCriteria.cForward

        ' This first pass fixes the mode before any value is read, so it applies wherever the
        ' BT_Like sits in LinkControls. If several are linked, the last one found wins.
        For Each lnk As datSearchInput.clsLinkControls In inp.LinkControls
            If lnk.SqlCType = ENUM_SQL_CTYPE.SQL_LIKE Then
                Dim lik As BT_Like = TryCast(findControl(form, lnk.ControlName), BT_Like)
                If lik IsNot Nothing Then
                    likeMode = lik.MatchingCriteria
                End If
            End If
        Next

        For j As Integer = 0 To inp.LinkControls.Length - 1
            Dim lnk As datSearchInput.clsLinkControls = inp.LinkControls(j)
            If lnk.SqlCType = ENUM_SQL_CTYPE.SQL_LIKE OrElse lnk.SqlCType = ENUM_SQL_CTYPE.SQL_NOTUSE Then
                Continue For
            End If
            ' A missing control, blank text or text that does not parse for DbType gives Nothing.
            ' That control is then skipped without any error.
            Dim val As Object = getValue(findControl(form, lnk.ControlName), lnk.DbType)
            If val Is Nothing Then
                Continue For
            End If
            ' j is the position in LinkControls, e.g. the third control of the fifth registered
            ' condition gives @SCH4_2. The two indexes keep names unique within one WHERE.
            Dim name As String = "@SCH" & no & "_" & j
            Dim isDate As Boolean = (lnk.DbType = clsDB.Enum_dbType.DATE)

            If inp.SearchType = ENUM_SEARCH_TYPE.SEARCH_LIKE Then
                ' The parameter is always a STRING holding the pattern; for example "ABC" in cBoth
                ' mode is sent as "%ABC%".
                cond.Params.Add(New datParam With {.Name = name, .DbType = clsDB.Enum_dbType.STRING, .Value = getLikeValue(CStr(val), likeMode)})
                texts.Add(inp.ColumnName & " LIKE " & name)

            ElseIf inp.SearchType = ENUM_SEARCH_TYPE.SEARCH_RANGE AndAlso lnk.SqlCType = ENUM_SQL_CTYPE.SQL_START Then
                cond.Params.Add(New datParam With {.Name = name, .DbType = lnk.DbType, .Value = val})
                texts.Add(inp.ColumnName & " >= " & name)

            ElseIf inp.SearchType = ENUM_SEARCH_TYPE.SEARCH_RANGE AndAlso lnk.SqlCType = ENUM_SQL_CTYPE.SQL_END Then
                ' getValue has already cut a DATE to midnight, so adding one day and comparing
                ' with < takes in every time on the end day.
                If isDate Then
                    '終了日はその日の終わりまで
                    cond.Params.Add(New datParam With {.Name = name, .DbType = lnk.DbType, .Value = CDate(val).AddDays(1)})
                    texts.Add(inp.ColumnName & " < " & name)
                Else
                    cond.Params.Add(New datParam With {.Name = name, .DbType = lnk.DbType, .Value = val})
                    ' Non-date ends are inclusive.
                    texts.Add(inp.ColumnName & " <= " & name)
                End If

            ElseIf isDate Then
                '日付の一致はその日のうち
                cond.Params.Add(New datParam With {.Name = name, .DbType = lnk.DbType, .Value = val})
                ' The "E" suffix gives a second placeholder that cannot clash with any @SCHn_m
                ' name. It lets the match run from midnight of the day up to, but not including,
                ' midnight of the next.
                cond.Params.Add(New datParam With {.Name = name & "E", .DbType = lnk.DbType, .Value = CDate(val).AddDays(1)})
                texts.Add(inp.ColumnName & " >= " & name & " AND " & inp.ColumnName & " < " & name & "E")

            Else
                cond.Params.Add(New datParam With {.Name = name, .DbType = lnk.DbType, .Value = val})
                texts.Add(inp.ColumnName & " = " & name)
            End If
        Next

        ' If every value was blank, the result is Nothing and getSearch drops the condition even
        ' though its box is checked.
        If texts.Count = 0 Then
            Return Nothing
        End If
        cond.SqlText = String.Join(" AND ", texts.ToArray)
        Return cond
    End Function

    ''' <summary>
    ''' コントロールの値を DB の型にします（未入力・型に合わない値は Nothing）。
    ''' </summary>
    Private Shared Function getValue(ByVal ctl As Control, ByVal dbType As clsDB.Enum_dbType) As Object
        If ctl Is Nothing Then
            Return Nothing
        End If
        If TypeOf ctl Is BT_Date Then
            Dim d As Date = CType(ctl, BT_Date).DateValue
            ' Date.MinValue is taken to mean nothing was entered.
            If d = Date.MinValue Then
                Return Nothing
            End If
            If dbType = clsDB.Enum_dbType.DATE Then
                ' The time part is dropped so that makeCond's one-day additions cover whole days.
                Return d.Date
            End If
            Return d.ToString("yyyy/MM/dd")
        End If

        Dim str As String
        ' A BT_Mask reporting IsNullOrEmpty counts as blank without its Text being read.
        If TypeOf ctl Is BT_Mask AndAlso CType(ctl, BT_Mask).IsNullOrEmpty Then
            str = String.Empty
        ElseIf TypeOf ctl Is ComboBox Then
            Dim cmb As ComboBox = CType(ctl, ComboBox)
            ' A bound combo gives SelectedValue, the code, rather than the shown text. An unbound
            ' or unselected combo falls back to Text, so typed text is searched as typed.
            If cmb.SelectedIndex >= 0 AndAlso Not String.IsNullOrEmpty(cmb.ValueMember) AndAlso cmb.SelectedValue IsNot Nothing Then
                str = cmb.SelectedValue.ToString
            Else
                str = cmb.Text
            End If
        Else
            str = ctl.Text
        End If
        ' If guards against a Nothing Text. Trimming makes whitespace-only input count as blank.
        str = If(str, String.Empty).Trim
        If str.Length = 0 Then
            Return Nothing
        End If

        Select Case dbType
            Case clsDB.Enum_dbType.INTEGER
                Dim n As Integer
                ' A failed parse returns Nothing, so a non-numeric entry drops that value instead
                ' of raising an error.
                If Integer.TryParse(str, n) Then Return n
                Return Nothing
            Case clsDB.Enum_dbType.NUMBER
                Dim n As Decimal
                If Decimal.TryParse(str, n) Then Return n
                Return Nothing
            Case clsDB.Enum_dbType.DATE
                ' IsDate and CDate both follow the current culture's date rules.
                If IsDate(str) Then Return CDate(str).Date
                Return Nothing
            Case Else
                ' STRING and any other type pass the trimmed text through.
                Return str
        End Select
    End Function

    ''' <summary>
    ''' 一致条件に合わせた LIKE の値（前方 x%、後方 %x、部分 %x%、完全 x）
    ''' </summary>
    Private Shared Function getLikeValue(ByVal str As String, ByVal mode As BT_Like.Enum_MatchingCriteria) As String
        Select Case mode
            Case BT_Like.Enum_MatchingCriteria.cBackward
                Return "%" & str
            Case BT_Like.Enum_MatchingCriteria.cBoth
                Return "%" & str & "%"
            Case BT_Like.Enum_MatchingCriteria.cExact
                Return str
            Case Else
                ' cForward and any mode not listed above give a prefix match.
                Return str & "%"
        End Select
    End Function

    ''' <summary>
    ''' form の中から名前のコントロールを探します（無ければ Nothing）。
    ''' </summary>
    Private Shared Function findControl(ByVal form As Control, ByVal name As String) As Control
        If form Is Nothing OrElse String.IsNullOrEmpty(name) Then
            Return Nothing
        End If
        ' The search reaches into nested containers such as panels. If names are duplicated, the
        ' first control found is used.
        Dim found() As Control = form.Controls.Find(name, True)
        If found.Length = 0 Then
            Return Nothing
        End If
        Return found(0)
    End Function
#End Region

#Region "条件文・パラメータ"
    ''' <summary>
    ''' テーブルコードの条件文。各条件を "AND 条件 " でつなぎ、flg が True なら先頭の AND を WHERE にします（条件が無ければ空文字）。
    ''' </summary>
    Public Function getSqlWhere(ByVal tableCd As String, ByVal flg As Boolean) As String
        Dim sb As New StringBuilder
        For Each cond As datCond In getConds(tableCd)
            ' Two conditions give "AND A = @SCH0_0 AND B LIKE @SCH1_0 ", including the trailing
            ' space.
            sb.Append("AND ").Append(cond.SqlText).Append(" ")
        Next
        If sb.Length = 0 Then
            Return String.Empty
        End If
        If flg Then
            ' Substring(4) removes the leading "AND ", giving "WHERE A = @SCH0_0 AND B LIKE
            ' @SCH1_0 ".
            Return "WHERE " & sb.ToString.Substring(4)
        End If
        ' With flg False the leading AND is kept, so the text can follow an existing WHERE clause.
        Return sb.ToString
    End Function

    ''' <summary>
    ''' テーブルコードの条件のパラメータを作ります（setSQL の後に呼びます）。
    ''' </summary>
    Public Sub setDbParam(ByVal db As clsDB, ByVal tableCd As String)
        ' Uses the same getConds filter as getSqlWhere, so the parameters match the placeholders
        ' when both are called with the same table code.
        For Each cond As datCond In getConds(tableCd)
            For Each prm As datParam In cond.Params
                db.setParam(prm.Name, prm.DbType)
                ' Each branch converts to the type getValue produced for that DbType. LIKE
                ' patterns were stored as STRING and go through Case Else.
                Select Case prm.DbType
                    Case clsDB.Enum_dbType.INTEGER
                        db.setVal(prm.Name, CInt(prm.Value), False)
                    Case clsDB.Enum_dbType.NUMBER
                        db.setVal(prm.Name, CDec(prm.Value), False)
                    Case clsDB.Enum_dbType.DATE
                        db.setVal(prm.Name, CDate(prm.Value), False)
                    Case Else
                        db.setVal(prm.Name, CStr(prm.Value), False)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' テーブルコードの条件のパラメータを作ります（setSQLDa の後に呼びます）。
    ''' </summary>
    Public Sub setDbParamDa(ByVal db As clsDB, ByVal tableCd As String)
        ' Same as setDbParam, but through the Da methods; call whichever matches the use of setSQL
        ' or setSQLDa.
        For Each cond As datCond In getConds(tableCd)
            For Each prm As datParam In cond.Params
                db.setParamDa(prm.Name, prm.DbType)
                Select Case prm.DbType
                    Case clsDB.Enum_dbType.INTEGER
                        db.setValDa(prm.Name, CInt(prm.Value), False)
                    Case clsDB.Enum_dbType.NUMBER
                        db.setValDa(prm.Name, CDec(prm.Value), False)
                    Case clsDB.Enum_dbType.DATE
                        db.setValDa(prm.Name, CDate(prm.Value), False)
                    Case Else
                        db.setValDa(prm.Name, CStr(prm.Value), False)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' テーブルコードの読み取った条件（Nothing・空ならすべて）
    ''' </summary>
    Private Function getConds(ByVal tableCd As String) As List(Of datCond)
        If String.IsNullOrEmpty(tableCd) Then
            Return lstCond
        End If
        ' Returns a new filtered list. With a non-empty code, conditions with a Nothing table code
        ' are left out.
        Return lstCond.FindAll(Function(c) c.TableCd = tableCd)
    End Function
#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the two lists are emptied; nothing else is released.
        lstInput.Clear()
        lstCond.Clear()
        GC.SuppressFinalize(Me)
    End Sub

End Class
