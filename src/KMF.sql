-- 顧客マスター
CREATE TABLE IF NOT EXISTS KMF (
    KAISYA  INTEGER      NOT NULL,               -- 会社
    CD      BIGINT       NOT NULL,               -- コード
    CCD     BIGINT       NOT NULL,               -- 顧客コード
    NM      VARCHAR(60)  NOT NULL DEFAULT ' ',   -- 顧客名
    KANA    VARCHAR(60)  NOT NULL DEFAULT ' ',   -- カナ
    TENPO   INTEGER      NOT NULL DEFAULT 0,     -- 店舗
    TANTO   INTEGER      NOT NULL DEFAULT 0,     -- 担当者
    NYUKAI  INTEGER      NOT NULL DEFAULT 0,     -- 入会日 (yyyymmdd)
    MEMO    VARCHAR(200) NOT NULL DEFAULT ' ',   -- メモ
    TNMTNO  INTEGER      NOT NULL DEFAULT 0,     -- 端末
    PGMID   VARCHAR(20)  NOT NULL DEFAULT ' ',   -- 登録プログラム
    POINT   INTEGER      NOT NULL DEFAULT 0,     -- 累計ポイント
    UDATE   INTEGER      NOT NULL DEFAULT 0,     -- 最新来店日 (yyyymmdd)
    PRIMARY KEY (KAISYA, CCD)
);
