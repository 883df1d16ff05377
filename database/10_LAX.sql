-- ============================================================================
-- 10_LAX.sql  001_LAX (product 1 貸出履歴): menu functions
--
-- Product 1 takes FNC_NO 1-20 (ENABLED_FLG bit FNC_NO - 1). The menu opens
-- LAX.LAX010F010 (補助); the loan-history deletion screen LAX020F010 is opened
-- from its button (it needs LAX010F010 as its owner), so it has no row here.
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (1, 'LAX010F010', N'補助', 1, 'LAX', 0, 1, 'ADMIN', '2026-01-01T00:00:00')
GO
