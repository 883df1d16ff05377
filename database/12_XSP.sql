-- ============================================================================
-- 12_XSP.sql  BT4 application database: tables of the common framework (XSP)
--
-- Tables that only the XSP utility and table classes read and write:
--   XTM_ITMSEL_LIST        grid column layouts per screen, grid and user
--                          (clsXTM_ITMSEL_LIST; USER_CD '*' holds the default
--                          layout of a grid, any other USER_CD a user's own)
--   XTM_LEDGERSHEET_TITLE  ledger-sheet titles per screen (clsXTM_LEDGERSHEET_TITLE,
--                          edited by XSP060F010)
--   XTM_PREMISES           report header comments per screen and number
--                          (clsXTM_PREMISES)
--   XTM_COMBO              code lists that have no master of their own
--                          (clsComboCom): COMBO_ID 'REG_STATUS' registration
--                          status (MTI_CH.REG_STATUS_CD), 'ARG_STATUS' record
--                          arrangement status (MTI_LENDITM.RECORD_ARG_STATUS_CD),
--                          'KEEPLCT_n' keep locations of lending item n
--                          (MTI_LENDITM.*_KEEPLCT_CD, n = MTM_LENDITEM.LENDITEM_CD)
-- ============================================================================

CREATE TABLE dbo.XTM_ITMSEL_LIST (
    FORM_ID        varchar(40)    NOT NULL,
    GRID_ID        varchar(40)    NOT NULL,
    USER_CD        varchar(20)    NOT NULL,
    COLUMN_NM      varchar(40)    NOT NULL,
    HEADER_TEXT    nvarchar(100)  NULL,
    DSPORDER       int            NULL,
    DSP_FLG        int            NULL,
    LASTUPDUSER_CD varchar(20)    NULL,
    LASTUPD_DT     datetime       NULL,
    CONSTRAINT PK_XTM_ITMSEL_LIST PRIMARY KEY (FORM_ID, GRID_ID, USER_CD, COLUMN_NM)
)
GO

CREATE TABLE dbo.XTM_LEDGERSHEET_TITLE (
    FORM_ID        varchar(40)    NOT NULL,
    TITLESERIAL_NO int            NOT NULL,
    TITLE          nvarchar(100)  NULL,
    LASTUPDUSER_CD varchar(20)    NULL,
    LASTUPD_DT     datetime       NULL,
    CONSTRAINT PK_XTM_LEDGERSHEET_TITLE PRIMARY KEY (FORM_ID, TITLESERIAL_NO)
)
GO

CREATE TABLE dbo.XTM_PREMISES (
    FORM_ID        varchar(40)    NOT NULL,
    ID_NO          int            NOT NULL,
    COMMENT_TOP    nvarchar(200)  NULL,
    COMMENT_LEFT   nvarchar(200)  NULL,
    COMMENT_RIGHT  nvarchar(200)  NULL,
    COMMENT1       nvarchar(200)  NULL,
    COMMENT2       nvarchar(200)  NULL,
    LASTUPDUSER_CD varchar(20)    NULL,
    LASTUPD_DT     datetime       NULL,
    CONSTRAINT PK_XTM_PREMISES PRIMARY KEY (FORM_ID, ID_NO)
)
GO

CREATE TABLE dbo.XTM_COMBO (
    COMBO_ID       varchar(40)    NOT NULL,
    ITEM_CD        varchar(10)    NOT NULL,
    ITEM_NM        nvarchar(40)   NULL,
    ITEM_RNM       nvarchar(10)   NULL,
    DSPORDER       int            NULL,
    LASTUPDUSER_CD varchar(20)    NULL,
    LASTUPD_DT     datetime       NULL,
    CONSTRAINT PK_XTM_COMBO PRIMARY KEY (COMBO_ID, ITEM_CD)
)
GO

-- Registration status of a department stay
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('REG_STATUS', '0', N'未登録', N'未', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('REG_STATUS', '1', N'登録中', N'中', 2, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('REG_STATUS', '2', N'登録済', N'済', 3, 'ADMIN', '2026-01-01T00:00:00')
GO

-- Arrangement status of the medical record
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('ARG_STATUS', '0', N'未整理', N'未', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('ARG_STATUS', '1', N'整理済', N'済', 2, 'ADMIN', '2026-01-01T00:00:00')
GO

-- Keep locations of the lending items 1-5
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('KEEPLCT_1', '01', N'診療録管理室', N'管理室', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('KEEPLCT_2', '01', N'診療録管理室', N'管理室', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('KEEPLCT_3', '01', N'診療録管理室', N'管理室', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('KEEPLCT_4', '01', N'診療録管理室', N'管理室', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
INSERT INTO XTM_COMBO (COMBO_ID, ITEM_CD, ITEM_NM, ITEM_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT)
VALUES ('KEEPLCT_5', '01', N'診療録管理室', N'管理室', 1, 'ADMIN', '2026-01-01T00:00:00')
GO
