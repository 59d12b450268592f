-- Tables the module reads and writes; plain types that SQL Server and PostgreSQL both take.
-- The EZ tables live in schema dbo of database cardhome, the TB* tables where an unqualified name finds them.

create table dbo.EZ電子發票 (
    申裝編號 varchar(20) primary key,
    企業帳號 varchar(50),
    收件人 varchar(50),
    聯絡電話 varchar(50),
    行動電話 varchar(50),
    email varchar(100),
    發票抬頭 varchar(100),
    統一編號 varchar(10),
    郵遞區號 varchar(10),
    收件地址 varchar(200),
    收件人A varchar(50),
    郵遞區號A varchar(10),
    收件地址A varchar(200),
    申裝時間 datetime,
    費用 numeric(12,2),
    目前步驟 varchar(5),
    摘要 varchar(100),
    備用1 varchar(50),
    備用2 varchar(50),
    非IC代碼 varchar(50),
    備用3 varchar(50),
    管區 varchar(50),
    管區分局 varchar(50),
    稅籍編號 varchar(50),
    使用者登入帳號 varchar(50),
    使用者登入密碼 varchar(50),
    傳送帳號 varchar(50),
    傳送密碼 varchar(50),
    傳送繞送代碼 varchar(50),
    AESKEY varchar(200),
    發票樣章 varchar(4000),
    測試帳號 varchar(50),
    測試密碼 varchar(50)
);
create table dbo.EZ申裝資料 (
    申裝帳號 varchar(50) primary key,
    統一編號 varchar(10),
    發票抬頭 varchar(100),
    聯絡人 varchar(50),
    郵遞區號 varchar(10),
    收件地址 varchar(200),
    email varchar(100),
    行動電話 varchar(50),
    聯絡電話 varchar(50)
);
create table TBA001 (
    A01 varchar(10),
    C01 varchar(50),
    C02 varchar(50),
    C03 varchar(50),
    C04 varchar(50),
    C05 varchar(50),
    C06 varchar(50),
    C07 varchar(50),
    C08 varchar(50),
    C09 varchar(50),
    C10 varchar(50),
    C11 varchar(50),
    C13 varchar(50),
    C14 varchar(50),
    C15 varchar(50),
    C16 varchar(50),
    C17 varchar(50),
    C18 varchar(50),
    C19 varchar(50),
    C20 varchar(50),
    C21 varchar(50),
    C22 varchar(50),
    C23 varchar(50),
    C24 varchar(50),
    C25 varchar(50),
    C26 varchar(50),
    C27 varchar(50),
    C28 varchar(50),
    C29 varchar(50),
    C30 varchar(50),
    C31 varchar(50),
    C32 varchar(50),
    C33 varchar(50),
    C34 varchar(50),
    C35 varchar(50),
    C36 varchar(50),
    C37 varchar(50),
    C38 varchar(50),
    C39 varchar(50),
    C40 varchar(50),
    C41 varchar(50),
    C42 varchar(50),
    C43 varchar(50),
    C44 varchar(50),
    C45 varchar(50),
    C52 varchar(50),
    C101 varchar(50),
    C105 varchar(50),
    C109 varchar(50),
    C110 varchar(50),
    C113 varchar(50),
    C122 varchar(50),
    C123 varchar(50),
    C137 varchar(50),
    C138 varchar(50),
    C140 varchar(50),
    C703 varchar(50),
    C704 varchar(50),
    C708 varchar(50),
    C730 varchar(50),
    C732 varchar(50),
    C748 varchar(50)
);
create table TBA001M (
    A01 varchar(10),
    C771 varchar(50)
);
create table TBA001WH (
    A01 int,
    C111 varchar(1)
);
create table TBA001WHM (
    A01 int,
    C283 varchar(50),
    C284 varchar(50)
);
create table TBA106 (
    A01 int,
    C01 varchar(50),
    C08 varchar(1)
);
create table TBA021 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA007 (
    A01 varchar(50),
    C02 varchar(50),
    C22 varchar(50),
    C26 varchar(50)
);
create table TBA006 (
    A01 varchar(50),
    C02 varchar(50)
);
create table TBA011 (
    A01 varchar(50),
    C01 varchar(50),
    C51 varchar(50)
);
create table TBA015 (
    A01 varchar(50),
    C01 varchar(50),
    C03 varchar(50),
    C11 varchar(50),
    C38 varchar(1)
);
create table TBA012 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA029 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA030 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA031 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA032 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA033 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA034 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA035 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA151 (
    A01 varchar(50),
    C01 varchar(50),
    C02 int,
    C04 numeric(12,2)
);
create table TBA153 (
    A01 varchar(50),
    A02 varchar(50),
    A03 varchar(50)
);
create table TBB147 (
    A01 varchar(50),
    A02 varchar(50),
    A03 varchar(50),
    C02 datetime,
    C03 numeric(12,2)
);
create table TBB009AC (
    A01 varchar(50),
    C01 varchar(50),
    C02 varchar(50)
);
create table TBT001 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBT002 (
    A01 varchar(50),
    C01 varchar(50)
);
create table TBA103 (
    A01 varchar(50),
    C01 varchar(50),
    C10 varchar(50)
);
create table TBA104 (
    A01 varchar(50),
    A02 varchar(50),
    C01 varchar(50),
    C02 numeric(12,2),
    C03 numeric(12,2),
    C06 varchar(1)
);
