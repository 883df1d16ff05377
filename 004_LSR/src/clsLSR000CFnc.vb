' Turns one row of a search screen into the pieces a shared where-clause builder needs. The caller
' picks one of six Search_ functions, whose names equal the CST_FNC_ values. It passes the row
' control, the row's clsLSR000CInp description, a table code and a clsLSR000COut that gathers
' results. The functions find input controls with getLinkControl and read values with getValue.
' They then add a parameterized condition with AddDBParam, a record with literal values and a
' Japanese description with AddSearchCntInfo, and control snapshots built by getSqlWhereCls with
' AddSqlWhere. The same clsLSR000COut is returned, so several rows can be added to one result in
' turn.
Imports XCM
Imports XCM.clsDB
Imports System.Windows.Forms
Imports XSP
Imports XSP.clsDate
Imports PRINELIN

''' <summary>
''' Holds no instance state. The constructor body is empty and the Search_ functions work only from
''' their parameters, the constants and the private helpers, so one instance can serve any number of
''' rows.
''' </summary>
Public Class clsLSR000CFnc
    Inherits Runtime.ConstrainedExecution.CriticalFinalizerObject
    Implements IDisposable

    '' <summary>
    ''　画面項目定数定義
    '' </summary>
    Const CST_WHERE_BETWEEN As String = "{0} BETWEEN {1} AND {2}"                                 ' {0} = 項目名、{1} = FROM入力値、{2} = TO入力値
    Const CST_WHERE_EQUAL As String = "{0} = {1}"                                                 ' {0} = 項目名、{1} = 入力値
    Const CST_WHERE_NOT_EQUAL As String = "NOT {0} = {1}"                                         ' {0} = 項目名、{1} = 入力値
    Const CST_WHERE_LIKE As String = "{0} LIKE {1}"                                               ' {0} = 項目名、{1} = 入力値
    Const CST_WHERE_G_EQUAL As String = "{0} >= {1}"                                              ' {0} = 項目名、{1} = FROM入力値
    Const CST_WHERE_L_EQUAL As String = "{0} <= {1}"                                              ' {0} = 項目名、{1} = TO入力値
    Const CST_WHERE_NULL As String = "{0} IS NULL"                                                ' {0} = 項目名
    Const CST_WHERE_NOT_NULL As String = "{0} IS NOT NULL"                                        ' {0} = 項目名
    ''' <summary>
    ''' One parameter name fills three column slots joined by OR, so a single bound value is matched
    ''' against three columns. Search_Patient_Spe gets the three column names by splitting Item_Name
    ''' on CST_SEARCH_SPLIT.
    ''' </summary>
    Const CST_WHERE_PATIENT_SPE_LIKE As String = "({0} LIKE {1} OR {2} LIKE {3} OR {4} LIKE {5})"	' {0} = カナ寄せ項目名1、{1} = 入力値、{2} = カナ寄せ項目名2、{3} = 入力値、{4} = カナ寄せ項目名3、{5} = 入力値


    '' <summary>
    ''　画面項目定数定義
    '' </summary>'
    '' <remarks>検索条件コメント用　begin</remarks>
    Const CST_CNT_BETWEEN As String = "{0} が '{1}' から '{2}' まで"                              ' {0} = コントロール名、{1} = FROM入力値、{2} = TO入力値
    ''' <summary>
    ''' In these description templates, {0} gets the Comment of the row's BT_CheckBox and {1} and
    ''' {2} get plain values. For example, CST_CNT_BETWEEN with Comment X and values 10 and 20 reads
    ''' X が '10' から '20' まで. The text is stored in clsSEARCH_CNT_INFO next to the SQL that has
    ''' literal values.
    ''' </summary>
    Const CST_CNT_EQUAL As String = "{0} が '{1}'"                                                ' {0} = コントロール名、{1} = 入力値
    ''' <summary>
    ''' CST_CNT_YES and CST_CNT_NO have no {1}, so the value that Search_YesNo passes as an extra
    ''' argument is dropped by String.Format.
    ''' </summary>
    Const CST_CNT_YES As String = "{0} が 'はい'"                                                 ' {0} = コントロール名
    Const CST_CNT_NO As String = "{0} が 'いいえ'"                                                ' {0} = コントロール名
    Const CST_CNT_PREV As String = "{0} が '{1}' の前方一致"                                      ' {0} = コントロール名、{1} = 入力値
    Const CST_CNT_BACK As String = "{0} が '{1}' の後方一致"                                      ' {0} = コントロール名、{1} = 入力値
    Const CST_CNT_BOTH As String = "{0} が '{1}' の文字列一致"                                    ' {0} = コントロール名、{1} = 入力値
    Const CST_CNT_EXACT As String = "{0} が '{1}' の完全一致"                                     ' {0} = コントロール名、{1} = 入力値
    Const CST_CNT_NOT_EQUAL As String = "{0} が '{1}' 以外"                                       ' {0} = コントロール名、{1} = 入力値
    Const CST_CNT_G_EQUAL As String = "{0} が '{1}' から"                                         ' {0} = コントロール名、{1} = FROM入力値
    Const CST_CNT_L_EQUAL As String = "{0} が '{1}' まで"                                         ' {0} = コントロール名、{1} = TO入力値
    Const CST_CNT_NULL As String = "{0} が 未入力"                                                ' {0} = コントロール名
    Const CST_CNT_NOT_NULL As String = "{0} が 未入力以外"                                        ' {0} = コントロール名

    ''' <summary>
    ''' These are Japanese fragments: が (is), から (from), まで (up to), 未入力 (not entered), the three
    ''' partial-match kinds, 完全一致 (exact match) and 以外 (other than), each with its own leading
    ''' space.
    ''' </summary>
    Const CST_GA As String = " が "
    Const CST_FROM As String = " から "
    Const CST_TO As String = " まで"
    ''' <summary>
    ''' This is public, so code outside this class can reuse the not-entered wording.
    ''' </summary>
    Public Const CST_EMPTY As String = " 未入力"
    Const CST_PREV As String = " の前方一致"
    Const CST_BACK As String = " の後方一致"
    Const CST_BOTH As String = " の文字列一致"
    Const CST_EXACT As String = " の完全一致"
    Const CST_NOT As String = " 以外"
    ''' <remarks>検索条件コメント用　end</remarks>

    ''' <summary>チェック状態定数定義</summary>
    ''' <remarks>検索条件（チェックボックス）</remarks>
    Public Const C_CHECK_YES_CD = "1"                    '' チェック状態CD：ON
    ''' <summary>
    ''' getValue uses these codes and labels for a yes/no condition entered through a
    ''' BT_MultiComboBox. A combo text of exactly はい becomes code 1, and any other text becomes code
    ''' 0.
    ''' </summary>
    Public Const C_CHECK_YES_NM = "はい"                 '' チェック状態NM：ON
    Public Const C_CHECK_NO_CD = "0"                     '' チェック状態CD：ON以外
    Public Const C_CHECK_NO_NM = "いいえ"                '' チェック状態NM：ON以外

    ''' <summary>検索条件定数定義</summary>
    ''' <remarks>検索条件（比較項目）</remarks>
    Public Const C_CONDITION_NONE_CD As String = "="
    Public Const C_CONDITION_NONE_NM As String = ""  '''<remarks>修正前："等しい"　検索条件欄には表示しない</remarks>

    ''' <summary>
    ''' Search_Not_Eq compares the selector value with C_CONDITION_NOT_CD. Only &lt;&gt; inverts the
    ''' condition, while = or any other value, including Nothing, gives the equality or IS NULL
    ''' form.
    ''' </summary>
    Public Const C_CONDITION_NOT_CD As String = "<>"
    Public Const C_CONDITION_NOT_NM As String = "以外"

    ''' <summary>比較項目定数定義（条件）</summary>
    ''' <remarks></remarks>
    Private Const C_WILDCARD As String = "%"         ''検索条件>"Like"ワイルドカード定義

    ''' <summary>検索区分定数定義</summary>
    ''' <remarks></remarks>
    Public Const CST_FNC_NORMAL As String = "Search_Normal"             '通常
    ''' <summary>
    ''' Each value is the exact name of one Search_ function of this class (CST_FNC_RANGE is
    ''' Search_Range and so on), one per kind of search row.
    ''' </summary>
    Public Const CST_FNC_RANGE As String = "Search_Range"               '範囲
    Public Const CST_FNC_NOT_EQ As String = "Search_Not_Eq"             '非等価
    Public Const CST_FNC_YESNO As String = "Search_YesNo"               'ＹＥＳ／ＮＯ
    Public Const CST_FNC_LIKE As String = "Search_Like"                 'LIKE検索
    Public Const CST_FNC_PATIENT_SPE As String = "Search_Patient_Spe"   '患者・カナ寄せ名

    ''' <summary>カナ寄せ検索分割用定数定義</summary>
    ''' <remarks></remarks>
    Public Const CST_SEARCH_SPLIT As String = vbTab

    ''' <summary>IDisposable実装</summary>
    ''' <remarks></remarks>
    Public Sub Dispose(ByVal disposing As Boolean)

    End Sub
    ''' <summary>
    ''' Dispose(Boolean) has an empty body, so nothing held by the instance is released here. The
    ''' base finalizer is then called directly, and finalization is suppressed so the runtime does
    ''' not run it again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        MyBase.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Takes the same kinds of values as the Search_ functions but keeps none of them. An instance
    ''' made with any arguments, including Nothing, behaves the same.
    ''' </summary>
    Public Sub New(ByVal ctl As Control, _
                   ByVal cls As clsLSR000CInp, _
                   ByVal iTab_No As Integer, _
                   ByVal clsRet As clsLSR000COut)

    End Sub

    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（通常）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut     出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_Normal(ByVal ctl As LSR000C010, _
                                  ByVal cls As clsLSR000CInp, _
                                  ByVal iTable_Cd As Integer, _
                                  ByVal clsR As clsLSR000COut) _
                                  As clsLSR000COut

        ' sTmp holds the SQL text with parameter names. strSearch_Cnt_Sql is the copy with quoted
        ' literal values, and strSearch_Cnt_Val is the Japanese description.
        Dim sTmp As String                 '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""  '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""  '検索条件コメント格納用

        ' The Catch only rethrows with Throw, which keeps the original stack trace. Anything
        ' already added to clsR before a failure stays in it.
        Try

            Dim linkCtl As clsLSR000CInp.clsLinkControls
            ' This row needs a link entry of type cNormal. getLinkControl returns Nothing when
            ' there is none, and the later ParameterName and LinkControl reads then throw
            ' NullReferenceException.
            linkCtl = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cNormal)

            ' cBase must be a BT_CheckBox, because its Comment is read through DirectCast and
            ' would throw InvalidCastException otherwise. The three characters after the first
            ' three of its Name give the item number, so abc012 gives 12. A shorter name or
            ' non-digit characters there make the call throw.
            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)

            ' An empty input does not drop the row from the search. It becomes a request for rows
            ' whose column is NULL.
            If Not ctl.checkControlEmpty(linkCtl) Then
                '何かデータが入っていれば
                sTmp = String.Format(CST_WHERE_EQUAL, cls.Item_Name, linkCtl.ParameterName)
                ' With Item_Name AGE, ParameterName @P1 and typed text 30, the entry holds AGE =
                ' @P1 with @P1 bound to 30 using the link's DbType. The record copy replaces @P1
                ' with '30' and reads AGE = '30'. getValue is called again for each use, so all
                ' three see the control's current value.
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                             iTable_Cd, _
                                                             linkCtl.ParameterName, _
                                                             linkCtl.DbType, _
                                                             getValue(ctl, linkCtl)))

                '' 検索条件の格納処理　BEGIN
                '検索条件用SQL項目・値の変換データを作成
                strSearch_Cnt_Sql = sTmp.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "'")

                '検索条件用コメントを作成
                strSearch_Cnt_Val = String.Format(CST_CNT_EQUAL, _
                                                  DirectCast(cBase, BT_CheckBox).Comment, _
                                                  getValue(ctl, linkCtl))

                '検索条件格納Listへの追加
                clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                           CInt(cBase.Name.Substring(3, 3)), _
                                                                           strSearch_Cnt_Sql, _
                                                                           strSearch_Cnt_Val))
                '' 検索条件の格納処理　END
            Else
                'なにも入っていなければ
                sTmp = String.Format(CST_WHERE_NULL, cls.Item_Name)
                ' Parameter name, type and value are Nothing, so this entry carries SQL text with
                ' nothing to bind. The record copy is the same text because there is no
                ' placeholder to replace.
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, Nothing, Nothing, Nothing))

                '' 検索条件の格納処理　BEGIN
                '検索条件用SQL項目・値の変換データを作成
                strSearch_Cnt_Sql = sTmp

                '検索条件用コメントを作成
                strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                  DirectCast(cBase, BT_CheckBox).Comment)

                '検索条件格納Listへの追加
                clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                           CInt(cBase.Name.Substring(3, 3)), _
                                                                           strSearch_Cnt_Sql, _
                                                                           strSearch_Cnt_Val))
                '' 検索条件の格納処理　END

            End If
            ' Snapshots of the check box and of the linked input are recorded with the row
            ' control's name in both branches, so an empty input still records its current text.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtl.LinkControl), ctl.Name))

            ' Returns the same clsR it received, with one parameter entry, one condition record
            ' and two snapshots added.
            Return clsR
        Catch ex As Exception
            ' A missing link entry or a bad control name surfaces here unchanged to the caller.
            Throw
        End Try
    End Function
    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（範囲）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut     出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_Range(ByVal ctl As LSR000C010, _
                                 ByVal cls As clsLSR000CInp, _
                                 ByVal iTable_Cd As Integer, _
                                 ByVal clsR As clsLSR000COut) _
                                 As clsLSR000COut

        ' The four input cases are: From and To both filled gives BETWEEN; only From gives >=;
        ' only To gives <=; neither gives IS NULL.
        Dim sTmp As String                    '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""  '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""  '検索条件コメント格納用
        Dim strSearch_Com_Val As String = ""  '検索条件コメント格納用

        ' strFrom and strTo are the values actually bound. They also feed both record texts, so
        ' the description shows what the query uses.
        Dim strFrom As String = ""            '入力値（FROM用）
        Dim strTo As String = ""              '入力値（TO用）

        Try
            Dim linkCtlFrom As clsLSR000CInp.clsLinkControls
            Dim linkCtlTo As clsLSR000CInp.clsLinkControls
            ' Both cFrom and cTo link entries must exist. A missing one is Nothing, and the first
            ' read of its ParameterName or LinkControl throws.
            linkCtlFrom = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cFrom)
            linkCtlTo = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cTo)

            ' Same BT_CheckBox and name rules as in Search_Normal apply to cBase.
            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)
            ' Example: column AGE with parameters @F and @T. Typing 10 and 20 gives AGE BETWEEN @F
            ' AND @T. Typing 10 alone gives AGE >= @F with description Comment が '10' から.
            If Not ctl.checkControlEmpty(linkCtlFrom) Then
                If Not ctl.checkControlEmpty(linkCtlTo) Then
                    'From To で条件が変わる
                    sTmp = String.Format(CST_WHERE_BETWEEN, cls.Item_Name, linkCtlFrom.ParameterName, linkCtlTo.ParameterName)
                    ' clsCom.getFromToValue receives both typed values. Its first two array
                    ' elements are used as lower and upper bound, so the bound values come from
                    ' its result rather than straight from the controls.
                    Dim fld As New clsCom
                    Dim ret() As String = fld.getFromToValue(getValue(ctl, linkCtlFrom), getValue(ctl, linkCtlTo))
                    strFrom = ret(0)
                    strTo = ret(1)
                    fld = Nothing
                    ' The two entries repeat the same BETWEEN text, one per parameter name, so
                    ' each entry carries the whole condition with one of its two bindings.
                    clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                 iTable_Cd, _
                                                                 linkCtlFrom.ParameterName, _
                                                                 linkCtlFrom.DbType, _
                                                                 strFrom))

                    clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                 iTable_Cd, _
                                                                 linkCtlTo.ParameterName, _
                                                                 linkCtlTo.DbType, _
                                                                 strTo))

                    '' 検索条件の格納処理　BEGIN
                    '検索条件用SQL項目・値の変換データを作成
                    strSearch_Cnt_Sql = sTmp.Replace(linkCtlFrom.ParameterName, "'" & strFrom & "'")
                    ' The parameter names are replaced one after the other. With 10 and 20, AGE
                    ' BETWEEN @F AND @T becomes AGE BETWEEN '10' AND '20'.
                    strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtlTo.ParameterName, "'" & strTo & "'")

                    '検索条件用コメントを作成
                    strSearch_Cnt_Val = String.Format(CST_CNT_BETWEEN, _
                                                      DirectCast(cBase, BT_CheckBox).Comment, _
                                                      strFrom, _
                                                      strTo)
                    '' 検索条件の格納処理　END

                Else

                    ' Only From is filled, so this is a lower bound with no upper limit.
                    sTmp = String.Format(CST_WHERE_G_EQUAL, cls.Item_Name, linkCtlFrom.ParameterName)
                    ' A single bound value is taken straight from the control without going
                    ' through getFromToValue.
                    strFrom = getValue(ctl, linkCtlFrom)
                    clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                 iTable_Cd, _
                                                                 linkCtlFrom.ParameterName, _
                                                                 linkCtlFrom.DbType, _
                                                                 strFrom))

                    '' 検索条件の格納処理　BEGIN
                    '検索条件用SQL項目・値の変換データを作成
                    strSearch_Cnt_Sql = sTmp.Replace(linkCtlFrom.ParameterName, "'" & strFrom & "'")

                    '検索条件用コメントを作成
                    strSearch_Cnt_Val = String.Format(CST_CNT_G_EQUAL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment, _
                                                      strFrom)
                    '' 検索条件の格納処理　END

                End If
            Else
                'ToからNULLの入力（はじめから〜）
                If Not ctl.checkControlEmpty(linkCtlTo) Then
                    ' Only To is filled, so every value up to and including To matches.
                    sTmp = String.Format(CST_WHERE_L_EQUAL, cls.Item_Name, linkCtlTo.ParameterName)
                    strTo = getValue(ctl, linkCtlTo)
                    clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, linkCtlTo.ParameterName, linkCtlTo.DbType, strTo))

                    '' 検索条件の格納処理　BEGIN
                    '検索条件用SQL項目・値の変換データを作成
                    strSearch_Cnt_Sql = sTmp.Replace(linkCtlTo.ParameterName, "'" & strTo & "'")

                    '検索条件用コメントを作成
                    strSearch_Cnt_Val = String.Format(CST_CNT_L_EQUAL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment, _
                                                      strTo)
                    '' 検索条件の格納処理　END

                Else
                    ' Neither bound is filled, so the range row searches for NULL, as
                    ' Search_Normal does for an empty input.
                    sTmp = String.Format(CST_WHERE_NULL, cls.Item_Name)
                    clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, Nothing, Nothing, Nothing))

                    '' 検索条件の格納処理　BEGIN
                    strSearch_Cnt_Sql = sTmp

                    '検索条件用コメントを作成
                    strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment)
                    '' 検索条件の格納処理　END

                End If
            End If

            '検索条件格納Listへの追加
            clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))

            ' Unlike Search_Normal, the condition record is added once after the branches. Three
            ' snapshots are recorded: check box, From control and To control, filled or not.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlFrom.LinkControl), ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlTo.LinkControl), ctl.Name))

            ' Returns the same clsR, with one or two parameter entries, one condition record and
            ' three snapshots added.
            Return clsR
        Catch ex As Exception
            Throw
        End Try
    End Function
    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（非等価）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut　　　 出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_Not_Eq(ByVal ctl As LSR000C010, _
                                                  ByVal cls As clsLSR000CInp, _
                                                  ByVal iTable_Cd As Integer, _
                                                  ByVal clsR As clsLSR000COut) _
                                                  As clsLSR000COut

        ' Here the selector changes the SQL operator, not the value that is bound.
        Dim sTmp As String                    '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""  '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""  '検索条件コメント格納用

        Try
            Dim linkCtlData As clsLSR000CInp.clsLinkControls
            Dim linkCtlSlct As clsLSR000CInp.clsLinkControls
            ' cNone names the data input and cSelect the comparison selector. Both entries must
            ' exist, or the later property reads throw.
            linkCtlData = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cNone)
            linkCtlSlct = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cSelect)

            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)

            ' Data with <> gives NOT col = @p. Data with any other choice gives col = @p. No data
            ' with <> gives col IS NOT NULL. No data otherwise gives col IS NULL.
            If Not ctl.checkControlEmpty(linkCtlData) Then
                ' データが存在する場合
                If getValue(ctl, linkCtlSlct) = C_CONDITION_NOT_CD Then
                    ' 条件が「以外」の場合
                    sTmp = String.Format(CST_WHERE_NOT_EQUAL, cls.Item_Name, linkCtlData.ParameterName)

                    ' The description uses 以外 (other than) with the typed value, so the Comment X
                    ' with value 5 reads X が '5' 以外.
                    strSearch_Cnt_Val = String.Format(CST_CNT_NOT_EQUAL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment, _
                                                      getValue(ctl, linkCtlData))

                Else
                    ' 条件が「以外」ではない場合
                    sTmp = String.Format(CST_WHERE_EQUAL, cls.Item_Name, linkCtlData.ParameterName)

                    ' This is the plain equality text, the same as Search_Normal produces for a
                    ' filled input.
                    strSearch_Cnt_Val = String.Format(CST_CNT_EQUAL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment, _
                                                      getValue(ctl, linkCtlData))
                End If

                ' clsDBParamに値を追加
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                             iTable_Cd, _
                                                             linkCtlData.ParameterName, _
                                                             linkCtlData.DbType, _
                                                             getValue(ctl, linkCtlData)))

                ' 検索条件用SQL項目・値の変換データを作成
                strSearch_Cnt_Sql = sTmp.Replace(linkCtlData.ParameterName, "'" & getValue(ctl, linkCtlData) & "'")

            Else
                ' データが存在しない場合
                If getValue(ctl, linkCtlSlct) = C_CONDITION_NOT_CD Then
                    ' 条件が「以外」の場合
                    sTmp = String.Format(CST_WHERE_NOT_NULL, cls.Item_Name)

                    ' With no data, "other than" means any entered value, so the column must not
                    ' be NULL.
                    strSearch_Cnt_Val = String.Format(CST_CNT_NOT_NULL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment)

                Else
                    ' 条件が「以外」ではない場合
                    sTmp = String.Format(CST_WHERE_NULL, cls.Item_Name)

                    ' With no data and no <>, the row searches for NULL as the other functions do.
                    strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                      DirectCast(cBase, BT_CheckBox).Comment)
                End If

                ' clsDBParamに値を追加
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                             iTable_Cd, _
                                                             Nothing, _
                                                             Nothing, _
                                                             Nothing))

                ' 検索条件用SQL項目・値の変換データを作成
                strSearch_Cnt_Sql = sTmp
            End If

            ' 検索条件格納Listへの追加
            clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))

            ' Snapshots cover the check box, the data input and the selector, so the chosen
            ' operator can be restored with the value.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlData.LinkControl), ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlSlct.LinkControl), ctl.Name))

            ' Returns the same clsR, with one parameter entry, one condition record and three
            ' snapshots added.
            Return clsR
        Catch ex As Exception
            Throw
        End Try
    End Function

    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（ＹＥＳ／ＮＯ）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut     出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_YesNo(ByVal ctl As LSR000C010, _
                                 ByVal cls As clsLSR000CInp, _
                                 ByVal iTable_Cd As Integer, _
                                 ByVal clsR As clsLSR000COut) _
                                 As clsLSR000COut

        ' The yes/no value is bound as an equality parameter. Only the description depends on
        ' whether it is 1.
        Dim sTmp As String                    '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""   '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""   '検索条件コメント格納用

        Try
            Dim linkCtl As clsLSR000CInp.clsLinkControls
            ' The input is the cCheck entry. getValue gives a BT_CheckBox state as an ENUM_CHECK
            ' member converted to text, or a combo in this mode as C_CHECK_YES_CD or
            ' C_CHECK_NO_CD.
            linkCtl = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cCheck)

            ' cBase is the row's BT_CheckBox, whose Comment names the item in the description.
            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)

            ' When checkControlEmpty reports data, the value is bound as col = @p with the link's
            ' DbType.
            If Not ctl.checkControlEmpty(linkCtl) Then
                sTmp = String.Format(CST_WHERE_EQUAL, cls.Item_Name, linkCtl.ParameterName)
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                             iTable_Cd, _
                                                             linkCtl.ParameterName, _
                                                             linkCtl.DbType, _
                                                             getValue(ctl, linkCtl)))

                '' 検索条件の格納処理　BEGIN
                '検索条件用SQL項目・値の変換データを作成
                strSearch_Cnt_Sql = sTmp.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "'")

                '検索条件用コメントを作成
                If getValue(ctl, linkCtl) = "1" Then
                    ' Only the exact string 1 yields the はい description. Any other value, such as
                    ' 0 from a combo showing いいえ, yields いいえ.
                    strSearch_Cnt_Val = String.Format(CST_CNT_YES, _
                                                  DirectCast(cBase, BT_CheckBox).Comment, _
                                                  getValue(ctl, linkCtl))
                Else
                    strSearch_Cnt_Val = String.Format(CST_CNT_NO, _
                                                  DirectCast(cBase, BT_CheckBox).Comment, _
                                                  getValue(ctl, linkCtl))
                End If
                '検索条件格納Listへの追加
                clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))
                '' 検索条件の格納処理　END

            Else
                ' データが存在しない場合
                sTmp = String.Format(CST_WHERE_NULL, cls.Item_Name)
                ' No value gives IS NULL with nothing to bind, and the record below repeats that
                ' text.
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, Nothing, Nothing, Nothing))

                '' 検索条件の格納処理　BEGIN
                strSearch_Cnt_Sql = sTmp

                '検索条件用コメントを作成
                strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                  DirectCast(cBase, BT_CheckBox).Comment)
                '' 検索条件の格納処理　END

                '検索条件格納Listへの追加
                clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))
            End If

            ' Two snapshots are recorded: the check box and the yes/no input.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtl.LinkControl), ctl.Name))

            ' Returns the same clsR with one parameter entry, one condition record and two
            ' snapshots added.
            Return clsR
        Catch ex As Exception
            Throw
        End Try
    End Function
    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（ＬＩＫＥ）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut     出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_Like(ByVal ctl As LSR000C010, _
                                ByVal cls As clsLSR000CInp, _
                                ByVal iTable_Cd As Integer, _
                                ByVal clsR As clsLSR000COut) _
                                As clsLSR000COut

        Dim sTmp As String                    '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""   '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""   '検索条件コメント格納用

        Try
            Dim linkCtl As clsLSR000CInp.clsLinkControls
            Dim linkCtlCom As clsLSR000CInp.clsLinkControls
            ' cLike names the text input and cMatch the BT_Like whose MatchingCriteria picks the
            ' wildcard placement. getValue returns Nothing for a BT_Like reached through a
            ' non-cMatch entry, so the text must come from a control of another type.
            linkCtl = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cLike)
            linkCtlCom = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cMatch)

            ' cBase supplies the Comment used in every description below and the item number of
            ' the record.
            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)

            If Not ctl.checkControlEmpty(linkCtl) Then
                ' One template, col LIKE @p, serves all four matching kinds; only the bound value
                ' and the display text differ.
                sTmp = String.Format(CST_WHERE_LIKE, cls.Item_Name, linkCtl.ParameterName)
                ' strCom is the matching kind read as a string. When it is Nothing, the Select is
                ' skipped and no parameter entry is added, yet the record below is still added
                ' with empty SQL and description text.
                Dim strCom As String = getValue(ctl, linkCtlCom)
                If Not strCom Is Nothing Then
                    ' CInt turns the string into the enum. A value matching none of the four Cases
                    ' leaves the same empty result as a missing strCom, and a non-numeric string
                    ' makes CInt throw.
                    Dim iCriteria As BT_Like.Enum_MatchingCriteria = CInt(strCom)
                    Select Case iCriteria
                        ' Forward match. Value ABC on NAME with parameter @N binds ABC% and
                        ' displays NAME LIKE 'ABC%'.
                        Case BT_Like.Enum_MatchingCriteria.cForward
                            'ワイルドカードが入っていないパターン
                            '"ワイルドカード文字を取り除いてから検索条件と結合する。
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")

                            ' Percent signs are stripped from the template before the value goes
                            ' in. A % typed by the user therefore stays in the display text.
                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "%'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_PREV, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            ' The wildcard goes into the bound value, not into the SQL text, which
                            ' is why the same sTmp is stored for every matching kind.
                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         getValue(ctl, linkCtl) & "%"))
                        ' Backward match binds %ABC and displays NAME LIKE '%ABC'.
                        Case BT_Like.Enum_MatchingCriteria.cBackward
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")
                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'%" & getValue(ctl, linkCtl) & "'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_BACK, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         "%" & getValue(ctl, linkCtl)))

                        ' Both-sides match binds %ABC% and displays NAME LIKE '%ABC%'.
                        Case BT_Like.Enum_MatchingCriteria.cBoth
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")

                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'%" & getValue(ctl, linkCtl) & "%'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_BOTH, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         "%" & getValue(ctl, linkCtl) & "%"))

                        ' Exact match still uses LIKE with the value as typed. Under SQL LIKE
                        ' rules, a % or _ typed by the user still acts as a wildcard.
                        Case BT_Like.Enum_MatchingCriteria.cExact
                            ''完全一致の場合、ワイルドカードを付けずに検索する。
                            strSearch_Cnt_Sql = sTmp.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_EXACT, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         getValue(ctl, linkCtl)))
                    End Select
                End If
            Else
                ' データが存在しない場合
                sTmp = String.Format(CST_WHERE_NULL, cls.Item_Name)
                ' An empty text input searches for NULL whatever matching kind is selected.
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, Nothing, Nothing, Nothing))

                strSearch_Cnt_Sql = sTmp

                '検索条件用コメントを作成
                strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                  DirectCast(cBase, BT_CheckBox).Comment)
            End If

            '検索条件格納Listへの追加
            clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))
            ' Snapshots cover the check box, the text input and the matching selector.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtl.LinkControl), ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlCom.LinkControl), ctl.Name))

            ' Returns the same clsR with at most one parameter entry, one condition record and
            ' three snapshots added.
            Return clsR
        Catch ex As Exception
            Throw
        End Try
    End Function

    '*****************************************************************************************
    '* 機能  : 検索条件作成共通ロジック（患者カナ寄せ）
    '*
    '* 説明  :
    '*　　　 引数clsR.clsDBParamプロパティというListにサーチ条件の構成を追加していく。
    '*      本プロパティはWF共通関数へ渡され、WF共通関数内で指定されたテーブルに
    '*      コントロール名に対応しているフィールド名とともにWHERE句を作成する。
    '*
    '* 引数  :   ctl             入力:検索条件コントロールイベント(親コントロール)
    '*           cls             入力:検索条件０２０Ａロジック
    '*           iTable_Cd       入力:テーブルコード
    '*           clsR            入出力:検索条件０２０Ａロジック請求
    '*
    '* 戻り値: clsLSR000COut     出力:検索条件０２０Ａロジック出力
    '*****************************************************************************************
    Public Function Search_Patient_Spe(ByVal ctl As LSR000C010, _
                                       ByVal cls As clsLSR000CInp, _
                                       ByVal iTable_Cd As Integer, _
                                       ByVal clsR As clsLSR000COut) _
                                       As clsLSR000COut

        ' strSplitItemName receives the column names split from Item_Name.
        Dim strSplitItemName() As String      '検索条件項目名
        Dim sTmp As String                    '一時文字列格納用
        Dim strSearch_Cnt_Val As String = ""   '検索条件コメント格納用
        Dim strSearch_Cnt_Sql As String = ""   '検索条件コメント格納用

        ' This follows Search_Like step by step. The difference is that one value is tested
        ' against three columns joined by OR.
        Try
            'カナ寄せを除く検索条件でLike句を使用しないコントロ−ルを判断
            Dim linkCtl As clsLSR000CInp.clsLinkControls
            Dim linkCtlCom As clsLSR000CInp.clsLinkControls
            ' The same cLike and cMatch entries as in Search_Like are used, with the same rule
            ' that the text comes from a non-BT_Like control.
            linkCtl = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cLike)
            linkCtlCom = getLinkControl(ctl, cls, LSR000C010.ENUM_CTYPE.cMatch)

            Dim cBase As Control = ctl.findControl(cls.CheckBoxControl)

            ' The split is done in both branches because the NULL branch below also needs the
            ' first column name.
            If Not ctl.checkControlEmpty(linkCtl) Then
                '検索条件項目名を配列へ格納
                strSplitItemName = Split(cls.Item_Name, CST_SEARCH_SPLIT)

                ' Item_Name must split into at least three tab-separated names. Fewer make
                ' strSplitItemName(1) or (2) throw, and names after the third are ignored. For A,
                ' B, C and @N the text is (A LIKE @N OR B LIKE @N OR C LIKE @N).
                sTmp = String.Format(CST_WHERE_PATIENT_SPE_LIKE, strSplitItemName(0), linkCtl.ParameterName, _
                                                                 strSplitItemName(1), linkCtl.ParameterName, _
                                                                 strSplitItemName(2), linkCtl.ParameterName)
                Dim strCom As String = getValue(ctl, linkCtlCom)
                ' A Nothing or unmatched matching kind adds no parameter entry, as in Search_Like.
                If Not strCom Is Nothing Then
                    Dim iCriteria As BT_Like.Enum_MatchingCriteria = CInt(strCom)
                    Select Case iCriteria
                        ' Forward match binds the value with a trailing % for all three columns at
                        ' once.
                        Case BT_Like.Enum_MatchingCriteria.cForward
                            'ワイルドカードが入っていないパターン
                            '"ワイルドカード文字を取り除いてから検索条件と結合する。
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")

                            ' Replace changes all three occurrences of the parameter name, so the
                            ' display text repeats the quoted value once per column.
                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "%'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_PREV, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            ' One parameter entry is enough because the three column slots share a
                            ' single parameter name.
                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         getValue(ctl, linkCtl) & "%"))
                        ' Backward match binds the value with a leading %.
                        Case BT_Like.Enum_MatchingCriteria.cBackward
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")
                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'%" & getValue(ctl, linkCtl) & "'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_BACK, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         "%" & getValue(ctl, linkCtl)))

                        ' Both-sides match binds the value wrapped in % on each side.
                        Case BT_Like.Enum_MatchingCriteria.cBoth
                            strSearch_Cnt_Sql = sTmp.Replace(C_WILDCARD, "")

                            strSearch_Cnt_Sql = strSearch_Cnt_Sql.Replace(linkCtl.ParameterName, "'%" & getValue(ctl, linkCtl) & "%'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_BOTH, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         "%" & getValue(ctl, linkCtl) & "%"))

                        ' Exact match binds the value unchanged, still compared with LIKE against
                        ' each of the three columns.
                        Case BT_Like.Enum_MatchingCriteria.cExact
                            ''完全一致の場合、ワイルドカードを付けずに検索する。
                            strSearch_Cnt_Sql = sTmp.Replace(linkCtl.ParameterName, "'" & getValue(ctl, linkCtl) & "'")
                            strSearch_Cnt_Val = String.Format(CST_CNT_EXACT, _
                                                              DirectCast(cBase, BT_CheckBox).Comment, _
                                                              getValue(ctl, linkCtl))

                            clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, _
                                                                         iTable_Cd, _
                                                                         linkCtl.ParameterName, _
                                                                         linkCtl.DbType, _
                                                                         getValue(ctl, linkCtl)))
                    End Select
                End If
            Else

                '検索条件項目名を配列へ格納
                strSplitItemName = Split(cls.Item_Name, CST_SEARCH_SPLIT)

                ' データが存在しない場合
                sTmp = String.Format(CST_WHERE_NULL, strSplitItemName(0))
                ' With no input, only the first of the three columns is tested for NULL.
                clsR.AddDBParam(New clsLSR000COut.clsDBPARAM(sTmp, iTable_Cd, Nothing, Nothing, Nothing))

                strSearch_Cnt_Sql = sTmp

                '検索条件用コメントを作成
                strSearch_Cnt_Val = String.Format(CST_CNT_NULL, _
                                                  DirectCast(cBase, BT_CheckBox).Comment)
            End If

            '検索条件格納Listへの追加
            clsR.AddSearchCntInfo(New clsLSR000COut.clsSEARCH_CNT_INFO(iTable_Cd, _
                                                                       CInt(cBase.Name.Substring(3, 3)), _
                                                                       strSearch_Cnt_Sql, _
                                                                       strSearch_Cnt_Val))


            ' Snapshots cover the check box, the text input and the matching selector, as in
            ' Search_Like.
            clsR.AddSqlWhere(getSqlWhereCls(cBase, ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtl.LinkControl), ctl.Name))
            clsR.AddSqlWhere(getSqlWhereCls(ctl.findControl(linkCtlCom.LinkControl), ctl.Name))

            ' Returns the same clsR with at most one parameter entry, one condition record and
            ' three snapshots added.
            Return clsR
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Scans cls.LinkControls in order and returns the first entry whose LinkControlType equals
    ''' cTyp. Later entries of that type are never reached, and a missing type returns Nothing. The
    ''' log call casts ctl.TopLevelControl to frmBase, so the row must sit on a frmBase form or the
    ''' cast throws.
    ''' </summary>
    Private Function getLinkControl(ByVal ctl As LSR000C010, _
                                    ByVal cls As clsLSR000CInp, _
                                    ByVal cTyp As LSR000C010.ENUM_CTYPE) _
                                    As clsLSR000CInp.clsLinkControls
        ' ログ出力
        DirectCast(ctl.TopLevelControl, frmBase).log(clsSysMst.logLevel.logDBG, "getLinkControl", "LinkControlsクラスを取得")

        Try
            ' If cls.LinkControls is Nothing, For Each throws NullReferenceException, which is
            ' rethrown.
            For Each link As clsLSR000CInp.clsLinkControls In cls.LinkControls
                If link.LinkControlType = cTyp Then
                    Return link
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Reads the control named by link.LinkControl as a string, choosing by control type; Nothing
    ''' means no usable value. The first matching Case wins, and the TopLevelControl cast for
    ''' logging applies as in getLinkControl.
    ''' </summary>
    Private Function getValue(ByVal ctl As LSR000C010, _
                              ByVal link As clsLSR000CInp.clsLinkControls) _
                              As String
        ' ログ出力
        DirectCast(ctl.TopLevelControl, frmBase).log(clsSysMst.logLevel.logDBG, "getValue", "コントロールタイプ別値取得")

        Dim c As Control
        Try
            ' A name that findControl cannot resolve gives Nothing back instead of an exception.
            c = ctl.findControl(link.LinkControl)

            If Not c Is Nothing Then
                Select Case True
                    Case TypeOf c Is BT_CheckBox
                        ' A check box always yields one of two ENUM_CHECK members, converted to
                        ' the String return type. Even an unchecked box therefore returns a value,
                        ' not Nothing.
                        Return IIf(DirectCast(c, BT_CheckBox).Checked, LSR000C010.ENUM_CHECK.Checked, LSR000C010.ENUM_CHECK.UnChecked)
                    Case TypeOf c Is BT_Like
                        ' LIKEコントロールのWHERE条件構築時のLinkControlTypeが、Likeの場合はNull、
                        ' マッチングの場合は選択されたコンボボックスのValueを返す。
                        If link.LinkControlType = LSR000C010.ENUM_CTYPE.cMatch Then
                            ' The matching kind is returned only for cMatch entries, and the
                            ' Search_Like functions turn it back into the enum with CInt.
                            Return DirectCast(c, BT_Like).MatchingCriteria
                        Else
                            Return Nothing
                        End If
                    Case TypeOf c Is BT_Date
                        Dim date_value As Date = DirectCast(c, BT_Date).DateValue
                        ' Date.MinValue stands for no date entered. In the format, / is replaced
                        ' by the current culture's date separator, so the text depends on the
                        ' culture settings.
                        If Not date_value.Equals(Date.MinValue) Then
                            Return DirectCast(c, BT_Date).DateValue.ToString("yyyy/MM/dd")
                        Else
                            Return Nothing
                        End If
                    ' For a combo, the link type decides whether its display text or its
                    ' SelectedValue is used.
                    Case TypeOf c Is BT_MultiComboBox
                        ' WHERE条件のチェック状態指定がエディットボックスタイプの場合
                        If link.LinkControlType = LSR000C010.ENUM_CTYPE.cCheck Then
                            ' 文字列を選択されている場合、チェック状態はONとする
                            If c.Text = C_CHECK_YES_NM Then
                                ' In cCheck mode, only display text equal to はい gives code 1. Any
                                ' other text, empty included, gives code 0.
                                Return C_CHECK_YES_CD
                            Else
                                Return C_CHECK_NO_CD
                            End If
                        Else
                            If Not DirectCast(c, BT_MultiComboBox).SelectedValue Is Nothing Then
                                ' Outside cCheck mode, the value behind the displayed item is
                                ' returned, converted to String.
                                Return DirectCast(c, BT_MultiComboBox).SelectedValue           '画面上表示文字列に対応する値
                            Else
                                Return Nothing
                            End If
                        End If
                    Case Else
                        ' Remaining control types return their Text when it is not empty.
                        If Not String.IsNullOrEmpty(c.Text) Then
                            ' A BT_Mask whose own IsNullOrEmpty is true counts as empty even
                            ' though its Text is not empty.
                            If TypeOf c Is BT_Mask AndAlso DirectCast(c, BT_Mask).IsNullOrEmpty Then Return Nothing
                            Return c.Text
                        Else
                            Return Nothing
                        End If
                End Select
            Else
                ' No control was found under the link name.
                Return Nothing
            End If
        Catch ex As Exception
            ' Failures inside the type checks or casts reach the Search_ function unchanged.
            Throw
        End Try
    End Function

    ''' <summary>clsSqlWhereクラスを作成</summary>
    ''' <param name="ctl">対象コントロール</param>
    ''' <param name="strControlName">作業用：検索ユーザーコントロールコントロール名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSqlWhereCls(ByVal ctl As Control, ByVal strControlName As String) As clsLSR000COut.clsSQLWHERE
        ' ログ出力
        DirectCast(ctl.TopLevelControl, frmBase).log(clsSysMst.logLevel.logDBG, "getSqlWhereCls", "検索条件データクラス作成")
        ' Builds one snapshot: the control's current value as text, the number from the three
        ' characters after the first three of its Name, the row control name and its own name. The
        ' log call uses this control's TopLevelControl, so a Nothing from findControl makes it
        ' throw.
        Dim strValue As String = ""

        Try
            ' Each control type supplies its raw value, which is converted to the String variable.
            Select Case True
                Case TypeOf ctl Is BT_CheckBox
                    ' A check box records 1 regardless of its Checked state; the Integer becomes
                    ' the string 1.
                    strValue = 1
                Case TypeOf ctl Is BT_MultiComboBox
                    ' 2行目のWHERE句を作成する場合テキストでは上手く取得できないため
                    strValue = DirectCast(ctl, BT_MultiComboBox).SelectedValue
                Case TypeOf ctl Is BT_Like
                    ' The matching kind is stored as text, the same value getValue returns for
                    ' cMatch entries.
                    strValue = DirectCast(ctl, BT_Like).MatchingCriteria
                Case TypeOf ctl Is BT_Date
                    ' The date uses the default culture-dependent conversion, not getValue's
                    ' yyyy/MM/dd pattern, and Date.MinValue is stored as text rather than left
                    ' empty.
                    strValue = DirectCast(ctl, BT_Date).DateValue
                Case Else
                    ' Other controls record their Text as shown, including a BT_Mask's text.
                    strValue = ctl.Text
            End Select

            ' The name must have at least six characters, and the fourth to sixth must be digits.
            ' abc012 gives 12; otherwise Substring or CInt throws.
            Return New clsLSR000COut.clsSQLWHERE(CInt(ctl.Name.Substring(3, 3)), strControlName, ctl.Name, strValue)
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
