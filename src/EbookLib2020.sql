-- EbookLib2020 database schema (SQL Server). The program reads these columns by position: keep their order.
CREATE TABLE TaiKhoan (
    IDtaikhoan int IDENTITY(1,1) PRIMARY KEY,
    Ten nvarchar(200) NOT NULL,            -- "source: detail"; the text before ':' names the source
    TaiKhoan nvarchar(20) NOT NULL,
    MatMa nvarchar(20) NOT NULL
)
GO
CREATE TABLE EBOOK (
    IDebook int IDENTITY(1,1) PRIMARY KEY,
    NhanDe nvarchar(500) NOT NULL,
    TacGia nvarchar(200) NOT NULL,
    NhaXuatban nvarchar(200) NOT NULL,
    NamXuatban nvarchar(4) NOT NULL,
    TuKhoa nvarchar(500) NOT NULL,         -- keywords split on ',' or ';'
    TomTat nvarchar(max) NOT NULL,
    AnHien bit NOT NULL,                   -- 1 shown, 0 hidden
    IDtaikhoan int NOT NULL REFERENCES TaiKhoan (IDtaikhoan)
)
GO
CREATE TABLE AnhBia (
    IDebook int NOT NULL PRIMARY KEY REFERENCES EBOOK (IDebook),
    AnhBia varbinary(max) NOT NULL         -- cover JPEG
)
GO
CREATE TABLE NoiDung (
    IDebook int NOT NULL PRIMARY KEY REFERENCES EBOOK (IDebook),
    NoiDung varbinary(max) NOT NULL,       -- the PDF
    DaSua bit NULL                         -- set when the stored PDF changed
)
GO
CREATE TABLE NhatkyXem (
    Ngay datetime NOT NULL,
    IDtaikhoan int NOT NULL REFERENCES TaiKhoan (IDtaikhoan),
    IDebook int NOT NULL REFERENCES EBOOK (IDebook)
)
GO
