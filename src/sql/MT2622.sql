-- MT2622 店別予算グラフ　データベース定義（PostgreSQL）

-- システム（期首月・締日）
CREATE TABLE IF NOT EXISTS SYSTM (
    KAISYA  integer NOT NULL PRIMARY KEY,
    HAJIME  integer NOT NULL DEFAULT 1,
    SIME    integer NOT NULL DEFAULT 0
);

-- 店舗
CREATE TABLE IF NOT EXISTS TENPO (
    KAISYA  integer NOT NULL,
    TENPO   integer NOT NULL,
    TENPONM varchar(40) NOT NULL DEFAULT '',
    PRIMARY KEY (KAISYA, TENPO)
);

-- 担当者
CREATE TABLE IF NOT EXISTS TANTO (
    KAISYA  integer NOT NULL,
    TANTO   bigint  NOT NULL,
    TANTONM varchar(40) NOT NULL DEFAULT '',
    PRIMARY KEY (KAISYA, TANTO)
);

-- メッセージ
CREATE TABLE IF NOT EXISTS MSG (
    MSGNO   integer NOT NULL PRIMARY KEY,
    MSGTEXT varchar(200) NOT NULL
);
INSERT INTO MSG (MSGNO, MSGTEXT) VALUES
    (17, '入力内容に誤りがあります。確認してください。'),
    (20, 'ＰＤＦファイルを書き出せませんでした。'),
    (21, 'ＰＤＦファイルを書き出しました。'),
    (23, 'ファイル名に誤りがあります。拡張子は .PDF です。'),
    (24, '印刷中です。'),
    (25, '印刷しました。'),
    (29, 'ＰＤＦ書出しを中止しました。'),
    (35, '該当するデータがありません。'),
    (37, 'データを集計しています。'),
    (90, '画面定義ファイルが読み込めません。')
ON CONFLICT (MSGNO) DO NOTHING;

-- 日別実績：売上（URTZM）・予算（YOSAN）・仕入（SIRZM）
-- HIDUKE は yyyyMMdd、DKEI 原価、URKEI 売価
CREATE TABLE IF NOT EXISTS URTZM (
    KAISYA integer NOT NULL, TENPO integer NOT NULL, HIDUKE integer NOT NULL,
    DBNRI integer NOT NULL DEFAULT 0, BUNRI integer NOT NULL DEFAULT 0, BUMON integer NOT NULL DEFAULT 0,
    SIIRE integer NOT NULL DEFAULT 0, MAKER bigint NOT NULL DEFAULT 0, CLASS integer NOT NULL DEFAULT 0,
    SYOHN bigint NOT NULL DEFAULT 0, TANTO bigint NOT NULL DEFAULT 0, TOKUI bigint NOT NULL DEFAULT 0,
    REPORT integer NOT NULL DEFAULT 0, ITAKU integer NOT NULL DEFAULT 0, REGI integer NOT NULL DEFAULT 0,
    DKEI numeric(15) NOT NULL DEFAULT 0, URKEI numeric(15) NOT NULL DEFAULT 0
);
CREATE INDEX IF NOT EXISTS urtzm_idx_1 ON URTZM (KAISYA, HIDUKE, TENPO);
CREATE TABLE IF NOT EXISTS YOSAN (LIKE URTZM INCLUDING DEFAULTS);
CREATE TABLE IF NOT EXISTS SIRZM (LIKE URTZM INCLUDING DEFAULTS);
