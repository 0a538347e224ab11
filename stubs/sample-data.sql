-- Sample rows, standing in for what the hospital system's other modules (registration, admission,
-- masters, user rights) would have written. Loaded by ./run start; the tests read against them.
INSERT INTO menugroups VALUES (1, 'Nursing Care'), (2, 'Orders');

INSERT INTO menus VALUES
    (11, 1, 'Vital Signs', 'VitalSigns.aspx', 'IP', 'E', 'PM'),
    (12, 1, 'Death Entry', 'DeathEntry.aspx', 'IP', 'E', 'PM'),
    (13, 1, 'OP Billing', 'OPBilling.aspx', 'OP', 'E', 'PM'),
    (14, 1, 'Ward Transfer', 'WardTransfer.aspx', 'IP', 'E', 'PM'),
    (21, 2, 'Lab Orders', 'LabOrders.aspx?type=lab', 'IP', 'E', 'PM'),
    (22, 2, 'Zoom EMR', 'ExtUrl.aspx?exturl=emr&pt=@pt_no&ip=@ipno&doc=@docode&adm=@admitdate&user=@usercode&name=@username', 'IP', 'E', 'PM');

-- NURSE1 holds rights in hospital H1 (and to Ward Transfer only in H2); NURSE2 holds none.
INSERT INTO userrights VALUES
    ('H1', 'NURSE1', 11), ('H1', 'NURSE1', 12), ('H1', 'NURSE1', 13), ('H1', 'NURSE1', 21), ('H1', 'NURSE1', 22),
    ('H2', 'NURSE1', 14);

INSERT INTO patients VALUES
    ('P001', 'RAVI KUMAR', 'M', 34, 2, 0, '9876543210', 'STAR HEALTH', '12 MG ROAD', 'INDIRANAGAR', 'BANGALORE', NULL, '560038',
     'ALLERGIC TO LATEX GLOVES', 'SCHOOL TEACHER', 'P001.jpg', '1992-10-05'),
    ('P002', 'LAKSHMI DEVI', 'F', 61, 0, 5, NULL, NULL, 'MAIN STREET', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL);

INSERT INTO doctors VALUES ('D01', 'ARUN MEHTA', 'MBBS, MD'), ('D02', 'SARA JOSEPH', NULL);
INSERT INTO doctorsettings VALUES ('D01', 1), ('D02', 3);
INSERT INTO hospitalsettings VALUES (48, 'http://127.0.0.1:8088/images');

INSERT INTO schemes VALUES ('SC1', 'Star Gold Plan'), ('SC2', 'Chief Minister Health Scheme');
INSERT INTO admissions VALUES ('IP001', 'INS-7781', 'SC1'), ('IP002', NULL, 'SC2'), ('IP003', NULL, NULL);

INSERT INTO allergies (pt_no, kind, genericname, medicineitem, algytype, otherallergy) VALUES
    ('P001', 'D', 'PARACETAMOL', 'CROCIN 500', NULL, NULL),
    ('P001', 'D', 'PENICILLIN', NULL, NULL, NULL),
    ('P001', 'X', NULL, NULL, 'FOOD', 'PEANUTS');
