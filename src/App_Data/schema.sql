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
