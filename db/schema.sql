-- The tables of the discharge / transfer note page (PostgreSQL). Safe to run again.
CREATE TABLE IF NOT EXISTS patient (
    pt_no               text PRIMARY KEY,
    ptc_ptname          text NOT NULL,
    ptc_sex             char(1),
    ptn_yearage         integer NOT NULL DEFAULT 0,
    ptn_monthage        integer NOT NULL DEFAULT 0,
    ptn_dayage          integer NOT NULL DEFAULT 0,
    last_visited_doctor text
);

CREATE TABLE IF NOT EXISTS inpatient (
    ip_no           text PRIMARY KEY,
    pt_no           text NOT NULL REFERENCES patient,
    admission_date  timestamp NOT NULL,
    nursing_station text NOT NULL,
    room_type       text NOT NULL,
    rmc_desc        text,
    bed_number      text NOT NULL,
    bill_no         text
);

CREATE TABLE IF NOT EXISTS app_user (
    us_code  text PRIMARY KEY,
    username text NOT NULL
);

-- A reading of zero is one that was not taken.
CREATE TABLE IF NOT EXISTS vitals (
    vtd_slno       serial PRIMARY KEY,
    ip_no          text NOT NULL REFERENCES inpatient,
    vtd_date       timestamp NOT NULL,
    temperature    numeric NOT NULL DEFAULT 0,
    farenheat      numeric NOT NULL DEFAULT 0,
    pulse          numeric NOT NULL DEFAULT 0,
    respiration    numeric NOT NULL DEFAULT 0,
    sbp            numeric NOT NULL DEFAULT 0,
    dbp            numeric NOT NULL DEFAULT 0,
    weight         numeric NOT NULL DEFAULT 0,
    height         numeric NOT NULL DEFAULT 0,
    bmi            numeric NOT NULL DEFAULT 0,
    spo2           numeric NOT NULL DEFAULT 0,
    etco2          numeric NOT NULL DEFAULT 0,
    pco2           numeric NOT NULL DEFAULT 0,
    hco3           numeric NOT NULL DEFAULT 0,
    cvp            numeric NOT NULL DEFAULT 0,
    ph             numeric NOT NULL DEFAULT 0,
    fhs            numeric NOT NULL DEFAULT 0,
    headcircum     numeric NOT NULL DEFAULT 0,
    apgarscore     numeric NOT NULL DEFAULT 0,
    abdominalgirth numeric NOT NULL DEFAULT 0,
    bowelwash      char(1) NOT NULL DEFAULT 'N',
    us_code        text REFERENCES app_user
);

CREATE TABLE IF NOT EXISTS discharge_summary (
    ip_no          text PRIMARY KEY REFERENCES inpatient,
    pt_no          text NOT NULL REFERENCES patient,
    review_date    timestamp,
    dsn_reviewdays integer,
    dsn_reviewtype integer -- 0 days, 1 weeks, else months
);

-- The checklist items; pcc_descvalue holds an item's options as "a|b|c", or NULL for a check box.
CREATE TABLE IF NOT EXISTS dn_parameter (
    pcn_slno      serial PRIMARY KEY,
    pcn_type      char(1) NOT NULL,
    pcn_desc      text NOT NULL,
    pcc_descvalue text
);

CREATE TABLE IF NOT EXISTS discharge_tran_note (
    ip_no           text PRIMARY KEY REFERENCES inpatient,
    do_code         text,
    us_code         text,
    vitalent        char(1),
    actual_checkout timestamp NOT NULL
);

CREATE TABLE IF NOT EXISTS discharge_tran_note_det (
    ip_no     text NOT NULL REFERENCES discharge_tran_note ON DELETE CASCADE,
    pcn_slno  integer NOT NULL REFERENCES dn_parameter,
    dnc_value text,
    verify    char(1),
    us_code   text,
    PRIMARY KEY (ip_no, pcn_slno)
);
