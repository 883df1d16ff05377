'**********************************************
'システム名    : 健診システム
'サブシステム名: 検診
'処理名        : 受診券管理処理
' 
'作成日時      :
'更新日時      :
'**********************************************
Partial Public Class LMS110F010
    Inherits LMS000F010


#Region "画面に項目を表示する処理"
    ''' <summary>
    ''' 画面に表示されている区分１に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Div1(ByVal flg As String, ByVal val As String)

        ' Sets the Div1 controls from one stored value. When flg is "0", rdo024 is selected and
        ' val goes to the control that matches DIV1TEXT_FLG. Any other flg selects rdo029 and
        ' sends val to cmb030. Nothing changes when no row is selected in cmb002 or DIV1TITLE is
        ' empty, so callers can call it without checking first.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Div1", "画面に表示されている区分１に値を設定する START")

        ' The configuration row for the item chosen in cmb002 drives every decision below. It is
        ' read again on each call, so the result depends on what cmb002 has selected at call time.
        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        ' datekeep only receives the TryParse result. The parsed value itself is not used, because
        ' the original string val is what gets assigned.
        Dim datekeep As DateTime

        Try
            ' A null row means nothing is selected in cmb002. The method then skips straight to
            ' the END log and leaves every control as it was.
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("DIV1TITLE").ToString()) = False Then
                    ' Any flg other than "0" takes the Else branch, including "" and Nothing.
                    If flg = "0" Then
                        ' Both radios are set explicitly, so the pair ends up consistent whatever
                        ' state the screen was in before.
                        rdo024LMS110F010.Checked = True
                        rdo029LMS110F010.Checked = False
                        ' データタイプ[0:コンボボックス] 
                        Select Case dr("DIV1TEXT_FLG").ToString()

                            ' The case strings must match DIV1TEXT_FLG exactly. Any other value,
                            ' including an empty or DBNull column (whose ToString gives ""),
                            ' matches no case and leaves the value controls unchanged.
                            Case "0"
                                cliCom.setComboValue(cmb025LMS110F010, val)

                            Case "1"
                                txt027LMS110F010.Text = val

                            ' In date mode "0" is a marker, not a date. With val "0", rdo141 is
                            ' checked and dte028 keeps whatever it held before. Any other val is
                            ' sent to dte028.
                            Case "2"
                                If val = "0" Then
                                    rdo141LMS110F010.Checked = True
                                Else
                                    ' TryParse uses the current culture and never throws. A string
                                    ' it accepts is assigned to dte028 as it stands. One it
                                    ' rejects, for example "abc" or "", clears dte028 to Nothing.
                                    If DateTime.TryParse(val, datekeep) Then
                                        dte028LMS110F010.DateValue = val
                                    Else
                                        dte028LMS110F010.DateValue = Nothing
                                    End If

                                End If

                        End Select
                    Else
                        ' For any flg other than "0", the second radio rdo029 is selected and only
                        ' cmb030 can receive a value.
                        rdo024LMS110F010.Checked = False
                        rdo029LMS110F010.Checked = True
                        ' データタイプ[0:コンボボックス] 
                        Select Case dr("DIV1TEXT_FLG").ToString()

                            Case "0"
                                cliCom.setComboValue(cmb030LMS110F010, val)

                            ' Text mode has no target control in this branch, so val is dropped
                            ' and only the radios change.
                            Case "1"

                            Case "2"
                                ' Date mode shares cmb030 with combo mode here, so val must be a
                                ' value cmb030 can select rather than a date string.
                                cliCom.setComboValue(cmb030LMS110F010, val)

                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
            ' Throw with no argument rethrows the exception with its original stack trace. Because
            ' this leaves the method, the END log below is written only when no exception occurs.
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Div1", "画面に表示されている区分１に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている区分２に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Div2(ByVal flg As String, ByVal val As String)

        ' Applies the same logic as setDispItem_Div1 to the Div2 controls, driven by DIV2TITLE and
        ' DIV2TEXT_FLG. When flg is "0", rdo035 is selected and val goes to cmb036, txt038 or
        ' dte039. Otherwise rdo040 is selected and cmb041 receives val.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Div2", "画面に表示されている区分２に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Dim datekeep As DateTime

        Try

            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("DIV2TITLE").ToString()) = False Then

                    If flg = "0" Then
                        rdo035LMS110F010.Checked = True
                        rdo040LMS110F010.Checked = False

                        ' データタイプ[0:コンボボックス] 
                        Select Case dr("DIV2TEXT_FLG").ToString()

                            Case "0"
                                cliCom.setComboValue(cmb036LMS110F010, val)

                            Case "1"
                                txt038LMS110F010.Text = val

                            Case "2"
                                ' A val of "0" checks rdo142 and leaves dte039 untouched. Any
                                ' other val is treated as a date candidate.
                                If val = "0" Then
                                    rdo142LMS110F010.Checked = True
                                Else
                                    ' Example: with val "abc", TryParse fails and dte039 is set to
                                    ' Nothing, so a date left over from an earlier call is cleared
                                    ' rather than kept.
                                    If DateTime.TryParse(val, datekeep) Then
                                        dte039LMS110F010.DateValue = val
                                    Else
                                        dte039LMS110F010.DateValue = Nothing
                                    End If
                                End If

                        End Select
                    Else
                        rdo035LMS110F010.Checked = False
                        rdo040LMS110F010.Checked = True
                        ' データタイプ[0:コンボボックス] 
                        Select Case dr("DIV2TEXT_FLG").ToString()

                            Case "0"
                                cliCom.setComboValue(cmb041LMS110F010, val)
                            ' Case "1" is empty, so in this branch text-type data leaves cmb041
                            ' unchanged and only the radios move.
                            Case "1"
                            Case "2"
                                cliCom.setComboValue(cmb041LMS110F010, val)
                        End Select


                    End If
                End If
            End If
        Catch ex As Exception
            ' This rethrows unchanged, so the caller sees the original exception and the END log
            ' is skipped.
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Div2", "画面に表示されている区分２に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている病歴に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Byoreki(ByVal flg As String, ByVal val As String)

        ' Only flg "0" stores val, writing it into txt047. Any other flg just switches the radio
        ' pair to rdo048. Unlike the Div and Date methods, no END log is written here.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Byoreki", "画面に表示されている病歴番号に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then
                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("BYOREKITITLE").ToString()) = False Then
                    If flg = "0" Then
                        rdo046LMS110F010.Checked = True
                        rdo048LMS110F010.Checked = False
                        txt047LMS110F010.Text = val
                    Else
                        rdo046LMS110F010.Checked = False
                        rdo048LMS110F010.Checked = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' When an exception is rethrown here, the two radios may already have been changed.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面に表示されている日付１に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Date1(ByVal flg As String, ByVal val As String)

        ' Sets the Date1 controls. When flg is "0", a three-radio group is used: val "0" checks
        ' rdo054, and any other val checks rdo052 and loads dte053. rdo055 is cleared in both of
        ' those cases. Any other flg checks only rdo055 and puts val into cmb056. As above,
        ' nothing happens without a selected row and a DATE1TITLE.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Date1", "画面に表示されている日付１に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Dim datekeep As DateTime

        Try
            If dr IsNot Nothing Then
                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("DATE1TITLE").ToString()) = False Then
                    If flg = "0" Then
                        ' Example: val "0" leaves rdo052 off, rdo054 on and rdo055 off, and dte053
                        ' keeps its previous content.
                        If val = "0" Then
                            rdo052LMS110F010.Checked = False
                            rdo054LMS110F010.Checked = True
                        Else
                            rdo052LMS110F010.Checked = True
                            rdo054LMS110F010.Checked = False
                            ' A val that does not parse, such as "", still checks rdo052 but sets
                            ' dte053 to Nothing.
                            If DateTime.TryParse(val, datekeep) Then
                                dte053LMS110F010.DateValue = val
                            Else
                                dte053LMS110F010.DateValue = Nothing
                            End If
                        End If
                        ' This is placed after the inner If so that rdo055 is cleared on both
                        ' inner paths.
                        rdo055LMS110F010.Checked = False
                    Else
                        ' All three radios are set explicitly because this group has three
                        ' options, so exactly one, rdo055, ends up checked.
                        rdo052LMS110F010.Checked = False
                        rdo054LMS110F010.Checked = False
                        rdo055LMS110F010.Checked = True
                        m_cliCom.setComboValue(cmb056LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Date1", "画面に表示されている日付１に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている日付２に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Date2(ByVal flg As String, ByVal val As String)

        ' Mirrors setDispItem_Date1 for Date2, gated by DATE2TITLE. It uses rdo061, rdo063 and
        ' rdo064 as the three-radio group, dte062 for the date and cmb065 for the non-"0" flg.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Date2", "画面に表示されている日付２に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Dim datekeep As DateTime

        Try
            If dr IsNot Nothing Then
                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("DATE2TITLE").ToString()) = False Then
                    If flg = "0" Then
                        ' As in Date1, "0" means the rdo063 option rather than a date, and dte062
                        ' is left untouched.
                        If val = "0" Then
                            rdo061LMS110F010.Checked = False
                            rdo063LMS110F010.Checked = True
                        Else
                            rdo061LMS110F010.Checked = True
                            rdo063LMS110F010.Checked = False
                            ' A string TryParse accepts is assigned as it stands. A rejected one
                            ' clears dte062 instead of raising an error.
                            If DateTime.TryParse(val, datekeep) Then
                                dte062LMS110F010.DateValue = val
                            Else
                                dte062LMS110F010.DateValue = Nothing
                            End If
                        End If
                        rdo064LMS110F010.Checked = False
                    Else
                        rdo061LMS110F010.Checked = False
                        rdo063LMS110F010.Checked = False
                        ' This option keeps its value in cmb065, so val must be a value that combo
                        ' can select.
                        rdo064LMS110F010.Checked = True
                        m_cliCom.setComboValue(cmb065LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Date2", "画面に表示されている日付２に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているコンボ１に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Cmb1(ByVal flg As String, ByVal val As String)

        ' Both branches store val in a combo: cmb071 when flg is "0" and cmb074 otherwise. The
        ' radio pair rdo070/rdo073 records which of the two holds the value. The method acts only
        ' when MNGITEMCMB1TITLE is non-empty.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Cmb1", "画面に表示されているコンボ１に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then
                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCMB1TITLE").ToString()) = False Then
                    ' Example: flg "1" gives rdo070 off, rdo073 on and cmb074 set to val, while
                    ' cmb071 keeps its earlier value.
                    If flg = "0" Then
                        rdo070LMS110F010.Checked = True
                        rdo073LMS110F010.Checked = False
                        m_cliCom.setComboValue(cmb071LMS110F010, val)
                    Else
                        rdo070LMS110F010.Checked = False
                        rdo073LMS110F010.Checked = True
                        m_cliCom.setComboValue(cmb074LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Cmb1", "画面に表示されているコンボ１に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているコンボ２に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Cmb2(ByVal flg As String, ByVal val As String)

        ' Uses the same two-combo scheme as setDispItem_Cmb1, with rdo079/rdo082 and
        ' cmb080/cmb083, gated by MNGITEMCMB2TITLE.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Cmb2", "画面に表示されているコンボ２に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then
                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCMB2TITLE").ToString()) = False Then
                    If flg = "0" Then
                        rdo079LMS110F010.Checked = True
                        rdo082LMS110F010.Checked = False
                        m_cliCom.setComboValue(cmb080LMS110F010, val)
                    Else
                        rdo079LMS110F010.Checked = False
                        rdo082LMS110F010.Checked = True
                        m_cliCom.setComboValue(cmb083LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Cmb2", "画面に表示されているコンボ２に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている医師に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Doctor(ByVal flg As String, ByVal val As String)

        ' Visibility here is controlled by DOCTORDSP_FLG rather than a title column. It is an
        ' exact string comparison, so "1", "" or a DBNull column skips everything.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Doctor", "画面に表示されている医師に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                If dr("DOCTORDSP_FLG").ToString() = "0" Then
                    ' Only flg "0" stores val, in cmb089.
                    If flg = "0" Then
                        rdo088LMS110F010.Checked = True
                        rdo091LMS110F010.Checked = False
                        m_cliCom.setComboValue(cmb089LMS110F010, val)

                    Else
                        ' In this branch val is not written anywhere, and only the radio pair
                        ' changes.
                        rdo088LMS110F010.Checked = False
                        rdo091LMS110F010.Checked = True

                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Doctor", "画面に表示されている医師に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているテキスト１に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Text1(ByVal flg As String, ByVal val As String)

        ' Writes val into txt095 only when flg is "0" and MNGITEMTEXT1TITLE is set. Any other flg
        ' does nothing, and there are no radios to switch. No END log is written.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Text1", "画面に表示されているテキスト１に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMTEXT1TITLE").ToString()) = False Then
                    If flg = "0" Then
                        txt095LMS110F010.Text = val
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面に表示されているテキスト２に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Text2(ByVal flg As String, ByVal val As String)

        ' Uses the same rule as setDispItem_Text1, targeting txt099 and gated by
        ' MNGITEMTEXT2TITLE. Any other flg does nothing.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Text2", "画面に表示されているテキスト２に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMTEXT2TITLE").ToString()) = False Then
                    If flg = "0" Then
                        txt099LMS110F010.Text = val
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面に表示されているテキスト３に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Text3(ByVal flg As String, ByVal val As String)

        ' Uses the same rule as setDispItem_Text1, targeting txt118 and gated by
        ' MNGITEMTEXT3TITLE. Any other flg does nothing.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Text3", "画面に表示されているテキスト３に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMTEXT3TITLE").ToString()) = False Then
                    If flg = "0" Then
                        txt118LMS110F010.Text = val
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面に表示されているチェック１に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Check1(ByVal flg As String, ByVal val As String)

        ' The value goes into the combo cmb103 through setComboValue, and only when flg is "0" and
        ' MNGITEMCHK1TITLE is non-empty. Any other flg leaves the screen unchanged.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check1", "画面に表示されているチェック１に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCHK1TITLE").ToString()) = False Then
                    If flg = "0" Then
                        cliCom.setComboValue(cmb103LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check1", "画面に表示されているチェック１に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているチェック２に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Check2(ByVal flg As String, ByVal val As String)

        ' Works like setDispItem_Check1, writing to cmb107 under MNGITEMCHK2TITLE, and only when
        ' flg is "0".
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check2", "画面に表示されているチェック２に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCHK2TITLE").ToString()) = False Then
                    If flg = "0" Then
                        cliCom.setComboValue(cmb107LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check2", "画面に表示されているチェック２に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているチェック３に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Check3(ByVal flg As String, ByVal val As String)

        ' Works like setDispItem_Check1, writing to cmb111 under MNGITEMCHK3TITLE, and only when
        ' flg is "0".
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check3", "画面に表示されているチェック３に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCHK3TITLE").ToString()) = False Then
                    If flg = "0" Then
                        cliCom.setComboValue(cmb111LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check3", "画面に表示されているチェック３に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されているチェック４に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Check4(ByVal flg As String, ByVal val As String)

        ' Works like setDispItem_Check1, writing to cmb115 under MNGITEMCHK4TITLE, and only when
        ' flg is "0".
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check4", "画面に表示されているチェック４に値を設定する START")

        Dim dr As DataRow = cmb002LMS110F010.SelectedRowValue

        Try
            If dr IsNot Nothing Then

                ' タイトルが設定あり
                If String.IsNullOrEmpty(dr("MNGITEMCHK4TITLE").ToString()) = False Then
                    If flg = "0" Then
                        cliCom.setComboValue(cmb115LMS110F010, val)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Check4", "画面に表示されているチェック４に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている初回受領日に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_FirstReceiving(ByVal flg As String, ByVal val As String)

        ' Unlike the methods above, this one reads no cmb002 row and checks no title, so it always
        ' acts. Each branch sets only its own radio to True and does not clear the other one
        ' itself.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_FirstReceiving", "画面に表示されている初回受領日に値を設定する START")

        Try
            ' flg "0" sends val to cmb122, and any other flg sends it to cmb125. This matches the
            ' two-combo pattern of setDispItem_Cmb1.
            If flg = "0" Then
                rdo121LMS110F010.Checked = True
                cliCom.setComboValue(cmb122LMS110F010, val)
            Else
                rdo124LMS110F010.Checked = True
                cliCom.setComboValue(cmb125LMS110F010, val)
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_FirstReceiving", "画面に表示されている初回受領日に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている受領者に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Recepient(ByVal flg As String, ByVal val As String)

        ' Has no row or title check, so the only condition is flg. A flg of "0" selects val in
        ' cmb130, and anything else leaves the screen unchanged.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Recepient", "画面に表示されている受領者に値を設定する START")

        Try
            If flg = "0" Then
                cliCom.setComboValue(cmb130LMS110F010, val)
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Recepient", "画面に表示されている受領者に値を設定する END")

    End Sub


    ''' <summary>
    ''' 画面に表示されている管理状況に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_MngStatus(ByVal flg As String, ByVal val As String)

        ' Like setDispItem_Recepient, this is gated only by flg. When flg is "0", val is applied
        ' to cmb134.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_MngStatus", "画面に表示されている管理状況に値を設定する START")

        Try
            If flg = "0" Then
                cliCom.setComboValue(cmb134LMS110F010, val)
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_MngStatus", "画面に表示されている管理状況に値を設定する END")

    End Sub

    ''' <summary>
    ''' 画面に表示されている保管場所に値を設定する
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <param name="val">取得した値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_KeepLct(ByVal flg As String, ByVal val As String)

        ' Like setDispItem_Recepient, this is gated only by flg. When flg is "0", val is applied
        ' to cmb138, and otherwise nothing changes.
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_KeepLct", "画面に表示されている保管場所に値を設定する START")

        Try
            If flg = "0" Then
                cliCom.setComboValue(cmb138LMS110F010, val)
            End If
        Catch ex As Exception
            Throw
        End Try

        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_KeepLct", "画面に表示されている保管場所に値を設定する END")

    End Sub 
#End Region

End Class
