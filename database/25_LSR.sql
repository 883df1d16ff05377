-- ============================================================================
-- 25_LSR.sql  004_LSR (product 4 検索): menu functions
--
-- Product 4 takes FNC_NO 61-80 (ENABLED_FLG bit FNC_NO - 1). The menu opens
-- LSR.LSR010F010 (検索処理); the condition, list and output screens
-- (LSR010F020-F090) are opened from it with a search number, so they have no
-- row here. Their print settings are in 13_output.sql (Excel) and
-- 14_report.sql (Access).
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (61, 'LSR010F010', N'検索処理', 4, 'LSR', 0, 1, 'ADMIN', '2026-01-01T00:00:00')
GO
