-- Sample data, standing in for the rest of the hospital system that records doctors, patients
-- and chart-outs. Dates are relative to the day it is loaded, so that today's list shows rows.
INSERT INTO doctor (do_code, doc_name) VALUES
    ('D001', 'Anitha Menon'),
    ('D002', 'Rajesh Kumar'),
    ('D003', 'Sarah Thomas');

INSERT INTO patient (pt_no, pt_name, ptc_desc) VALUES
    ('P1001', 'Joseph Mathew', 'General'),
    ('P1002', 'Lakshmi Nair', 'Insurance'),
    ('P1003', 'Mohammed Ali', 'Staff'),
    ('P1004', 'Priya Varma', 'General'),
    ('P1005', 'George Kurian', 'Corporate');

INSERT INTO chart_out (pt_no, vsc_slno, do_code, chc_type, chd_out, chd_session, chd_ptreportedtime, chd_ptconsulttime) VALUES
    -- P1001 has two chart-outs today: the page lists the patient once.
    ('P1001', 'V1', 'D001', 'OP', CURRENT_DATE + time '09:15', 'Morning', NULL, NULL),
    ('P1001', 'V2', 'D002', 'OP', CURRENT_DATE + time '15:40', 'Evening', NULL, NULL),
    ('P1002', 'V1', 'D001', 'OP', CURRENT_DATE + time '09:45', 'Morning', NULL, NULL),
    -- Already analysed.
    ('P1003', 'V1', 'D002', 'IP', CURRENT_DATE + time '10:30', 'Morning', CURRENT_DATE + time '10:42', CURRENT_DATE + time '11:05'),
    ('P1004', 'V1', 'D003', 'OP', CURRENT_DATE + time '16:20', 'Evening', NULL, NULL),
    ('P1005', 'V1', 'D003', 'OP', CURRENT_DATE - 1 + time '11:00', 'Morning', NULL, NULL),
    ('P1005', 'V2', 'D001', 'OP', CURRENT_DATE - 3 + time '10:10', 'Morning', CURRENT_DATE - 3 + time '10:25', NULL);
