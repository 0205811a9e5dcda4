-- The stand-ins' own tables and procedures, for MariaDB; stubs/mariadb.sh loads them into database dbo.
-- Cabinet parameters, read by CabinetParamHelper.GetParam.
CREATE TABLE IF NOT EXISTS cab_Param (
    par_Section VARCHAR(100) NOT NULL, par_Key VARCHAR(100) NOT NULL, par_Value VARCHAR(1000) NOT NULL,
    PRIMARY KEY (par_Section, par_Key));

CREATE OR REPLACE PROCEDURE cab_GetParam(cSection VARCHAR(100), cKey VARCHAR(100))
    SELECT par_Value FROM cab_Param WHERE par_Section = cSection AND par_Key = cKey;

-- Affairs, searched by FrmDbSearch through AVOWORD-AFF on their code or label.
CREATE TABLE IF NOT EXISTS aff_Affair (aff_Code VARCHAR(20) NOT NULL PRIMARY KEY, aff_Lib VARCHAR(200) NOT NULL);

CREATE OR REPLACE PROCEDURE `AVOWORD-AFF`(cSearch VARCHAR(200))
    SELECT aff_Code, aff_Lib FROM aff_Affair
    WHERE aff_Code LIKE CONCAT('%', cSearch, '%') OR aff_Lib LIKE CONCAT('%', cSearch, '%') ORDER BY aff_Code;
