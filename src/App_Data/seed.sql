-- Seed data of the Incident Report page. Loaded by start.sh after schema.sql on a new cluster.
INSERT INTO designations (ds_code, dsc_desc) VALUES
    ('D01', 'Staff Nurse'), ('D02', 'Head of Department'), ('D03', 'Quality Manager'), ('D04', 'Consultant');

INSERT INTO employees (em_code, emc_alias, emc_name, ds_code) VALUES
    ('E001', 'EMP001', 'Anita Thomas', 'D01'),
    ('E002', 'EMP002', 'Rahul Menon', 'D02'),
    ('E003', 'EMP003', 'Meera Nair', 'D03'),
    ('E004', 'EMP004', 'Joseph Kurian', 'D04');

INSERT INTO users (us_code, em_code) VALUES
    ('NURSE1', 'E001'), ('HOD1', 'E002'), ('QM1', 'E003');
