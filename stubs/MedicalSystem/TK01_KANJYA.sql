-- 医事(会計)システムの代役: 患者マスタ TK01_KANJYA(PostgreSQL、データベース MEDICAL)。
-- 002_MedicalSystemLink の PatientInfoClient が ODBC(psqlODBC)で読む表と、見本の患者。
-- setup.sh が流す(何度流してもよい)。
CREATE TABLE IF NOT EXISTS TK01_KANJYA (
    TK01_KANJYA_NO      varchar(20)  NOT NULL PRIMARY KEY,  -- 患者番号
    TK01_KANA_NAME      varchar(60)  NULL,                  -- カナ氏名
    TK01_NAME           varchar(60)  NULL,                  -- 漢字氏名
    TK01_SEIBETSU       varchar(2)   NULL,                  -- 性別コード
    TK01_BIRTH          varchar(8)   NULL,                  -- 生年月日(yyyyMMdd)
    TK01_OLD_KANA_NAME  varchar(60)  NULL,                  -- 旧カナ氏名
    TK01_OLD_NAME       varchar(60)  NULL                   -- 旧漢字氏名
);

INSERT INTO TK01_KANJYA VALUES
    ('0000001001', 'ﾔﾏﾀﾞ ﾊﾅｺ', '山田　花子', '2', '19800102', 'ｽｽﾞｷ ﾊﾅｺ', '鈴木　花子'),
    ('0000001002', 'ﾀﾅｶ ｲﾁﾛｳ', '田中　一郎', '1', '19551231', NULL, NULL),
    ('0000001003', 'ｼﾞｭｹﾞﾑ ｼﾞｭｹﾞﾑ ｺﾞｺｳﾉｽﾘｷﾚ ｶｲｼﾞｬﾘｽｲｷﾞｮﾉ', '寿限無寿限無五劫の擦り切れ海砂利水魚の水行末雲来末', '1', '20010401', NULL, NULL)
ON CONFLICT (TK01_KANJYA_NO) DO NOTHING;
