-- Database schema for the ön muhasebe program (database ornek_onmuhasebe, schema dbo).
-- Run it in a new, empty database created with a case-insensitive Turkish collation,
-- for example: CREATE DATABASE ornek_onmuhasebe COLLATE Turkish_CI_AS
-- The file is UTF-8; with sqlcmd pass -f 65001.
--
-- Conventions the program relies on:
-- * Every key is int IDENTITY(1,1). Lookup (sbt_*) row 1 is the "none" placeholder; the program
--   treats the first row of every combo as "no choice". The ids the program hard-codes start at 2.
-- * Document numbers (faturano, fisno, ..., makbuzno) and barkod are text that holds digits only.
-- * The document links of a stock movement (fis_id, fatura_id, irsaliye_id, iade_id, siparis_id)
--   and of an order line stay NULL when unlinked; the program tests them with IS NULL.
-- * References are checked by the program itself, so there are no foreign key constraints
--   (it writes 0 into banka_id and ust_id for "none").
-- * tbl_lisans ships empty.

-------------------------------------------------------------------------------
-- Lookups
-------------------------------------------------------------------------------

CREATE TABLE sbt_hareket (
    hareket_id int IDENTITY(1,1) PRIMARY KEY,
    hareket nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_faturaislemturu (
    faturaislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    faturaislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_fisislemturu (
    fisislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    fisislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_irsaliyeislemturu (
    irsaliyeislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    irsaliyeislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_iadeislemturu (
    iadeislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    iadeislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_siparisislemturu (
    siparisislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    siparisislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_teklifislemturu (
    teklifislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    teklifislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_kasaislemturu (
    kasaislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    kasaislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_bankaislemturu (
    bankaislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    bankaislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_cariislemturu (
    cariislemturu_id int IDENTITY(1,1) PRIMARY KEY,
    cariislemturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_kdvdahilharic (
    kdvdahilharic_id int IDENTITY(1,1) PRIMARY KEY,
    kdvdahilharic nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_odeme (
    odeme_id int IDENTITY(1,1) PRIMARY KEY,
    odeme nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_odemeturu (
    odemeturu_id int IDENTITY(1,1) PRIMARY KEY,
    odemeturu nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_yetki (
    yetki_id int IDENTITY(1,1) PRIMARY KEY,
    yetki nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_il (
    il_id int IDENTITY(1,1) PRIMARY KEY,
    il nvarchar(50) NOT NULL
)
GO
CREATE TABLE sbt_banka (
    banka_id int IDENTITY(1,1) PRIMARY KEY,
    banka nvarchar(100) NOT NULL
)
GO
CREATE TABLE sbt_carigrubu (
    carigrubu_id int IDENTITY(1,1) PRIMARY KEY,
    carigrubu nvarchar(50) NOT NULL
)
GO
-- Maintained through pnl_sbt_kasa (kasakodu, kasaadi).
CREATE TABLE sbt_kasa (
    kasa_id int IDENTITY(1,1) PRIMARY KEY,
    kasakodu nvarchar(50),
    kasaadi nvarchar(100)
)
GO
-- Maintained through pnl_sbt_depo.
CREATE TABLE sbt_depo (
    depo_id int IDENTITY(1,1) PRIMARY KEY,
    depokodu nvarchar(50),
    depoadi nvarchar(100),
    yetkili nvarchar(100),
    telefon nvarchar(30),
    gsm nvarchar(30),
    fax nvarchar(30),
    email nvarchar(100),
    web nvarchar(100),
    adres nvarchar(250)
)
GO
-- Maintained through pnl_sbt_birim.
CREATE TABLE sbt_birim (
    birim_id int IDENTITY(1,1) PRIMARY KEY,
    birimkodu nvarchar(20),
    birim nvarchar(50),
    katsayi int
)
GO
-- Maintained through pnl_sbt_bolum.
CREATE TABLE sbt_bolum (
    bolum_id int IDENTITY(1,1) PRIMARY KEY,
    bolum nvarchar(100)
)
GO
-- Groups and subgroups in one table: ust_id 0 = top-level group, otherwise the parent group.
CREATE TABLE sbt_stokgrubu (
    stokgrubu_id int IDENTITY(1,1) PRIMARY KEY,
    ust_id int NOT NULL DEFAULT 0,
    stokgrubkodu nvarchar(50),
    stokgrubu nvarchar(100),
    aciklama nvarchar(250)
)
GO

-------------------------------------------------------------------------------
-- Relations read by operator1.komut_calistir("sorgula")
-------------------------------------------------------------------------------

CREATE TABLE ils_iliski (
    iliski_id int IDENTITY(1,1) PRIMARY KEY,
    tablo_a nvarchar(50) NOT NULL,
    id_alani_a nvarchar(50) NOT NULL,
    tablo_b nvarchar(50) NOT NULL,
    id_alani_b nvarchar(50) NOT NULL,
    text_alani nvarchar(50) NOT NULL
)
GO

-------------------------------------------------------------------------------
-- Master tables
-------------------------------------------------------------------------------

CREATE TABLE tbl_carikart (
    cari_id int IDENTITY(1,1) PRIMARY KEY,
    carikodu nvarchar(50),
    cariadi nvarchar(150),
    yetkiliadisoyadi nvarchar(100),
    tcno nvarchar(20),
    vergidairesi nvarchar(100),
    vergino nvarchar(20),
    telefon nvarchar(30),
    fax nvarchar(30),
    email nvarchar(100),
    il_id int,
    adres nvarchar(250),
    ozelkod nvarchar(50)
)
GO
CREATE TABLE tbl_stok (
    stok_id int IDENTITY(1,1) PRIMARY KEY,
    barkod nvarchar(50),
    stokkodu nvarchar(50),
    stokadi nvarchar(150),
    birim_id int,
    ozelkod nvarchar(50),
    stokgrubu_id int,
    stokaltgrubu_id int,
    raf nvarchar(50),
    goz nvarchar(50),
    depo_id int,
    minumumseviye int,
    alisfiyati money,
    satisfiyati money,
    kdv int,
    ozellikler nvarchar(500)
)
GO
CREATE TABLE tbl_bankahesap (
    hesap_id int IDENTITY(1,1) PRIMARY KEY,
    banka_id int,
    hesapsahibi nvarchar(100),
    hesapno nvarchar(50),
    iban nvarchar(50),
    sube nvarchar(100)
)
GO
CREATE TABLE tbl_kullanici (
    kullanici_id int IDENTITY(1,1) PRIMARY KEY,
    kod nvarchar(50) NOT NULL,
    ad nvarchar(50),
    soyad nvarchar(50),
    sifre nvarchar(50) NOT NULL,
    yetki_id int,
    telefon nvarchar(30),
    email nvarchar(100),
    adres nvarchar(250)
)
GO
CREATE TABLE tbl_lisans (
    lisans_id int IDENTITY(1,1) PRIMARY KEY,
    lisans nvarchar(50),
    cpuno nvarchar(50),
    durum nvarchar(10)
)
GO

-------------------------------------------------------------------------------
-- Document headers (totals are computed and stored by the program)
-------------------------------------------------------------------------------

CREATE TABLE tbl_fatura (
    fatura_id int IDENTITY(1,1) PRIMARY KEY,
    faturano nvarchar(20),
    durumu nvarchar(10),
    faturatarihi date,
    faturasaati time(0),
    sevktarihi date,
    vadetarihi date,
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    aciklama nvarchar(max),
    faturaislemturu_id int,
    odeme_id int,
    odemeturu_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO
CREATE TABLE tbl_fis (
    fis_id int IDENTITY(1,1) PRIMARY KEY,
    fisno nvarchar(20),
    faturalanmadurumu nvarchar(10),
    fistarihi date,
    fissaati time(0),
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    bolum_id int,
    aciklama nvarchar(max),
    fisislemturu_id int,
    odeme_id int,
    odemeturu_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO
CREATE TABLE tbl_iade (
    iade_id int IDENTITY(1,1) PRIMARY KEY,
    iadeno nvarchar(20),
    iadetarihi date,
    iadesaati time(0),
    vadetarihi date,
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    aciklama nvarchar(max),
    iadeislemturu_id int,
    odeme_id int,
    odemeturu_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO
CREATE TABLE tbl_irsaliye (
    irsaliye_id int IDENTITY(1,1) PRIMARY KEY,
    irsaliyeno nvarchar(20),
    durumu nvarchar(10),
    irsaliyetarihi date,
    irsaliyesaati time(0),
    vadetarihi date,
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    aciklama nvarchar(max),
    irsaliyeislemturu_id int,
    odeme_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO
-- odeme_id and odemeturu_id are never written but are read when an order is invoiced.
CREATE TABLE tbl_siparisbaslik (
    siparisbaslik_id int IDENTITY(1,1) PRIMARY KEY,
    siparisno nvarchar(20),
    durumu nvarchar(10),
    siparistarihi date,
    siparissaati time(0),
    gecerliliktarihi date,
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    aciklama nvarchar(max),
    siparisislemturu_id int,
    odeme_id int,
    odemeturu_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO
CREATE TABLE tbl_teklifbaslik (
    teklifbaslik_id int IDENTITY(1,1) PRIMARY KEY,
    teklifno nvarchar(20),
    durumu nvarchar(10),
    tekliftarihi date,
    teklifsaati time(0),
    teslimtarihi date,
    depogiris_id int,
    depocikis_id int,
    cari_id int,
    aciklama nvarchar(max),
    teklifislemturu_id int,
    toplammiktar int NOT NULL DEFAULT 0,
    toplamtutar money NOT NULL DEFAULT 0,
    toplamiskonto money NOT NULL DEFAULT 0,
    toplamaratoplam money NOT NULL DEFAULT 0,
    toplamkdvtutari money NOT NULL DEFAULT 0,
    geneltoplam money NOT NULL DEFAULT 0
)
GO

-------------------------------------------------------------------------------
-- Document lines. depocikis_id is the depot of the line, whatever the direction.
-------------------------------------------------------------------------------

-- One row per stock movement; hareket_id 2 = in, 3 = out. A row keeps its slip, waybill or
-- order link and gains fatura_id when it is invoiced. The links stay NULL when unlinked.
CREATE TABLE tbl_stokhareket (
    stokhareket_id int IDENTITY(1,1) PRIMARY KEY,
    stok_id int,
    depocikis_id int,
    hareket_id int,
    miktar int,
    birimfiyat money,
    tutar money,
    kdvdahilharic_id int,
    kdvorani float,
    indirimorani float,
    kdvtutari float,
    indirimtutari float,
    aratoplamtutari float,
    geneltutar float,
    fis_id int NULL,
    fatura_id int NULL,
    irsaliye_id int NULL,
    iade_id int NULL,
    siparis_id int NULL
)
GO
CREATE TABLE tbl_siparisdetay (
    siparisdetay_id int IDENTITY(1,1) PRIMARY KEY,
    siparisbaslik_id int NULL,
    teklifbaslik_id int NULL,
    fatura_id int NULL,
    stok_id int,
    depocikis_id int,
    miktar int,
    birimfiyat money,
    tutar money,
    kdvdahilharic_id int,
    kdvorani float,
    indirimorani float,
    kdvtutari float,
    indirimtutari float,
    aratoplamtutari float,
    geneltutar float
)
GO
CREATE TABLE tbl_teklifdetay (
    teklifdetay_id int IDENTITY(1,1) PRIMARY KEY,
    teklifbaslik_id int,
    stok_id int,
    depocikis_id int,
    miktar int,
    birimfiyat money,
    tutar money,
    kdvdahilharic_id int,
    kdvorani float,
    indirimorani float,
    kdvtutari float,
    indirimtutari float,
    aratoplamtutari float,
    geneltutar float
)
GO
-- Only deleted from (by fatura_id) when an invoice is deleted.
CREATE TABLE tbl_malzemehareketdetay (
    malzemehareketdetay_id int IDENTITY(1,1) PRIMARY KEY,
    fatura_id int NULL
)
GO

-------------------------------------------------------------------------------
-- Money movements
-------------------------------------------------------------------------------

-- kasaislemturu 2 collection (kasagiris_id = kasa_id, cari), 3 payment (kasacikis_id = kasa_id,
-- cari), 4 transfer (kasagiris_id and kasacikis_id only).
CREATE TABLE tbl_kasahareket (
    kasahareket_id int IDENTITY(1,1) PRIMARY KEY,
    makbuzno nvarchar(20),
    makbuztarihi date,
    makbuzsaati time(0),
    kasaislemturu_id int,
    kasa_id int NULL,
    kasagiris_id int NULL,
    kasacikis_id int NULL,
    hareket_id int NULL,
    cari_id int NULL,
    tutar money,
    aciklama nvarchar(500)
)
GO
-- bankaislemturu 2 incoming transfer (cari, gonderenhesap), 3 outgoing transfer (cari, alicihesap),
-- 4 between accounts, 5 deposit (kasa, alicihesap), 6 withdrawal (kasa, gonderenhesap),
-- 7 collection (alicihesap), 8 payment (gonderenhesap).
CREATE TABLE tbl_bankahesaphareket (
    bankahareket_id int IDENTITY(1,1) PRIMARY KEY,
    makbuzno nvarchar(20),
    makbuztarihi date,
    makbuzsaati time(0),
    bankaislemturu_id int,
    kasa_id int NULL,
    gonderenhesap_id int NULL,
    alicihesap_id int NULL,
    cari_id int NULL,
    hareket_id int NULL,
    tutar money,
    aciklama nvarchar(500)
)
GO
-- Current-account entries (cariislemturu 2, 3) and promissory notes (4, 5).
-- geneltutar = tutar - odenentutar, computed by the program.
CREATE TABLE tbl_carihareket (
    carihareket_id int IDENTITY(1,1) PRIMARY KEY,
    makbuzno nvarchar(20),
    makbuztarihi date,
    makbuzsaati time(0),
    vadetarihi date,
    cariislemturu_id int,
    hareket_id int,
    cari_id int,
    tutar money,
    odenentutar money,
    taksitsayisi int,
    geneltutar money,
    aciklama nvarchar(500)
)
GO
-- Instalments of a promissory note.
CREATE TABLE tbl_carihareketdetay (
    carihareketdetay_id int IDENTITY(1,1) PRIMARY KEY,
    carihareket_id int,
    hareket_id int,
    vadetarihi date,
    taksittutari money,
    aciklama nvarchar(500)
)
GO

-------------------------------------------------------------------------------
-- Fixed rows
-------------------------------------------------------------------------------
-- Row 1 of every lookup is the blank "no choice" row: combo_doldur lists it first, and a combo
-- set back to a value that no row has shows no text.

SET IDENTITY_INSERT sbt_hareket ON
INSERT INTO sbt_hareket (hareket_id, hareket) VALUES (1, N'')
INSERT INTO sbt_hareket (hareket_id, hareket) VALUES (2, N'Giriş')
INSERT INTO sbt_hareket (hareket_id, hareket) VALUES (3, N'Çıkış')
SET IDENTITY_INSERT sbt_hareket OFF
GO
SET IDENTITY_INSERT sbt_faturaislemturu ON
INSERT INTO sbt_faturaislemturu (faturaislemturu_id, faturaislemturu) VALUES (1, N'')
INSERT INTO sbt_faturaislemturu (faturaislemturu_id, faturaislemturu) VALUES (2, N'Alış Faturası')
INSERT INTO sbt_faturaislemturu (faturaislemturu_id, faturaislemturu) VALUES (3, N'Satış Faturası')
SET IDENTITY_INSERT sbt_faturaislemturu OFF
GO
SET IDENTITY_INSERT sbt_fisislemturu ON
INSERT INTO sbt_fisislemturu (fisislemturu_id, fisislemturu) VALUES (1, N'')
INSERT INTO sbt_fisislemturu (fisislemturu_id, fisislemturu) VALUES (2, N'Stok Girişi')
INSERT INTO sbt_fisislemturu (fisislemturu_id, fisislemturu) VALUES (3, N'Stok Çıkışı')
INSERT INTO sbt_fisislemturu (fisislemturu_id, fisislemturu) VALUES (4, N'Stok Açılış')
INSERT INTO sbt_fisislemturu (fisislemturu_id, fisislemturu) VALUES (5, N'Depo Transfer')
SET IDENTITY_INSERT sbt_fisislemturu OFF
GO
SET IDENTITY_INSERT sbt_irsaliyeislemturu ON
INSERT INTO sbt_irsaliyeislemturu (irsaliyeislemturu_id, irsaliyeislemturu) VALUES (1, N'')
INSERT INTO sbt_irsaliyeislemturu (irsaliyeislemturu_id, irsaliyeislemturu) VALUES (2, N'Giriş İrsaliyesi')
INSERT INTO sbt_irsaliyeislemturu (irsaliyeislemturu_id, irsaliyeislemturu) VALUES (3, N'Çıkış İrsaliyesi')
SET IDENTITY_INSERT sbt_irsaliyeislemturu OFF
GO
SET IDENTITY_INSERT sbt_iadeislemturu ON
INSERT INTO sbt_iadeislemturu (iadeislemturu_id, iadeislemturu) VALUES (1, N'')
INSERT INTO sbt_iadeislemturu (iadeislemturu_id, iadeislemturu) VALUES (2, N'Alıştan İade')
INSERT INTO sbt_iadeislemturu (iadeislemturu_id, iadeislemturu) VALUES (3, N'Satıştan İade')
SET IDENTITY_INSERT sbt_iadeislemturu OFF
GO
SET IDENTITY_INSERT sbt_siparisislemturu ON
INSERT INTO sbt_siparisislemturu (siparisislemturu_id, siparisislemturu) VALUES (1, N'')
INSERT INTO sbt_siparisislemturu (siparisislemturu_id, siparisislemturu) VALUES (2, N'Alınan Sipariş')
INSERT INTO sbt_siparisislemturu (siparisislemturu_id, siparisislemturu) VALUES (3, N'Verilen Sipariş')
SET IDENTITY_INSERT sbt_siparisislemturu OFF
GO
SET IDENTITY_INSERT sbt_teklifislemturu ON
INSERT INTO sbt_teklifislemturu (teklifislemturu_id, teklifislemturu) VALUES (1, N'')
INSERT INTO sbt_teklifislemturu (teklifislemturu_id, teklifislemturu) VALUES (2, N'Verilen Teklif')
INSERT INTO sbt_teklifislemturu (teklifislemturu_id, teklifislemturu) VALUES (3, N'Alınan Teklif')
SET IDENTITY_INSERT sbt_teklifislemturu OFF
GO
SET IDENTITY_INSERT sbt_kasaislemturu ON
INSERT INTO sbt_kasaislemturu (kasaislemturu_id, kasaislemturu) VALUES (1, N'')
INSERT INTO sbt_kasaislemturu (kasaislemturu_id, kasaislemturu) VALUES (2, N'Kasa Tahsilat')
INSERT INTO sbt_kasaislemturu (kasaislemturu_id, kasaislemturu) VALUES (3, N'Kasadan Ödeme')
INSERT INTO sbt_kasaislemturu (kasaislemturu_id, kasaislemturu) VALUES (4, N'Kasalar Arası Virman')
SET IDENTITY_INSERT sbt_kasaislemturu OFF
GO
SET IDENTITY_INSERT sbt_bankaislemturu ON
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (1, N'')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (2, N'Gelen Havale')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (3, N'Giden Havale')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (4, N'Bankalar Arası Transfer')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (5, N'Bankaya Para Yatırma')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (6, N'Bankadan Para Çekme')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (7, N'Banka Tahsil')
INSERT INTO sbt_bankaislemturu (bankaislemturu_id, bankaislemturu) VALUES (8, N'Banka Tediye')
SET IDENTITY_INSERT sbt_bankaislemturu OFF
GO
SET IDENTITY_INSERT sbt_cariislemturu ON
INSERT INTO sbt_cariislemturu (cariislemturu_id, cariislemturu) VALUES (1, N'')
INSERT INTO sbt_cariislemturu (cariislemturu_id, cariislemturu) VALUES (2, N'Cari Borç')
INSERT INTO sbt_cariislemturu (cariislemturu_id, cariislemturu) VALUES (3, N'Cari Alacak')
INSERT INTO sbt_cariislemturu (cariislemturu_id, cariislemturu) VALUES (4, N'Senet Girişi')
INSERT INTO sbt_cariislemturu (cariislemturu_id, cariislemturu) VALUES (5, N'Senet Çıkışı')
SET IDENTITY_INSERT sbt_cariislemturu OFF
GO
-- 2 adds the VAT on top of the amount, 3 stores zero VAT.
SET IDENTITY_INSERT sbt_kdvdahilharic ON
INSERT INTO sbt_kdvdahilharic (kdvdahilharic_id, kdvdahilharic) VALUES (1, N'')
INSERT INTO sbt_kdvdahilharic (kdvdahilharic_id, kdvdahilharic) VALUES (2, N'KDV Hariç')
INSERT INTO sbt_kdvdahilharic (kdvdahilharic_id, kdvdahilharic) VALUES (3, N'KDV Dahil')
SET IDENTITY_INSERT sbt_kdvdahilharic OFF
GO
-- 2 is every document's default, 3 the quick (retail) sale.
SET IDENTITY_INSERT sbt_odeme ON
INSERT INTO sbt_odeme (odeme_id, odeme) VALUES (1, N'')
INSERT INTO sbt_odeme (odeme_id, odeme) VALUES (2, N'Vadeli')
INSERT INTO sbt_odeme (odeme_id, odeme) VALUES (3, N'Peşin')
SET IDENTITY_INSERT sbt_odeme OFF
GO
SET IDENTITY_INSERT sbt_odemeturu ON
INSERT INTO sbt_odemeturu (odemeturu_id, odemeturu) VALUES (1, N'')
INSERT INTO sbt_odemeturu (odemeturu_id, odemeturu) VALUES (2, N'Nakit')
INSERT INTO sbt_odemeturu (odemeturu_id, odemeturu) VALUES (3, N'Kredi Kartı')
SET IDENTITY_INSERT sbt_odemeturu OFF
GO
-- 3 = administrator (shows the user menu).
SET IDENTITY_INSERT sbt_yetki ON
INSERT INTO sbt_yetki (yetki_id, yetki) VALUES (1, N'')
INSERT INTO sbt_yetki (yetki_id, yetki) VALUES (2, N'Kullanıcı')
INSERT INTO sbt_yetki (yetki_id, yetki) VALUES (3, N'Yönetici')
SET IDENTITY_INSERT sbt_yetki OFF
GO
SET IDENTITY_INSERT sbt_il ON
INSERT INTO sbt_il (il_id, il) VALUES (1, N'')
SET IDENTITY_INSERT sbt_il OFF
GO
SET IDENTITY_INSERT sbt_banka ON
INSERT INTO sbt_banka (banka_id, banka) VALUES (1, N'')
SET IDENTITY_INSERT sbt_banka OFF
GO
SET IDENTITY_INSERT sbt_carigrubu ON
INSERT INTO sbt_carigrubu (carigrubu_id, carigrubu) VALUES (1, N'')
SET IDENTITY_INSERT sbt_carigrubu OFF
GO
SET IDENTITY_INSERT sbt_kasa ON
INSERT INTO sbt_kasa (kasa_id, kasakodu, kasaadi) VALUES (1, N'', N'')
SET IDENTITY_INSERT sbt_kasa OFF
GO
-- Depot 2 is the retail sale's default depot.
SET IDENTITY_INSERT sbt_depo ON
INSERT INTO sbt_depo (depo_id, depokodu, depoadi, yetkili, telefon, gsm, fax, email, web, adres)
    VALUES (1, N'', N'', N'', N'', N'', N'', N'', N'', N'')
INSERT INTO sbt_depo (depo_id, depokodu, depoadi, yetkili, telefon, gsm, fax, email, web, adres)
    VALUES (2, N'MERKEZ', N'Merkez Depo', N'', N'', N'', N'', N'', N'', N'')
SET IDENTITY_INSERT sbt_depo OFF
GO
SET IDENTITY_INSERT sbt_birim ON
INSERT INTO sbt_birim (birim_id, birimkodu, birim, katsayi) VALUES (1, N'', N'', 0)
SET IDENTITY_INSERT sbt_birim OFF
GO
SET IDENTITY_INSERT sbt_bolum ON
INSERT INTO sbt_bolum (bolum_id, bolum) VALUES (1, N'')
SET IDENTITY_INSERT sbt_bolum OFF
GO
SET IDENTITY_INSERT sbt_stokgrubu ON
INSERT INTO sbt_stokgrubu (stokgrubu_id, ust_id, stokgrubkodu, stokgrubu, aciklama) VALUES (1, 0, N'', N'', N'')
SET IDENTITY_INSERT sbt_stokgrubu OFF
GO
-- The customer list screen shows the province name through this relation.
SET IDENTITY_INSERT ils_iliski ON
INSERT INTO ils_iliski (iliski_id, tablo_a, id_alani_a, tablo_b, id_alani_b, text_alani)
    VALUES (1, N'tbl_carikart', N'il_id', N'sbt_il', N'il_id', N'il')
SET IDENTITY_INSERT ils_iliski OFF
GO
-- The retail sale invoice presets cari 43 (quick-sale menu) and cari 2 (its "new invoice" button).
SET IDENTITY_INSERT tbl_carikart ON
INSERT INTO tbl_carikart (cari_id, carikodu, cariadi, yetkiliadisoyadi, tcno, vergidairesi, vergino, telefon, fax, email, il_id, adres, ozelkod)
    VALUES (2, N'PERAKENDE-2', N'Perakende Müşteri', N'', N'', N'', N'', N'', N'', N'', 1, N'', N'')
INSERT INTO tbl_carikart (cari_id, carikodu, cariadi, yetkiliadisoyadi, tcno, vergidairesi, vergino, telefon, fax, email, il_id, adres, ozelkod)
    VALUES (43, N'PERAKENDE', N'Perakende Müşteri', N'', N'', N'', N'', N'', N'', N'', 1, N'', N'')
SET IDENTITY_INSERT tbl_carikart OFF
GO
SET IDENTITY_INSERT tbl_kullanici ON
INSERT INTO tbl_kullanici (kullanici_id, kod, ad, soyad, sifre, yetki_id, telefon, email, adres)
    VALUES (1, N'admin', N'Sistem', N'Yöneticisi', N'admin', 3, N'', N'', N'')
SET IDENTITY_INSERT tbl_kullanici OFF
GO

-------------------------------------------------------------------------------
-- Views: cards and lookups
-------------------------------------------------------------------------------

CREATE VIEW view_cari AS
SELECT c.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.il_id, i.il, c.adres, c.ozelkod
FROM tbl_carikart c
LEFT OUTER JOIN sbt_il i ON i.il_id = c.il_id
GO

CREATE VIEW view_kullanici AS
SELECT k.kullanici_id, k.kod, k.ad, k.soyad, k.sifre, k.yetki_id, y.yetki, k.telefon, k.email, k.adres
FROM tbl_kullanici k
LEFT OUTER JOIN sbt_yetki y ON y.yetki_id = k.yetki_id
GO

CREATE VIEW view_depo AS
SELECT d.depo_id, d.depokodu, d.depoadi
FROM sbt_depo d
GO

CREATE VIEW view_bankahesap AS
SELECT h.hesap_id, h.banka_id, b.banka, h.hesapsahibi, h.sube, h.hesapno, h.iban
FROM tbl_bankahesap h
LEFT OUTER JOIN sbt_banka b ON b.banka_id = h.banka_id
GO

CREATE VIEW view_hesap AS
SELECT h.hesap_id, h.banka_id, b.banka, h.hesapsahibi, h.sube, h.hesapno, h.iban
FROM tbl_bankahesap h
LEFT OUTER JOIN sbt_banka b ON b.banka_id = h.banka_id
GO

CREATE VIEW view_stok AS
SELECT s.stok_id, s.barkod, s.stokkodu, s.stokadi, s.birim_id, b.birim, s.ozelkod,
       s.stokgrubu_id, g.stokgrubu, s.stokaltgrubu_id, ag.stokgrubu AS stokaltgrubu,
       s.raf, s.goz, s.depo_id, d.depoadi, s.minumumseviye, s.alisfiyati, s.satisfiyati,
       s.kdv, s.ozellikler
FROM tbl_stok s
LEFT OUTER JOIN sbt_birim b ON b.birim_id = s.birim_id
LEFT OUTER JOIN sbt_stokgrubu g ON g.stokgrubu_id = s.stokgrubu_id
LEFT OUTER JOIN sbt_stokgrubu ag ON ag.stokgrubu_id = s.stokaltgrubu_id
LEFT OUTER JOIN sbt_depo d ON d.depo_id = s.depo_id
GO

CREATE VIEW view_stokliste AS
SELECT v.stokgrubu_id, v.stokgrubu, v.stok_id, v.stokkodu, v.stokadi, v.birim_id, v.birim,
       v.raf, v.goz, v.alisfiyati, v.satisfiyati
FROM view_stok v
GO

-- Each group with its parent: stokgrubu is the parent's name, stokaltgrubkodu/stokaltgrubu the
-- row's own code and name. Top-level groups (ust_id 0) have no parent.
CREATE VIEW view_stokgrubu AS
SELECT a.stokgrubu_id, a.ust_id, u.stokgrubu, a.stokgrubkodu AS stokaltgrubkodu,
       a.stokgrubu AS stokaltgrubu, a.aciklama
FROM sbt_stokgrubu a
LEFT OUTER JOIN sbt_stokgrubu u ON u.stokgrubu_id = a.ust_id
GO

-------------------------------------------------------------------------------
-- Views: stock
-------------------------------------------------------------------------------

CREATE VIEW view_stokhareket AS
SELECT h.stokhareket_id, h.fis_id, h.fatura_id, h.irsaliye_id, h.iade_id, h.siparis_id,
       h.stok_id, s.stokkodu, s.stokadi, s.birim_id, b.birim,
       h.hareket_id, r.hareket, h.depocikis_id, d.depoadi AS depocikis,
       h.miktar, h.birimfiyat, h.tutar, h.kdvdahilharic_id, h.kdvorani, h.indirimorani,
       h.indirimtutari, h.kdvtutari, h.aratoplamtutari, h.geneltutar
FROM tbl_stokhareket h
LEFT OUTER JOIN tbl_stok s ON s.stok_id = h.stok_id
LEFT OUTER JOIN sbt_birim b ON b.birim_id = s.birim_id
LEFT OUTER JOIN sbt_hareket r ON r.hareket_id = h.hareket_id
LEFT OUTER JOIN sbt_depo d ON d.depo_id = h.depocikis_id
GO

-- Stock balance per item: giris = sum of incoming (hareket 2), cikis = sum of outgoing (hareket 3),
-- kalan = giris - cikis, fark = kalan - minumumseviye.
CREATE VIEW view_stokdurumu AS
SELECT s.stok_id, s.stokkodu, s.stokadi, s.stokgrubu_id, g.stokgrubu, s.birim_id, b.birim,
       s.minumumseviye,
       SUM(CASE WHEN h.hareket_id = 2 THEN h.miktar ELSE 0 END) AS giris,
       SUM(CASE WHEN h.hareket_id = 3 THEN h.miktar ELSE 0 END) AS cikis,
       SUM(CASE WHEN h.hareket_id = 2 THEN h.miktar ELSE 0 END)
         - SUM(CASE WHEN h.hareket_id = 3 THEN h.miktar ELSE 0 END) AS kalan,
       SUM(CASE WHEN h.hareket_id = 2 THEN h.miktar ELSE 0 END)
         - SUM(CASE WHEN h.hareket_id = 3 THEN h.miktar ELSE 0 END)
         - ISNULL(s.minumumseviye, 0) AS fark
FROM tbl_stok s
LEFT OUTER JOIN tbl_stokhareket h ON h.stok_id = s.stok_id
LEFT OUTER JOIN sbt_stokgrubu g ON g.stokgrubu_id = s.stokgrubu_id
LEFT OUTER JOIN sbt_birim b ON b.birim_id = s.birim_id
GROUP BY s.stok_id, s.stokkodu, s.stokadi, s.stokgrubu_id, g.stokgrubu, s.birim_id, b.birim,
         s.minumumseviye
GO

-- One row per stock movement with its document: the invoice if the row is invoiced, otherwise
-- its waybill, return or slip. islemturu is the document type's name; depots and cari come from
-- the document header. giris/cikis/kalan are the item's totals (view_stokdurumu).
CREATE VIEW view_fisfaturaiadeirsaliyestokhareket AS
SELECT x.stokhareket_id, x.fis_id, x.fatura_id, x.irsaliye_id, x.iade_id, x.siparis_id,
       x.makbuztarihi, x.makbuzsaati, x.makbuzno, x.islemturu,
       x.depocikis_id, dc.depoadi AS depocikis, x.depogiris_id, dg.depoadi AS depogiris,
       x.cari_id, c.carikodu, c.cariadi,
       x.stok_id, d.stokkodu, d.stokadi, d.stokgrubu_id, d.stokgrubu, d.birim_id, d.birim,
       x.hareket_id, x.miktar, x.birimfiyat, x.tutar,
       d.giris, d.cikis, d.kalan
FROM (
    SELECT h.stokhareket_id, h.fis_id, h.fatura_id, h.irsaliye_id, h.iade_id, h.siparis_id,
           h.stok_id, h.hareket_id, h.miktar, h.birimfiyat, h.tutar,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.faturatarihi
                WHEN h.irsaliye_id IS NOT NULL THEN i.irsaliyetarihi
                WHEN h.iade_id IS NOT NULL THEN r.iadetarihi
                ELSE s.fistarihi END AS makbuztarihi,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.faturasaati
                WHEN h.irsaliye_id IS NOT NULL THEN i.irsaliyesaati
                WHEN h.iade_id IS NOT NULL THEN r.iadesaati
                ELSE s.fissaati END AS makbuzsaati,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.faturano
                WHEN h.irsaliye_id IS NOT NULL THEN i.irsaliyeno
                WHEN h.iade_id IS NOT NULL THEN r.iadeno
                ELSE s.fisno END AS makbuzno,
           CASE WHEN h.fatura_id IS NOT NULL THEN ft.faturaislemturu
                WHEN h.irsaliye_id IS NOT NULL THEN it.irsaliyeislemturu
                WHEN h.iade_id IS NOT NULL THEN rt.iadeislemturu
                ELSE st.fisislemturu END AS islemturu,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.depocikis_id
                WHEN h.irsaliye_id IS NOT NULL THEN i.depocikis_id
                WHEN h.iade_id IS NOT NULL THEN r.depocikis_id
                ELSE s.depocikis_id END AS depocikis_id,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.depogiris_id
                WHEN h.irsaliye_id IS NOT NULL THEN i.depogiris_id
                WHEN h.iade_id IS NOT NULL THEN r.depogiris_id
                ELSE s.depogiris_id END AS depogiris_id,
           CASE WHEN h.fatura_id IS NOT NULL THEN f.cari_id
                WHEN h.irsaliye_id IS NOT NULL THEN i.cari_id
                WHEN h.iade_id IS NOT NULL THEN r.cari_id
                ELSE s.cari_id END AS cari_id
    FROM tbl_stokhareket h
    LEFT OUTER JOIN tbl_fatura f ON f.fatura_id = h.fatura_id
    LEFT OUTER JOIN sbt_faturaislemturu ft ON ft.faturaislemturu_id = f.faturaislemturu_id
    LEFT OUTER JOIN tbl_irsaliye i ON i.irsaliye_id = h.irsaliye_id
    LEFT OUTER JOIN sbt_irsaliyeislemturu it ON it.irsaliyeislemturu_id = i.irsaliyeislemturu_id
    LEFT OUTER JOIN tbl_iade r ON r.iade_id = h.iade_id
    LEFT OUTER JOIN sbt_iadeislemturu rt ON rt.iadeislemturu_id = r.iadeislemturu_id
    LEFT OUTER JOIN tbl_fis s ON s.fis_id = h.fis_id
    LEFT OUTER JOIN sbt_fisislemturu st ON st.fisislemturu_id = s.fisislemturu_id
) x
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = x.depocikis_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = x.depogiris_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = x.cari_id
LEFT OUTER JOIN view_stokdurumu d ON d.stok_id = x.stok_id
GO

-------------------------------------------------------------------------------
-- Views: document headers
-------------------------------------------------------------------------------

CREATE VIEW view_fis AS
SELECT f.fis_id, f.fisno, f.fistarihi, f.fissaati, f.faturalanmadurumu,
       f.fisislemturu_id, t.fisislemturu, f.bolum_id, b.bolum,
       f.depogiris_id, dg.depoadi AS depogiris, f.depocikis_id, dc.depoadi AS depocikis,
       f.cari_id, c.carikodu, c.cariadi, f.odeme_id, o.odeme, f.odemeturu_id,
       f.toplammiktar, f.toplamtutar, f.toplamiskonto, f.toplamaratoplam, f.toplamkdvtutari,
       f.geneltoplam, f.aciklama
FROM tbl_fis f
LEFT OUTER JOIN sbt_fisislemturu t ON t.fisislemturu_id = f.fisislemturu_id
LEFT OUTER JOIN sbt_bolum b ON b.bolum_id = f.bolum_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = f.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = f.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = f.cari_id
LEFT OUTER JOIN sbt_odeme o ON o.odeme_id = f.odeme_id
GO

-- depoadi is the invoice's depot whatever the direction.
CREATE VIEW view_fatura AS
SELECT f.fatura_id, f.faturano, f.faturatarihi, f.faturasaati, f.vadetarihi, f.sevktarihi,
       f.durumu, f.faturaislemturu_id, t.faturaislemturu,
       f.depogiris_id, dg.depoadi AS depogiris, f.depocikis_id, dc.depoadi AS depocikis,
       ISNULL(dc.depoadi, dg.depoadi) AS depoadi,
       f.cari_id, c.carikodu, c.cariadi, f.odeme_id, o.odeme, f.odemeturu_id, ot.odemeturu,
       f.toplammiktar, f.toplamtutar, f.toplamiskonto, f.toplamaratoplam, f.toplamkdvtutari,
       f.geneltoplam, f.aciklama
FROM tbl_fatura f
LEFT OUTER JOIN sbt_faturaislemturu t ON t.faturaislemturu_id = f.faturaislemturu_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = f.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = f.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = f.cari_id
LEFT OUTER JOIN sbt_odeme o ON o.odeme_id = f.odeme_id
LEFT OUTER JOIN sbt_odemeturu ot ON ot.odemeturu_id = f.odemeturu_id
GO

CREATE VIEW view_iade AS
SELECT r.iade_id, r.iadeno, r.iadetarihi, r.iadesaati, r.vadetarihi,
       r.iadeislemturu_id, t.iadeislemturu,
       r.depogiris_id, dg.depoadi AS depogiris, r.depocikis_id, dc.depoadi AS depocikis,
       r.cari_id, c.carikodu, c.cariadi, r.odeme_id, o.odeme, r.odemeturu_id,
       r.toplammiktar, r.toplamtutar, r.toplamiskonto, r.toplamaratoplam, r.toplamkdvtutari,
       r.geneltoplam, r.aciklama
FROM tbl_iade r
LEFT OUTER JOIN sbt_iadeislemturu t ON t.iadeislemturu_id = r.iadeislemturu_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = r.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = r.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = r.cari_id
LEFT OUTER JOIN sbt_odeme o ON o.odeme_id = r.odeme_id
GO

CREATE VIEW view_irsaliye AS
SELECT i.irsaliye_id, i.irsaliyeno, i.irsaliyetarihi, i.irsaliyesaati, i.vadetarihi, i.durumu,
       i.irsaliyeislemturu_id, t.irsaliyeislemturu,
       i.depogiris_id, dg.depoadi AS depogiris, i.depocikis_id, dc.depoadi AS depocikis,
       i.cari_id, c.carikodu, c.cariadi, i.odeme_id,
       i.toplammiktar, i.toplamtutar, i.toplamiskonto, i.toplamaratoplam, i.toplamkdvtutari,
       i.geneltoplam, i.aciklama
FROM tbl_irsaliye i
LEFT OUTER JOIN sbt_irsaliyeislemturu t ON t.irsaliyeislemturu_id = i.irsaliyeislemturu_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = i.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = i.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = i.cari_id
GO

-- The order table has no dispatch date; sevktarihi (read when an order becomes a retail
-- invoice) is the order's validity date.
CREATE VIEW view_siparis AS
SELECT p.siparisbaslik_id, p.siparisno, p.siparistarihi, p.siparissaati, p.gecerliliktarihi,
       p.gecerliliktarihi AS sevktarihi, p.durumu, p.siparisislemturu_id, t.siparisislemturu,
       p.depogiris_id, dg.depoadi AS depogiris, p.depocikis_id, dc.depoadi AS depocikis,
       p.cari_id, c.carikodu, c.cariadi, p.odeme_id, p.odemeturu_id,
       p.toplammiktar, p.toplamtutar, p.toplamiskonto, p.toplamaratoplam, p.toplamkdvtutari,
       p.geneltoplam, p.aciklama
FROM tbl_siparisbaslik p
LEFT OUTER JOIN sbt_siparisislemturu t ON t.siparisislemturu_id = p.siparisislemturu_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = p.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = p.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = p.cari_id
GO

CREATE VIEW view_siparisbaslik AS
SELECT v.siparisbaslik_id, v.siparisno, v.siparistarihi, v.siparissaati, v.gecerliliktarihi,
       v.sevktarihi, v.durumu, v.siparisislemturu_id, v.siparisislemturu,
       v.depogiris_id, v.depogiris, v.depocikis_id, v.depocikis,
       v.cari_id, v.carikodu, v.cariadi, v.odeme_id, v.odemeturu_id,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama
FROM view_siparis v
GO

CREATE VIEW view_teklifbaslik AS
SELECT q.teklifbaslik_id, q.teklifno, q.tekliftarihi, q.teklifsaati, q.teslimtarihi, q.durumu,
       q.teklifislemturu_id, t.teklifislemturu,
       q.depogiris_id, dg.depoadi AS depogiris, q.depocikis_id, dc.depoadi AS depocikis,
       q.cari_id, c.carikodu, c.cariadi,
       q.toplammiktar, q.toplamtutar, q.toplamiskonto, q.toplamaratoplam, q.toplamkdvtutari,
       q.geneltoplam, q.aciklama
FROM tbl_teklifbaslik q
LEFT OUTER JOIN sbt_teklifislemturu t ON t.teklifislemturu_id = q.teklifislemturu_id
LEFT OUTER JOIN sbt_depo dg ON dg.depo_id = q.depogiris_id
LEFT OUTER JOIN sbt_depo dc ON dc.depo_id = q.depocikis_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = q.cari_id
GO

-------------------------------------------------------------------------------
-- Views: order and quote lines
-------------------------------------------------------------------------------

CREATE VIEW view_siparisdetay AS
SELECT l.siparisdetay_id, l.siparisbaslik_id, l.teklifbaslik_id, l.fatura_id,
       l.stok_id, s.stokkodu, s.stokadi, s.birim_id, b.birim, l.depocikis_id,
       l.miktar, l.birimfiyat, l.tutar, l.kdvdahilharic_id, l.kdvorani, l.indirimorani,
       l.indirimtutari, l.kdvtutari, l.aratoplamtutari, l.geneltutar
FROM tbl_siparisdetay l
LEFT OUTER JOIN tbl_stok s ON s.stok_id = l.stok_id
LEFT OUTER JOIN sbt_birim b ON b.birim_id = s.birim_id
GO

CREATE VIEW view_teklifdetay AS
SELECT l.teklifdetay_id, l.teklifbaslik_id,
       l.stok_id, s.stokkodu, s.stokadi, s.birim_id, b.birim, l.depocikis_id,
       l.miktar, l.birimfiyat, l.tutar, l.kdvdahilharic_id, l.kdvorani, l.indirimorani,
       l.indirimtutari, l.kdvtutari, l.aratoplamtutari, l.geneltutar
FROM tbl_teklifdetay l
LEFT OUTER JOIN tbl_stok s ON s.stok_id = l.stok_id
LEFT OUTER JOIN sbt_birim b ON b.birim_id = s.birim_id
GO

-------------------------------------------------------------------------------
-- Views: cash, bank and current-account movements
-------------------------------------------------------------------------------

-- kasaadi is the movement's cash box; a transfer shows its source box.
CREATE VIEW view_kasahareket AS
SELECT h.kasahareket_id, h.makbuzno, h.makbuztarihi, h.makbuzsaati,
       h.kasaislemturu_id, t.kasaislemturu, h.kasa_id, h.kasagiris_id, h.kasacikis_id, k.kasaadi,
       h.hareket_id, h.cari_id, c.carikodu, c.cariadi, h.tutar, h.aciklama
FROM tbl_kasahareket h
LEFT OUTER JOIN sbt_kasaislemturu t ON t.kasaislemturu_id = h.kasaislemturu_id
LEFT OUTER JOIN sbt_kasa k ON k.kasa_id = ISNULL(h.kasa_id, h.kasacikis_id)
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = h.cari_id
GO

-- banka is the sending account's bank, alicibanka the receiving account's bank.
CREATE VIEW view_bankahareket AS
SELECT h.bankahareket_id, h.makbuzno, h.makbuztarihi, h.makbuzsaati,
       h.bankaislemturu_id, t.bankaislemturu,
       h.gonderenhesap_id, g.banka_id, gb.banka, h.alicihesap_id, ab.banka AS alicibanka,
       h.kasa_id, k.kasaadi, h.cari_id, c.carikodu, c.cariadi, h.hareket_id, h.tutar, h.aciklama
FROM tbl_bankahesaphareket h
LEFT OUTER JOIN sbt_bankaislemturu t ON t.bankaislemturu_id = h.bankaislemturu_id
LEFT OUTER JOIN tbl_bankahesap g ON g.hesap_id = h.gonderenhesap_id
LEFT OUTER JOIN sbt_banka gb ON gb.banka_id = g.banka_id
LEFT OUTER JOIN tbl_bankahesap a ON a.hesap_id = h.alicihesap_id
LEFT OUTER JOIN sbt_banka ab ON ab.banka_id = a.banka_id
LEFT OUTER JOIN sbt_kasa k ON k.kasa_id = h.kasa_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = h.cari_id
GO

-- cariciroadi (endorser) has no column behind it and is always NULL.
CREATE VIEW view_carihareket AS
SELECT h.carihareket_id, h.makbuzno, h.makbuztarihi, h.makbuzsaati, h.vadetarihi,
       h.cariislemturu_id, t.cariislemturu, h.hareket_id, h.cari_id, c.carikodu, c.cariadi,
       CAST(NULL AS nvarchar(150)) AS cariciroadi,
       h.tutar, h.odenentutar, h.taksitsayisi, h.geneltutar, h.aciklama
FROM tbl_carihareket h
LEFT OUTER JOIN sbt_cariislemturu t ON t.cariislemturu_id = h.cariislemturu_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = h.cari_id
GO

-- One row per instalment of a note: vadetarihi is the instalment's due date, ilktaksittarihi the
-- note's first due date.
CREATE VIEW view_carihareketdetay AS
SELECT h.carihareket_id, d.carihareketdetay_id, h.makbuzno, h.makbuztarihi, h.makbuzsaati,
       d.vadetarihi, h.vadetarihi AS ilktaksittarihi, h.cariislemturu_id, t.cariislemturu,
       h.hareket_id, h.cari_id, c.carikodu, c.cariadi, h.tutar, h.odenentutar, h.taksitsayisi,
       d.taksittutari, h.geneltutar, d.aciklama
FROM tbl_carihareket h
INNER JOIN tbl_carihareketdetay d ON d.carihareket_id = h.carihareket_id
LEFT OUTER JOIN sbt_cariislemturu t ON t.cariislemturu_id = h.cariislemturu_id
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = h.cari_id
GO

-------------------------------------------------------------------------------
-- Views: balances. From the cari's side: borc = the cari is debited (sale invoice, purchase
-- return, payment made to the cari), alacak = the cari is credited (purchase invoice, sales
-- return, collection from the cari); bakiye = alacak - borc.
-------------------------------------------------------------------------------

-- Cash movements: collection (2) = alacak, payment (3) = borc, transfer (4) = neither.
CREATE VIEW view_carikasahareket AS
SELECT h.kasahareket_id, h.makbuztarihi, h.makbuzsaati, h.makbuzno,
       h.kasaislemturu_id, t.kasaislemturu, h.kasa_id, h.kasagiris_id, h.kasacikis_id, k.kasaadi,
       h.cari_id, c.carikodu, c.cariadi, h.tutar, h.aciklama,
       CASE WHEN h.kasaislemturu_id = 3 THEN h.tutar ELSE 0 END AS borc,
       CASE WHEN h.kasaislemturu_id = 2 THEN h.tutar ELSE 0 END AS alacak,
       CASE WHEN h.kasaislemturu_id = 2 THEN h.tutar ELSE 0 END
         - CASE WHEN h.kasaislemturu_id = 3 THEN h.tutar ELSE 0 END AS bakiye
FROM tbl_kasahareket h
LEFT OUTER JOIN sbt_kasaislemturu t ON t.kasaislemturu_id = h.kasaislemturu_id
LEFT OUTER JOIN sbt_kasa k ON k.kasa_id = ISNULL(h.kasa_id, h.kasacikis_id)
LEFT OUTER JOIN tbl_carikart c ON c.cari_id = h.cari_id
GO

-- Current-account entries: Cari Borç (2) = borc, Cari Alacak (3) = alacak.
-- No date column here: rpcariozet joins this view with view_carikasahareket and filters on an
-- unqualified makbuztarihi.
CREATE VIEW view_caricarihareket AS
SELECT h.cari_id,
       CASE WHEN h.cariislemturu_id = 2 THEN h.tutar ELSE 0 END AS borc,
       CASE WHEN h.cariislemturu_id = 3 THEN h.tutar ELSE 0 END AS alacak
FROM tbl_carihareket h
WHERE h.cari_id IS NOT NULL
GO

-- Bank movements with a cari: incoming transfer (2) = alacak, outgoing transfer (3) = borc.
-- No date column, for the same reason as view_caricarihareket.
CREATE VIEW view_caribankahareket AS
SELECT h.cari_id,
       CASE WHEN h.bankaislemturu_id = 3 THEN h.tutar ELSE 0 END AS borc,
       CASE WHEN h.bankaislemturu_id = 2 THEN h.tutar ELSE 0 END AS alacak
FROM tbl_bankahesaphareket h
WHERE h.cari_id IS NOT NULL
GO

-- Invoice and cash rows of each cari (the account statement below adds returns and bank rows).
CREATE VIEW view_carifaturakasahareket AS
SELECT f.cari_id, c.carikodu, c.cariadi, f.faturatarihi AS makbuztarihi, f.faturasaati AS makbuzsaati,
       f.faturano AS makbuzno, t.faturaislemturu, f.aciklama,
       CASE WHEN f.faturaislemturu_id = 3 THEN f.geneltoplam ELSE 0 END AS borc,
       CASE WHEN f.faturaislemturu_id = 2 THEN f.geneltoplam ELSE 0 END AS alacak,
       CASE WHEN f.faturaislemturu_id = 2 THEN f.geneltoplam ELSE 0 END
         - CASE WHEN f.faturaislemturu_id = 3 THEN f.geneltoplam ELSE 0 END AS bakiye
FROM tbl_fatura f
INNER JOIN tbl_carikart c ON c.cari_id = f.cari_id
LEFT OUTER JOIN sbt_faturaislemturu t ON t.faturaislemturu_id = f.faturaislemturu_id
UNION ALL
SELECT h.cari_id, c.carikodu, c.cariadi, h.makbuztarihi, h.makbuzsaati, h.makbuzno, t.kasaislemturu, h.aciklama,
       CASE WHEN h.kasaislemturu_id = 3 THEN h.tutar ELSE 0 END,
       CASE WHEN h.kasaislemturu_id = 2 THEN h.tutar ELSE 0 END,
       CASE WHEN h.kasaislemturu_id = 2 THEN h.tutar ELSE 0 END
         - CASE WHEN h.kasaislemturu_id = 3 THEN h.tutar ELSE 0 END
FROM tbl_kasahareket h
INNER JOIN tbl_carikart c ON c.cari_id = h.cari_id
LEFT OUTER JOIN sbt_kasaislemturu t ON t.kasaislemturu_id = h.kasaislemturu_id
GO

-- Account statement rows: invoices, returns, cash and bank movements of each cari.
-- faturaislemturu holds the type name of each row's own document.
CREATE VIEW view_carifaturaiadekasabankahareket AS
SELECT * FROM view_carifaturakasahareket
UNION ALL
SELECT r.cari_id, c.carikodu, c.cariadi, r.iadetarihi, r.iadesaati, r.iadeno, t.iadeislemturu, r.aciklama,
       CASE WHEN r.iadeislemturu_id = 2 THEN r.geneltoplam ELSE 0 END,
       CASE WHEN r.iadeislemturu_id = 3 THEN r.geneltoplam ELSE 0 END,
       CASE WHEN r.iadeislemturu_id = 3 THEN r.geneltoplam ELSE 0 END
         - CASE WHEN r.iadeislemturu_id = 2 THEN r.geneltoplam ELSE 0 END
FROM tbl_iade r
INNER JOIN tbl_carikart c ON c.cari_id = r.cari_id
LEFT OUTER JOIN sbt_iadeislemturu t ON t.iadeislemturu_id = r.iadeislemturu_id
UNION ALL
SELECT b.cari_id, c.carikodu, c.cariadi, b.makbuztarihi, b.makbuzsaati, b.makbuzno, t.bankaislemturu, b.aciklama,
       CASE WHEN b.bankaislemturu_id = 3 THEN b.tutar ELSE 0 END,
       CASE WHEN b.bankaislemturu_id = 2 THEN b.tutar ELSE 0 END,
       CASE WHEN b.bankaislemturu_id = 2 THEN b.tutar ELSE 0 END
         - CASE WHEN b.bankaislemturu_id = 3 THEN b.tutar ELSE 0 END
FROM tbl_bankahesaphareket b
INNER JOIN tbl_carikart c ON c.cari_id = b.cari_id
LEFT OUTER JOIN sbt_bankaislemturu t ON t.bankaislemturu_id = b.bankaislemturu_id
GO

-- Signed cash amounts per box: + into kasagiris_id, - out of kasacikis_id (transfers give both),
-- - for a bank deposit (5) from the box, + for a bank withdrawal (6) into it.
CREATE VIEW view_kasabakiye AS
SELECT k.kasa_id, k.kasaadi, h.makbuztarihi, h.tutar AS bakiye
FROM tbl_kasahareket h
INNER JOIN sbt_kasa k ON k.kasa_id = h.kasagiris_id
UNION ALL
SELECT k.kasa_id, k.kasaadi, h.makbuztarihi, -h.tutar
FROM tbl_kasahareket h
INNER JOIN sbt_kasa k ON k.kasa_id = h.kasacikis_id
UNION ALL
SELECT k.kasa_id, k.kasaadi, b.makbuztarihi,
       CASE WHEN b.bankaislemturu_id = 6 THEN b.tutar ELSE -b.tutar END
FROM tbl_bankahesaphareket b
INNER JOIN sbt_kasa k ON k.kasa_id = b.kasa_id
GO

-------------------------------------------------------------------------------
-- Views: printed documents (FastReport), one row per line: header, cari card and line.
-------------------------------------------------------------------------------

CREATE VIEW view_faturarapor AS
SELECT v.fatura_id, v.faturano, v.faturatarihi, v.faturasaati, v.vadetarihi, v.sevktarihi, v.durumu,
       v.faturaislemturu_id, v.faturaislemturu, v.depogiris, v.depocikis, v.odeme, v.odemeturu,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.stokhareket_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_fatura v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_stokhareket l ON l.fatura_id = v.fatura_id
GO

CREATE VIEW view_fisrapor AS
SELECT v.fis_id, v.fisno, v.fistarihi, v.fissaati, v.faturalanmadurumu,
       v.fisislemturu_id, v.fisislemturu, v.bolum, v.depogiris, v.depocikis, v.odeme,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.stokhareket_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.hareket, l.depocikis AS depo,
       l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_fis v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_stokhareket l ON l.fis_id = v.fis_id
GO

CREATE VIEW view_iaderapor AS
SELECT v.iade_id, v.iadeno, v.iadetarihi, v.iadesaati, v.vadetarihi,
       v.iadeislemturu_id, v.iadeislemturu, v.depogiris, v.depocikis, v.odeme,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.stokhareket_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_iade v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_stokhareket l ON l.iade_id = v.iade_id
GO

CREATE VIEW view_irsaliyerapor AS
SELECT v.irsaliye_id, v.irsaliyeno, v.irsaliyetarihi, v.irsaliyesaati, v.vadetarihi, v.durumu,
       v.irsaliyeislemturu_id, v.irsaliyeislemturu, v.depogiris, v.depocikis,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.stokhareket_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_irsaliye v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_stokhareket l ON l.irsaliye_id = v.irsaliye_id
GO

CREATE VIEW view_siparisrapor AS
SELECT v.siparisbaslik_id, v.siparisno, v.siparistarihi, v.siparissaati, v.gecerliliktarihi, v.durumu,
       v.siparisislemturu_id, v.siparisislemturu, v.depogiris, v.depocikis,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.siparisdetay_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_siparis v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_siparisdetay l ON l.siparisbaslik_id = v.siparisbaslik_id
GO

CREATE VIEW view_teklifrapor AS
SELECT v.teklifbaslik_id, v.teklifno, v.tekliftarihi, v.teklifsaati, v.teslimtarihi, v.durumu,
       v.teklifislemturu_id, v.teklifislemturu, v.depogiris, v.depocikis,
       v.toplammiktar, v.toplamtutar, v.toplamiskonto, v.toplamaratoplam, v.toplamkdvtutari,
       v.geneltoplam, v.aciklama,
       v.cari_id, c.carikodu, c.cariadi, c.yetkiliadisoyadi, c.tcno, c.vergidairesi, c.vergino,
       c.telefon, c.fax, c.email, c.adres, c.il,
       l.teklifdetay_id, l.stok_id, l.stokkodu, l.stokadi, l.birim, l.miktar, l.birimfiyat, l.tutar,
       l.kdvorani, l.kdvtutari, l.indirimorani, l.indirimtutari, l.aratoplamtutari, l.geneltutar
FROM view_teklifbaslik v
LEFT OUTER JOIN view_cari c ON c.cari_id = v.cari_id
LEFT OUTER JOIN view_teklifdetay l ON l.teklifbaslik_id = v.teklifbaslik_id
GO
