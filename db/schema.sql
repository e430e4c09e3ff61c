-- 担当者マスター: 会社・コード・名称・パスワード（0 は無し）・レベル（小さいほど多くの項目が見える）
DROP TABLE IF EXISTS m_tanto;
CREATE TABLE m_tanto (
    kaisya_cd  integer     NOT NULL,
    tanto_cd   bigint      NOT NULL,
    tanto_name varchar(40) NOT NULL,
    password   integer     NOT NULL DEFAULT 0,
    level      integer     NOT NULL DEFAULT 0,
    PRIMARY KEY (kaisya_cd, tanto_cd)
);

INSERT INTO m_tanto VALUES
    (1, 1, '山田　太郎', 0, 0),
    (1, 2, '佐藤　花子', 1234, 5),
    (1, 3, '鈴木　一郎', 0, 5),
    (2, 1, '別会社　担当', 0, 0);
