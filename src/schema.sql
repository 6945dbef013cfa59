-- Applied by the program at start (Db.ApplySchema): only what the screens read and write.

CREATE SCHEMA IF NOT EXISTS CallSistem;

-- q0GF
CREATE TABLE IF NOT EXISTS TBRM (
    NO_KTP text, NO_SIMPEL numeric, NO_AKUN text, NO_HP text, NO_AGEN text, NO_KASIR text, EMAIL text,
    PIN_EACCOUNT_EWALLET text, NO_PWD text, SISA_MAX_TRX text, NO_VERTUAL text,
    VOUCHER text, NO_PIN text, NO_REF text,
    NO_PRODUK text, SALDO text, TTL_TRX_DAY text, TTL_TRX_DAY_UN text, CURRENCY_NAME text, KURS_BELI text,
    KURS_JUAL text, COMMISION text, COMISION_UN text, SLD_DEPOSIT text, KASIR_ID numeric,
    MIN_TRX_TANPA_PIN numeric, MAX_TRX_TANPA_PIN numeric, MIN_TRX_NON_TUNAI numeric, BI_PPN numeric,
    SALDO_TTR_RPH numeric, DETIL_COMMISSION text, RM_NAME text, MASTERMEMBER_ID text, NO_DEPOSIT text
);
-- end q0GF



-- w8N7FiB

-- end w8N7FiB



-- LedgerForm

-- end LedgerForm



-- Data_Pasien

-- end Data_Pasien
