-- Realestate6.0 database: schema, MST_VIEW_PROPERTI and first-start seed rows (SQLite syntax, SQL Server type names).

CREATE TABLE MST_TBL_DAERAH (
    Id int PRIMARY KEY,
    Daerah nvarchar(50)
);

CREATE TABLE MST_TBL_TIPE (
    Id int PRIMARY KEY,
    Tipe nvarchar(50)
);

CREATE TABLE MST_TBL_TRANSAKSI (
    Id int PRIMARY KEY,
    Transaksi nvarchar(50)
);

CREATE TABLE MST_TBL_HADAP (
    Id int PRIMARY KEY,
    Hadap nvarchar(50)
);

CREATE TABLE MST_TBL_STATUS (
    Id int PRIMARY KEY,
    Status nvarchar(50)
);

CREATE TABLE MST_TBL_SERTIFIKAT (
    Id int PRIMARY KEY,
    Sertifikat nvarchar(50)
);

CREATE TABLE MST_TBL_LISTRIK (
    Id int PRIMARY KEY,
    Listrik nvarchar(50)
);

CREATE TABLE MST_TBL_KELOMPOK (
    Id int PRIMARY KEY,
    Kelompok nvarchar(50)
);

CREATE TABLE MST_TBL_KELOMPOK_USER (
    Id int PRIMARY KEY,
    KelompokUser nvarchar(50)
);

CREATE TABLE MST_TBL_USER (
    Id int PRIMARY KEY,
    Nama nvarchar(50),
    Pengguna nvarchar(50),
    Katakunci nvarchar(50),
    IdKelompokUser int
);

CREATE TABLE MST_TBL_KONTAK (
    Id int PRIMARY KEY,
    Nama nvarchar(100),
    Alamat nvarchar(150),
    Kota nvarchar(50),
    KodePos nvarchar(5),
    Telepon nvarchar(20),
    Handphone nvarchar(20),
    Email nvarchar(50),
    Deskripsi nvarchar(500),
    IdKelompok int
);

CREATE TABLE MST_TBL_HARGAPENCARIAN (
    Id integer PRIMARY KEY AUTOINCREMENT,
    Keterangan nvarchar(50),
    HargaMin bigint,
    HargaMax bigint
);

CREATE TABLE MST_TBL_PROPERTI (
    Id int PRIMARY KEY,
    IdDaerah int,
    IdTipe int,
    IdTransaksi int,
    IdHadap int,
    IdSertifikat int,
    IdKontak int,
    IdStatus int,
    IdListrik int,
    Lokasi nvarchar(100),
    Harga bigint,
    LT int,
    LB int,
    TLP int,
    KT int,
    KM int,
    Gambar nvarchar(255),
    Deskripsi nvarchar(500),
    CreatedOn datetime,
    LastUpdate datetime,
    Saleable bit
);

CREATE TABLE MST_TBL_GAMBAR (
    Id int PRIMARY KEY,
    Nama nvarchar(50),
    Path nvarchar(255),
    IdProperti int
);

CREATE TABLE MST_TBL_VIDEO (
    Id int PRIMARY KEY,
    Nama nvarchar(50),
    Path nvarchar(255),
    IdProperti int
);

CREATE TABLE MST_TBL_DENAH (
    Id int PRIMARY KEY,
    Nama nvarchar(50),
    Path nvarchar(255),
    IdProperti int
);

CREATE VIEW MST_VIEW_PROPERTI AS
SELECT
    p.Id AS Id,
    p.IdDaerah AS IdDaerah,
    p.IdTipe AS IdTipe,
    p.IdTransaksi AS IdTransaksi,
    p.IdHadap AS IdHadap,
    p.IdSertifikat AS IdSertifikat,
    p.IdKontak AS IdKontak,
    p.IdStatus AS IdStatus,
    p.IdListrik AS IdListrik,
    p.Lokasi AS Lokasi,
    p.Harga AS Harga,
    p.LT AS LT,
    p.LB AS LB,
    p.TLP AS TLP,
    p.KT AS KT,
    p.KM AS KM,
    p.Gambar AS Gambar,
    p.Deskripsi AS Deskripsi,
    p.CreatedOn AS CreatedOn,
    p.LastUpdate AS LastUpdate,
    p.Saleable AS Saleable,
    d.Daerah AS Daerah,
    ti.Tipe AS Tipe,
    tr.Transaksi AS Transaksi,
    h.Hadap AS Hadap,
    se.Sertifikat AS Sertifikat,
    k.Nama AS Kontak,
    st.Status AS Status,
    l.Listrik AS Listrik
FROM MST_TBL_PROPERTI p
    LEFT JOIN MST_TBL_DAERAH d ON d.Id = p.IdDaerah
    LEFT JOIN MST_TBL_TIPE ti ON ti.Id = p.IdTipe
    LEFT JOIN MST_TBL_TRANSAKSI tr ON tr.Id = p.IdTransaksi
    LEFT JOIN MST_TBL_HADAP h ON h.Id = p.IdHadap
    LEFT JOIN MST_TBL_SERTIFIKAT se ON se.Id = p.IdSertifikat
    LEFT JOIN MST_TBL_KONTAK k ON k.Id = p.IdKontak
    LEFT JOIN MST_TBL_STATUS st ON st.Id = p.IdStatus
    LEFT JOIN MST_TBL_LISTRIK l ON l.Id = p.IdListrik;

INSERT INTO MST_TBL_KELOMPOK_USER (Id, KelompokUser) VALUES (1, 'Administrator');
INSERT INTO MST_TBL_KELOMPOK_USER (Id, KelompokUser) VALUES (2, 'Operator');
INSERT INTO MST_TBL_KELOMPOK_USER (Id, KelompokUser) VALUES (3, 'Tamu');

INSERT INTO MST_TBL_KELOMPOK (Id, Kelompok) VALUES (1, 'Umum');

INSERT INTO MST_TBL_USER (Id, Nama, Pengguna, Katakunci, IdKelompokUser) VALUES (1, 'Administrator', 'admin', 'admin123', 1);
