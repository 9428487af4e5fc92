-- Seed data of the Incident Report page. Loaded by start.sh after schema.sql on a new cluster.
INSERT INTO designations (ds_code, dsc_desc) VALUES
    ('D01', 'Staff Nurse'), ('D02', 'Head of Department'), ('D03', 'Quality Manager'), ('D04', 'Consultant'),
    ('D05', 'Pharmacist');

INSERT INTO employees (em_code, emc_alias, emc_name, ds_code) VALUES
    ('E001', 'EMP001', 'Anita Thomas', 'D01'),
    ('E002', 'EMP002', 'Rahul Menon', 'D02'),
    ('E003', 'EMP003', 'Meera Nair', 'D03'),
    ('E004', 'EMP004', 'Joseph Kurian', 'D04'),
    ('E005', 'EMP005', 'Priya Varghese', 'D01'),
    ('E006', 'EMP006', 'Suresh Pillai', 'D05');

INSERT INTO users (us_code, em_code) VALUES
    ('NURSE1', 'E001'), ('HOD1', 'E002'), ('QM1', 'E003'), ('NURSE2', 'E005');

INSERT INTO locations (hl_code, hlc_location) VALUES
    ('L01', 'Emergency'), ('L02', 'Intensive Care Unit'), ('L03', 'General Ward'),
    ('L04', 'Operation Theatre'), ('L05', 'Pharmacy'), ('L06', 'Laboratory');

INSERT INTO patients (pt_no, ptc_name) VALUES
    ('PT1001', 'Thomas Mathew'), ('PT1002', 'Lakshmi Iyer'), ('PT1003', 'Abdul Rahman'), ('PT1004', 'Sara George');

INSERT INTO hospital_settings (ftpimagepath, ftpusername, ftppassword, webimagepath) VALUES
    ('ftp://127.0.0.1:2121/', 'quality', 'quality', '/Images/');

INSERT INTO incident_categories (im_code, imc_desc, imc_alias) VALUES
    ('C01', 'Patient Care', 'PatientCare'),
    ('C02', 'Medication', 'Medication'),
    ('C03', 'Equipment and Facility', 'EquipmentFacility'),
    ('C04', 'Staff Safety', 'StaffSafety');

INSERT INTO incident_types (id_code, idc_desc, idc_alias, im_code) VALUES
    ('T01', 'Patient fall', 'PatientFall', 'C01'),
    ('T02', 'Pressure ulcer', 'PressureUlcer', 'C01'),
    ('T03', 'Wrong patient identification', 'WrongPatientId', 'C01'),
    ('T04', 'Delay in treatment', 'TreatmentDelay', 'C01'),
    ('T05', 'Wrong drug', 'WrongDrug', 'C02'),
    ('T06', 'Wrong dose', 'WrongDose', 'C02'),
    ('T07', 'Adverse drug reaction', 'AdverseDrugReaction', 'C02'),
    ('T08', 'Missed dose', 'MissedDose', 'C02'),
    ('T09', 'Equipment failure', 'EquipmentFailure', 'C03'),
    ('T10', 'Power failure', 'PowerFailure', 'C03'),
    ('T11', 'Fire', 'Fire', 'C03'),
    ('T12', 'Needle stick injury', 'NeedleStick', 'C04'),
    ('T13', 'Violence against staff', 'StaffViolence', 'C04'),
    ('T14', 'Blood or body fluid exposure', 'FluidExposure', 'C04');
