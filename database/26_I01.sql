-- ============================================================================
-- 26_I01.sql  008_I01 (日立履歴参照): sample history for examples/I01History
--
-- I01.I01010F010 has no menu row: another program opens it as the owner with
-- (patient, managed item, serial, patient record). KARTE_HST_ALL is the history
-- taken over from the former Hitachi system; these rows are a small sample of
-- that take-over for two sample patients, so the example has something to show:
--   9010000001 item 000 serial 1 (DIV1 81): serials 1 and 2 (DIV1 81/82, same
--     MNGITEMTEXT1 and BYOREKI_NO) are shown together; serial 3 (DIV1 10) and
--     serial 4 (other BYOREKI_NO) are not; one row of serial 2 is deleted (削除区分 1).
--   9010000002 item 000 serial 1: the history shown after changing the patient.
-- ============================================================================

INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000001', N'日立　太郎', N'ﾋﾀﾁ ﾀﾛｳ', '1', '1950-04-01T00:00:00', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000002', N'日立　次郎', N'ﾋﾀﾁ ｼﾞﾛｳ', '1', '1953-08-15T00:00:00', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, MNGITEMTEXT1, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000001', '000', 1, 'H0001', '81', 'A', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, MNGITEMTEXT1, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000001', '000', 2, 'H0001', '82', 'A', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, MNGITEMTEXT1, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000001', '000', 3, 'H0001', '10', 'A', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, MNGITEMTEXT1, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000001', '000', 4, 'H0002', '83', 'A', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, MNGITEMTEXT1, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('9010000002', '000', 1, 'H0101', '81', 'A', 'ADMIN', '2026-01-01T00:00:00')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 1, '9010000001', '1', '1', '01', '1', 'K00011', '1', '01', N'日立　医師', '01', '1', '01', '19980401', N'中央書庫', '0', 'HITACHI', '19980401', '093000', '19980401', '170000', NULL, '1', N'カルテ', N'内科', N'貸出', N'診療', N'日立　医師', N'内科', N'内科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 1, '9010000001', '2', '1', '01', '1', 'K00011', '2', '01', N'日立　医師', '01', '1', '01', '19980410', N'中央書庫', '0', 'HITACHI', '19980410', '093000', '19980410', '170000', NULL, '2', N'カルテ', N'内科', N'返却', N'診療', N'日立　医師', N'内科', N'内科外来', N'入院', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 1, '9010000001', '9', '1', '02', '1', 'K00011', '1', '02', N'日立　医師', '01', '1', '02', '20010305', N'中央書庫', '0', 'HITACHI', '20010305', '093000', '20010305', '170000', NULL, '1', N'カルテ', N'外科', N'貸出', N'診療', N'日立　医師', N'外科', N'外科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 1, '9010000001', '10', '1', '02', '1', 'K00011', '2', '02', N'日立　医師', '01', '1', '02', '20010312', N'中央書庫', '0', 'HITACHI', '20010312', '093000', '20010312', '170000', NULL, '1', N'カルテ', N'外科', N'返却', N'診療', N'日立　医師', N'外科', N'外科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 2, '9010000001', '1', '1', '02', '1', 'K00012', '1', '02', N'日立　医師', '01', '1', '02', '19990720', N'中央書庫', '0', 'HITACHI', '19990720', '093000', '19990720', '170000', NULL, '2', N'カルテ', N'外科', N'貸出', N'診療', N'日立　医師', N'外科', N'外科外来', N'入院', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 2, '9010000001', '2', '1', '02', '1', 'K00012', '2', '02', N'日立　医師', '01', '1', '02', '19990721', N'中央書庫', '1', 'HITACHI', '19990721', '093000', '19990721', '170000', NULL, '2', N'カルテ', N'外科', N'返却', N'診療', N'日立　医師', N'外科', N'外科外来', N'入院', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 3, '9010000001', '1', '1', '10', '1', 'K00013', '1', '10', N'日立　医師', '01', '1', '10', '20000105', N'中央書庫', '0', 'HITACHI', '20000105', '093000', '20000105', '170000', NULL, '1', N'カルテ', N'眼科', N'貸出', N'診療', N'日立　医師', N'眼科', N'眼科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000001', '000', 4, '9010000001', '1', '1', '03', '1', 'K00014', '1', '03', N'日立　医師', '01', '1', '03', '20020909', N'中央書庫', '0', 'HITACHI', '20020909', '093000', '20020909', '170000', NULL, '1', N'カルテ', N'整形外科', N'貸出', N'診療', N'日立　医師', N'整形外科', N'整形外科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000002', '000', 1, '9010000002', '1', '1', '01', '1', 'K00021', '1', '01', N'日立　医師', '01', '1', '01', '19970202', N'中央書庫', '0', 'HITACHI', '19970202', '093000', '19970202', '170000', NULL, '1', N'カルテ', N'内科', N'貸出', N'診療', N'日立　医師', N'内科', N'内科外来', N'外来', N'日立　管理')
GO

INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 選択区分, 診療科コード, 区分, カルテ番号, 状態, 貸出先診療科コード, 貸出先医師, 目的コード, 貸出先区分, 貸出先コード, 入出庫日, 入庫場所, 削除区分, 更新者ID, 作成日, 作成時間, 更新日, 更新時間, 退院日, 入外区分, H_選択区分, H_診療科, H_状態, H_目的, H_貸出先医師, H_貸出先診療科, H_貸出先, H_入外区分, H_更新者)
VALUES ('9010000002', '000', 1, '9010000002', '2', '1', '01', '1', 'K00021', '2', '01', N'日立　医師', '01', '1', '01', '19970214', N'中央書庫', '0', 'HITACHI', '19970214', '093000', '19970214', '170000', NULL, '1', N'カルテ', N'内科', N'返却', N'診療', N'日立　医師', N'内科', N'内科外来', N'外来', N'日立　管理')
GO
