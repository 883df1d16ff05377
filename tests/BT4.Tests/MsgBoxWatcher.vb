''' <summary>
''' テスト用：表示されたメッセージ ボックス（Mono では MessageBox+MessageBoxForm）の本文を記録し、
''' 指定の応答で閉じる。UI スレッドのタイマーで見張るので、モーダル表示中も動く。
''' </summary>
Public NotInheritable Class MsgBoxWatcher
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread through the message loop, including the nested
    ''' loop of a modal box. That lets onTick read and close the box.
    ''' </summary>
    Private ReadOnly tmr As New Timer With {.Interval = 100}

    ''' <param name="replies">表示された順に返す応答。尽きたら OK。</param>
    Public Sub New(ParamArray replies() As DialogResult)
        For Each r As DialogResult In replies
            answers.Enqueue(r)
        Next
        AddHandler tmr.Tick, AddressOf onTick
        tmr.Start()
    End Sub

    Private Sub onTick(sender As Object, e As EventArgs)
        ' Copied to a list first, because closing a box changes OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(CStr(fi.GetValue(f)))
                ' Setting DialogResult closes the modal box with that answer. Queued answers are
                ' used in display order, then OK.
                f.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>記録した本文のうち、message を含むものがあるか。</summary>
    Public Function Saw(message As String) As Boolean
        ' Substring match, so a test can check part of a longer message.
        Return Texts.Exists(Function(t) t.Contains(message))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
