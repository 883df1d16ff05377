' Holds the SQL and parameter names used to fill LTW_MNGITEM_DEFINITION_WORK, a work table whose
' rows hold mostly display-text columns that mirror the definition fields in sqlLMS110F010. Each
' row is tagged with HOST_NM, PRT_ID and SORTKEY1. sqlDel clears the rows for one HOST_NM, and
' sqlIns adds one row per execution with values bound under the prm names. The class is constants
' only, with no state or methods.
Option Strict On
Option Explicit On

Public Class sqlLMS110R010

    ''' <summary>
    ''' HOST_NM, PRT_ID and SORTKEY1 have no counterpart in sqlLMS110F010. HOST_NM is the column
    ''' sqlDel filters on, so rows written under one host name are removed only by a delete bound to
    ''' that same name.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmPRT_ID As String = "@PRT_ID"
    Public Const prmSORTKEY1 As String = "@SORTKEY1"
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
    Public Const prmPRE_NM As String = "@PRE_NM"
    Public Const prmUNIT_NM As String = "@UNIT_NM"
    Public Const prmDATATYPE_NM As String = "@DATATYPE_NM"
    Public Const prmCOPYSTOP_NM As String = "@COPYSTOP_NM"
    Public Const prmIMPSTOP_NM As String = "@IMPSTOP_NM"
    Public Const prmBYOREKI_NM As String = "@BYOREKI_NM"
    Public Const prmDIV1_NM As String = "@DIV1_NM"
    Public Const prmDIV2_NM As String = "@DIV2_NM"
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING"
    Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    Public Const prmREMARKS As String = "@REMARKS"
    Public Const prmDATE1 As String = "@DATE1"
    Public Const prmDATE2 As String = "@DATE2"
    Public Const prmDOCTOR_NM As String = "@DOCTOR"
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"


    Public Const sqlDel As String = " DELETE FROM LTW_MNGITEM_DEFINITION_WORK WHERE HOST_NM=@HOST_NM"

    Public Const sqlIns As String = " INSERT INTO LTW_MNGITEM_DEFINITION_WORK" _
                             & "(HOST_NM" _
                             & ",PRT_ID" _
                             & ",SORTKEY1" _
                             & ",MNGITEM_NM" _
                             & ",PRE_NM" _
                             & ",UNIT_NM" _
                             & ",DATATYPE_NM" _
                             & ",COPYSTOP_NM" _
                             & ",IMPSTOP_NM" _
                             & ",BYOREKI_NM" _
                             & ",DIV1_NM" _
                             & ",DIV2_NM" _
                             & ",FIRSTRECEIVING_DT" _
                             & ",RECIPIENT_NM" _
                             & ",KEEPLCT_NM" _
                             & ",MNGSTATUS_NM" _
                             & ",REMARKS" _
                             & ",DATE1" _
                             & ",DATE2" _
                             & ",DOCTOR_NM" _
                             & ",MNGITEMCMB1" _
                             & ",MNGITEMCMB2" _
                             & ",MNGITEMTEXT1" _
                             & ",MNGITEMTEXT2" _
                             & ",MNGITEMCHK1" _
                             & ",MNGITEMCHK2" _
                             & ",MNGITEMCHK3" _
                             & ",MNGITEMCHK4" _
                             & " ,LASTUPDUSER_CD" _
                             & " ,LASTUPD_DT" _
                             & ") VALUES (" _
                                   & "@HOST_NM" _
                                  & ",@PRT_ID" _
                                  & ",@SORTKEY1" _
                                  & ",@MNGITEM_NM" _
                                  & ",@PRE_NM" _
                                  & ",@UNIT_NM" _
                                  & ",@DATATYPE_NM" _
                                  & ",@COPYSTOP_NM" _
                                  & ",@IMPSTOP_NM" _
                                  & ",@BYOREKI_NM" _
                                  & ",@DIV1_NM" _
                                  & ",@DIV2_NM" _
                                  & ",@FIRSTRECEIVING" _
                                  & ",@RECIPIENT_NM" _
                                  & ",@KEEPLCT_NM" _
                                  & ",@MNGSTATUS_NM" _
                                  & ",@REMARKS" _
                                  & ",@DATE1" _
                                  & ",@DATE2" _
                                  & ",@DOCTOR" _
                                  & ",@MNGITEMCMB1" _
                                  & ",@MNGITEMCMB2" _
                                  & ",@MNGITEMTEXT1" _
                                  & ",@MNGITEMTEXT2" _
                                  & ",@MNGITEMCHK1" _
                                  & ",@MNGITEMCHK2" _
                                  & ",@MNGITEMCHK3" _
                                  & ",@MNGITEMCHK4" _
                                  & " ,@LASTUPDUSER_CD" _
                                  & " ,@LASTUPD_DT" _
                                  & ")"
End Class
