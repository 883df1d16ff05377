Public NotInheritable Class sqlLSR010F080

#Region "Field"
    ''' <summary>
    ''' Together with MNGITEM_CD and SERIAL_NO this forms the item key every query groups and joins
    ''' on: LTI_MNGITEMINFO (alias D) is joined on this triple, and LTI_LENDINFO (alias B) on the
    ''' triple plus LENDSERIAL_NO or on the triple alone, depending on the variant.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmSERIAL_NO As String = "SERIAL_NO"
    ''' <summary>
    ''' Which lend rows appear is decided by this column. For an item with lend serials 1, 2 and 3,
    ''' sqlSelMain_New returns only serial 3 through its MAX subquery, sqlSelMain_All returns all
    ''' three rows ordered 1, 2, 3, and sqlSelMain_Confidion returns only the serials stored in
    ''' LTT_RESULT_INFO, for example just 2. Items with no LTI_LENDINFO row are dropped by the inner
    ''' join in every variant.
    ''' </summary>
    Public Const itmLENDSERIAL_NO As String = "LENDSERIAL_NO"
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' Taken from the managed-item row D, so it is null whenever no LTI_MNGITEMINFO row matches the
    ''' item key, because D is left-joined.
    ''' </summary>
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    Public Const itmMNG_DSPORDER As String = "MNG_DSPORDER"
    ''' <summary>
    ''' The R, G and B parts come from the LTM_MNGITEM row F, which is joined on MNGITEM_CD alone,
    ''' so every row of the same managed item gets the same colour.
    ''' </summary>
    Public Const itmMNG_COLOR_CD_R As String = "MNG_COLOR_CD_R"
    Public Const itmMNG_COLOR_CD_G As String = "MNG_COLOR_CD_G"
    Public Const itmMNG_COLOR_CD_B As String = "MNG_COLOR_CD_B"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV1_RNM As String = "DIV1_RNM"
    ''' <summary>
    ''' Set to NULL in the free-text case of the CASE, so sorting by this column puts text-entered
    ''' values together with rows that have no LTM_DIV1 match.
    ''' </summary>
    Public Const itmDIV1_DSPORDER As String = "DIV1_DSPORDER"
    ''' <summary>
    ''' DIV2 follows the same rules as DIV1, using F.DIV2TEXT_FLG and LTM_DIV2 (alias J).
    ''' </summary>
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmDIV2_RNM As String = "DIV2_RNM"
    Public Const itmDIV2_DSPORDER As String = "DIV2_DSPORDER"
    ''' <summary>
    ''' Dates are returned as strings through CONVERT style 111 (yyyy/mm/dd), so callers receive
    ''' text rather than date values and must parse it to compare; a null date stays null.
    ''' </summary>
    Public Const itmDATE1 As String = "DATE1"
    Public Const itmDATE2 As String = "DATE2"
    Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmLASTRECEIVING_DT As String = "LASTRECEIVING_DT"
    ''' <summary>
    ''' The recipient and the doctor (further down) both come from D and are resolved through
    ''' separate XTM_STAFF joins (aliases M and N), so the name and order are null when the code has
    ''' no staff row.
    ''' </summary>
    Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"
    Public Const itmRECIPIENT_NM As String = "RECIPIENT_NM"
    Public Const itmRECIPIENT_DSPORDER As String = "RECIPIENT_DSPORDER"
    ''' <summary>
    ''' Status names, order and colours come from LTM_MNGITEMMNGSTATUS (alias G), which is matched
    ''' on both the item code and the status code, so the same status code can carry different names
    ''' and colours per managed item.
    ''' </summary>
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"
    Public Const itmMNGSTATUS_DSPORDER As String = "MNGSTATUS_DSPORDER"
    Public Const itmMNGSTATUS_COLOR_CD_R As String = "MNGSTATUS_COLOR_CD_R"
    Public Const itmMNGSTATUS_COLOR_CD_G As String = "MNGSTATUS_COLOR_CD_G"
    Public Const itmMNGSTATUS_COLOR_CD_B As String = "MNGSTATUS_COLOR_CD_B"
    ''' <summary>
    ''' Storage place lookup via LTM_MNGITEMKEEPLCT (alias H) is likewise keyed by item code plus
    ''' place code.
    ''' </summary>
    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    Public Const itmKEEPLCT_RNM As String = "KEEPLCT_RNM"
    Public Const itmKEEPLCT_DSPORDER As String = "KEEPLCT_DSPORDER"
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"
    Public Const itmDOCTOR_NM As String = "DOCTOR_NM"
    Public Const itmDOCTOR_DSPORDER As String = "DOCTOR_DSPORDER"

    Public Const itmMNGITEMCMB1 As String = "MNGITEMCMB1"
    Public Const itmMNGCMB1_NM As String = "MNGCMB1_NM"
    Public Const itmMNGCMB1_RNM As String = "MNGCMB1_RNM"
    Public Const itmMNGCMB1_DSPORDER As String = "MNGCMB1_DSPORDER"
    Public Const itmMNGITEMCMB2 As String = "MNGITEMCMB2"
    Public Const itmMNGCMB2_NM As String = "MNGCMB2_NM"
    Public Const itmMNGCMB2_RNM As String = "MNGCMB2_RNM"
    Public Const itmMNGCMB2_DSPORDER As String = "MNGCMB2_DSPORDER"
    ''' <summary>
    ''' Free-text and check values are returned from D as stored, with no lookup or conversion.
    ''' </summary>
    Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"
    Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"
    Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"
    Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"
    Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"
    Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"
    ''' <summary>
    ''' Three REMARKS columns are selected (C, D and B), and the aliases PATIENT_REMARKS,
    ''' MNG_REMARKS and LEND_REMARKS keep them apart; reading a plain REMARKS column would find
    ''' none.
    ''' </summary>
    Public Const itmMNG_REMARKS As String = "MNG_REMARKS"

    ''' <summary>
    ''' The queries select these title columns with no table prefix, so they resolve only as long as
    ''' exactly one joined table has a column of that name; adding one elsewhere makes the query
    ''' fail as ambiguous.
    ''' </summary>
    Public Const itmDIV1TITLE As String = "DIV1TITLE"
    Public Const itmDIV1TITLE_RNM As String = "DIV1TITLE_RNM"
    Public Const itmDIV2TITLE As String = "DIV2TITLE"
    Public Const itmDIV2TITLE_RNM As String = "DIV2TITLE_RNM"
    Public Const itmDATE1TITLE As String = "DATE1TITLE"
    Public Const itmDATE1TITLE_RNM As String = "DATE1TITLE_RNM"
    Public Const itmDATE2TITLE As String = "DATE2TITLE"
    Public Const itmDATE2TITLE_RNM As String = "DATE2TITLE_RNM"

    ''' <summary>
    ''' These titles come from F, one set per managed item, and are null for every row whose
    ''' MNGITEM_CD has no LTM_MNGITEM row.
    ''' </summary>
    Public Const itmMNGITEMCMB1TITLE As String = "MNGITEMCMB1TITLE"
    Public Const itmMNGITEMCMB1TITLE_RNM As String = "MNGITEMCMB1TITLE_RNM"
    Public Const itmMNGITEMCMB2TITLE As String = "MNGITEMCMB2TITLE"
    Public Const itmMNGITEMCMB2TITLE_RNM As String = "MNGITEMCMB2TITLE_RNM"
    Public Const itmMNGITEMTEXT1TITLE As String = "MNGITEMTEXT1TITLE"
    Public Const itmMNGITEMTEXT1TITLE_RNM As String = "MNGITEMTEXT1TITLE_RNM"
    Public Const itmMNGITEMTEXT2TITLE As String = "MNGITEMTEXT2TITLE"
    Public Const itmMNGITEMTEXT2TITLE_RNM As String = "MNGITEMTEXT2TITLE_RNM"
    Public Const itmMNGITEMCHK1TITLE As String = "MNGITEMCHK1TITLE"
    Public Const itmMNGITEMCHK1TITLE_RNM As String = "MNGITEMCHK1TITLE_RNM"
    ''' <summary>
    ''' Each check field has a third title column ending in TITLE1 besides the name and short name;
    ''' it is read from F like the others.
    ''' </summary>
    Public Const itmMNGITEMCHK1TITLE1 As String = "MNGITEMCHK1TITLE1"
    Public Const itmMNGITEMCHK2TITLE As String = "MNGITEMCHK2TITLE"
    Public Const itmMNGITEMCHK2TITLE_RNM As String = "MNGITEMCHK2TITLE_RNM"
    Public Const itmMNGITEMCHK2TITLE1 As String = "MNGITEMCHK2TITLE1"
    Public Const itmMNGITEMCHK3TITLE As String = "MNGITEMCHK3TITLE"
    Public Const itmMNGITEMCHK3TITLE_RNM As String = "MNGITEMCHK3TITLE_RNM"
    Public Const itmMNGITEMCHK3TITLE1 As String = "MNGITEMCHK3TITLE1"
    Public Const itmMNGITEMCHK4TITLE As String = "MNGITEMCHK4TITLE"
    Public Const itmMNGITEMCHK4TITLE_RNM As String = "MNGITEMCHK4TITLE_RNM"
    Public Const itmMNGITEMCHK4TITLE1 As String = "MNGITEMCHK4TITLE1"
    Public Const itmBYOREKITITLE As String = "BYOREKITITLE"
    Public Const itmBYOREKITITLE_RNM As String = "BYOREKITITLE_RNM"
    Public Const itmMNGITEMTEXT3TITLE As String = "MNGITEMTEXT3TITLE"
    Public Const itmMNGITEMTEXT3TITLE_RNM As String = "MNGITEMTEXT3TITLE_RNM"

    ''' <summary>
    ''' Patient fields come from XTI_BASICINFO (alias C), which is left-joined on PATIENT_NO alone,
    ''' so a lend row whose patient has no basic-info row is still returned, with these fields null.
    ''' </summary>
    Public Const itmPATIENT_KNM As String = "PATIENT_KNM"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmPREVIOUS1_NM As String = "PREVIOUS1_NM"
    Public Const itmPREVIOUS1_KNM As String = "PREVIOUS1_KNM"
    Public Const itmPREVIOUS2_NM As String = "PREVIOUS2_NM"
    Public Const itmPREVIOUS2_KNM As String = "PREVIOUS2_KNM"
    Public Const itmGENDER_CD As String = "GENDER_CD"
    ''' <summary>
    ''' Gender name comes from XTM_GENDER (alias E) through C.GENDER_CD, so it is null both when the
    ''' code is unknown and when C itself is missing.
    ''' </summary>
    Public Const itmGENDER_NM As String = "GENDER_NM"
    ''' <summary>
    ''' BIRTH_DT and BIRTH_DT_WST are filled by the same CONVERT of C.BIRTH_DT with style 111, so
    ''' both hold the identical yyyy/mm/dd string.
    ''' </summary>
    Public Const itmBIRTH_DT As String = "BIRTH_DT"
    Public Const itmBIRTH_DT_WST As String = "BIRTH_DT_WST"
    ''' <summary>
    ''' Visit and discharge dates use the same style 111 text conversion as the other dates.
    ''' </summary>
    Public Const itmFIRSTHSPVST_DT As String = "FIRSTHSPVST_DT"
    Public Const itmLASTHSPVST_DT As String = "LASTHSPVST_DT"
    Public Const itmLASTLEFTHSP_DT As String = "LASTLEFTHSP_DT"
    Public Const itmPATIENT_REMARKS As String = "PATIENT_REMARKS"

    ''' <summary>
    ''' The slip code and the rest of the fields down to LENDCHK2 are taken from the chosen
    ''' LTI_LENDINFO row B, so in sqlSelMain_All they differ from row to row of the same item.
    ''' </summary>
    Public Const itmSLIP_CD As String = "SLIP_CD"
    ''' <summary>
    ''' Lend purpose names and order come from LTM_LENDAIM (alias K), matched on the code alone.
    ''' </summary>
    Public Const itmLENDAIM_CD As String = "LENDAIM_CD"
    Public Const itmLENDAIM_NM As String = "LENDAIM_NM"
    Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"
    Public Const itmLENDAIM_DSPORDER As String = "LENDAIM_DSPORDER"
    ''' <summary>
    ''' LCT_NM is read straight from B, while LCT_DSPORDER comes from LTM_MNGITEMLCT (alias L)
    ''' matched on LCT_CD only, so the shown name can differ from the master.
    ''' </summary>
    Public Const itmLCT_CD As String = "LCT_CD"
    Public Const itmLCT_NM As String = "LCT_NM"
    Public Const itmLCT_DSPORDER As String = "LCT_DSPORDER"
    ''' <summary>
    ''' Issue, expected return, urge and return dates are all converted to yyyy/mm/dd text from B.
    ''' </summary>
    Public Const itmISSUE_DT As String = "ISSUE_DT"
    Public Const itmEXPECTBACK_DT As String = "EXPECTBACK_DT"
    Public Const itmURGEDBACK_DT As String = "URGEDBACK_DT"
    Public Const itmBACK_DT As String = "BACK_DT"
    ''' <summary>
    ''' The borrower's division is not stored on the lend row: B.BORROWER_CD is matched to XTM_STAFF
    ''' (alias O), and that staff row's STAFFDIV_CD to XTM_STAFFDIV (alias P). If the borrower code
    ''' has no staff row, all four division columns are null.
    ''' </summary>
    Public Const itmBORROWER_DIV_CD As String = "BORROWER_DIV_CD"
    Public Const itmBORROWER_DIV_NM As String = "BORROWER_DIV_NM"
    Public Const itmBORROWER_DIV_RNM As String = "BORROWER_DIV_RNM"
    Public Const itmBORROWER_DIV_DSPORDER As String = "BORROWER_DIV_DSPORDER"
    ''' <summary>
    ''' BORROWER_NM is the name saved on the lend row, not the staff master name; only
    ''' BORROWER_DSPORDER comes from XTM_STAFF, so a borrower entered without a staff code keeps a
    ''' name but no order.
    ''' </summary>
    Public Const itmBORROWER_CD As String = "BORROWER_CD"
    Public Const itmBORROWER_NM As String = "BORROWER_NM"
    Public Const itmBORROWER_DSPORDER As String = "BORROWER_DSPORDER"
    ''' <summary>
    ''' The taker's division is derived the same two-step way, through XTM_STAFF (alias Q) and
    ''' XTM_STAFFDIV (alias R).
    ''' </summary>
    Public Const itmTAKER_DIV_CD As String = "TAKER_DIV_CD"
    Public Const itmTAKER_DIV_NM As String = "TAKER_DIV_NM"
    Public Const itmTAKER_DIV_RNM As String = "TAKER_DIV_RNM"
    Public Const itmTAKER_DIV_DSPORDER As String = "TAKER_DIV_DSPORDER"
    ''' <summary>
    ''' Like the borrower, TAKER_NM is read from B and only the order comes from the staff master.
    ''' </summary>
    Public Const itmTAKER_CD As String = "TAKER_CD"
    Public Const itmTAKER_NM As String = "TAKER_NM"
    Public Const itmTAKER_DSPORDER As String = "TAKER_DSPORDER"
    ''' <summary>
    ''' Unlike the borrower and taker, the clerk's name comes from XTM_STAFF (alias S) rather than
    ''' from the lend row, so it is null when the code has no staff row.
    ''' </summary>
    Public Const itmLENDCLERK_CD As String = "LENDCLERK_CD"
    Public Const itmLENDCLERK_NM As String = "LENDCLERK_NM"
    Public Const itmLENDCLERK_DSPORDER As String = "LENDCLERK_DSPORDER"
    ''' <summary>
    ''' The return person's name is taken from B and only the order from XTM_STAFF (alias T).
    ''' </summary>
    Public Const itmPERSONOFBACK_CD As String = "PERSONOFBACK_CD"
    Public Const itmPERSONOFBACK_NM As String = "PERSONOFBACK_NM"
    Public Const itmPERSONOFBACK_DSPORDER As String = "PERSONOFBACK_DSPORDER"
    ''' <summary>
    ''' The return clerk's name and order both come from XTM_STAFF (alias U).
    ''' </summary>
    Public Const itmBACKCLERK_CD As String = "BACKCLERK_CD"
    Public Const itmBACKCLERK_NM As String = "BACKCLERK_NM"
    Public Const itmBACKCLERK_DSPORDER As String = "BACKCLERK_DSPORDER"
    Public Const itmLEND_REMARKS As String = "LEND_REMARKS"

    Public Const itmLENDCMB1 As String = "LENDCMB1"
    Public Const itmLENDCMB1_NM As String = "LENDCMB1_NM"
    Public Const itmLENDCMB1_RNM As String = "LENDCMB1_RNM"
    Public Const itmLENDCMB1_DSPORDER As String = "LENDCMB1_DSPORDER"
    Public Const itmLENDCMB2 As String = "LENDCMB2"
    Public Const itmLENDCMB2_NM As String = "LENDCMB2_NM"
    Public Const itmLENDCMB2_RNM As String = "LENDCMB2_RNM"
    Public Const itmLENDCMB2_DSPORDER As String = "LENDCMB2_DSPORDER"
    ''' <summary>
    ''' Lend text and check values come from B as stored, with no lookup.
    ''' </summary>
    Public Const itmLENDTEXT1 As String = "LENDTEXT1"
    Public Const itmLENDTEXT2 As String = "LENDTEXT2"
    Public Const itmLENDCHK1 As String = "LENDCHK1"
    Public Const itmLENDCHK2 As String = "LENDCHK2"

    Public Const prmJOUKEN As String = "#JOUKEN#"
    Public Const prmLendCmb1 As String = "@LENDCMB1"
    Public Const prmLendCmb2 As String = "@LENDCMB2"
    Public Const prmLendCmb3 As String = "@LENDCMB3"
    Public Const prmLendCmb4 As String = "@LENDCMB4"
    Public Const prmDivText As String = "@DivText"
    Public Const prmDivText_Date As String = "@DivTextDate"
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"
    ''' <summary>
    ''' Matches the alias of COUNT(*) in the three count queries.
    ''' </summary>
    Public Const itmCNT As String = "CNT"
    ''' <summary>
    ''' Bound to the SELECTED column of every display row; the count queries do not reference it.
    ''' </summary>
    Public Const prmCHK As String = "@CHK"

    ''検索条件なしWHERE条件（用検索結果（ラベル）)
    Public Const sqlSelMain_New As String = "" _
                                          & "SELECT @CHK AS SELECTED, A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO,D.BYOREKI_NO, C.PATIENT_KNM,C.PATIENT_NM,C.PREVIOUS1_NM,C.PREVIOUS1_KNM,C.PREVIOUS2_NM,C.PREVIOUS2_KNM,C.GENDER_CD,E.GENDER_NM, " _
                                          & "CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT, CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST, CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT, CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, C.REMARKS AS PATIENT_REMARKS, " _
                                          & "F.MNGITEM_NM,F.MNGITEM_RNM,F.DSPORDER AS MNG_DSPORDER, F.COLOR_CD_R AS MNG_COLOR_CD_R,F.COLOR_CD_G AS MNG_COLOR_CD_G,F.COLOR_CD_B AS MNG_COLOR_CD_B, " _
                                          & "D.DIV1_CD, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER, " _
                                          & "D.DIV2_CD, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER, " _
                                          & "CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2, CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT, CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT, D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER, " _
                                          & "D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER, G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R, G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G, G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B, " _
                                          & "D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER, " _
                                          & "D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER, " _
                                          & "D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER, D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER, " _
                                          & "D.MNGITEMTEXT1,D.MNGITEMTEXT2, D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS, B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER, B.LCT_CD,B.LCT_NM,L.DSPORDER AS LCT_DSPORDER, " _
                                          & "CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT, CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT, CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT, CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT, " _
                                          & "P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM, P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER, " _
                                          & "B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER, " _
                                          & "R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM, R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER, " _
                                          & "B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER, " _
                                          & "B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER, " _
                                          & "B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER, " _
                                          & "B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS, " _
                                          & "B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER, B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER, B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2, " _
                                          & "DIV1TITLE,DIV1TITLE_RNM, DIV2TITLE,DIV2TITLE_RNM, DATE1TITLE,DATE1TITLE_RNM, DATE2TITLE,DATE2TITLE_RNM, F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM, F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM, F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM, F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM, " _
                                          & "F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " _
                                          & " F.BYOREKITITLE,F.BYOREKITITLE_RNM, F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1, F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1, F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1, F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1 " _
                                          & "" _
                                          & "FROM ( " _
                                          & "    SELECT " _
                                          & "    B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO, MAX(B.LENDSERIAL_NO) LENDSERIAL_NO " _
                                          & "    FROM ( " _
                                          & "        SELECT " _
                                          & "            USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                          & "        FROM LTT_RESULT_INFO " _
                                          & "        WHERE USER_CD=@USER_CD " _
                                          & "        AND SEARCH_NO=@SEARCH_NO " _
                                          & "        GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                          & "    ) A " _
                                          & "    INNER JOIN  " _
                                          & "    LTI_LENDINFO B ON A.PATIENT_NO=B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO " _
                                          & "    GROUP BY B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO " _
                                          & ") A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO AND A.LENDSERIAL_NO=B.LENDSERIAL_NO LEFT JOIN XTI_BASICINFO C       ON A.PATIENT_NO     =C.PATIENT_NO LEFT JOIN LTI_MNGITEMINFO D      ON B.PATIENT_NO     =D.PATIENT_NO AND B.MNGITEM_CD=D.MNGITEM_CD AND B.SERIAL_NO=D.SERIAL_NO LEFT JOIN XTM_GENDER E           ON C.GENDER_CD      =E.GENDER_CD LEFT JOIN LTM_MNGITEM F          ON A.MNGITEM_CD     =F.MNGITEM_CD LEFT JOIN LTM_MNGITEMMNGSTATUS G ON D.MNGITEM_CD     =G.MNGITEM_CD AND D.MNGSTATUS_CD=G.MNGSTATUS_CD LEFT JOIN LTM_MNGITEMKEEPLCT H   ON D.MNGITEM_CD     =H.MNGITEM_CD AND D.KEEPLCT_CD  =H.KEEPLCT_CD LEFT JOIN LTM_DIV1 I             ON D.MNGITEM_CD     =I.MNGITEM_CD AND D.DIV1_CD     =I.DIV1_CD LEFT JOIN LTM_DIV2 J             ON D.MNGITEM_CD     =J.MNGITEM_CD AND D.DIV2_CD     =J.DIV2_CD LEFT JOIN LTM_LENDAIM K          ON B.LENDAIM_CD     =K.LENDAIM_CD LEFT JOIN LTM_MNGITEMLCT L       ON B.LCT_CD         =L.LCT_CD LEFT JOIN XTM_STAFF M            ON D.RECIPIENT_CD   =M.STAFF_CD LEFT JOIN XTM_STAFF N            ON D.DOCTOR_CD      =N.STAFF_CD LEFT JOIN XTM_STAFF O            ON B.BORROWER_CD    =O.STAFF_CD LEFT JOIN XTM_STAFFDIV P         ON O.STAFFDIV_CD    =P.STAFFDIV_CD LEFT JOIN XTM_STAFF Q            ON B.TAKER_CD       =Q.STAFF_CD LEFT JOIN XTM_STAFFDIV R         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD LEFT JOIN XTM_STAFF S            ON B.LENDCLERK_CD   =S.STAFF_CD LEFT JOIN XTM_STAFF T            ON B.PERSONOFBACK_CD=T.STAFF_CD LEFT JOIN XTM_STAFF U            ON B.BACKCLERK_CD   =U.STAFF_CD LEFT JOIN LTM_LENDCMB V          ON D.MNGITEM_CD     =V.MNGITEM_CD AND V.DIV_CD=@LENDCMB1 AND D.MNGITEMCMB1=V.CMB_CD LEFT JOIN LTM_LENDCMB W          ON D.MNGITEM_CD     =W.MNGITEM_CD AND W.DIV_CD=@LENDCMB2 AND D.MNGITEMCMB2=W.CMB_CD LEFT JOIN LTM_LENDCMB X          ON X.MNGITEM_CD     ='XX'         AND X.DIV_CD=@LENDCMB3 AND B.LENDCMB1=X.CMB_CD LEFT JOIN LTM_LENDCMB Y          ON Y.MNGITEM_CD     ='XX'         AND Y.DIV_CD=@LENDCMB4 AND B.LENDCMB2=Y.CMB_CD" _
                                          & " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO"

    ''検索条件なしWHERE条件（用検索結果件数取得）
    Public Const sqlSelMain_New_Cnt As String = " " _
                                              & "SELECT COUNT(*) AS CNT " _
                                              & "FROM ( " _
                                              & "    SELECT " _
                                              & "    B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO, MAX(B.LENDSERIAL_NO) LENDSERIAL_NO " _
                                              & "    FROM ( " _
                                              & "        SELECT " _
                                              & "            USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                              & "        FROM LTT_RESULT_INFO " _
                                              & "        WHERE USER_CD=@USER_CD " _
                                              & "        AND SEARCH_NO=@SEARCH_NO " _
                                              & "        GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                              & "    ) A " _
                                              & "    INNER JOIN  " _
                                              & "    LTI_LENDINFO B ON A.PATIENT_NO=B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO " _
                                              & "    GROUP BY B.PATIENT_NO, B.MNGITEM_CD, B.SERIAL_NO " _
                                              & ") A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO AND A.LENDSERIAL_NO=B.LENDSERIAL_NO"

    ''検索条件すべて用 
    Public Const sqlSelMain_All As String = " " _
                                          & "SELECT @CHK AS SELECTED, A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,B.LENDSERIAL_NO,D.BYOREKI_NO, C.PATIENT_KNM,C.PATIENT_NM,C.PREVIOUS1_NM,C.PREVIOUS1_KNM,C.PREVIOUS2_NM,C.PREVIOUS2_KNM,C.GENDER_CD,E.GENDER_NM, " _
                                          & "CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT, CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST, CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT, CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, C.REMARKS AS PATIENT_REMARKS, " _
                                          & "F.MNGITEM_NM,F.MNGITEM_RNM,F.DSPORDER AS MNG_DSPORDER, F.COLOR_CD_R AS MNG_COLOR_CD_R,F.COLOR_CD_G AS MNG_COLOR_CD_G,F.COLOR_CD_B AS MNG_COLOR_CD_B, " _
                                          & "D.DIV1_CD, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM, " _
                                          & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER, " _
                                          & "D.DIV2_CD, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM, " _
                                          & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER, " _
                                          & "CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2, CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT, CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT, D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER, " _
                                          & "D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER, G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R, G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G, G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B, " _
                                          & "D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER, " _
                                          & "D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER, " _
                                          & "D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER, D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER, " _
                                          & "D.MNGITEMTEXT1,D.MNGITEMTEXT2, D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS, B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER, B.LCT_CD,B.LCT_NM,L.DSPORDER AS LCT_DSPORDER, " _
                                          & "CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT, CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT, CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT, CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT, " _
                                          & "P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM, P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER, " _
                                          & "B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER, " _
                                          & "R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM, R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER, " _
                                          & "B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER, " _
                                          & "B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER, " _
                                          & "B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER, " _
                                          & "B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS, " _
                                          & "B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER, " _
                                          & "B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER, " _
                                          & "B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2, DIV1TITLE,DIV1TITLE_RNM, DIV2TITLE,DIV2TITLE_RNM, DATE1TITLE,DATE1TITLE_RNM, " _
                                          & "DATE2TITLE,DATE2TITLE_RNM, F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM, F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM, F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM, F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM, " _
                                          & "F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " _
                                          & " F.BYOREKITITLE,F.BYOREKITITLE_RNM, " _
                                          & "F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1, " _
                                          & "F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1, " _
                                          & "F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1, " _
                                          & "F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1 " _
                                          & "FROM ( " _
                                          & "    SELECT " _
                                          & "        PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                          & "    FROM LTT_RESULT_INFO " _
                                          & "    WHERE USER_CD=@USER_CD " _
                                          & "    AND SEARCH_NO=@SEARCH_NO " _
                                          & "    GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                          & ") A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO LEFT JOIN XTI_BASICINFO C        ON A.PATIENT_NO     =C.PATIENT_NO LEFT JOIN LTI_MNGITEMINFO D      ON B.PATIENT_NO     =D.PATIENT_NO AND B.MNGITEM_CD=D.MNGITEM_CD AND B.SERIAL_NO=D.SERIAL_NO LEFT JOIN XTM_GENDER E           ON C.GENDER_CD      =E.GENDER_CD LEFT JOIN LTM_MNGITEM F          ON A.MNGITEM_CD     =F.MNGITEM_CD LEFT JOIN LTM_MNGITEMMNGSTATUS G ON D.MNGITEM_CD     =G.MNGITEM_CD AND D.MNGSTATUS_CD=G.MNGSTATUS_CD LEFT JOIN LTM_MNGITEMKEEPLCT H   ON D.MNGITEM_CD     =H.MNGITEM_CD AND D.KEEPLCT_CD  =H.KEEPLCT_CD LEFT JOIN LTM_DIV1 I             ON D.MNGITEM_CD     =I.MNGITEM_CD AND D.DIV1_CD     =I.DIV1_CD LEFT JOIN LTM_DIV2 J             ON D.MNGITEM_CD     =J.MNGITEM_CD AND D.DIV2_CD     =J.DIV2_CD LEFT JOIN LTM_LENDAIM K          ON B.LENDAIM_CD     =K.LENDAIM_CD LEFT JOIN LTM_MNGITEMLCT L       ON B.LCT_CD         =L.LCT_CD LEFT JOIN XTM_STAFF M            ON D.RECIPIENT_CD   =M.STAFF_CD LEFT JOIN XTM_STAFF N            ON D.DOCTOR_CD      =N.STAFF_CD LEFT JOIN XTM_STAFF O            ON B.BORROWER_CD    =O.STAFF_CD LEFT JOIN XTM_STAFFDIV P         ON O.STAFFDIV_CD    =P.STAFFDIV_CD LEFT JOIN XTM_STAFF Q            ON B.TAKER_CD       =Q.STAFF_CD LEFT JOIN XTM_STAFFDIV R         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD LEFT JOIN XTM_STAFF S            ON B.LENDCLERK_CD   =S.STAFF_CD LEFT JOIN XTM_STAFF T            ON B.PERSONOFBACK_CD=T.STAFF_CD LEFT JOIN XTM_STAFF U            ON B.BACKCLERK_CD   =U.STAFF_CD LEFT JOIN LTM_LENDCMB V          ON D.MNGITEM_CD     =V.MNGITEM_CD AND V.DIV_CD=@LENDCMB1 AND D.MNGITEMCMB1=V.CMB_CD LEFT JOIN LTM_LENDCMB W          ON D.MNGITEM_CD     =W.MNGITEM_CD AND W.DIV_CD=@LENDCMB2 AND D.MNGITEMCMB2=W.CMB_CD LEFT JOIN LTM_LENDCMB X          ON X.MNGITEM_CD     ='XX'         AND X.DIV_CD=@LENDCMB3 AND B.LENDCMB1=X.CMB_CD LEFT JOIN LTM_LENDCMB Y          ON Y.MNGITEM_CD     ='XX'         AND Y.DIV_CD=@LENDCMB4 AND B.LENDCMB2=Y.CMB_CD" _
                                          & " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,B.LENDSERIAL_NO"

    ''' <summary>
    ''' Counts one row per lend record of each distinct item in the saved result, using the same
    ''' grouped subquery and inner join as sqlSelMain_All. It omits the left joins, so its number
    ''' matches the display query only while each of those lookups finds at most one row; an item
    ''' with lend serials 1, 2 and 3 counts as 3.
    ''' </summary>
    Public Const sqlSelMain_All_Cnt As String = " " _
                                      & "SELECT COUNT(*) AS CNT " _
                                      & "FROM ( " _
                                      & "    SELECT " _
                                      & "        PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                      & "    FROM LTT_RESULT_INFO " _
                                      & "    WHERE USER_CD=@USER_CD " _
                                      & "    AND SEARCH_NO=@SEARCH_NO " _
                                      & "    GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " _
                                      & ") A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO"

    ''検索条件確定条件用
    Public Const sqlSelMain_Confidion As String = " " _
                                      & "SELECT @CHK AS SELECTED, A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO,D.BYOREKI_NO, C.PATIENT_KNM,C.PATIENT_NM,C.PREVIOUS1_NM,C.PREVIOUS1_KNM,C.PREVIOUS2_NM,C.PREVIOUS2_KNM,C.GENDER_CD,E.GENDER_NM, " _
                                      & "CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT, CONVERT(VARCHAR,C.BIRTH_DT, 111) AS BIRTH_DT_WST, CONVERT(VARCHAR,C.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, CONVERT(VARCHAR,C.LASTHSPVST_DT,111) AS LASTHSPVST_DT, CONVERT(VARCHAR,C.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, C.REMARKS AS PATIENT_REMARKS, " _
                                      & "F.MNGITEM_NM,F.MNGITEM_RNM,F.DSPORDER AS MNG_DSPORDER, F.COLOR_CD_R AS MNG_COLOR_CD_R,F.COLOR_CD_G AS MNG_COLOR_CD_G,F.COLOR_CD_B AS MNG_COLOR_CD_B, " _
                                      & "D.DIV1_CD, " _
                                      & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_NM END DIV1_NM, " _
                                      & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN D.DIV1_CD ELSE I.DIV1_RNM END DIV1_RNM, " _
                                      & "CASE WHEN F.DIV1TEXT_FLG = @DivText OR F.DIV1TEXT_FLG = @DivTextDate THEN NULL ELSE I.DSPORDER END DIV1_DSPORDER, " _
                                      & "D.DIV2_CD, " _
                                      & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_NM END DIV2_NM, " _
                                      & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN D.DIV2_CD ELSE J.DIV2_RNM END DIV2_RNM, " _
                                      & "CASE WHEN F.DIV2TEXT_FLG = @DivText OR F.DIV2TEXT_FLG = @DivTextDate THEN NULL ELSE J.DSPORDER END DIV2_DSPORDER, " _
                                      & "CONVERT(VARCHAR,D.DATE1,111) DATE1,CONVERT(VARCHAR,D.DATE2,111) DATE2, CONVERT(VARCHAR,D.FIRSTRECEIVING_DT,111) FIRSTRECEIVING_DT, CONVERT(VARCHAR,D.LASTRECEIVING_DT,111) LASTRECEIVING_DT, D.RECIPIENT_CD,M.STAFF_NM AS RECIPIENT_NM,M.DSPORDER AS RECIPIENT_DSPORDER, " _
                                      & "D.MNGSTATUS_CD,G.MNGSTATUS_NM,G.MNGSTATUS_RNM,G.DSPORDER AS MNGSTATUS_DSPORDER, G.COLOR_CD_R AS MNGSTATUS_COLOR_CD_R, G.COLOR_CD_G AS MNGSTATUS_COLOR_CD_G, G.COLOR_CD_B AS MNGSTATUS_COLOR_CD_B, " _
                                      & "D.KEEPLCT_CD,H.KEEPLCT_NM,H.KEEPLCT_RNM,H.DSPORDER AS KEEPLCT_DSPORDER, " _
                                      & "D.DOCTOR_CD,N.STAFF_NM AS DOCTOR_NM,N.DSPORDER AS DOCTOR_DSPORDER, " _
                                      & "D.MNGITEMCMB1,V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER, D.MNGITEMCMB2,W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER, " _
                                      & "D.MNGITEMTEXT1,D.MNGITEMTEXT2, D.MNGITEMCHK1,D.MNGITEMCHK2,D.MNGITEMCHK3,D.MNGITEMCHK4,D.REMARKS AS MNG_REMARKS, B.SLIP_CD,B.LENDAIM_CD,K.LENDAIM_NM,K.LENDAIM_RNM,K.DSPORDER AS LENDAIM_DSPORDER, B.LCT_CD,B.LCT_NM,L.DSPORDER AS LCT_DSPORDER, " _
                                      & "CONVERT(VARCHAR,B.ISSUE_DT,111) AS ISSUE_DT, CONVERT(VARCHAR,B.EXPECTBACK_DT,111) AS EXPECTBACK_DT, CONVERT(VARCHAR,B.URGEDBACK_DT,111) AS URGEDBACK_DT, CONVERT(VARCHAR,B.BACK_DT,111) AS BACK_DT, " _
                                      & "P.STAFFDIV_CD AS BORROWER_DIV_CD,P.STAFFDIV_NM AS BORROWER_DIV_NM, P.STAFFDIV_RNM AS BORROWER_DIV_RNM,P.DSPORDER AS BORROWER_DIV_DSPORDER, " _
                                      & "B.BORROWER_CD,B.BORROWER_NM,O.DSPORDER AS BORROWER_DSPORDER, " _
                                      & "R.STAFFDIV_CD AS TAKER_DIV_CD,R.STAFFDIV_NM AS TAKER_DIV_NM, R.STAFFDIV_RNM AS TAKER_DIV_RNM,R.DSPORDER AS TAKER_DIV_DSPORDER, " _
                                      & "B.TAKER_CD,B.TAKER_NM,Q.DSPORDER AS TAKER_DSPORDER, " _
                                      & "B.LENDCLERK_CD,S.STAFF_NM AS LENDCLERK_NM,S.DSPORDER AS LENDCLERK_DSPORDER, " _
                                      & "B.PERSONOFBACK_CD,B.PERSONOFBACK_NM,T.DSPORDER AS PERSONOFBACK_DSPORDER, " _
                                      & "B.BACKCLERK_CD,U.STAFF_NM AS BACKCLERK_NM,U.DSPORDER AS BACKCLERK_DSPORDER,B.REMARKS AS LEND_REMARKS, " _
                                      & "B.LENDCMB1,X.CMBCNT_NM AS LENDCMB1_NM,X.CMBCNT_RNM AS LENDCMB1_RNM,X.DSPORDER AS LENDCMB1_DSPORDER, " _
                                      & "B.LENDCMB2,Y.CMBCNT_NM AS LENDCMB2_NM,Y.CMBCNT_RNM AS LENDCMB2_RNM,Y.DSPORDER AS LENDCMB2_DSPORDER, " _
                                      & "B.LENDTEXT1,B.LENDTEXT2,B.LENDCHK1,B.LENDCHK2, " _
                                      & "DIV1TITLE,DIV1TITLE_RNM, DIV2TITLE,DIV2TITLE_RNM, DATE1TITLE,DATE1TITLE_RNM, DATE2TITLE,DATE2TITLE_RNM, F.MNGITEMCMB1TITLE,F.MNGITEMCMB1TITLE_RNM, " _
                                      & "F.MNGITEMCMB2TITLE,F.MNGITEMCMB2TITLE_RNM, F.MNGITEMTEXT1TITLE,F.MNGITEMTEXT1TITLE_RNM, F.MNGITEMTEXT2TITLE,F.MNGITEMTEXT2TITLE_RNM, F.MNGITEMTEXT3TITLE,F.MNGITEMTEXT3TITLE_RNM, " _
                                      & " F.BYOREKITITLE,F.BYOREKITITLE_RNM, " _
                                      & "F.MNGITEMCHK1TITLE,F.MNGITEMCHK1TITLE_RNM,F.MNGITEMCHK1TITLE1, " _
                                      & "F.MNGITEMCHK2TITLE,F.MNGITEMCHK2TITLE_RNM,F.MNGITEMCHK2TITLE1, " _
                                      & "F.MNGITEMCHK3TITLE,F.MNGITEMCHK3TITLE_RNM,F.MNGITEMCHK3TITLE1, " _
                                      & "F.MNGITEMCHK4TITLE,F.MNGITEMCHK4TITLE_RNM,F.MNGITEMCHK4TITLE1 " _
                                      & "FROM ( " _
                                      & "    SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " _
                                      & "    FROM LTT_RESULT_INFO " _
                                      & "    WHERE USER_CD=@USER_CD " _
                                      & "    AND SEARCH_NO=@SEARCH_NO " _
                                      & ")A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO AND A.LENDSERIAL_NO = B.LENDSERIAL_NO LEFT JOIN XTI_BASICINFO C       ON A.PATIENT_NO     =C.PATIENT_NO LEFT JOIN LTI_MNGITEMINFO D      ON B.PATIENT_NO     =D.PATIENT_NO AND B.MNGITEM_CD=D.MNGITEM_CD AND B.SERIAL_NO=D.SERIAL_NO LEFT JOIN XTM_GENDER E           ON C.GENDER_CD      =E.GENDER_CD LEFT JOIN LTM_MNGITEM F          ON A.MNGITEM_CD     =F.MNGITEM_CD LEFT JOIN LTM_MNGITEMMNGSTATUS G ON D.MNGITEM_CD     =G.MNGITEM_CD AND D.MNGSTATUS_CD=G.MNGSTATUS_CD LEFT JOIN LTM_MNGITEMKEEPLCT H   ON D.MNGITEM_CD     =H.MNGITEM_CD AND D.KEEPLCT_CD  =H.KEEPLCT_CD LEFT JOIN LTM_DIV1 I             ON D.MNGITEM_CD     =I.MNGITEM_CD AND D.DIV1_CD     =I.DIV1_CD LEFT JOIN LTM_DIV2 J             ON D.MNGITEM_CD     =J.MNGITEM_CD AND D.DIV2_CD     =J.DIV2_CD LEFT JOIN LTM_LENDAIM K          ON B.LENDAIM_CD     =K.LENDAIM_CD LEFT JOIN LTM_MNGITEMLCT L       ON B.LCT_CD         =L.LCT_CD LEFT JOIN XTM_STAFF M            ON D.RECIPIENT_CD   =M.STAFF_CD LEFT JOIN XTM_STAFF N            ON D.DOCTOR_CD      =N.STAFF_CD LEFT JOIN XTM_STAFF O            ON B.BORROWER_CD    =O.STAFF_CD LEFT JOIN XTM_STAFFDIV P         ON O.STAFFDIV_CD    =P.STAFFDIV_CD LEFT JOIN XTM_STAFF Q            ON B.TAKER_CD       =Q.STAFF_CD LEFT JOIN XTM_STAFFDIV R         ON Q.STAFFDIV_CD    =R.STAFFDIV_CD LEFT JOIN XTM_STAFF S            ON B.LENDCLERK_CD   =S.STAFF_CD LEFT JOIN XTM_STAFF T            ON B.PERSONOFBACK_CD=T.STAFF_CD LEFT JOIN XTM_STAFF U            ON B.BACKCLERK_CD   =U.STAFF_CD LEFT JOIN LTM_LENDCMB V          ON D.MNGITEM_CD     =V.MNGITEM_CD AND V.DIV_CD=@LENDCMB1 AND D.MNGITEMCMB1=V.CMB_CD LEFT JOIN LTM_LENDCMB W          ON D.MNGITEM_CD     =W.MNGITEM_CD AND W.DIV_CD=@LENDCMB2 AND D.MNGITEMCMB2=W.CMB_CD LEFT JOIN LTM_LENDCMB X          ON X.MNGITEM_CD     ='XX'         AND X.DIV_CD=@LENDCMB3 AND B.LENDCMB1=X.CMB_CD LEFT JOIN LTM_LENDCMB Y          ON Y.MNGITEM_CD     ='XX'         AND Y.DIV_CD=@LENDCMB4 AND B.LENDCMB2=Y.CMB_CD" _
                                      & " ORDER BY A.PATIENT_NO,A.MNGITEM_CD,A.SERIAL_NO,A.LENDSERIAL_NO"

    ''' <summary>
    ''' Counts the saved result rows that match a lend row on all four key columns, as
    ''' sqlSelMain_Confidion does. The result rows are not grouped here, so a key stored twice in
    ''' LTT_RESULT_INFO is counted twice, just as it is returned twice by the display query.
    ''' </summary>
    Public Const sqlSelMain_Confidion_Cnt As String = " " _
                                      & "SELECT COUNT(*) AS CNT " _
                                      & "FROM ( " _
                                      & "    SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " _
                                      & "    FROM LTT_RESULT_INFO " _
                                      & "    WHERE USER_CD=@USER_CD " _
                                      & "    AND SEARCH_NO=@SEARCH_NO " _
                                      & ")A INNER JOIN LTI_LENDINFO B        ON A.PATIENT_NO     =B.PATIENT_NO AND A.MNGITEM_CD=B.MNGITEM_CD AND A.SERIAL_NO=B.SERIAL_NO AND A.LENDSERIAL_NO = B.LENDSERIAL_NO"

    ''検索結果テーブルデータ取得
    Public Const sqlSelChkConfidion As String = "" _
                                          & "SELECT USER_CD, SEARCH_NO, SERIAL_NO, TABLE_CD, SQL_SNT, SQL_CNT, LASTUPDUSER_CD, LASTUPD_DT " _
                                          & "FROM LTT_SEARCH_CNT_INFO " _
                                          & "WHERE USER_CD=@USER_CD AND SEARCH_NO=@SEARCH_NO AND TABLE_CD=3"

#End Region

End Class
