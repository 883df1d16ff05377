' Holds the SQL text and the column and parameter names used to read and maintain rows of
' LTM_MNGITEM_DEFINITION, keyed by MNGITEM_CD. Rows are read with sqlSel, whose result columns are
' addressed through the itm constants. Rows are written with sqlIns, sqlUpd or sqlDel, whose
' placeholders are filled under the prm names. The class has no state or methods and every member
' is a compile-time constant. The itm names must therefore track the column list of sqlSel, and
' the prm names must track the placeholders in the write statements.
Option Strict On
Option Explicit On

Public Class sqlLMS110F010

    ''' <summary>
    ''' Column names of the sqlSel result set, in the same order as the select list. Each *_NM entry
    ''' names a column that the query fills with an empty string, so a reader of the result gets a
    ''' slot for display text that it must supply itself. A name changed here without the same
    ''' change in sqlSel no longer matches any column of the result.
    ''' </summary>
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmPRE_CD As String = "PRE_CD"
    Public Const itmPRE_NM As String = "PRE_NM"
    Public Const itmUNIT_CD As String = "UNIT_CD"
    Public Const itmUNIT_NM As String = "UNIT_NM"
    Public Const itmDATATYPE_CD As String = "DATATYPE_CD"
    Public Const itmDATATYPE_NM As String = "DATATYPE_NM"
    ''' <summary>
    ''' COPYSTOP and IMPSTOP each have only a flag and an empty name column, with no separate value
    ''' column.
    ''' </summary>
    Public Const itmCOPYSTOP_FLG As String = "COPYSTOP_FLG"
    Public Const itmCOPYSTOP_NM As String = "COPYSTOP_NM"
    Public Const itmIMPSTOP_FLG As String = "IMPSTOP_FLG"
    Public Const itmIMPSTOP_NM As String = "IMPSTOP_NM"
    ''' <summary>
    ''' Most optional fields come as a triple: a *_FLG column, the value column (a code, date or
    ''' text) and an empty *_NM column. For example, DIV1_FLG, DIV1_CD and DIV1_NM.
    ''' </summary>
    Public Const itmBYOREKI_FLG As String = "BYOREKI_FLG"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmBYOREKI_NM As String = "BYOREKI_NM"
    Public Const itmDIV1_FLG As String = "DIV1_FLG"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV2_FLG As String = "DIV2_FLG"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmFIRSTRECEIVING_FLG As String = "FIRSTRECEIVING_FLG"
    Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmFIRSTRECEIVING_NM As String = "FIRSTRECEIVING_NM"
    Public Const itmRECIPIENT_FLG As String = "RECIPIENT_FLG"
    Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"
    Public Const itmRECIPIENT_NM As String = "RECIPIENT_NM"
    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmREMARKS_FLG As String = "REMARKS_FLG"
    Public Const itmREMARKS As String = "REMARKS"
    Public Const itmDATE1_FLG As String = "DATE1_FLG"
    Public Const itmDATE1 As String = "DATE1"
    Public Const itmDATE1_NM As String = "DATE1_NM"
    Public Const itmDATE2_FLG As String = "DATE2_FLG"
    Public Const itmDATE2 As String = "DATE2"
    Public Const itmDATE2_NM As String = "DATE2_NM"
    Public Const itmDOCTOR_FLG As String = "DOCTOR_FLG"
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"
    Public Const itmDOCTOR_NM As String = "DOCTOR_NM"
    Public Const itmMNGITEMCMB1_FLG As String = "MNGITEMCMB1_FLG"
    Public Const itmMNGITEMCMB1 As String = "MNGITEMCMB1"
    Public Const itmMNGITEMCMB1_NM As String = "MNGITEMCMB1_NM"
    Public Const itmMNGITEMCMB2_FLG As String = "MNGITEMCMB2_FLG"
    Public Const itmMNGITEMCMB2 As String = "MNGITEMCMB2"
    Public Const itmMNGITEMCMB2_NM As String = "MNGITEMCMB2_NM"
    ''' <summary>
    ''' MNGITEMTEXT1 and MNGITEMTEXT2 have a flag and a value but no *_NM name, because sqlSel
    ''' selects no empty placeholder for them. REMARKS likewise has none.
    ''' </summary>
    Public Const itmMNGITEMTEXT1_FLG As String = "MNGITEMTEXT1_FLG"
    Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"
    Public Const itmMNGITEMTEXT2_FLG As String = "MNGITEMTEXT2_FLG"
    Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"
    Public Const itmMNGITEMCHK1_FLG As String = "MNGITEMCHK1_FLG"
    Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"
    Public Const itmMNGITEMCHK1_NM As String = "MNGITEMCHK1_NM"
    Public Const itmMNGITEMCHK2_FLG As String = "MNGITEMCHK2_FLG"
    Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"
    Public Const itmMNGITEMCHK2_NM As String = "MNGITEMCHK2_NM"
    Public Const itmMNGITEMCHK3_FLG As String = "MNGITEMCHK3_FLG"
    Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"
    Public Const itmMNGITEMCHK3_NM As String = "MNGITEMCHK3_NM"
    Public Const itmMNGITEMCHK4_FLG As String = "MNGITEMCHK4_FLG"
    Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"
    Public Const itmMNGITEMCHK4_NM As String = "MNGITEMCHK4_NM"

    ''' <summary>
    ''' Placeholders for the write statements. Each string must match, character for character, the
    ''' @ name used in sqlIns, sqlUpd or sqlDel. None of the *_NM display columns has a parameter,
    ''' because no statement writes them.
    ''' </summary>
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmPRE_CD As String = "@PRE_CD"
    Public Const prmUNIT_CD As String = "@UNIT_CD"
    Public Const prmDATATYPE_CD As String = "@DATATYPE_CD"
    Public Const prmCOPYSTOP_FLG As String = "@COPYSTOP_FLG"
    Public Const prmIMPSTOP_FLG As String = "@IMPSTOP_FLG"
    Public Const prmBYOREKI_FLG As String = "@BYOREKI_FLG"
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmDIV1_FLG As String = "@DIV1_FLG"
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    Public Const prmDIV2_FLG As String = "@DIV2_FLG"
    Public Const prmDIV2_CD As String = "@DIV2_CD"
    Public Const prmFIRSTRECEIVING_FLG As String = "@FIRSTRECEIVING_FLG"
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    Public Const prmRECIPIENT_FLG As String = "@RECIPIENT_FLG"
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    Public Const prmREMARKS_FLG As String = "@REMARKS_FLG"
    Public Const prmREMARKS As String = "@REMARKS"
    Public Const prmDATE1_FLG As String = "@DATE1_FLG"
    Public Const prmDATE1 As String = "@DATE1"
    Public Const prmDATE2_FLG As String = "@DATE2_FLG"
    Public Const prmDATE2 As String = "@DATE2"
    Public Const prmDOCTOR_FLG As String = "@DOCTOR_FLG"
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    Public Const prmMNGITEMCMB1_FLG As String = "@MNGITEMCMB1_FLG"
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
    Public Const prmMNGITEMCMB2_FLG As String = "@MNGITEMCMB2_FLG"
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"
    Public Const prmMNGITEMTEXT1_FLG As String = "@MNGITEMTEXT1_FLG"
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    Public Const prmMNGITEMTEXT2_FLG As String = "@MNGITEMTEXT2_FLG"
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"
    Public Const prmMNGITEMCHK1_FLG As String = "@MNGITEMCHK1_FLG"
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
    Public Const prmMNGITEMCHK2_FLG As String = "@MNGITEMCHK2_FLG"
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
    Public Const prmMNGITEMCHK3_FLG As String = "@MNGITEMCHK3_FLG"
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
    Public Const prmMNGITEMCHK4_FLG As String = "@MNGITEMCHK4_FLG"
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"
    ''' <summary>
    ''' Audit values that only sqlIns and sqlUpd write. sqlSel does not return them, so neither has
    ''' an itm constant.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const sqlDel As String = " DELETE FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@MNGITEM_CD"

    ''' <summary>
    ''' Returns every definition row, ordered by MNGITEM_CD so that the order is stable from one
    ''' load to the next. Each '' AS *_NM expression adds an empty text column beside its code or
    ''' flag; for example, UNIT_CD is followed by UNIT_NM with the value ''. This gives the result
    ''' exactly the column set named by the itm constants.
    ''' </summary>
    Public Const sqlSel As String _
        = " SELECT MNGITEM_CD ,'' AS MNGITEM_NM ,PRE_CD ,'' AS PRE_NM ,UNIT_CD ,'' AS UNIT_NM" _
    & " ,DATATYPE_CD ,'' AS DATATYPE_NM ,COPYSTOP_FLG ,'' AS COPYSTOP_NM ,IMPSTOP_FLG ,'' AS IMPSTOP_NM" _
    & " ,BYOREKI_FLG ,BYOREKI_NO ,'' AS BYOREKI_NM ,DIV1_FLG ,DIV1_CD ,'' AS DIV1_NM" _
    & " ,DIV2_FLG ,DIV2_CD ,'' AS DIV2_NM ,FIRSTRECEIVING_FLG ,FIRSTRECEIVING_DT ,'' AS FIRSTRECEIVING_NM" _
    & " ,RECIPIENT_FLG ,RECIPIENT_CD ,'' AS RECIPIENT_NM ,KEEPLCT_CD ,'' AS KEEPLCT_NM" _
    & " ,MNGSTATUS_CD ,'' AS MNGSTATUS_NM ,REMARKS_FLG ,REMARKS ,DATE1_FLG ,DATE1" _
    & " ,'' AS DATE1_NM ,DATE2_FLG ,DATE2 ,'' AS DATE2_NM ,DOCTOR_FLG ,DOCTOR_CD" _
    & " ,'' AS DOCTOR_NM" _
    & " ,MNGITEMCMB1_FLG ,MNGITEMCMB1 ,'' AS MNGITEMCMB1_NM ,MNGITEMCMB2_FLG ,MNGITEMCMB2" _
    & " ,'' AS MNGITEMCMB2_NM" _
    & " ,MNGITEMTEXT1_FLG ,MNGITEMTEXT1 ,MNGITEMTEXT2_FLG ,MNGITEMTEXT2" _
    & " ,MNGITEMCHK1_FLG ,MNGITEMCHK1 ,'' AS MNGITEMCHK1_NM ,MNGITEMCHK2_FLG ,MNGITEMCHK2" _
    & " ,'' AS MNGITEMCHK2_NM ,MNGITEMCHK3_FLG ,MNGITEMCHK3 ,'' AS MNGITEMCHK3_NM" _
    & " ,MNGITEMCHK4_FLG ,MNGITEMCHK4 ,'' AS MNGITEMCHK4_NM" _
    & " FROM LTM_MNGITEM_DEFINITION" _
    & " ORDER BY MNGITEM_CD"

    Public Const sqlUpd As String _
    = " UPDATE  LTM_MNGITEM_DEFINITION SET" _
    & "  PRE_CD=@PRE_CD ,UNIT_CD=@UNIT_CD ,DATATYPE_CD=@DATATYPE_CD ,COPYSTOP_FLG=@COPYSTOP_FLG" _
    & " ,IMPSTOP_FLG=@IMPSTOP_FLG ,BYOREKI_FLG=@BYOREKI_FLG ,BYOREKI_NO=@BYOREKI_NO" _
    & " ,DIV1_FLG=@DIV1_FLG ,DIV1_CD=@DIV1_CD ,DIV2_FLG=@DIV2_FLG ,DIV2_CD=@DIV2_CD" _
    & " ,FIRSTRECEIVING_FLG=@FIRSTRECEIVING_FLG ,FIRSTRECEIVING_DT=@FIRSTRECEIVING_DT" _
    & " ,RECIPIENT_FLG=@RECIPIENT_FLG ,RECIPIENT_CD=@RECIPIENT_CD" _
    & " ,KEEPLCT_CD=@KEEPLCT_CD ,MNGSTATUS_CD=@MNGSTATUS_CD" _
    & " ,REMARKS_FLG=@REMARKS_FLG ,REMARKS=@REMARKS ,DATE1_FLG=@DATE1_FLG ,DATE1=@DATE1" _
    & " ,DATE2_FLG=@DATE2_FLG ,DATE2=@DATE2" _
    & " ,DOCTOR_FLG=@DOCTOR_FLG ,DOCTOR_CD=@DOCTOR_CD" _
    & " ,MNGITEMCMB1_FLG=@MNGITEMCMB1_FLG ,MNGITEMCMB1=@MNGITEMCMB1" _
    & " ,MNGITEMCMB2_FLG=@MNGITEMCMB2_FLG ,MNGITEMCMB2=@MNGITEMCMB2" _
    & " ,MNGITEMTEXT1_FLG=@MNGITEMTEXT1_FLG ,MNGITEMTEXT1=@MNGITEMTEXT1" _
    & " ,MNGITEMTEXT2_FLG=@MNGITEMTEXT2_FLG ,MNGITEMTEXT2=@MNGITEMTEXT2" _
    & " ,MNGITEMCHK1_FLG=@MNGITEMCHK1_FLG ,MNGITEMCHK1=@MNGITEMCHK1" _
    & " ,MNGITEMCHK2_FLG=@MNGITEMCHK2_FLG ,MNGITEMCHK2=@MNGITEMCHK2" _
    & " ,MNGITEMCHK3_FLG=@MNGITEMCHK3_FLG ,MNGITEMCHK3=@MNGITEMCHK3" _
    & " ,MNGITEMCHK4_FLG=@MNGITEMCHK4_FLG ,MNGITEMCHK4=@MNGITEMCHK4" _
    & " ,LASTUPDUSER_CD=@LASTUPDUSER_CD ,LASTUPD_DT=@LASTUPD_DT" _
    & " WHERE MNGITEM_CD=@MNGITEM_CD"

    ''' <summary>
    ''' Adds one row that sets every column from the key through LASTUPD_DT. The column list and the
    ''' VALUES list are written in the same order and pair up by position. A column added to one
    ''' list must go in at the same place in the other.
    ''' </summary>
    Public Const sqlIns As String _
        = " INSERT INTO LTM_MNGITEM_DEFINITION(" _
    & " MNGITEM_CD ,PRE_CD ,UNIT_CD ,DATATYPE_CD ,COPYSTOP_FLG ,IMPSTOP_FLG" _
    & " ,BYOREKI_FLG ,BYOREKI_NO ,DIV1_FLG ,DIV1_CD ,DIV2_FLG ,DIV2_CD" _
    & " ,FIRSTRECEIVING_FLG ,FIRSTRECEIVING_DT ,RECIPIENT_FLG ,RECIPIENT_CD ,KEEPLCT_CD" _
    & " ,MNGSTATUS_CD ,REMARKS_FLG ,REMARKS ,DATE1_FLG ,DATE1" _
    & " ,DATE2_FLG ,DATE2 ,DOCTOR_FLG ,DOCTOR_CD" _
    & " ,MNGITEMCMB1_FLG ,MNGITEMCMB1 ,MNGITEMCMB2_FLG ,MNGITEMCMB2" _
    & " ,MNGITEMTEXT1_FLG ,MNGITEMTEXT1 ,MNGITEMTEXT2_FLG ,MNGITEMTEXT2" _
    & " ,MNGITEMCHK1_FLG ,MNGITEMCHK1 ,MNGITEMCHK2_FLG ,MNGITEMCHK2" _
    & " ,MNGITEMCHK3_FLG ,MNGITEMCHK3 ,MNGITEMCHK4_FLG ,MNGITEMCHK4" _
    & " ,LASTUPDUSER_CD ,LASTUPD_DT)" _
    & " VALUES ( @MNGITEM_CD ,@PRE_CD ,@UNIT_CD ,@DATATYPE_CD ,@COPYSTOP_FLG ,@IMPSTOP_FLG" _
    & " ,@BYOREKI_FLG ,@BYOREKI_NO ,@DIV1_FLG ,@DIV1_CD ,@DIV2_FLG ,@DIV2_CD" _
    & " ,@FIRSTRECEIVING_FLG ,@FIRSTRECEIVING_DT ,@RECIPIENT_FLG ,@RECIPIENT_CD ,@KEEPLCT_CD" _
    & " ,@MNGSTATUS_CD ,@REMARKS_FLG ,@REMARKS ,@DATE1_FLG ,@DATE1" _
    & " ,@DATE2_FLG ,@DATE2 ,@DOCTOR_FLG ,@DOCTOR_CD" _
    & " ,@MNGITEMCMB1_FLG ,@MNGITEMCMB1 ,@MNGITEMCMB2_FLG ,@MNGITEMCMB2" _
    & " ,@MNGITEMTEXT1_FLG ,@MNGITEMTEXT1 ,@MNGITEMTEXT2_FLG ,@MNGITEMTEXT2" _
    & " ,@MNGITEMCHK1_FLG ,@MNGITEMCHK1 ,@MNGITEMCHK2_FLG ,@MNGITEMCHK2" _
    & " ,@MNGITEMCHK3_FLG ,@MNGITEMCHK3 ,@MNGITEMCHK4_FLG ,@MNGITEMCHK4" _
    & " ,@LASTUPDUSER_CD ,@LASTUPD_DT)"

End Class
