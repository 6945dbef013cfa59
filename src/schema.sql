-- Applied by the program at start (Db.ApplySchema): only what the screens read and write.

CREATE SCHEMA IF NOT EXISTS CallSistem;

-- MemberRoomForm
CREATE TABLE IF NOT EXISTS TBRM (
    NO_KTP text, NO_SIMPEL numeric, NO_AKUN text, NO_HP text, NO_AGEN text, NO_KASIR text, EMAIL text,
    PIN_EACCOUNT_EWALLET text, NO_PWD text, SISA_MAX_TRX text, NO_VERTUAL text,
    VOUCHER text, NO_PIN text, NO_REF text,
    NO_PRODUK text, SALDO text, TTL_TRX_DAY text, TTL_TRX_DAY_UN text, CURRENCY_NAME text, KURS_BELI text,
    KURS_JUAL text, COMMISION text, COMISION_UN text, SLD_DEPOSIT text, KASIR_ID numeric,
    MIN_TRX_TANPA_PIN numeric, MAX_TRX_TANPA_PIN numeric, MIN_TRX_NON_TUNAI numeric, BI_PPN numeric,
    SALDO_TTR_RPH numeric, DETIL_COMMISSION text, RM_NAME text, MASTERMEMBER_ID text, NO_DEPOSIT text
);

-- TransactionForm
CREATE TABLE IF NOT EXISTS ÁrvoreDoPrograma (IDNIVEL serial PRIMARY KEY, TITULO_MODULO text, IDMOD integer, CÓDIGO text);
CREATE TABLE IF NOT EXISTS Exercicios (IDEXERCICIO serial PRIMARY KEY, TITULO text, DATA date);
CREATE TABLE IF NOT EXISTS tblBKK (wkt text, kode_jurnal text, kode_akun text, kode_customer text, ket text, tgl text, tgl_post text, journal_type text,
  kurs text, debet text, kredit text, kurs_debet text, kurs_kredit text, bg text, posisi text);
CREATE TABLE IF NOT EXISTS tbljurnalumum (bulan date, year text, tgl date, kode_jurnal text, kode_akun text, kode_customer text, keterangan text,
  kurs numeric, debet numeric, kredit numeric, no_ref text);
CREATE TABLE IF NOT EXISTS t_data_machine (Kode_Transaksi text, Jenis_Transaksi text, Nama_Pengirim text, Tanggal_Pengiriman text, Nama_Mesin text, Bunga text,
  Posisi text, No_Fax text, No_Handphone text, Tanggal_Tiba text, Alamat text, Keterangan text, id_mitra text, Kode_Mitra integer);
CREATE TABLE IF NOT EXISTS Akun (kode_akun integer PRIMARY KEY, nama_akun text);
CREATE TABLE IF NOT EXISTS tblhistory (waktu timestamp DEFAULT now(), keterangan text);
CREATE TABLE IF NOT EXISTS tblsetting (nama text PRIMARY KEY, nilai text);
CREATE TABLE IF NOT EXISTS tblcustomer (id_customer serial PRIMARY KEY, nama_customer text, alamat text);
CREATE TABLE IF NOT EXISTS tblbarang (id_barang serial PRIMARY KEY, nama_barang text, harga numeric, stok numeric);
CREATE TABLE IF NOT EXISTS ExpMaster (exp_uid serial PRIMARY KEY, exp_date date, exp_vcno text, exp_vctype text, exp_leduid integer, exp_gross numeric, exp_net numeric,
  exp_saluid integer, exp_packing text, exp_servattax numeric, exp_vattax numeric, exp_vatratetype text, exp_discount numeric, exp_addless numeric,
  exp_truno text, exp_trudate date, exp_trutime text, exp_curuid integer, exp_masterac text);

-- Data_Pasien
CREATE TABLE IF NOT EXISTS DBPASIEN (
    ID_PASIEN SERIAL PRIMARY KEY,
    NAMA VARCHAR(100) NOT NULL
);

-- 1 when a patient of that name exists, else 0; case is ignored, as under SQL Server's default collation.
CREATE OR REPLACE FUNCTION CallSistem.Cek_data(p_nama VARCHAR) RETURNS INTEGER AS $$
    SELECT CASE WHEN EXISTS (SELECT 1 FROM DBPASIEN WHERE UPPER(NAMA) = UPPER(p_nama)) THEN 1 ELSE 0 END
$$ LANGUAGE sql;
