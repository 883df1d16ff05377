-- ============================================================================
-- 22_LST.sql  003_LST (product 3 統計): menu functions and statistics definitions
--
-- Product 3 takes FNC_NO 41-60 (ENABLED_FLG bit FNC_NO - 1). The menu opens
-- LST.LST010F010 (統計表選択); its 対象物 dialog XSP240F010 is opened from the
-- screen's button, so it has no row here.
--
-- MTM_STATISTICS_DEFINITION: the initial individual settings ("10" rows) of the
-- five report types. DEFINITION_CD = prefix & "10", prefix 80000010 … 80000050
-- for 借用者部門別・貸出目的別・貸出件数, 貸出目的別・貸出月別・貸出件数,
-- 借用者部門別・貸出月別・未返却件数, 借用者別・貸出月別・未返却件数, 業務量統計.
-- The user's saved settings are the prefix & "11" rows, written by the screen.
-- ZEROLINE_DSP / RNM_DSP: "0" なし, "1" あり. DSPORDER: 1 表示順, 2 コード順.
-- FILE_NM is the Excel template (in the template folder) of the EXCEL output.
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (41, 'LST010F010', N'統計表選択', 3, 'LST', 3, 1, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (8000001010, N'借用者部門別・貸出目的別・貸出件数', N'汎用.xls', N'データ', 1, '1', '0', 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (8000002010, N'貸出目的別・貸出月別・貸出件数', N'汎用.xls', N'データ', 1, '1', '0', 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (8000003010, N'借用者部門別・貸出月別・未返却件数', N'汎用.xls', N'データ', 1, '1', '0', 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (8000004010, N'借用者別・貸出月別・未返却件数', N'汎用.xls', N'データ', 1, '1', '0', 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (8000005010, N'業務量統計', N'汎用.xls', N'データ', 1, '1', '0', 'ADMIN', '2026-01-01T00:00:00')
GO
