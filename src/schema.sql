-- Applied by the program at start (Db.ApplySchema): only what the screens read and write.

CREATE SCHEMA IF NOT EXISTS CallSistem;

-- q0GF

-- end q0GF



-- w8N7FiB

-- end w8N7FiB



-- LedgerForm

-- end LedgerForm



-- Data_Pasien

-- end Data_Pasien
