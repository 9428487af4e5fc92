-- Tables of the Incident Report page, PostgreSQL. Loaded by start.sh on a new cluster.
CREATE TABLE designations (
    ds_code   varchar(10) PRIMARY KEY,
    dsc_desc  varchar(100) NOT NULL
);

CREATE TABLE employees (
    em_code   varchar(10) PRIMARY KEY,
    emc_alias varchar(20) NOT NULL UNIQUE,
    emc_name  varchar(100) NOT NULL,
    ds_code   varchar(10) REFERENCES designations
);

CREATE TABLE users (
    us_code   varchar(20) PRIMARY KEY,
    em_code   varchar(10) NOT NULL REFERENCES employees
);

-- Departments and places of the hospital.
CREATE TABLE locations (
    hl_code      varchar(10) PRIMARY KEY,
    hlc_location varchar(100) NOT NULL
);

-- Patients by number, kept trimmed and upper-case (PatientBLL.PatientNumberConvert).
CREATE TABLE patients (
    pt_no    varchar(20) PRIMARY KEY,
    ptc_name varchar(100) NOT NULL
);

-- Where the hospital keeps images: one row.
CREATE TABLE hospital_settings (
    ftpimagepath varchar(200) NOT NULL,
    ftpusername  varchar(50) NOT NULL,
    ftppassword  varchar(50) NOT NULL,
    webimagepath varchar(200) NOT NULL
);

-- Incident categories and their types; codes upper-case, aliases usable as HTML ids.
CREATE TABLE incident_categories (
    im_code   varchar(10) PRIMARY KEY,
    imc_desc  varchar(100) NOT NULL,
    imc_alias varchar(50) NOT NULL
);

CREATE TABLE incident_types (
    id_code   varchar(10) PRIMARY KEY,
    idc_desc  varchar(100) NOT NULL,
    idc_alias varchar(50) NOT NULL,
    im_code   varchar(10) NOT NULL REFERENCES incident_categories
);

-- Report numbers (irc_incidno) are taken from this sequence.
CREATE SEQUENCE incident_no_seq;

-- One incident report: entry, HOD correction, root cause analysis and verification.
-- Status irc_incdstatus: E entered, H approved by the HOD, C analysed by quality.
CREATE TABLE incident_reports (
    irc_slno                  integer GENERATED ALWAYS AS IDENTITY PRIMARY KEY,
    irc_incidno               varchar(20) NOT NULL UNIQUE,
    irc_incdstatus            varchar(1) NOT NULL,
    ird_date                  timestamp,
    hl_code                   varchar(10),
    pt_no                     varchar(20),
    irc_persondetails         varchar(200),
    irc_empalias              varchar(20),
    em_code                   varchar(10),
    irc_empname               varchar(100),
    irc_empdesig              varchar(100),
    irc_othrdetail            text,
    irc_perinvolved           varchar(1),
    irc_incidentcodes         text,
    irc_incidentdesc          text,
    ird_reporteddate          timestamp,
    irc_reporthlcode          varchar(10),
    irc_reporthllocation      varchar(100),
    irc_reportemcode          varchar(20),
    irc_reportempname         varchar(100),
    irc_repempdesig           varchar(100),
    irc_reportuscode          varchar(20),
    irc_editemcode            varchar(20),
    irc_editempname           varchar(100),
    irc_editempdesig          varchar(100),
    us_code                   varchar(20),
    irc_immediatecorrection   text,
    irc_hodemcode             varchar(20),
    irc_hodname               varchar(100),
    irc_hodhlcode             varchar(10),
    irc_hodhllocation         varchar(100),
    irc_hoddesig              varchar(100),
    ird_hoddate               timestamp,
    irc_hoduscode             varchar(20),
    irc_receivedemcode        varchar(20),
    irc_receivedempname       varchar(100),
    irc_recvdempdesig         varchar(100),
    ird_recvddatetime         timestamp,
    irc_adverseevent          varchar(1),
    irc_nearmiss              varchar(1),
    irc_sentienielevent       varchar(1),
    irc_noharmerror           varchar(1),
    irc_medicationerror       varchar(1),
    irc_incclassifother       varchar(1),
    irc_incidentclassfothers  text,
    irc_incidentclassfremarks text,
    ird_eventdate             timestamp,
    irc_reference             varchar(200),
    ird_rcadate               timestamp,
    irc_eventdetail           text,
    irc_sequenceofevent       text,
    irc_isdeviation           varchar(1),
    irc_deviation             text,
    irc_causeeffectdia        text,
    irc_verifiedby            varchar(100),
    irc_verifiedbyempcode     varchar(20),
    irc_verifiedempdesig      varchar(100),
    ird_verifieddate          timestamp,
    irc_verifiedremarks       text
);

-- The incident types recorded on a report, in the order of irc_incidentcodes.
CREATE TABLE incident_report_types (
    irc_slno  integer NOT NULL REFERENCES incident_reports,
    id_code   varchar(10) NOT NULL REFERENCES incident_types,
    irt_order integer NOT NULL,
    PRIMARY KEY (irc_slno, id_code)
);

-- Corrective and preventive actions of a report.
CREATE TABLE incident_actions (
    irc_slno           integer NOT NULL REFERENCES incident_reports,
    ipn_order          integer NOT NULL,
    ipc_actions        text,
    ipc_responsibility varchar(200),
    ipd_duedate        timestamp,
    ipc_remarks        text,
    ipc_status         varchar(1),
    PRIMARY KEY (irc_slno, ipn_order)
);

-- Members of a report's root cause analysis team.
CREATE TABLE incident_rca_members (
    irc_slno           integer NOT NULL REFERENCES incident_reports,
    irm_order          integer NOT NULL,
    irc_teammembername varchar(100),
    irc_teammembercode varchar(20),
    irc_memberdesg     varchar(100),
    PRIMARY KEY (irc_slno, irm_order)
);
