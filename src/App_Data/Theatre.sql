-- PostgreSQL schema of the In-Theatre screen. The page's own SQL is Oracle's: orafce gives it trunc()
-- (the connection string puts the schema oracle on the search path).
CREATE EXTENSION IF NOT EXISTS orafce;

CREATE TABLE hospital_settings (
    ho_code    varchar(10) PRIMARY KEY,
    ho_name    varchar(100) NOT NULL,
    pt_prefix  varchar(10) NOT NULL,  -- patient number: prefix, then the digits zero-padded
    pt_digits  integer NOT NULL
);

CREATE TABLE patients (
    pt_no       varchar(20) PRIMARY KEY,
    ptc_ptname  varchar(100) NOT NULL
);

CREATE TABLE doctors (
    do_code     varchar(10) PRIMARY KEY,
    ho_code     varchar(10) NOT NULL,
    doc_name    varchar(100) NOT NULL,
    shortname   varchar(30),
    speciality  varchar(100),
    doc_type    varchar(10)
);

CREATE TABLE theatre_status (
    td_code   varchar(10) PRIMARY KEY,
    tdc_desc  varchar(50) NOT NULL
);

CREATE TABLE theatre_booking (
    tb_slno      serial PRIMARY KEY,
    pt_no        varchar(20) NOT NULL REFERENCES patients,
    ip_no        varchar(20),
    do_code      varchar(10) REFERENCES doctors,
    tbd_edddate  timestamp NOT NULL
);

-- Each booking's steps in the theatre; the latest entry is its current step.
CREATE TABLE theatre_time_path (
    ttp_id      serial PRIMARY KEY,
    tb_slno     integer NOT NULL REFERENCES theatre_booking,
    td_code     varchar(10) NOT NULL REFERENCES theatre_status,
    entry_time  timestamp NOT NULL DEFAULT now()
);

CREATE TABLE theatre_revert_log (
    trl_id       serial PRIMARY KEY,
    tb_slno      integer NOT NULL REFERENCES theatre_booking,
    pt_no        varchar(20) NOT NULL,
    td_code      varchar(10) NOT NULL,  -- the step reverted
    reason       varchar(500) NOT NULL,
    file_name    varchar(260),
    login_user   varchar(100),
    client_ip    varchar(50),
    revert_time  timestamp NOT NULL DEFAULT now()
);

CREATE TABLE user_menu_rights (
    ho_code         varchar(10) NOT NULL,
    user_code       varchar(20) NOT NULL,
    module          varchar(10) NOT NULL,
    menu_type       varchar(5) NOT NULL,
    cmenu_uniqueid  varchar(50) NOT NULL,
    PRIMARY KEY (ho_code, user_code, module, menu_type, cmenu_uniqueid)
);

INSERT INTO theatre_status VALUES
    ('TS1', 'In'), ('TS2', 'Pre OP'), ('TS3', 'Anesthesia Start'), ('TS4', 'Surgery Start'), ('TS5', 'Surgery End');

INSERT INTO hospital_settings VALUES ('H001', 'General Hospital', 'PT', 6);
