-- The tables behind the new registration barcode printing list.
DROP TABLE IF EXISTS insurance_policy, visit, patient;

CREATE TABLE patient (
    pt_no           varchar(10) PRIMARY KEY,
    pt_name         varchar(100) NOT NULL,
    pt_sex          char(1) NOT NULL,
    pt_dob          date NOT NULL,
    ptd_date        timestamp NOT NULL,            -- registration date and time
    ptc_recordprint char(1) NOT NULL DEFAULT 'N'   -- patient record printed
);

CREATE TABLE visit (
    vsc_slno        serial PRIMARY KEY,
    ho_code         varchar(10) NOT NULL,
    pt_no           varchar(10) NOT NULL REFERENCES patient,
    vsd_date        date NOT NULL,
    do_code         varchar(10),                   -- NULL: no doctor
    doc_name        varchar(100),
    session_desc    varchar(30),
    vsn_token       integer,
    counter_desc    varchar(30),
    barcode_printed char(1) NOT NULL DEFAULT 'N'
);

CREATE TABLE insurance_policy (
    insuranceserialno serial PRIMARY KEY,
    pt_no             varchar(10) NOT NULL REFERENCES patient,
    tpaname           varchar(50) NOT NULL,
    inc_desc          varchar(100) NOT NULL,       -- insurance company
    poc_name          varchar(100) NOT NULL,       -- policy name
    policynumber      varchar(30) NOT NULL,
    todate            date                         -- valid up to
);
