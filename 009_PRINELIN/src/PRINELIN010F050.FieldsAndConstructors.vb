' Sets up this form's starting state: two read-only arrays of column names, one for item
' management and one for lending management, and fields that start as loading, in view mode, with
' no exclusive lock and a serial number of 0. Each constructor first builds the designer controls
' and then stores the patient number and mode that the caller passes in.
Imports BCP.Sys.St
Imports XCM.Cm010CInfoCls

Partial Public Class PRINELIN010F050

    Inherits PRINELIN000F010

#Region "定数宣言"

    ''' <summary>配列（項目管理向け）</summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Mng As String() = {CST_CLM_DGV013_MNGITEM, "c02013PRINELIN010F050", CST_CLM_DGV013_KBN1, _
                                                   CST_CLM_DGV013_KBN2}

    ''' <summary>配列（貸出管理向け）</summary>
    ''' <remarks></remarks>
    Private ReadOnly NotSetClm_Lend As String() = {CST_CLM_DGV017_MNGITEM, "c02017PRINELIN010F050", CST_CLM_DGV017_KBN1, _
                                                   CST_CLM_DGV017_KBN2}


#End Region
#Region "変数定義"

    ''' <summary>渡されたシリアルNo格納用変数</summary>
    ''' <remarks></remarks>
    Private pValueSerialNo As Integer = 0

    ''' <summary>フォームの終了状態</summary>
    ''' <remarks> レコードを１件も取得できなかった時にも使用</remarks>
    Private retStrExeFlg As XCM.frmBase.Enum_FormReturn = 0

    ''' <summary>ロード中フラグ</summary>
    ''' <remarks></remarks>
    Private pLoadFlg As Boolean = True
    ''' <summary>閲覧 / 変更</summary>
    ''' <remarks> True：閲覧, false：変更 </remarks>
    Private pShowMode As Boolean = True

    ''' <summary>チェックボックスのチェック状況取得(チェックボックス列以外のクリック判定用)</summary>
    ''' <remarks></remarks>
    Private flgChecked As Boolean = False

    '色(背景食)
    '色(フォント)

    '排他管理
    Private pbExclusive As Boolean = False

    ''' <summary>
    ''' Starts at 0 like pValueSerialNo, and nothing in this part of the class assigns it later.
    ''' </summary>
    Private pSelValueSerialNo As Integer = 0

    '項目管理ListData 
    '薬剤管理マスタ(項目管理用)Data (Key=項目管理コード)

    '項目管理ListData
    '薬剤管理マスタ(項目管理用)Data (Key=項目管理コード)
#End Region

#Region " 起動パラメータ定義 "

    ''' <summary>起動時のパラメタ</summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pPantientNo As String, ByVal eMode As Enum_PRINELIN010F050_Mode)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.pValuePatientNo = pPantientNo
        ' The mode is kept exactly as given, with no check here on the enum value.
        Me.pValueMode = eMode
    End Sub

    ''' <summary>起動時のパラメタ</summary>
    Public Sub New(ByVal pPantientNo As String, ByVal emode As Enum_PRINELIN010F050_Mode, ByVal pMngitemCd As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.pValuePatientNo = pPantientNo
        Me.pValueMode = emode
        ' Only this overload sets the selected management item code, and the first overload leaves
        ' pValueSelMngItemCd untouched.
        Me.pValueSelMngItemCd = pMngitemCd
    End Sub

#End Region

End Class
