' Serves as a base form for management-item screens. On load it creates the processing helper and
' the master-information helper through the overridable LoadProc; if that fails, the error goes to
' ErrorProc and the screen is cancelled. chkChildren answers from _dtMngItem, which must be filled
' before the check is called because LoadProc does not fill it.
Imports XCM

Public Class LMS000F020
    Inherits XMS.XMS000F030

#Region " 変数定義 "
    Protected _cliCom As XSP.clsCom = Nothing         '処理用クラス
    Protected _cliLTM_MNGITEM As XSP.clsLTM_MNGITEM = Nothing '管理物マスタ情報
    ''' <summary>
    ''' Must hold rows with MNGITEM_CD, MNGITEM_COM_FLG and MNGITEM_COPY_CD columns, since
    ''' chkChildren filters on the first and reads the other two.
    ''' </summary>
    Protected _dtMngItem As DataTable = Nothing '管理物データテーブル

#End Region '変数定義

#Region " 初期設定 "

    '--------------------------------------------------
    'フォームロード処理
    '--------------------------------------------------
    Private Sub LMS000F020_Load(sender As Object, e As EventArgs) Handles Me.Load

        'IsDesignMode制御
        If Me.DesignMode Then Return

        '------------------------------
        'ログ出力(ロード処理)
        '------------------------------
        Me.log(clsSysMst.logLevel.logNML, "LMS000F020_Load", "ロード処理")

        ' Errors from LoadProc, including those raised by an override, end here and cancel the
        ' screen rather than leaving it half initialised.
        Try

            'ロードまでの処理
            LoadProc()

        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)

            'キャンセル処理
            Me.CancelProc()

        End Try

    End Sub
#End Region

#Region " 内部処理 "

    ''' <summary>
    ''' 入力／選択された管理物コードが子供のコードかチェックする。
    ''' </summary>
    Protected Function chkChildren(ByVal _mngParentItemCd As String, ByVal _mngChildrenItemCd As String) As Boolean
        ' The parent code takes precedence: when it is non-empty, only the parent row's common
        ' flag decides the result and the child code is never examined. When both codes are empty,
        ' the function ends without a Return and so yields False.
        Me.log(clsSysMst.logLevel.logNML, "chkChildren", "入力／選択された管理物コードが子供のコードかチェックする START")

        Try
            Dim dts() As DataRow = Nothing

            ' Example: a parent code whose row has MNGITEM_COM_FLG "-1" gives True, while a flag
            ' of "0" or no matching row gives False even if the child would qualify.
            If Not String.IsNullOrEmpty(_mngParentItemCd) Then
                '親の他に子供の可能が無いか確認する
                dts = _dtMngItem.Select("MNGITEM_CD='" & cliCom.getDtItmValue(_mngParentItemCd) & "'")

                Select Case True
                    Case dts Is Nothing
                        Return False
                    Case dts.Length = 0
                        Return False
                    ' Only the first matching row is read, and "-1" is compared as text.
                    Case dts(0).Item("MNGITEM_COM_FLG").ToString = "-1" '共通フラグがＯＮの場合
                        Return True
                    Case Else
                        Return False
                End Select
            End If


            If Not String.IsNullOrEmpty(_mngChildrenItemCd) Then
                '入力されたコードがコピーコードの場合はＯＫとする
                dts = _dtMngItem.Select("MNGITEM_CD='" & cliCom.getDtItmValue(_mngChildrenItemCd) & "'")

                Select Case True
                    Case dts Is Nothing
                        Return False
                    Case dts.Length = 0
                        Return False
                    ' An empty copy code gives False, and so does DBNull, because its ToString is
                    ' an empty string.
                    Case Not String.IsNullOrEmpty(dts(0).Item("MNGITEM_COPY_CD").ToString)
                        Return True
                    Case Else
                        Return False
                End Select

            End If

        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

#Region " Main処理 "

    ''' <summary>
    ''' ロード処理
    ''' </summary>
    ''' <remarks>ロード処理</remarks>
    Protected Overridable Sub LoadProc()
        ' An override that does not call this base version leaves _cliCom and _cliLTM_MNGITEM as
        ' Nothing.
        Me.log(clsSysMst.logLevel.logNML, "LoadProc", "ロード処理（オーバーライドして使用する） START")

        Try
            'クラスのインスタンス作成
            _cliCom = New XSP.clsCom
            _cliLTM_MNGITEM = New XSP.clsLTM_MNGITEM

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

End Class
