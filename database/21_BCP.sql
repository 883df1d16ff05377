-- ============================================================================
-- 21_BCP.sql  005_BCP (product 5 バーコード印刷): menu functions
--
-- Product 5 takes FNC_NO 81-100 (ENABLED_FLG bit FNC_NO - 1). The menu opens
-- BCP.BCP010F010 (バーコードラベル印刷) and BCP.BCP020F010 (バーコード印刷(貸出管理)).
-- Their detail searches BCP010F020 / BCP020F020 are opened from the screens' 詳細検索
-- buttons (they need the screen as their owner), so they have no row here.
-- Print settings of BCP010R010 and BCP020R010/020/030 are in 14_report.sql.
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (81, 'BCP010F010', N'バーコードラベル印刷', 5, 'BCP', 3, 1, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (82, 'BCP020F010', N'バーコード印刷(貸出管理)', 5, 'BCP', 3, 2, 'ADMIN', '2026-01-01T00:00:00')
GO
