-- ============================================================================
-- 23_MAX.sql  007_MAX (product 7 補助): menu functions
--
-- Product 7 takes FNC_NO 121-140 (ENABLED_FLG7 bit FNC_NO - 121). The menu
-- opens MAX.MAX010F010 (補助), which registers its start status exclusively and
-- opens the nine check / correction screens from its buttons (MAX020F010 ...
-- MAX100F010), so those screens have no row here. Their print settings are in
-- 14_report.sql (MAX020R010-R050, MAX030R010/R020).
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (121, 'MAX010F010', N'補助', 7, 'MAX', 0, 1, 'ADMIN', '2026-01-01T00:00:00')
GO

-- Lending-item master rows the check lists join for the record status of a chart
-- (MAX020R030 reads LENDITEM_CD 6 = clsConst.Enum_Lenditem.DISEASE, MAX020R040
-- reads 7 = Enum_Lenditem.MTI_CH); UNIT_CD 3 = clsConst.Enum_LendUnit.cli (per chart).
INSERT INTO MTM_LENDITEM (LENDITEM_CD, LENDITEM_NM, LENDITEM_RNM, UNIT_CD, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('6', N'病名', N'病名', '3', 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO MTM_LENDITEM (LENDITEM_CD, LENDITEM_NM, LENDITEM_RNM, UNIT_CD, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('7', N'科歴', N'科歴', '3', 'ADMIN', '2026-01-01T00:00:00')
GO
