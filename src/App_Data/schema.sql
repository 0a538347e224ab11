-- Tables that the in-patient detail page reads (PostgreSQL).
CREATE TABLE menugroups (
    menugroupid integer PRIMARY KEY,
    menugroup   text NOT NULL
);

CREATE TABLE menus (
    menuid      integer PRIMARY KEY,
    menugroupid integer NOT NULL REFERENCES menugroups,
    menuname    text NOT NULL,
    menuurl     text NOT NULL,
    module      text NOT NULL,
    menutype    text NOT NULL,
    menufor     text NOT NULL
);

CREATE TABLE userrights (
    hocode   text NOT NULL,
    usercode text NOT NULL,
    menuid   integer NOT NULL REFERENCES menus,
    PRIMARY KEY (hocode, usercode, menuid)
);

CREATE TABLE patients (
    pt_no                text PRIMARY KEY,
    ptc_ptname           text NOT NULL,
    ptc_sex              text NOT NULL,
    ptn_yearage          integer NOT NULL DEFAULT 0,
    ptn_monthage         integer NOT NULL DEFAULT 0,
    ptn_dayage           integer NOT NULL DEFAULT 0,
    ptc_mobile           text,
    ptc_insurancecompany text,
    ptc_loadd1           text,
    ptc_loadd2           text,
    ptc_loadd3           text,
    ptc_loadd4           text,
    ptc_lopin            text,
    ptalertremarks       text,
    occupation           text,
    patientphoto         text,
    ptd_dob              date
);

CREATE TABLE doctors (
    docode           text PRIMARY KEY,
    docname          text NOT NULL,
    docqualification text
);

CREATE TABLE doctorsettings (
    docode            text PRIMARY KEY REFERENCES doctors,
    fixedconsultpanel integer NOT NULL DEFAULT 0
);

CREATE TABLE hospitalsettings (
    nursesbackdateeditinhours integer NOT NULL,
    webimagepath              text NOT NULL
);

CREATE TABLE schemes (
    sccode     text PRIMARY KEY,
    schemedesc text NOT NULL
);

CREATE TABLE admissions (
    ipno      text PRIMARY KEY,
    insurslno text,
    sccode    text REFERENCES schemes
);

CREATE TABLE allergies (
    allergyid    serial PRIMARY KEY,
    pt_no        text NOT NULL REFERENCES patients,
    kind         text NOT NULL,
    genericname  text,
    medicineitem text,
    algytype     text,
    otherallergy text
);
