-- ============================================================================
-- 20_LMS.sql  010_LMS (product 10 マスタ保守): menu functions and print settings
--
-- Product 10 takes FNC_NO 181-200 (ENABLED_FLG10 bit FNC_NO - 181). The menu
-- opens LMS.LMS010F010 (マスタ保守), whose buttons open the other master screens
-- (they need it as their owner), and the three screens that have no button
-- there: LMS020F020 管理物グループ, LMS080F020 区分１グループ, LMS080F030 区分２グループ.
-- The print settings of the other LMS master lists are in 14_report.sql; the two
-- below belong to LMS030F010 and LMS050F010 (XSP.clsReportMastFunc LMS030R010 /
-- LMS050R010, report file template/LMS.mdb).
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (181, 'LMS010F010', N'マスタ保守', 10, 'LMS', 0, 1, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (182, 'LMS020F020', N'管理物グループ', 10, 'LMS', 0, 2, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (183, 'LMS080F020', N'区分１グループ', 10, 'LMS', 0, 3, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (184, 'LMS080F030', N'区分２グループ', 10, 'LMS', 0, 4, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_PRINTSETTING_ACCESS (SCREEN_CD, PRT_ID, FILE_NM, REPORT_NM, NUMBERPRINTED, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('LMS030F010', 'LMS030R010', N'LMS.mdb', N'LMS030R010', 1, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_PRINTSETTING_ACCESS (SCREEN_CD, PRT_ID, FILE_NM, REPORT_NM, NUMBERPRINTED, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('LMS050F010', 'LMS050R010', N'LMS.mdb', N'LMS050R010', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
