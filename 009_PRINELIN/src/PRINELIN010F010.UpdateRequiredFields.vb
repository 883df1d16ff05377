' Sets one label's fore color to the required or default color, depending on what
' ChkRequiredReceivingDt returns for two combo box texts.
Imports XCM
Imports XSP

Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

#Region "定数・プロパティ定義"

#End Region

#Region "アクセサ定義"

#Region "コントロール"

#End Region
#End Region
#Region "サブルーチン"

    Private Sub setUpdRequiredControl()

        log(clsSysMst.logLevel.logDBG, "setUpdRequiredControldControl", "（更新）必須コントロール項目設定")

        Dim datLTM_MNGITEMMNGSTATUS_Kbn As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try

            ' Both branches assign a color, so a color left from an earlier call is always
            ' replaced.
            If ChkRequiredReceivingDt(cmb204PRINELIN010F010.Text, cmb229PRINELIN010F010.Text) Then
                lbl237PRINELIN010F010.ForeColor = CR_NEEDFORECOLOR
            Else
                lbl237PRINELIN010F010.ForeColor = CR_DEFAULTFORECOLOR
            End If

        Catch ex As Exception

            ' A bare Throw keeps the original stack trace and leaves the handling to the caller.
            Throw

        End Try

    End Sub
#End Region

End Class
