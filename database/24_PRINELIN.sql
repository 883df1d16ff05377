-- ============================================================================
-- 24_PRINELIN.sql  009_PRINELIN (product 9 登録／貸出・督促): menu functions
--
-- Product 9 takes FNC_NO 161-180 (ENABLED_FLG bit FNC_NO - 1). The menu opens
-- PRINELIN.PRINELIN010F010 (登録／貸出), PRINELIN010F050 (明細一覧, reference mode:
-- it asks for the patient first), PRINELIN020F010 (返却督促) and PRINELIN010F120
-- (貸出準備一覧). The other screens are opened from these: 検索 F020 (詳細条件),
-- 分冊登録 F030 (from F050), 明細情報 F060 / 貸出履歴 F070 / 貸出情報 F080,
-- エラー一覧 F100, 保持項目選択 F110, 貸出準備明細 F130 (from F120) and
-- 入退院・科歴一覧 F140 (明細一括作成), so they have no row here.
-- Print settings: 13_output.sql (PRINELIN010E010-E061, PRINELIN020E010) and
-- 14_report.sql (PRINELIN010R010-R061, PRINELIN020R010).
-- ============================================================================

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (161, 'PRINELIN010F010', N'登録／貸出', 9, 'PRINELIN', 0, 1, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (162, 'PRINELIN010F050', N'明細一覧', 9, 'PRINELIN', 0, 2, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (163, 'PRINELIN020F010', N'返却督促', 9, 'PRINELIN', 0, 3, 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTM_FUNCTION (FNC_NO, FNC_CD, FNC_NM, PRD_NO, DLL_CD, ICON_ID, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES (164, 'PRINELIN010F120', N'貸出準備一覧', 9, 'PRINELIN', 0, 4, 'ADMIN', '2026-01-01T00:00:00')
GO
