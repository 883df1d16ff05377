''' <summary>
''' 患者基本一覧Work
''' </summary>
Public NotInheritable Class sqlLSR010R050

#Region "Const文"

#Region "プロパティに対応したパラメータ"
    '' <summary>パラメータ：コンピュータ名</summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    '' <summary>パラメータ：PRT_ID</summary>
    Public Const prmPRT_ID As String = "@PRT_ID"
    '' <summary>パラメータ：SORTKEY1</summary>
    Public Const prmSORTKEY1 As String = "@SORTKEY1"
    '' <summary>パラメータ：患者ID番号</summary>
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    '' <summary>パラメータ：患者名</summary>
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    '' <summary>パラメータ：患者名ふりがな</summary>
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    '' <summary>パラメータ：旧姓1</summary>
    Public Const prmPREVIOUS1_NM As String = "@PREVIOUS1_NM"
    '' <summary>パラメータ：旧姓名かな1</summary>
    Public Const prmPREVIOUS1_KNM As String = "@PREVIOUS1_KNM"
    '' <summary>パラメータ：旧姓2</summary>
    Public Const prmPREVIOUS2_NM As String = "@PREVIOUS2_NM"
    '' <summary>パラメータ：旧姓名かな2</summary>
    Public Const prmPREVIOUS2_KNM As String = "@PREVIOUS2_KNM"
    '' <summary>パラメータ：性別コード</summary>
    Public Const prmGENDER_CD As String = "@GENDER_CD"
    '' <summary>パラメータ：性別名称</summary>
    Public Const prmGENDER_NM As String = "@GENDER_NM"
    '' <summary>パラメータ：生年月日</summary>
    Public Const prmBIRTH_DT As String = "@BIRTH_DT"
    '' <summary>パラメータ：初診日</summary>
    Public Const prmFIRSTHSPVST_DT As String = "@FIRSTHSPVST_DT"
    '' <summary>パラメータ：最終来院日</summary>
    Public Const prmLASTHSPVST_DT As String = "@LASTHSPVST_DT"
    '' <summary>パラメータ：最終退院日</summary>
    Public Const prmLASTLEFTHSP_DT As String = "@LASTLEFTHSP_DT"
    '' <summary>パラメータ：備考</summary>
    Public Const prmPATIENT_REMARKS As String = "@PATIENT_REMARKS"
    '' <summary>パラメータ：最終更新ユーザー</summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    '' <summary>パラメータ：最終更新日時</summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"
#End Region

#Region "Work登録用"
    '''<summary>Work登録</summary>
    Public Const sqlInsWork As String = _
          "INSERT INTO LTW_BASICLIST_WORK(" _
        & "HOST_NM" _
        & ",PRT_ID" _
        & ",SORTKEY1" _
        & ",PATIENT_NO" _
        & ",PATIENT_NM" _
        & ",PATIENT_KNM" _
        & ",PREVIOUS1_NM" _
        & ",PREVIOUS1_KNM" _
        & ",PREVIOUS2_NM" _
        & ",PREVIOUS2_KNM" _
        & ",GENDER_CD" _
        & ",GENDER_NM" _
        & ",BIRTH_DT" _
        & ",FIRSTHSPVST_DT" _
        & ",LASTHSPVST_DT" _
        & ",LASTLEFTHSP_DT" _
        & ",PATIENT_REMARKS" _
        & ",LASTUPDUSER_CD" _
        & ",LASTUPD_DT" _
        & ")VALUES(" _
        & "@HOST_NM" _
        & ",@PRT_ID" _
        & ",@SORTKEY1" _
        & ",@PATIENT_NO" _
        & ",@PATIENT_NM" _
        & ",@PATIENT_KNM" _
        & ",@PREVIOUS1_NM" _
        & ",@PREVIOUS1_KNM" _
        & ",@PREVIOUS2_NM" _
        & ",@PREVIOUS2_KNM" _
        & ",@GENDER_CD" _
        & ",@GENDER_NM" _
        & ",@BIRTH_DT" _
        & ",@FIRSTHSPVST_DT" _
        & ",@LASTHSPVST_DT" _
        & ",@LASTLEFTHSP_DT" _
        & ",@PATIENT_REMARKS" _
        & ",@LASTUPDUSER_CD" _
        & ",@LASTUPD_DT" _
        & ")"
#End Region
#Region "Work削除用"
    '''<summary>Work削除</summary>
    Public Const sqlDelWork As String = _
          "DELETE FROM LTW_BASICLIST_WORK WHERE" _
        & " HOST_NM=@HOST_NM" _
        & " AND PRT_ID=@PRT_ID"
#End Region
#End Region

End Class
