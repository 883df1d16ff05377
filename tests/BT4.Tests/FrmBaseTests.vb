Imports System.Reflection

''' <summary>
''' XCM.frmBase の規則のうち、XSY の画面が頼るもの：子画面の表示と戻り（nextForm → 子画面 → backForm → 呼出し元の rcvData）、
''' ファンクションキーの振分け（ProcessCmdKey → F1KeyProc … F12KeyProc、Shift+F12）、
''' 画面を閉じたときのメニューへのコールバック（特別ボタンは画面ID、業務ボタンは行・列）。
''' </summary>
<Collection("XSY")>
Public Class FrmBaseTests

    ''' <summary>
    ''' Standard Windows message codes for a key press and a key release. pressKey puts one of them
    ''' into the Message it hands to ProcessCmdKey, and the key test expects only the press to reach
    ''' a KeyProc.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_KEYUP As Integer = &H101

    ''' <summary>
    ''' Runs once before any test in the class creates a screen, so clsSysMst already holds the
    ''' configuration when the first form is built.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>パスワード変更画面に、子画面から受け取った結果を記録させたもの。</summary>
    Private Class RcvOwner
        Inherits XSY.XSY040F010
        ''' <summary>
        ''' Holds one entry per rcvData call, in call order. The test uses Single() on it to prove
        ''' that closing the child produced exactly one callback.
        ''' </summary>
        Public ReadOnly Received As New List(Of KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry))
        ''' <summary>
        ''' The base rcvData is not called, so recording the pair is the only work done here when a
        ''' child returns.
        ''' </summary>
        Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
            Received.Add(New KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry)(ret, de))
        End Sub
    End Class

    ''' <summary>押されたキーの処理を記録する画面。F2KeyProc だけは処理しない（False）。</summary>
    Private Class KeyRecorder
        Inherits frmBase
        Public ReadOnly Calls As New List(Of String)
        ''' <summary>
        ''' Logs the key name and reports the key handled for every key except "F2". One pass over
        ''' the keys therefore yields both a consumed and an unconsumed result.
        ''' </summary>
        Private Function rec(ByVal name As String) As Boolean
            Calls.Add(name)
            Return name <> "F2"
        End Function
        Public Overrides Function F1KeyProc() As Boolean
            Return rec("F1")
        End Function
        Public Overrides Function F2KeyProc() As Boolean
            Return rec("F2")
        End Function
        Public Overrides Function F3KeyProc() As Boolean
            Return rec("F3")
        End Function
        Public Overrides Function F4KeyProc() As Boolean
            Return rec("F4")
        End Function
        Public Overrides Function F5KeyProc() As Boolean
            Return rec("F5")
        End Function
        Public Overrides Function F6KeyProc() As Boolean
            Return rec("F6")
        End Function
        Public Overrides Function F7KeyProc() As Boolean
            Return rec("F7")
        End Function
        Public Overrides Function F8KeyProc() As Boolean
            Return rec("F8")
        End Function
        Public Overrides Function F9KeyProc() As Boolean
            Return rec("F9")
        End Function
        Public Overrides Function F10KeyProc() As Boolean
            Return rec("F10")
        End Function
        Public Overrides Function F11KeyProc() As Boolean
            Return rec("F11")
        End Function
        Public Overrides Function F12KeyProc() As Boolean
            Return rec("F12")
        End Function
        Public Overrides Function ShiftF12KeyProc() As Boolean
            Return rec("ShiftF12")
        End Function
    End Class

    ''' <summary>キーを押したときと同じく、画面の ProcessCmdKey を呼ぶ。</summary>
    Private Shared Function pressKey(ByVal frm As Form, ByVal keyData As Keys, Optional ByVal wm As Integer = WM_KEYDOWN) As Boolean
        ' ProcessCmdKey is Protected on Form, hence the NonPublic Or Instance lookup. Invoking it
        ' on frm runs the override that frmBase supplies.
        Dim mi As MethodInfo = GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' WParam gets only the key code, with modifiers masked off by Keys.KeyCode, while keyData
        ' keeps them. For Shift+F12 the message carries F12 and keyData carries F12 Or Shift.
        ' Reading frm.Handle needs the window, which is why the tests call this after Show.
        Dim msg As Message = Message.Create(frm.Handle, wm, New IntPtr(CInt(keyData And Keys.KeyCode)), IntPtr.Zero)
        Return CBool(mi.Invoke(frm, New Object() {msg, keyData}))
    End Function

    <Fact>
    Public Sub NextFormChildBackFormGivesOwnerRcvDataTheResultAndTheControlBack()
        Dim owner As New RcvOwner
        Try
            owner.Show()
            Application.DoEvents()
            '未入力で変更：入力エラー一覧（XCM020F010）が nextForm で子画面として開く
            Assert.True(owner.F7KeyProc())
            ' F7 with every field empty is expected to fail the input check and open the error
            ' list as a child through nextForm.
            Application.DoEvents()
            ' Single() also fails the test if the owner has no owned form or more than one.
            Dim child As Form = owner.OwnedForms.Single()
            Assert.Equal("XCM020F010", child.Name)
            Assert.Same(owner, child.Owner)
            ' While the child is open the owner stays disabled, and no result has come back yet.
            Assert.False(owner.Enabled)
            Assert.Empty(owner.Received)

            '子画面を閉じると backForm で呼出し元に戻る
            child.Close()
            Application.DoEvents()
            ' Exactly one callback is expected: CLOSE, keyed by the child's screen ID, with
            ' Nothing as its value.
            Dim got As KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry) = owner.Received.Single()
            Assert.Equal(frmBase.Enum_FormReturn.CLOSE, got.Key)
            Assert.Equal("XCM020F010", got.Value.Key)
            Assert.Null(got.Value.Value)
            ' backForm is expected to re-enable the owner and detach the child.
            Assert.True(owner.Enabled)
            Assert.Empty(owner.OwnedForms)
            '最初のエラーの項目（現在のパスワード）へ戻る
            Assert.Equal("txt009XSY040F010", owner.ActiveControl.Name)
        Finally
            owner.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FunctionKeysGoToTheirKeyProcsAndAHandledKeyStopsThere()
        Dim frm As New KeyRecorder
        Try
            frm.Show()
            Application.DoEvents()
            ' Shift+F12 is listed last to show that the Shift bit sends the key to ShiftF12KeyProc
            ' rather than F12KeyProc.
            Dim fnKeys() As Keys = {Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12, Keys.F12 Or Keys.Shift}
            Dim handled As New List(Of Boolean)
            For Each k As Keys In fnKeys
                handled.Add(pressKey(frm, k))
            Next
            ' Order and count together prove that each key reached its own proc exactly once.
            Assert.Equal({"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12", "ShiftF12"}, frm.Calls)
            'F2KeyProc は False を返すので既定の処理に渡る（フォームは処理しない）
            Assert.Equal({True, False, True, True, True, True, True, True, True, True, True, True, True}, handled)

            'キーを離したときは振り分けない
            frm.Calls.Clear()
            ' The same kind of key sent as a key-up message: nothing should be dispatched.
            pressKey(frm, Keys.F7, WM_KEYUP)
            Assert.Empty(frm.Calls)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub F12ClosesTheScreenAndTheCloseCallbackTellsTheMenuWhichButton()
        '特別ボタン（パスワード変更）：画面IDで知らせる
        Dim closed As New List(Of String)
        ' The list given to the helper collects what the menu's close callback reports for this
        ' screen.
        Dim frm As XSY.XSY040F010 = XsyTests.openFromMenu(Of XSY.XSY040F010)("XSY040F010", "パスワード変更", closed)
        'Enter は次の項目へ
        XsyTests.ctl(Of TextBox)(frm, "txt009XSY040F010").Focus()
        ' Enter is consumed and moves focus from the current-password field to the next input,
        ' txt011.
        Assert.True(pressKey(frm, Keys.Enter))
        Assert.Equal("txt011XSY040F010", frm.ActiveControl.Name)
        Assert.True(pressKey(frm, Keys.F12))
        ' DoEvents lets the close finish so IsDisposed can be checked.
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
        Assert.Equal({"XSY040F010"}, closed)

        '業務ボタン（行・列）：同じ画面を業務ボタンの形で開くと、行と列で知らせる
        Dim cells As New List(Of Point)
        Dim menu As New BT4MENU.clsMenuCtrl
        ' The callback receives (row, column) and stores Point(column, row). displayPG is given
        ' row 3 and column 5, so closing must yield Point(5, 3), with X as the column and Y as the
        ' row.
        menu.setPtr(New Action(Of Integer, Integer)(Sub(r, c) cells.Add(New Point(c, r))))
        Assert.True(menu.displayPG(menu.loadAsm("XSY"), "XSY", "XSY030F010", "共通", "ライセンス登録", 3, 5, 0, "メインメニュー"))
        Application.DoEvents()
        ' The screen opened by displayPG is found among the open forms. Single() also asserts that
        ' only one instance exists.
        Dim frm2 As XSY.XSY030F010 = Application.OpenForms.OfType(Of XSY.XSY030F010)().Single()
        Assert.True(pressKey(frm2, Keys.F12))
        Application.DoEvents()
        Assert.True(frm2.IsDisposed)
        Assert.Equal({New Point(5, 3)}, cells)
    End Sub

End Class
