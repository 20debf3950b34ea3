-- Database of the program: created by start.sh (or a test) where the file named in
-- Data.config does not exist yet. Columns are in the order the forms read them.
CREATE TABLE tbl_user (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    username TEXT NOT NULL,
    password TEXT NOT NULL,
    fullname TEXT
);

CREATE TABLE tbl_company (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    name TEXT,
    npwp TEXT,
    address TEXT
);

CREATE TABLE tbl_period (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    month INTEGER,
    year INTEGER
);

CREATE TABLE faktur_pm (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    kdJenisTransaksi TEXT,
    fgPengganti TEXT,
    nomorFaktur TEXT,
    tanggalFaktur TEXT,
    npwpPenjual TEXT,
    namaPenjual TEXT,
    alamatPenjual TEXT,
    npwpLawanTransaksi TEXT,
    namaLawanTransaksi TEXT,
    alamatLawanTransaksi TEXT,
    jumlahDpp TEXT,
    jumlahPpn TEXT,
    jumlahPpnBm TEXT,
    statusApproval TEXT,
    statusFaktur TEXT
);

CREATE TABLE faktur_trans (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    fakturId INTEGER,
    nama TEXT,
    hargaSatuan TEXT,
    jumlahBarang TEXT,
    hargaTotal TEXT,
    diskon TEXT,
    dpp TEXT,
    ppn TEXT,
    tarifPpnbm TEXT,
    ppnbm TEXT
);

CREATE TABLE tbl_faktur (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    createDate TEXT,
    userId INTEGER,
    fakturId INTEGER,
    period_month INTEGER,
    period_year INTEGER,
    status TEXT,
    url TEXT
);

-- The administrator (ID 1, the only one who may set up users); password "admin" as
-- EncodeBase64 stores it.
INSERT INTO tbl_user (ID, username, password, fullname) VALUES (1, 'admin', 'YWRtaW4=', 'Administrator');
