-- Applied by the program at start (Db.ApplySchema): only what the screens read and write.

CREATE SCHEMA IF NOT EXISTS CallSistem;

-- q0GF

-- end q0GF



-- w8N7FiB

-- end w8N7FiB



-- LedgerForm

-- end LedgerForm



-- Data_Pasien
CREATE TABLE IF NOT EXISTS DBPASIEN (
    ID_PASIEN SERIAL PRIMARY KEY,
    NAMA VARCHAR(100) NOT NULL
);

-- 1 when a patient of that name exists, else 0; case is ignored, as under SQL Server's default collation.
CREATE OR REPLACE FUNCTION CallSistem.Cek_data(p_nama VARCHAR) RETURNS INTEGER AS $$
    SELECT CASE WHEN EXISTS (SELECT 1 FROM DBPASIEN WHERE UPPER(NAMA) = UPPER(p_nama)) THEN 1 ELSE 0 END
$$ LANGUAGE sql;

-- end Data_Pasien
