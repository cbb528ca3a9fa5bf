-- Sample data: one central hospital with two clinics, so that a new user can sign in and see a filled page.
-- Users: admin / admin (rights, menus and clinic selection at the main and east clinics, no rights at the west one),
-- clerk / clerk (no rights, no menu, no clinic selection).
INSERT INTO hospital VALUES ('H01', 'City Hospital', '12 Main Road', 'Green Park', 'Springfield', '', true, 'TokenBased');

INSERT INTO multi_hospital VALUES
    ('H01', 'City Hospital Main Clinic', '12 Main Road', 'Green Park', 'Springfield', NULL, 'Y'),
    ('H02', 'City Hospital East Clinic', '4 Lake View', NULL, 'Springfield', NULL, 'Y'),
    ('H03', 'City Hospital West Clinic', '9 Hill Street', NULL, 'Springfield', NULL, 'Y');

INSERT INTO department VALUES ('D1', 'General Medicine'), ('D2', 'Paediatrics'), ('D3', 'Orthopaedics');
INSERT INTO speciality VALUES ('S1', 'Physician', 'Y'), ('S2', 'Paediatrician', 'Y'), ('S3', 'Orthopaedic Surgeon', 'Y');

INSERT INTO doctor VALUES
    ('DR1', 'Dr. Anne Mathew', 'D1', 'S1', 'Y', 'N'),
    ('DR2', 'Dr. Ravi Kumar', 'D2', 'S2', 'Y', 'N'),
    ('DR3', 'Dr. Sara Thomas', 'D3', 'S3', 'Y', 'N'),
    ('DR4', 'Dr. John Paul', 'D1', 'S1', 'N', 'N'),
    ('DR5', 'Dr. Meera Nair', 'D2', 'S2', 'Y', 'Y');
INSERT INTO doctor_clinic VALUES ('DR1', 'H01'), ('DR2', 'H01'), ('DR3', 'H01'), ('DR4', 'H01'), ('DR5', 'H01'), ('DR1', 'H02'), ('DR3', 'H02');

INSERT INTO users VALUES ('U1', 'admin', 'admin', 'front office manager', 'G1'), ('U2', 'clerk', 'clerk', 'clerk', 'G2');

INSERT INTO menu VALUES
    (1, 1, 'Appointments', 'Appointment Entry', 'AppointmentView.aspx?S=DAY', 0, 'WP', 'APPOINTMENT_ENTRY', 'E', 'MM'),
    (2, 1, 'Appointments', 'Visit Entry', 'VisitEntry.aspx', 0, 'WP', 'VISIT_ENTRY', 'E', 'MM'),
    (3, 2, 'Reports', 'Daily Appointments', '../DynReport/DynReportForm.aspx', 7, 'WP', 'DAILY_APPOINTMENTS', 'R', 'MM'),
    (4, 9, 'Permissions', 'Allow Clinic Selection', NULL, 0, 'WP', 'ALLOW_CLINIC_SELECTION', 'E', 'PM'),
    (5, 9, 'Permissions', 'Allow Token Change', NULL, 0, 'WP', 'ALLOW_TOKEN_CHANGE', 'E', 'PM');
INSERT INTO group_menu VALUES ('G1', 'H01', 1), ('G1', 'H01', 2), ('G1', 'H01', 3), ('G1', 'H01', 4), ('G1', 'H02', 1), ('G1', 'H02', 4), ('G2', 'H01', 5);

INSERT INTO user_rights VALUES
    ('U1', 'WP', 'APPOINTMENT ENTRY', 'H01', true, true, true),
    ('U1', 'WP', 'APPOINTMENT ENTRY', 'H02', true, true, false),
    ('U1', 'WP', 'VISIT ENTRY', 'H01', true, true, false);

INSERT INTO op_counter VALUES ('C1', 'H01', true), ('C2', 'H01', false), ('C3', 'H02', true);
INSERT INTO discount_authority VALUES ('A1', 'Medical Director'), ('A2', 'Front Office Manager');
INSERT INTO user_discount_authority VALUES ('U1', 'A1'), ('U1', 'A2');

-- A booked appointment with a visit and its receipt, which can be cancelled or given another token.
INSERT INTO visit (vsc_slnouniq, vsc_slno, vs_no, pt_no, do_code, mh_code, rpc_slno, vsc_fees, token) VALUES
    ('VU1', 'V1', 'OP1001', 'P1', 'DR1', 'H01', 'R1', 'N', 5);
INSERT INTO op_receipt (rpc_code, rpc_slno, vsc_slno, pt_no, rpd_date, do_code, net_amount) VALUES ('RC1', 'R1', 'V1', 'P1', CURRENT_DATE, 'DR1', 150);
INSERT INTO appointment VALUES
    (1, 'H01', 'DR1', 'P1', CURRENT_DATE, 'S1', 5, 'VU1'),
    (2, 'H01', 'DR1', 'P2', CURRENT_DATE, 'S1', 6, NULL);
INSERT INTO token_block VALUES ('H01', 'DR1', CURRENT_DATE, 'S1', 8);
