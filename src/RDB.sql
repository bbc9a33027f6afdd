-- The database RDB of 宛名書き住所録: the four tables the program reads and writes.
CREATE TABLE T_住所録 (
    No int IDENTITY(1,1) PRIMARY KEY,
    大分類 nvarchar(10) NOT NULL,
    中分類 nvarchar(10) NOT NULL,
    小分類 nvarchar(10) NOT NULL,
    名称 nvarchar(50) NOT NULL,
    カナ nvarchar(50) NOT NULL,
    郵便 nvarchar(8) NOT NULL,
    住所１ nvarchar(50) NOT NULL,
    住所２ nvarchar(50) NOT NULL,
    担当者 nvarchar(50) NOT NULL,
    敬称 nvarchar(10) NOT NULL,
    電話番号 nvarchar(14) NOT NULL,
    FAX番号 nvarchar(14) NOT NULL,
    携帯番号 nvarchar(14) NOT NULL,
    メール nvarchar(100) NOT NULL,
    検索用文字列 nvarchar(50) NOT NULL,
    一覧用注釈 nvarchar(10) NOT NULL,
    メモ nvarchar(255) NOT NULL,
    優先度 int NOT NULL,
    差出人番号 nvarchar(10) NULL,
    無効 bit NOT NULL
);

CREATE TABLE T_住所録定型文 (
    コード int IDENTITY(1,1) PRIMARY KEY,
    No int NOT NULL,
    分類 nvarchar(10) NOT NULL,
    定型文 nvarchar(255) NOT NULL
);

CREATE TABLE T_住所録エクセルファイル (
    コード int IDENTITY(1,1) PRIMARY KEY,
    名称 nvarchar(50) NOT NULL,
    エクセルファイル nvarchar(255) NOT NULL,
    種類 nvarchar(10) NOT NULL,
    横列 int NULL,
    縦行 int NULL,
    無効 bit NOT NULL
);

CREATE TABLE T_住所録エクセル座標 (
    No int IDENTITY(1,1) PRIMARY KEY,
    コード int NOT NULL,
    項目 nvarchar(50) NULL,
    列 nvarchar(2) NULL,
    行 nvarchar(3) NULL
);
