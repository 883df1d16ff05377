' Reads the current values of the optional management-item inputs on this form, and writes
' incoming values back into the main selectors. Each value getter first checks a title column of
' the row selected in cmb002LMS110F010; an empty title means the item is not used for that row,
' and the getter returns Nothing. Otherwise the getter asks its paired flag method whether the
' entry radio button is set, and reads one control or another accordingly. The flag methods build
' Integer results, and Option Strict Off turns them into the strings "0" and "1" that the getters'
' Select Case blocks compare against. The setters hand values to m_cliCom.setComboValue or set
' radio buttons directly, and setting cmb002LMS110F010 changes which items the getters report.
Option Strict Off

Imports System.Data.SqlClient
Imports XCM.CommonConst
Imports XCM.clsUtility

Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "項目の設定値取得メソッド"
    ''' <summary>
    ''' 区分２展開区分を取得し返します
    ''' </summary>
    ''' <returns>区分２展開区分</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Div2() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Div2", "画面に表示されている区分２を取得する START")

        ' The selected row of cmb002LMS110F010 holds the title and mode columns that decide which
        ' inputs are live, and each getter reads it again on every call so it follows the current
        ' selection.
        Dim dr = cmb002LMS110F010.SelectedRowValue

        ' Throw with no argument rethrows the caught exception with its stack trace intact, so
        ' errors from here reach the caller unchanged.
        Try
            ' ToString of a DBNull column gives an empty string, so a null DIV2TITLE counts as an
            ' unused item, just as an empty one does, and the method returns Nothing whatever the
            ' controls hold.
            If String.IsNullOrEmpty(dr("DIV2TITLE").ToString) Then
                Return Nothing
            End If

            ' The flag method returns "0" or "1" as a string, which these Case labels match; any
            ' other value falls through to the final Return Nothing.
            Select Case Me.getDispItem_Div2Flg()
                Case "0"
                    ' DIV2TEXT_FLG picks the kind of input for this row: "0" a combo, "1" a text
                    ' box, "2" a date. A value outside these three falls out of the Select and
                    ' returns Nothing.
                    Select Case dr("DIV2TEXT_FLG").ToString
                        Case "0"
                            Return cmb036LMS110F010.Text
                        Case "1"
                            Return txt038LMS110F010.Text
                        Case "2"
                            ' In date mode a checked rdo142LMS110F010 yields the integer 0,
                            ' returned as the string "0". Otherwise the date is formatted
                            ' explicitly as yyyy/MM/dd, so the result does not depend on how the
                            ' picker displays it.
                            If rdo142LMS110F010.Checked Then
                                Return 0
                            Else
                                Return dte039LMS110F010.DateValue.ToString("yyyy/MM/dd")
                            End If
                    End Select
                ' With the flag at "1", modes "0" and "2" both read cmb041LMS110F010 and mode "1"
                ' yields "0", so the text box and date picker are not read in this branch.
                Case "1"
                    Select Case dr("DIV2TEXT_FLG").ToString
                        Case "0"
                            Return cmb041LMS110F010.Text
                        Case "1"
                            Return 0
                        Case "2"
                            Return cmb041LMS110F010.Text
                    End Select
                Case Else
            End Select

            ' Reached when the flag or DIV2TEXT_FLG matched no case.
            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 病歴番号使用区分を取得し返します
    ''' </summary>
    ''' <returns>病歴番号使用区分</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_ByorekiFlg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_ByorekiFlg", "画面に表示されている病歴番号フラグを取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' Gives 1 only when BYOREKITITLE is non-empty and rdo048LMS110F010 is checked. An
            ' empty title gives 0 even if the radio is checked, and the Integer is converted to
            ' the String return type.
            Return If(Not String.IsNullOrEmpty(dr("BYOREKITITLE").ToString) AndAlso
                      rdo048LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 病歴番号を取得し返します
    ''' </summary>
    ''' <returns>病歴番号</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Byoreki() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Byoreki", "画面に表示されている病歴番号を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("BYOREKITITLE").ToString) Then
                Return Nothing
            End If

            ' Flag "0" returns the free text typed in txt047LMS110F010, which may be empty; flag
            ' "1" returns "0" in place of a number.
            Select Case Me.getDispItem_ByorekiFlg()
                Case "0"
                    Return txt047LMS110F010.Text
                Case "1"
                    Return 0
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付１使用フラグを取得し返します
    ''' </summary>
    ''' <returns>日付１使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Date1Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Date1Flg", "画面に表示されている日付１フラグを取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' Same rule as the other flags: 1 needs both a non-empty DATE1TITLE and
            ' rdo055LMS110F010 checked, and every other case is 0.
            Return If(Not String.IsNullOrEmpty(dr("DATE1TITLE").ToString) AndAlso
                      rdo055LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付１を取得し返します
    ''' </summary>
    ''' <returns>日付１</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Date1() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Date1", "画面に表示されている日付１を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("DATE1TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Date1Flg()
                Case "0"
                    ' A checked rdo054LMS110F010 returns "0" instead of a date. Otherwise
                    ' dte053LMS110F010.Text is returned as displayed, without the explicit
                    ' yyyy/MM/dd formatting used in getDispItem_Div2.
                    If rdo054LMS110F010.Checked Then
                        Return 0
                    Else
                        Return dte053LMS110F010.Text
                    End If
                Case "1"
                    ' With the flag at "1" the value comes from cmb056LMS110F010 rather than the
                    ' date control.
                    Return cmb056LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付２使用フラグを取得し返します
    ''' </summary>
    ''' <returns>日付２使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Date2Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Date2Flg", "画面に表示されている日付２フラグを取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' 1 only when DATE2TITLE is non-empty and rdo064LMS110F010 is checked; otherwise 0.
            Return If(Not String.IsNullOrEmpty(dr("DATE2TITLE").ToString) AndAlso
                      rdo064LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付２を取得し返します
    ''' </summary>
    ''' <returns>日付２</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Date2() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Date2", "画面に表示されている日付２を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("DATE2TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Date2Flg()
                Case "0"
                    ' Mirrors getDispItem_Date1 with its own controls: rdo063LMS110F010 checked
                    ' gives "0", otherwise the text of dte062LMS110F010, and flag "1" reads
                    ' cmb065LMS110F010.
                    If rdo063LMS110F010.Checked Then
                        Return 0
                    Else
                        Return dte062LMS110F010.Text
                    End If
                Case "1"
                    Return cmb065LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ１使用フラグを取得し返します
    ''' </summary>
    ''' <returns>コンボ１使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Cmb1Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Cmb1Flg", "画面に表示されているコンボ１フラグを取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' 1 only when MNGITEMCMB1TITLE is non-empty and rdo073LMS110F010 is checked; otherwise
            ' 0.
            Return If(Not String.IsNullOrEmpty(dr("MNGITEMCMB1TITLE").ToString) AndAlso
                      rdo073LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ１を取得し返します
    ''' </summary>
    ''' <returns>コンボ１</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Cmb1() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Cmb1", "画面に表示されているコンボ１を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMCMB1TITLE").ToString) Then
                Return Nothing
            End If

            ' The flag chooses between two combos: cmb071LMS110F010 for "0" and cmb074LMS110F010
            ' for "1". The result is the displayed text, not a SelectedValue.
            Select Case Me.getDispItem_Cmb1Flg()
                Case "0"
                    Return cmb071LMS110F010.Text
                Case "1"
                    Return cmb074LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ２使用フラグを取得し返します
    ''' </summary>
    ''' <returns>コンボ２使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Cmb2Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Cmb2Flg", "画面に表示されているコンボ２フラグを取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' 1 only when MNGITEMCMB2TITLE is non-empty and rdo082LMS110F010 is checked; otherwise
            ' 0.
            Return If(Not String.IsNullOrEmpty(dr("MNGITEMCMB2TITLE").ToString) AndAlso
                      rdo082LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ２を取得し返します
    ''' </summary>
    ''' <returns>コンボ２</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Cmb2() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Cmb2", "画面に表示されているコンボ２を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMCMB2TITLE").ToString) Then
                Return Nothing
            End If

            ' Flag "0" reads cmb080LMS110F010 and flag "1" reads cmb083LMS110F010, each by its
            ' displayed text.
            Select Case Me.getDispItem_Cmb2Flg()
                Case "0"
                    Return cmb080LMS110F010.Text
                Case "1"
                    Return cmb083LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト１使用フラグを取得し返します
    ''' </summary>
    ''' <returns>テキスト１使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text1Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text1Flg", "画面に表示されているテキスト１フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Text1 reads txt095LMS110F010 whenever MNGITEMTEXT1TITLE
            ' is non-empty.
            Return 0
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト１を取得し返します
    ''' </summary>
    ''' <returns>テキスト１</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text1() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text1", "画面に表示されているテキスト１を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMTEXT1TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Text1Flg()
                Case "0"
                    Return txt095LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト２使用フラグを取得し返します
    ''' </summary>
    ''' <returns>テキスト２使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text2Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text2Flg", "画面に表示されているテキスト２フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Text2 reads txt099LMS110F010 whenever MNGITEMTEXT2TITLE
            ' is non-empty.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト２を取得し返します
    ''' </summary>
    ''' <returns>テキスト２</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text2() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text2", "画面に表示されているテキスト２を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMTEXT2TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Text2Flg()
                Case "0"
                    Return txt099LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック１使用フラグを取得し返します
    ''' </summary>
    ''' <returns>チェック１使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check1Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check1Flg", "画面に表示されているチェック１フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Check1 always takes its "0" branch once the title check
            ' passes.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック１を取得し返します
    ''' </summary>
    ''' <returns>チェック１</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check1() As Integer
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check1", "画面に表示されているチェック１を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' The return type is Integer, and Return Nothing there gives 0, so an unused check
            ' item returns the same 0 as a combo whose value is "0".
            If String.IsNullOrEmpty(dr("MNGITEMCHK1TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Check1Flg()
                Case "0"
                    ' A SelectedValue of "0" maps to 0 and anything else maps to -1, the integer
                    ' form of True in Visual Basic. For example "1" gives -1. The comparison
                    ' relies on Option Strict Off because SelectedValue is an Object.
                    Return If(cmb103LMS110F010.SelectedValue = "0",
                        0,
                        -1)
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック２使用フラグを取得し返します
    ''' </summary>
    ''' <returns>チェック２使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check2Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check2Flg", "画面に表示されているチェック２フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Check2 always takes its "0" branch once the title check
            ' passes.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック２を取得し返します
    ''' </summary>
    ''' <returns>チェック２</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check2() As Integer
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check2", "画面に表示されているチェック２を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMCHK2TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Check2Flg()
                Case "0"
                    ' Same mapping as getDispItem_Check1, on cmb107LMS110F010: "0" gives 0,
                    ' anything else gives -1, and an empty MNGITEMCHK2TITLE gives 0.
                    Return If(cmb107LMS110F010.SelectedValue = "0",
                        0,
                        -1)
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック３使用フラグを取得し返します
    ''' </summary>
    ''' <returns>チェック３使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check3Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check3Flg", "画面に表示されているチェック３フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Check3 always takes its "0" branch once the title check
            ' passes.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック３を取得し返します
    ''' </summary>
    ''' <returns>チェック３</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check3() As Integer
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check3", "画面に表示されているチェック３を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMCHK3TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Check3Flg()
                Case "0"
                    ' Same mapping on cmb111LMS110F010: "0" gives 0, anything else gives -1, and
                    ' an empty title gives 0.
                    Return If(cmb111LMS110F010.SelectedValue = "0",
                        0,
                        -1)
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック４使用フラグを取得し返します
    ''' </summary>
    ''' <returns>チェック４使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check4Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check4Flg", "画面に表示されているチェック４フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Check4 always takes its "0" branch once the title check
            ' passes.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェック４を取得し返します
    ''' </summary>
    ''' <returns>チェック４</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Check4() As Integer
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Check4", "画面に表示されているチェック４を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMCHK4TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Check4Flg()
                Case "0"
                    ' Same mapping on cmb115LMS110F010: "0" gives 0, anything else gives -1, and
                    ' an empty title gives 0.
                    Return If(cmb115LMS110F010.SelectedValue = "0",
                        0,
                        -1)
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト３使用フラグを取得し返します
    ''' </summary>
    ''' <returns>テキスト３使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text3Flg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text3Flg", "画面に表示されているテキスト３フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Text3 reads txt118LMS110F010 whenever MNGITEMTEXT3TITLE
            ' is non-empty.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキスト３を取得し返します
    ''' </summary>
    ''' <returns>テキスト３</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Text3() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Text3", "画面に表示されているテキスト３を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            If String.IsNullOrEmpty(dr("MNGITEMTEXT3TITLE").ToString) Then
                Return Nothing
            End If

            Select Case Me.getDispItem_Text3Flg()
                Case "0"
                    Return txt118LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 医師使用フラグを取得し返します
    ''' </summary>
    ''' <returns>医師使用フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_DoctorFlg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_DoctorFlg", "画面に表示されている医師フラグを取得する START")

        Try
            ' Unlike the other flags, this one tests whether group grp087LMS110F010 is visible
            ' rather than a title column. A hidden group gives 0 even when rdo091LMS110F010 is
            ' checked.
            Return If(grp087LMS110F010.Visible AndAlso
                      rdo091LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 医師を取得し返します
    ''' </summary>
    ''' <returns>医師</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Doctor() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Doctor", "画面に表示されている医師を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' The doctor value is reported only when DOCTORDSP_FLG is exactly "0". Any other
            ' value, including an empty or null column, returns Nothing.
            If Not (dr("DOCTORDSP_FLG").ToString = "0") Then
                Return Nothing
            End If

            ' Flag "0" returns the text of cmb089LMS110F010; flag "1", a visible group with the
            ' radio checked, returns "0".
            Select Case Me.getDispItem_DoctorFlg()
                Case "0"
                    Return cmb089LMS110F010.Text
                Case "1"
                    Return 0
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 初回受領日フラグを取得し返します
    ''' </summary>
    ''' <returns>初回受領日フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_FirstReceivingFlg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_FirstReceivingFlg", "画面に表示されている初回受領日フラグを取得する START")

        Try
            ' 1 only when group grp120LMS110F010 is visible and rdo124LMS110F010 is checked. A
            ' hidden group gives 0.
            Return If(grp120LMS110F010.Visible AndAlso
                      rdo124LMS110F010.Checked, 1, 0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 初回受領日を取得し返します
    ''' </summary>
    ''' <returns>初回受領日</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_FirstReceiving() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_FirstReceiving", "画面に表示されている初回受領日を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' There is no title or display check here, so a combo text is always returned:
            ' cmb122LMS110F010 when the flag is "0", which includes a hidden group, and
            ' cmb125LMS110F010 when it is "1".
            Select Case Me.getDispItem_FirstReceivingFlg()
                Case "0"
                    Return cmb122LMS110F010.Text
                Case "1"
                    Return cmb125LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 受領者フラグを取得し返します
    ''' </summary>
    ''' <returns>受領者フラグ</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_RecipientFlg() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_RecipientFlg", "画面に表示されている受領者フラグを取得する START")

        Try
            ' Fixed at 0, so getDispItem_Recipient always returns the text of cmb130LMS110F010.
            Return 0

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 受領者を取得し返します
    ''' </summary>
    ''' <returns>受領者</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_Recipient() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Recipient", "画面に表示されている受領者を取得する START")

        Dim dr = cmb002LMS110F010.SelectedRowValue

        Try
            ' Because the flag is always "0", the first case always runs and there is no
            ' title-based Nothing result.
            Select Case Me.getDispItem_RecipientFlg()
                Case "0"
                    Return cmb130LMS110F010.Text
                Case Else
            End Select

            Return Nothing

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 保管場所を取得し返します
    ''' </summary>
    ''' <returns>保管場所</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_KeepLct() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_KeepLct", "画面に表示されている保管場所を取得する START")

        Try
            ' Unconditional, with no dependence on the selected row: the displayed text of
            ' cmb138LMS110F010, empty if nothing is chosen.
            Return cmb138LMS110F010.Text

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理状況を取得し返します
    ''' </summary>
    ''' <returns>管理状況</returns>
    ''' <remarks></remarks>
    Private Function getDispItem_MngStatus() As String
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_MngStatus", "画面に表示されている管理状況を取得する START")

        Try
            ' Unconditional, with no dependence on the selected row: the displayed text of
            ' cmb134LMS110F010.
            Return cmb134LMS110F010.Text

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "項目の設定メソッド"
    ''' <summary>
    ''' 管理物ｺｰﾄﾞに値を設定します
    ''' </summary>
    ''' <param name="pVal">設定する値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_MngItem(ByVal pVal As String)
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_MngItem", "画面に表示されている管理物ｺｰﾄﾞに値を設定する START")

        Try
            ' Sets cmb002LMS110F010 through the shared helper. All the getters read this combo's
            ' selected row, so the value set here decides which title columns are non-empty and
            ' therefore which items report values.
            m_cliCom.setComboValue(cmb002LMS110F010, pVal)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 作成元に値を設定します
    ''' </summary>
    ''' <param name="pVal">設定する値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Pre(ByVal pVal As String)
        log(XCM.clsSysMst.logLevel.logDBG, "setDispItem_Pre", "画面に表示されている作成元に値を設定する START")

        Dim pre As Integer

        Try
            ' Integer.TryParse returns False for Nothing, empty or non-numeric text, and those
            ' inputs select rdo005LMS110F010. Parsed 1 selects rdo006LMS110F010 and 2 selects
            ' rdo005LMS110F010. Any other integer, such as "7", leaves both radios as they were.
            If Integer.TryParse(pVal, pre) Then
                Select Case pre
                    Case 1 : rdo006LMS110F010.Checked = True
                    Case 2 : rdo005LMS110F010.Checked = True
                End Select
            Else
                rdo005LMS110F010.Checked = True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 物単位に値を設定します
    ''' </summary>
    ''' <param name="pVal">設定する値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_Unit(ByVal pVal As String)
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_Unit", "画面に表示されている物単位に値を設定する START")

        Try
            ' Sets cmb008LMS110F010 through the same helper used for the management-item combo.
            m_cliCom.setComboValue(cmb008LMS110F010, pVal)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ種別に値を設定します
    ''' </summary>
    ''' <param name="pVal">設定する値</param>
    ''' <remarks></remarks>
    Private Sub setDispItem_DataType(ByVal pVal As String)
        log(XCM.clsSysMst.logLevel.logDBG, "getDispItem_DataType", "画面に表示されているデータ種別をに値を設定する START")

        Try
            ' Sets cmb011LMS110F010 through the same helper.
            m_cliCom.setComboValue(cmb011LMS110F010, pVal)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class
