-- A small sample with fixed dates; the sign-in stand-in defaults to hospital H1, outlet OU1, counter CN1.

INSERT INTO hospital VALUES ('H1', 'City Hospital', 2, 4);
INSERT INTO opd_setup VALUES ('2026-12-10');
INSERT INTO billing_counter VALUES ('BC1', 'Main Billing', 'C', '2026-12-10');
INSERT INTO outlet VALUES ('OU1', 'Main Laboratory', 'BC1');
INSERT INTO counter VALUES ('CN1', 'Counter 1', 'OU1');

INSERT INTO salutation VALUES ('S1', 'Mr.'), ('S2', 'Mrs.');
INSERT INTO patient VALUES ('P0001', 'S1', 'John Smith'), ('P0002', 'S2', 'Mary Jones'), ('P0003', 'S1', 'Ravi Kumar');
INSERT INTO doctor VALUES ('D1', 'Dr. Anne Grey');
INSERT INTO customer VALUES ('CU1', 'Cash Customer'), ('CU2', 'Care Insurance');
INSERT INTO patient_type VALUES ('GEN', 'General'), ('INS', 'Insured');
INSERT INTO lab VALUES ('HAEM', 'Haematology'), ('BIO', 'Biochemistry');
INSERT INTO lab_procedure VALUES ('CBC', 'Complete Blood Count'), ('LIPID', 'Lipid Profile'), ('TSH', 'Thyroid Stimulating Hormone');

-- A cash bill of uninsured items.
INSERT INTO lab_bill VALUES ('LB0001', '1001', 'C', '2026-12-10', 'P0001', 'D1', 'CU1', 'GEN', 'OU1', 'CN1', 'H1', 'N');
INSERT INTO lab_bill_item VALUES
    ('LB0001', 1, 'HAEM', 'CBC', 1, 250.00, 0, 0, 0, 'N', 'Y', ''),
    ('LB0001', 2, 'BIO', 'LIPID', 2, 400.00, 10, 0, 0, 'N', 'Y', '');

-- A credit bill with insured items, one of them in a package.
INSERT INTO lab_bill VALUES ('LB0002', '1002', 'R', '2026-12-10', 'P0002', 'D1', 'CU2', 'INS', 'OU1', 'CN1', 'H1', 'N');
INSERT INTO lab_bill_item VALUES
    ('LB0002', 1, 'BIO', 'TSH', 1, 600.00, 0, 10, 20, 'Y', 'Y', ''),
    ('LB0002', 2, 'HAEM', 'CBC', 1, 250.00, 0, 10, 20, 'Y', 'N', 'PK01');

-- A cancelled bill.
INSERT INTO lab_bill VALUES ('LB0003', '1003', 'C', '2026-12-10', 'P0001', 'D1', 'CU1', 'GEN', 'OU1', 'CN1', 'H1', 'C');
INSERT INTO lab_bill_item VALUES ('LB0003', 1, 'HAEM', 'CBC', 1, 250.00, 0, 0, 0, 'N', 'N', '');

-- A bill whose patient and date have an OP consolidated bill.
INSERT INTO lab_bill VALUES ('LB0004', '1004', 'C', '2026-12-09', 'P0003', 'D1', 'CU1', 'GEN', 'OU1', 'CN1', 'H1', 'N');
INSERT INTO lab_bill_item VALUES ('LB0004', 1, 'BIO', 'LIPID', 1, 400.00, 0, 0, 0, 'N', 'Y', '');
INSERT INTO op_consolidated_bill VALUES ('P0003', '2026-12-09', 'H1');

-- The cash close of the day before the working date.
INSERT INTO cash_close VALUES ('CN1', 'OU1', '2026-12-09');
