-- The ER doctor's notes tables (PostgreSQL). The start and test commands apply this file when
-- the tables are missing.

-- One notes record per visit, patient and doctor.
CREATE TABLE IF NOT EXISTS er_doctors_notes (
    ern_erslno         serial PRIMARY KEY,
    erc_visitno        varchar(30) NOT NULL,
    erc_ptno           varchar(30) NOT NULL,
    erc_docode         varchar(30) NOT NULL,
    erc_complaint      text,
    erc_presillingness text,
    erc_pasthistory    text,
    erc_allergic       char(1),
    erc_systeicexam    text,
    erc_localexam      text,
    erc_impression     text,
    erc_treatment      text,
    erc_plan           text,
    erc_consultation   text,
    erc_cnsltreason    text,
    erc_progressnotes  text,
    erc_docconsultn    text,
    erc_consltnnotes   text,
    UNIQUE (erc_visitno, erc_ptno, erc_docode)
);

-- The vitals of a notes record: the triage value and the doctor's value of each measure.
CREATE TABLE IF NOT EXISTS er_vitals (
    ern_erslno   integer NOT NULL REFERENCES er_doctors_notes (ern_erslno),
    erc_desc     varchar(30) NOT NULL,
    ern_triage   numeric,
    ern_bydoctor numeric
);

-- The consultation the notes belong to: one row per visit and doctor.
CREATE TABLE IF NOT EXISTS op_consult (
    opc_visitno   varchar(30) NOT NULL,
    opd_visitdate date,
    opc_ptno      varchar(30),
    opc_docode    varchar(30) NOT NULL,
    opc_callfrom  varchar(30),
    PRIMARY KEY (opc_visitno, opc_docode)
);
