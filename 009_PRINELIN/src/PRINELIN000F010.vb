' Provides a form with a titled header, up to five header buttons and an error list that callers
' fill, count, show in a second form and clear. The Load handler creates an empty DataTable, and
' the first addPRINELIN_ErrList call gives it fifteen columns and creates the master lookup
' object; each call then appends one row built from the lookup. nextPRINELIN_ErrForm passes the
' table to a new PRINELIN010F100 through nextForm, backPRINELIN_Err empties it and
' getPRINELIN_ErrCount reports its rows. FormClosing disposes the table, the error form and the
' lookup. A small disposable record class with three strings and an index sits alongside.
Imports System.ComponentModel
Imports XCM.clsSysMst
Imports XSP

''' <summary>
''' Record of three strings and an integer index. Dispose resets them, Copy duplicates them, and
''' chkMating derives a next index from a list of these records.
''' </summary>
Public NotInheritable Class clsPRINELIN020E010
    Implements IDisposable
    'IDisposable
    Protected disposed As Boolean = False
    Public pToku1 As String = Nothing
    Public pToku2 As String = Nothing
    Public pToku3 As String = Nothing
    Public pIndex As Integer = 0

    ''' <summary>
    ''' dispose
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overloads Sub Dispose(ByVal disposing As Boolean)

        ' The guard means only the first Dispose call resets the fields. Later calls only set the
        ' flag again.
        If Not Me.disposed Then
            pToku1 = Nothing
            pToku2 = Nothing
            pToku3 = Nothing
            pIndex = 0
        End If

        Me.disposed = True
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Me.Dispose(True)
        ' Tells the runtime not to run a finalizer for this instance once it has been disposed.
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub New()
        pToku1 = Nothing
        pToku2 = Nothing
        pToku3 = Nothing
        pIndex = 0

    End Sub

    ''' <summary>
    ''' Returns a new instance with the same four field values. Strings are immutable, so later
    ''' changes to either object do not affect the other.
    ''' </summary>
    Public Function Copy() As clsPRINELIN020E010
        Dim cpClass As clsPRINELIN020E010 = New clsPRINELIN020E010()

        With cpClass
            .pToku1 = Me.pToku1
            .pToku2 = Me.pToku2
            .pToku3 = Me.pToku3
            .pIndex = Me.pIndex
        End With

        Return cpClass

    End Function

    ''' <summary>
    ''' Returns one more than the pIndex of the last item in pArray, or 0 when pArray is Nothing
    ''' or empty. Example: items with pIndex 0, 1 and 4 give 5. Every item must be a
    ''' clsPRINELIN020E010, or the For Each cast throws.
    ''' </summary>
    Public Function chkMating(ByVal pArray As ArrayList,
                              ByVal p1 As String,
                              Optional ByVal p2 As String = Nothing,
                              Optional ByVal p3 As String = Nothing) As Integer

        Dim retInt As Integer = 0
        Try

            If Not pArray Is Nothing AndAlso pArray.Count > 0 Then
                Dim v As clsPRINELIN020E010
                For Each v In pArray
                    retInt = v.pIndex + 1
                Next
            End If

            Return retInt
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class


Public Class PRINELIN000F010

    ''' <summary>
    ''' Backing value for Title, used until the setter runs. The setter also falls back to this
    ''' default.
    ''' </summary>
    Private _Title As String = "処理名称"
    <Description("ヘッダーのタイトルを設定します。")> _
    <Category("病歴大将")> _
     <Browsable(True)> _
     <DefaultValue("処理名称")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            ' Null or empty input is replaced by the default, so the header label never shows a
            ' blank title.
            If String.IsNullOrEmpty(Value) Then
                Value = "処理名称"
            End If
            _Title = Value
            lbl002PRINELIN000F010.Text = _Title
            lbl002PRINELIN000F010.Invalidate()

            ' The picture box takes the label's size and sits 3 pixels right of and below it. For
            ' example, a label at (10, 20) puts the picture at (13, 23).
            pct008PRINELIN000F010.Height = lbl002PRINELIN000F010.Height
            pct008PRINELIN000F010.Width = lbl002PRINELIN000F010.Width
            pct008PRINELIN000F010.Location = New System.Drawing.Point(lbl002PRINELIN000F010.Location.X + 3, _
                                                                  lbl002PRINELIN000F010.Location.Y + 3)
            pct008PRINELIN000F010.Invalidate()

        End Set
    End Property

    ''' <summary>
    ''' The default of 2 shows btn007 and btn006 and hides the other three buttons.
    ''' </summary>
    Private _HeaderButtonCount As Integer = 2
    <Category("病歴大将")> _
     <DefaultValue(2)> _
     <Browsable(True)> _
     <Description("ヘッダーのボタン数を設定します。")> _
    Public Property HeaderButtonCount() As Integer
        Get
            Return _HeaderButtonCount
        End Get
        Set(ByVal Value As Integer)
            _HeaderButtonCount = Value
            ' Button visibility changes as soon as the value is set, not only when the handle is
            ' created.
            SetButtonStyle()
        End Set
    End Property

    ''' <summary>
    ''' Created in the Load handler. Its columns are added by the first addPRINELIN_ErrList call,
    ''' not here.
    ''' </summary>
    Private _dtErrMsg As DataTable

    Private fPRINELIN010F100 As PRINELIN010F100
    Private cliLTM_MNGITEMINFO As clsLTM_MNGITEM = Nothing
    Private haLTM_MNGITEMINFO As Hashtable = Nothing

    Public Const CST_TITLE_REF As String = "【参照】"

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub PRINELIN000F010_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            _dtErrMsg = New DataTable

        Catch ex As Exception
            ErrorProc(ex, True)

        End Try

    End Sub

    Private Sub PRINELIN000F010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        log(logLevel.logNML, "PRINELIN000F010_FormClosing", "フォームクローズ START")

        Try

            ' Each owned object is disposed only if it exists. The lookup object exists only after
            ' at least one error was added.
            If Not _dtErrMsg Is Nothing Then
                _dtErrMsg.Dispose()
            End If
            If Not fPRINELIN010F100 Is Nothing Then
                fPRINELIN010F100.Dispose()
            End If
            If Not cliLTM_MNGITEMINFO Is Nothing Then
                cliLTM_MNGITEMINFO.Dispose()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Runs even when a Dispose call fails, so every reference is dropped before the form
            ' closes.
            _Title = Nothing
            _HeaderButtonCount = Nothing
            _dtErrMsg = Nothing
            fPRINELIN010F100 = Nothing
            cliLTM_MNGITEMINFO = Nothing
            haLTM_MNGITEMINFO = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Reapplies the button layout for the current HeaderButtonCount once the window handle exists.
    ''' </summary>
    Private Sub frmBase_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        SetButtonStyle()
    End Sub

    Private Sub SetButtonStyle()

        ' A count of n shows the n highest-numbered buttons, from btn007 downward, and hides the
        ' rest. For example, 3 shows btn007, btn006 and btn005 and hides btn004 and btn003. Values
        ' outside 0 to 5 match no case and leave visibility as it was.
        Select Case HeaderButtonCount
            Case 5
                btn007PRINELIN000F010.Visible = True
                btn006PRINELIN000F010.Visible = True
                btn005PRINELIN000F010.Visible = True
                btn004PRINELIN000F010.Visible = True
                btn003PRINELIN000F010.Visible = True
            Case 4
                btn007PRINELIN000F010.Visible = True
                btn006PRINELIN000F010.Visible = True
                btn005PRINELIN000F010.Visible = True
                btn004PRINELIN000F010.Visible = True
                btn003PRINELIN000F010.Visible = False
            Case 3
                btn007PRINELIN000F010.Visible = True
                btn006PRINELIN000F010.Visible = True
                btn005PRINELIN000F010.Visible = True
                btn004PRINELIN000F010.Visible = False
                btn003PRINELIN000F010.Visible = False
            Case 2
                btn007PRINELIN000F010.Visible = True
                btn006PRINELIN000F010.Visible = True
                btn005PRINELIN000F010.Visible = False
                btn004PRINELIN000F010.Visible = False
                btn003PRINELIN000F010.Visible = False
            Case 1
                btn007PRINELIN000F010.Visible = True
                btn006PRINELIN000F010.Visible = False
                btn005PRINELIN000F010.Visible = False
                btn004PRINELIN000F010.Visible = False
                btn003PRINELIN000F010.Visible = False
            Case 0
                btn007PRINELIN000F010.Visible = False
                btn006PRINELIN000F010.Visible = False
                btn005PRINELIN000F010.Visible = False
                btn004PRINELIN000F010.Visible = False
                btn003PRINELIN000F010.Visible = False
        End Select

    End Sub


    ''' <summary>
    ''' Appends one error row. The message comes from getMsgEx with pCode and pPrm, and the master
    ''' record found by pMngCd fills in the item and division titles. _dtErrMsg is only created in
    ''' Load, so this must run after the form has loaded.
    ''' </summary>
    Public Sub addPRINELIN_ErrList(ByVal pCode As String, ByVal pPatientNo As String, ByVal pMngCd As String, ByVal pDiv1_Rnm As String, ByVal pDiv2_Rnm As String, ByVal ParamArray pPrm() As String)

        log(logLevel.logDBG, "addPRINELIN_ErrList", "エラーメッセージArray追加 START")

        Dim mngschmst As XSP.datLTM_MNGITEM_OneRec = Nothing
        Dim dr As DataRow = Nothing
        Try
            With _dtErrMsg
                ' The columns are created only while the table has none. Clear keeps them, so this
                ' block runs once per loaded form.
                If .Columns.Count = 0 Then
                    ' The lookup object is created together with the columns, so it exists for
                    ' every later call.
                    If cliLTM_MNGITEMINFO Is Nothing Then
                        cliLTM_MNGITEMINFO = New clsLTM_MNGITEM
                    End If
                    .Columns.Add("ERR_NO", GetType(Integer))
                    .Columns.Add("ERR_MNGITEM", GetType(String))
                    .Columns.Add("ERR_PATIENT", GetType(String))
                    .Columns.Add("ERR_DIV1", GetType(String))
                    .Columns.Add("ERR_DIV2", GetType(String))
                    .Columns.Add("ERR_MSG", GetType(String))
                    .Columns.Add("ERR_CD", GetType(String))
                    .Columns.Add("ERR_MNGITEM_CD", GetType(String))
                    .Columns.Add("ERR_MNGITEM_NM", GetType(String))
                    .Columns.Add("ERR_DIV1TITLE", GetType(String))
                    .Columns.Add("ERR_DIV1TITLE_RNM", GetType(String))
                    .Columns.Add("ERR_DIV1TEXT_FLG", GetType(String))
                    .Columns.Add("ERR_DIV2TITLE", GetType(String))
                    .Columns.Add("ERR_DIV2TITLE_RNM", GetType(String))
                    .Columns.Add("ERR_DIV2TEXT_FLG", GetType(String))

                End If
            End With

            ' ERR_NO is 1-based and follows the row count, so with two rows held the new row
            ' gets 3. After backPRINELIN_Err clears the rows, numbering starts again at 1.
            dr = _dtErrMsg.NewRow
            With dr
                .Item("ERR_NO") = _dtErrMsg.Rows.Count + 1
                .Item("ERR_PATIENT") = pPatientNo
                .Item("ERR_DIV1") = pDiv1_Rnm
                .Item("ERR_DIV2") = pDiv2_Rnm
                .Item("ERR_MSG") = getMsgEx(pCode, pPrm)
                .Item("ERR_CD") = pCode
                ' The master lookup runs for every row, even when the same pMngCd repeats.
                mngschmst = cliLTM_MNGITEMINFO.getMngItem_OneRec(pMngCd)
                If Not mngschmst Is Nothing Then
                    .Item("ERR_MNGITEM") = mngschmst.MNGITEM_RNM
                    .Item("ERR_MNGITEM_CD") = mngschmst.MNGITEM_CD
                    .Item("ERR_MNGITEM_NM") = mngschmst.MNGITEM_NM
                    ' When the master has no division-1 title, a fixed default label is stored in
                    ' both the title and short-name columns. Division 2 is handled the same way
                    ' below.
                    If String.IsNullOrEmpty(mngschmst.DIV1TITLE) = False Then
                        .Item("ERR_DIV1TITLE") = mngschmst.DIV1TITLE
                        .Item("ERR_DIV1TITLE_RNM") = mngschmst.DIV1TITLE_RNM
                    Else
                        .Item("ERR_DIV1TITLE") = "区分１"
                        .Item("ERR_DIV1TITLE_RNM") = "区分１"
                    End If
                    .Item("ERR_DIV1TEXT_FLG") = mngschmst.DIV1TEXT_FLG
                    If String.IsNullOrEmpty(mngschmst.DIV2TITLE) = False Then
                        .Item("ERR_DIV2TITLE") = mngschmst.DIV2TITLE
                        .Item("ERR_DIV2TITLE_RNM") = mngschmst.DIV2TITLE_RNM
                    Else
                        .Item("ERR_DIV2TITLE") = "区分２"
                        .Item("ERR_DIV2TITLE_RNM") = "区分２"
                    End If
                    .Item("ERR_DIV2TEXT_FLG") = mngschmst.DIV2TEXT_FLG
                Else
                    ' No master record was found, so the raw code is kept and the name and flag
                    ' columns are set to empty strings. ERR_MNGITEM is not set and stays DBNull.
                    .Item("ERR_MNGITEM_CD") = pMngCd
                    .Item("ERR_MNGITEM_NM") = ""
                    .Item("ERR_DIV1TITLE") = "区分１"
                    .Item("ERR_DIV1TITLE_RNM") = "区分１"
                    .Item("ERR_DIV1TEXT_FLG") = ""
                    .Item("ERR_DIV2TITLE") = "区分２"
                    .Item("ERR_DIV2TITLE_RNM") = "区分２"
                    .Item("ERR_DIV2TEXT_FLG") = ""
                End If
            End With

            ' The row joins the table only after every column is filled. An exception above is
            ' rethrown and leaves the table unchanged.
            _dtErrMsg.Rows.Add(dr)

        Catch ex As Exception
            Throw

        Finally

            dr = Nothing
            mngschmst = Nothing

        End Try

    End Sub

    Public Sub backPRINELIN_Err()

        log(logLevel.logDBG, "backPRINELIN_Err", "エラー画面から戻った時 START")

        Try

            ' Removes the error rows but keeps the columns and the lookup object for the next
            ' addPRINELIN_ErrList.
            _dtErrMsg.Clear()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub nextPRINELIN_ErrForm()


        log(logLevel.logDBG, "nextPRINELIN_ErrForm", "エラー画面を表示する START")

        Try
            ' Any earlier error form is disposed before a new one is built, so only one instance
            ' is held at a time.
            If Not fPRINELIN010F100 Is Nothing Then
                fPRINELIN010F100.Dispose()
            End If

            fPRINELIN010F100 = Nothing
            ' The new form receives the same DataTable instance that this form keeps adding rows
            ' to.
            fPRINELIN010F100 = New PRINELIN010F100(_dtErrMsg)

            nextForm(fPRINELIN010F100)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Function getPRINELIN_ErrCount() As Integer

        Try

            ' Assigns the result to the function name. The count is 0 after backPRINELIN_Err and
            ' before the first add.
            getPRINELIN_ErrCount = _dtErrMsg.Rows.Count

        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
