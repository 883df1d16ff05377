''' <summary>
''' Builds large menu buttons in a grid, one row list per group, and keeps a parallel list of
''' product number and name pairs at the same row and column indices. setPnlWidth must run first,
''' because it works out how many columns fit and their X positions. addRow then opens a row slot in
''' both lists, and addBtnInf creates a Button, places it by its position in the row, wires the
''' click handler and records the product pair. The getters read back by row and column.
''' getExecPGNum counts disabled buttons that are not red, and removeButton, also reached through
''' Dispose, disposes every button.
''' </summary>
Public Class clsMenuButton
    Implements IDisposable

    '' ボタン幅 285pix
    '' ボタン高さ 72pix
    '' ボタン左位置 X=5pix
    '' ボタン上位置 Y=(72+5)X+5pix

    'メニューボタン幅
    Private Const btnSizeCX As Integer = 285
    'メニューボタン高さ
    Private Const btnSizeCY As Integer = 72

    'メニューボタンX方向始点
    Private Const btnPosCX As Integer = 5
    'メニューボタンY方向始点
    Private Const btnPosCY As Integer = 5

    'メニューボタンX方向次点
    Private Const btnNxtCX As Integer = 8
    'メニューボタンY方向次点
    Private Const btnNxtCY As Integer = 5

    'グループ開始番号
    Private Const grpStartNo As Integer = 100

    'ボタン配列
    Private rowArray As ArrayList = Nothing
    ''' <summary>
    ''' Each row here holds DictionaryEntry values, with the product number as key and the product
    ''' name as value, stored at the same column index as the matching Button in rowArray.
    ''' </summary>
    Private rowArray2 As ArrayList = Nothing
    'ボタン色格納領域
    Private currentGrp As Integer = -1
    ''' <summary>
    ''' Starts as ControlLight; addBtnInf replaces it with a new button's BackColor only when it
    ''' equals the default Color value.
    ''' </summary>
    Private waitBackColor As Color = System.Drawing.SystemColors.ControlLight
    
    Private pnlWidth As Integer             ' 明細部パネル幅
    ''' <summary>
    ''' A VB array bound of 20 gives 21 slots (0 to 20), so at most 21 columns can be recorded.
    ''' </summary>
    Private btnPosCXs(20) As Integer        ' X方向位置
    ''' <summary>
    ''' addBtnInf uses this as a Mod and integer-division divisor, so it must be non-zero
    ''' (setPnlWidth run with a wide enough panel) before any button is added.
    ''' </summary>
    Private btnMaxCX As Integer             ' X方向最大セット数
    Private cliBmp As New XCM.clsBmp
    ''' <summary>
    ''' Column cnt fits only if its right edge, 5 + 285*(cnt+1) + 8*cnt, is strictly below the panel
    ''' width; for a width of 900, columns start at X 5, 298 and 591, and the fourth column's edge
    ''' (1169) stops the loop, giving 3. btnMaxCX is only incremented here and never reset, so each
    ''' call adds to it.
    ''' </summary>
    Public Sub setPnlWidth(ByVal size As Integer)
        Try
            pnlWidth = size
            For cnt As Integer = 0 To btnPosCXs.Length - 1
                If btnPosCX + btnSizeCX * (cnt + 1) + btnNxtCX * cnt < pnlWidth Then
                    btnPosCXs(cnt) = btnPosCX + (btnSizeCX + btnNxtCX) * cnt
                    btnMaxCX += 1
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Creates both lists on first use and appends an empty row to each together, keeping their
    ''' indices aligned; returns the new row's index, 0 for the first row.
    ''' </summary>
    Public Function addRow() As Integer
        Try
            If rowArray Is Nothing Then
                rowArray = New ArrayList
                rowArray2 = New ArrayList
            End If
            rowArray.Add(New ArrayList)
            rowArray2.Add(New ArrayList)
            Return rowArray.Count - 1
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタンオブジェクトを返却します
    ''' </summary>
    ''' <param name="r">指定行</param>
    ''' <param name="c">指定列</param>
    ''' <returns>ボタンオブジェクト</returns>
    ''' <remarks></remarks>
    Public Function getButton(ByVal r As Integer, ByVal c As Integer) As Button
        Try
            ' An out-of-range row or column gives Nothing, but if addRow has never been called
            ' rowArray is Nothing and this line throws NullReferenceException.
            If r < 0 OrElse r >= rowArray.Count Then
                Return Nothing
            End If
            Dim buttons As ArrayList = CType(rowArray.Item(r), ArrayList)
            If c < 0 OrElse c >= buttons.Count Then
                Return Nothing
            End If
            Dim button As Button = CType(buttons.Item(c), Button)
            Return button
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタン名称を返却します
    ''' </summary>
    ''' <param name="r">指定行</param>
    ''' <returns>ボタン名称</returns>
    ''' <remarks></remarks>
    Public Function getGrpName(ByVal r As Integer) As String
        Try
            If r < 0 OrElse r >= rowArray.Count Then
                Return Nothing
            End If
            Dim buttons As ArrayList = CType(rowArray.Item(r), ArrayList)
            ' The group name is the trimmed caption of the row's first button, so a row with no
            ' buttons makes Item(0) throw ArgumentOutOfRangeException.
            Dim button As Button = CType(buttons.Item(0), Button)
            Return Trim(button.Text)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタン名称を返却します
    ''' </summary>
    ''' <param name="r">指定行</param>
    ''' <param name="c">指定列</param>
    ''' <returns>ボタン名称</returns>
    ''' <remarks></remarks>
    Public Function getFuncName(ByVal r As Integer, ByVal c As Integer) As String
        Try
            If r < 0 OrElse r >= rowArray.Count Then
                Return Nothing
            End If
            Dim buttons As ArrayList = CType(rowArray.Item(r), ArrayList)
            If c < 0 OrElse c >= buttons.Count Then
                Return Nothing
            End If
            Dim button As Button = CType(buttons.Item(c), Button)
            ' Tag holds the same text the caption was created with in addBtnInf, so this still
            ' returns the original text if the caption is changed later.
            Return CType(button.Tag, String)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads the product number key from rowArray2, returning 0 when either index is out of range.
    ''' </summary>
    Public Function getPrdNo(ByVal r As Integer, ByVal c As Integer) As Integer
        Try
            If r < 0 OrElse r >= rowArray2.Count Then
                Return 0
            End If
            Dim buttons As ArrayList = CType(rowArray2.Item(r), ArrayList)
            If c < 0 OrElse c >= buttons.Count Then
                Return 0
            End If
            Dim dic As DictionaryEntry = CType(buttons.Item(c), DictionaryEntry)
            Return CType(dic.Key, Integer)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads the product name value from rowArray2, returning Nothing when either index is out of
    ''' range.
    ''' </summary>
    Public Function getPrdNm(ByVal r As Integer, ByVal c As Integer) As String
        Try
            If r < 0 OrElse r >= rowArray2.Count Then
                Return Nothing
            End If
            Dim buttons As ArrayList = CType(rowArray2.Item(r), ArrayList)
            If c < 0 OrElse c >= buttons.Count Then
                Return Nothing
            End If
            Dim dic As DictionaryEntry = CType(buttons.Item(c), DictionaryEntry)
            Return CType(dic.Value, String)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタンを生成します
    ''' </summary>
    ''' <param name="r">指定行</param>
    ''' <param name="name">ボタン名称</param>
    ''' <param name="text">ボタンテキスト</param>
    ''' <param name="visibleFlg">表示フラグ</param>
    ''' <param name="prdno">プロダクトNO</param>
    ''' <param name="prdnm">プロダクト名称</param>
    ''' <param name="hdr">イベントハンドラ</param>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Public Function addBtnInf(ByVal r As Integer, ByVal name As String, ByVal text As String, ByVal visibleFlg As String, ByVal prdno As Integer, ByVal prdnm As String, ByVal hdr As System.EventHandler, ByVal bmpidx As XCM.clsBmp.Enum_BmpType) As Boolean
        Try
            ' A name shorter than three characters makes Remove throw before any button is
            ' created.
            Dim fncid As String = name.Remove(0, 3)

            If r < 0 OrElse r >= rowArray.Count Then Return False
            Dim buttons As ArrayList = CType(rowArray.Item(r), ArrayList)
            Dim btnSeqNo As Integer = buttons.Count
            Dim btnCX As Integer = btnSizeCX
            Dim btnCY As Integer = btnSizeCY
            ' The sequence number wraps across the columns; with 3 columns, the fifth button
            ' (sequence 4) lands in column 4 Mod 3 = 1 at X 298 and grid row 4 \ 3 = 1 at Y 5 +
            ' 77*1 = 82.
            Dim btnX As Integer = btnPosCXs(btnSeqNo Mod btnMaxCX)
            Dim btnY As Integer = btnPosCY + (btnSizeCY + btnNxtCY) * (btnSeqNo \ btnMaxCX)
            Dim btnAL As ContentAlignment = ContentAlignment.MiddleCenter
            Dim imgAL As ContentAlignment = ContentAlignment.TopCenter

            Dim button As New Button
            If waitBackColor = Nothing Then
                waitBackColor = button.BackColor
            End If
            button.Location = New System.Drawing.Point(btnX, btnY)
            button.Name = name
            button.Size = New System.Drawing.Size(btnCX, btnCY)
            ' TabIndex is row times 100 plus the button's position, so the third button of row 2
            ' gets 202; values stay unique while a row has fewer than 100 buttons.
            button.TabIndex = (r * grpStartNo) + btnSeqNo
            button.Text = text
            button.Tag = text
            button.TextAlign = btnAL

            ' The 60-pixel left padding moves the centred text right, clear of the background
            ' image, which ImageLayout.None draws at the top-left corner.
            button.Padding = New Padding(60, 0, 0, 0)
            ' Only the exact string "1" makes the button visible; Nothing or any other value hides
            ' it.
            button.Visible = (visibleFlg = "1")
            button.Font = New System.Drawing.Font("ＭＳ ゴシック", 22.0!)
            If bmpidx <> XCM.clsBmp.Enum_BmpType.BMP_NONE Then
                button.BackgroundImage = cliBmp.getBmp(bmpidx)
                button.BackgroundImageLayout = ImageLayout.None
            End If
            AddHandler button.Click, hdr

            buttons.Add(button)

            ' The product pair is appended at the same index as the button just added. rowArray2
            ' always has this row, because addRow adds rows to both lists together.
            Dim buttons2 As ArrayList = CType(rowArray2.Item(r), ArrayList)
            ' DictionaryEntry is a structure, so Nothing gives an empty value whose Key and Value
            ' are filled in before Add boxes a copy into the list.
            Dim dic As DictionaryEntry = Nothing
            dic.Key = prdno
            dic.Value = prdnm
            buttons2.Add(dic)

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' グループ開始番号を返却します
    ''' </summary>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Public Function getGrpStartNo() As Integer
        Return grpStartNo
    End Function

    ''' <summary>
    ''' XY行数を返却します
    ''' </summary>
    ''' <returns>行数</returns>
    ''' <remarks></remarks>
    Public Function getRowNum() As Integer
        ' Returns 0 until addRow has first been called, and again after removeButton has run.
        If rowArray Is Nothing Then Return 0
        Return rowArray.Count
    End Function

    ''' <summary>
    ''' ボタン情報を配置します
    ''' </summary>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Public Function dspCmd() As Integer
        Try
            If rowArray Is Nothing Then Exit Function

            Dim btn As Button
            For idx As Integer = 0 To rowArray.Count - 1
                Dim buttons As ArrayList = CType(rowArray.Item(idx), ArrayList)
                For idx2 As Integer = 0 To buttons.Count - 1
                    btn = CType(buttons.Item(idx2), Button)
                Next
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 実行中のプログラム数をカウント
    ''' </summary>
    ''' <returns>実行中プログラム数</returns>
    ''' <remarks></remarks>
    Public Function getExecPGNum() As Integer
        Try
            Dim pgnm As Integer = 0
            If rowArray Is Nothing Then Return pgnm
            For Each buttons As ArrayList In rowArray
                For Each button As Button In buttons
                    ' A button counts when it is disabled and its back colour is not Red; for
                    ' example, four disabled buttons with one of them red give 2.
                    If button.Enabled = False AndAlso button.BackColor <> Color.Red Then
                        pgnm += 1
                    End If
                Next
            Next
            Return pgnm
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ボタンを削除します
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Sub removeButton()
        ' Disposes every button and drops rowArray, after which getRowNum returns 0 and getButton
        ' throws; rowArray2 is left as it is.
        Try
            If rowArray Is Nothing = False Then
                For Each buttons As ArrayList In rowArray
                    For Each button As Button In buttons
                        button.Dispose()
                    Next
                    buttons = Nothing
                Next
                rowArray = Nothing
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' removeButton runs only on the first call made with disposing True; the flag is set
        ' either way, so any later call does nothing.
        If Not Me.disposedValue Then
            If disposing Then
                removeButton()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
