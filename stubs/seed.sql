-- STAND-IN data for what the hospital system's other modules enter (hospital, users, rights, shifts,
-- counters, outlets, patients and the bills they raise), so that the Cash Collection page has work to do.
INSERT INTO hospital VALUES ('HO1', 'City Hospital', 'Y', 'Y', 'Y', 2, 5000), ('HO2', 'Rural Clinic', 'N', 'N', 'N', 2, 0);
INSERT INTO users VALUES ('CASH1', 'Asha Cashier', 'HO1'), ('CLERK1', 'Ravi Clerk', 'HO1'), ('RURAL1', 'Mini Rural', 'HO2');
INSERT INTO user_menu_rights VALUES ('HO1', 'CASH1', 'CL', 'ALLOW_OP_BILL_COLLECTION'), ('HO1', 'CASH1', 'CL', 'ALLOW_BL_BILL_COLLECTION'),
    ('HO1', 'CASH1', 'CL', 'ALLOW_PH_BILL_COLLECTION'), ('HO2', 'RURAL1', 'CL', 'ALLOW_OP_BILL_COLLECTION');
INSERT INTO user_screen_rights VALUES ('HO1', 'CASH1', 'CL', 'CASHCOLLECTION', TRUE), ('HO2', 'RURAL1', 'CL', 'CASHCOLLECTION', TRUE);
INSERT INTO user_shift VALUES ('HO1', 'CASH1', now() - interval '8 hours', NULL);
INSERT INTO counter VALUES ('OPC1', 'HO1', 'OP Counter 1', 'OP'), ('OPC2', 'HO1', 'OP Counter 2', 'OP'), ('IPC1', 'HO1', 'IP Counter', 'IP');
INSERT INTO outlet VALUES ('PH1', 'HO1', 'Main Pharmacy', 'PH'), ('PH2', 'HO1', 'Ward Pharmacy', 'PH'), ('LB1', 'HO1', 'Laboratory', 'LB');
INSERT INTO patient VALUES ('0000001001', 'JOHN MATHEW', '45', 'M'), ('0000001002', 'MARY JOSEPH', '32', 'F'),
    ('0000001003', 'ANIL KUMAR', '60', 'M'), ('0000001004', 'LATHA NAIR', '28', 'F');
INSERT INTO bill (ho_code, modl, module, ou_code, cn_code, ip_no, bill_serial, bill_no, bmd_date, pt_no, net, advance, ptpayable, us_code) VALUES
    ('HO1', 'OP', 'OP Billing',       NULL,  'OPC1', NULL,     'OB', '000101', now(), '0000001001', 500,  0,   500,  'CLERK1'),
    ('HO1', 'OP', 'OP Billing',       NULL,  'OPC2', NULL,     'OB', '000102', now(), '0000001002', 750,  0,   750,  'CLERK1'),
    ('HO1', 'OP', 'OP Return',        NULL,  'OPC1', NULL,     'OR', '000103', now(), '0000001001', -120, 0,   -120, 'CLERK1'),
    ('HO1', 'PH', 'Pharmacy Billing', 'PH1', 'OPC1', NULL,     'PB', '000201', now(), '0000001003', 320,  0,   320,  'CLERK1'),
    ('HO1', 'PH', 'Pharmacy Billing', 'PH2', 'OPC1', NULL,     'PB', '000202', now(), '0000001004', 90,   0,   90,   'CLERK1'),
    ('HO1', 'LB', 'Billing',          'LB1', 'IPC1', 'IP0001', 'LB', '000301', now(), '0000001003', 4200, 200, 4000, 'CLERK1'),
    ('HO1', 'LB', 'Billing',          'LB1', 'OPC1', NULL,     'LB', '000302', now(), '0000001002', 650,  0,   650,  'CLERK1'),
    ('HO1', 'OP', 'OP Billing',       NULL,  'OPC1', NULL,     'OB', '000099', now() - interval '10 days', '0000001004', 300, 0, 300, 'CLERK1');
