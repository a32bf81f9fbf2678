-- Sample data: two hospitals (H01 a central store), their stores, users with and without the
-- menu rights, items with batch stock, requisitions raised to ST01 and ST02, one closed month.

INSERT INTO hospital VALUES
 ('H01', 'City General Hospital', 'Y', 2, 2),
 ('H02', 'Riverside Hospital', 'N', 2, 0);

INSERT INTO ps_store (st_code, mh_code, psc_desc, psc_excessqty, psc_streqfull, psc_siamt, psc_batchselection, psc_directiss_ackmnt, psn_grnqtydecimal, psc_issuebyloginuser) VALUES
 ('ST01', 'H01', 'Main Pharmacy Store', 'N', 'N', 'M', 'N', 'N', 0, 'Y'),
 ('ST02', 'H01', 'Ward Store A', 'N', 'N', 'P', 'Y', 'Y', 0, 'N'),
 ('ST03', 'H01', 'Operation Theatre Store', 'N', 'N', 'M', 'N', 'N', 0, 'N'),
 ('ST04', 'H01', 'Casualty Store', 'N', 'N', 'M', 'N', 'N', 0, 'N'),
 ('ST11', 'H02', 'Riverside Main Store', 'N', 'N', 'M', 'N', 'N', 0, 'Y'),
 ('ST12', 'H02', 'Riverside Ward Store', 'N', 'N', 'P', 'Y', 'N', 0, 'N');

INSERT INTO app_user VALUES
 ('U01', 'Anita Rao', 'H01'),
 ('U02', 'Bala Kumar', 'H01'),
 ('U03', 'Chitra Nair', 'H02');

INSERT INTO user_menu VALUES
 ('H01', 'U01', 'PS', 'S', 'ALLOW_DELETE_DIRECTSTOREISSUE'),
 ('H01', 'U01', 'PS', 'S', 'ALLOW_STOREISSUE_PRINT'),
 ('H01', 'U02', 'PS', 'S', 'STORE_ISSUE'),
 ('H02', 'U03', 'PS', 'S', 'ALLOW_DELETE_DIRECTSTOREISSUE'),
 ('H02', 'U03', 'PS', 'S', 'ALLOW_STOREISSUE_PRINT');

INSERT INTO item VALUES
 ('IT001', 'PARACETAMOL 500MG TABLET', 'TAB', 'GST5', 5, 'Y', 'Y', 'R1'),
 ('IT002', 'AMOXICILLIN 250MG CAPSULE', 'CAP', 'GST12', 12, 'Y', 'Y', 'R2'),
 ('IT003', 'COTTON ROLL 500G', 'NOS', 'GST5', 5, 'N', 'Y', 'R3'),
 ('IT004', 'PANTOPRAZOLE 40MG TABLET', 'TAB', 'GST12', 12, 'Y', 'Y', 'R1');

INSERT INTO stock VALUES
 ('ST01', 'IT001', 'GRN', 'G0001', '1', '2026-06-10', 'PCM2601', '2027-05-31', 100, 1.20, 2.00, 2.00, 10, 10, 'C', 'M', '8901000000011', 'M0011'),
 ('ST01', 'IT001', 'GRN', 'G0002', '1', '2026-09-02', 'PCM2609', '2028-02-29', 200, 1.25, 2.10, 2.10, 10, 10, 'C', 'M', '8901000000012', 'M0012'),
 ('ST01', 'IT002', 'GRN', 'G0001', '2', '2026-06-10', 'AMX2605', '2027-11-30', 50, 4.50, 6.00, 6.00, 10, 10, 'C', 'M', '8901000000021', 'M0021'),
 ('ST01', 'IT003', 'GRN', 'G0003', '1', '2026-07-15', 'CTN0715', NULL, 40, 55.00, 70.00, 70.00, 1, 1, 'C', 'M', '8901000000031', ''),
 ('ST01', 'IT004', 'GRN', 'G0003', '2', '2026-07-15', 'PAN2607', '2027-12-31', 0, 3.00, 5.00, 5.00, 10, 10, 'C', 'M', '8901000000041', 'M0041'),
 ('ST02', 'IT001', 'GRN', 'G0001', '1', '2026-06-10', 'PCM2601', '2027-05-31', 30, 1.20, 2.00, 2.00, 10, 10, 'C', 'M', '8901000000011', 'M0011'),
 ('ST02', 'IT001', 'GRN', 'G0002', '1', '2026-09-02', 'PCM2609', '2028-02-29', 40, 1.25, 2.10, 2.10, 10, 10, 'C', 'M', '8901000000012', 'M0012'),
 ('ST02', 'IT002', 'GRN', 'G0001', '2', '2026-06-10', 'AMX2605', '2027-11-30', 20, 4.50, 6.00, 6.00, 10, 10, 'C', 'M', '8901000000021', 'M0021'),
 ('ST03', 'IT001', 'GRN', 'G0001', '1', '2026-06-10', 'PCM2601', '2027-05-31', 10, 1.20, 2.00, 2.00, 10, 10, 'C', 'M', '8901000000011', 'M0011'),
 ('ST11', 'IT001', 'GRN', 'R0001', '1', '2026-08-01', 'PCM2608', '2028-01-31', 80, 1.22, 2.05, 2.05, 10, 10, 'C', 'M', '8901000000013', 'M0013');

INSERT INTO store_req VALUES
 ('R000000001', '000001', 'ST03', 'S', 'ST01', 'H01', '2026-12-01', 'N'),
 ('R000000002', '000002', 'ST03', 'S', 'ST01', 'H01', '2026-12-02', 'Y'),
 ('R000000003', '000003', 'ST04', 'P', 'ST01', 'H01', '2026-12-03', 'N'),
 ('R000000004', '000004', 'ST04', 'S', 'ST01', 'H01', '2026-12-04', 'N'),
 ('R000000005', '000001', 'ST03', 'S', 'ST02', 'H01', '2026-12-05', 'N');

INSERT INTO store_req_detail VALUES
 ('R000000001', 1, 'IT001', 150, 0, 0),
 ('R000000001', 2, 'IT002', 10, 0, 0),
 ('R000000002', 1, 'IT001', 20, 0, 0),
 ('R000000003', 1, 'IT002', 5, 0, 0),
 ('R000000004', 1, 'IT001', 10, 10, 0),
 ('R000000005', 1, 'IT001', 50, 0, 0),
 ('R000000005', 2, 'IT002', 5, 0, 0);

INSERT INTO monthly_process VALUES
 ('ST01', 'S', '2026-11-01'),
 ('ST02', 'S', '2026-11-01');

-- One saved direct issue, marked: 5 capsules of AMX2605 from ST01 (stock above is after it) to ST03.
INSERT INTO stock VALUES
 ('ST03', 'IT002', 'GRN', 'G0001', '2', '2026-06-10', 'AMX2605', '2027-11-30', 5, 4.50, 6.00, 6.00, 10, 10, 'C', 'M', '8901000000021', 'M0021');
INSERT INTO store_issue (sic_slno, si_no, st_code, mh_code, sic_deststcode, sic_destmhcode, sid_date, sic_issuedby, sic_recvdby, sic_maninno, sin_amount, sic_mark, user_code) VALUES
 ('0000000001', '000001', 'ST01', 'H01', 'ST03', 'H01', '2026-12-10', 'Anita Rao', 'Ravi', 'MI-17', 30.00, 'Y', 'U01');
INSERT INTO store_issue_detail (sic_slno, sin_order, it_code, itc_doctype, itc_docno, itc_slno, itd_docdt, itc_batchno, itd_expdate, sin_qty, itn_prate, itn_mrp, itn_originalmrp, itn_pack, itn_strip, itc_purtype, itc_mrptype, su_code, tx_code, pdn_barcode) VALUES
 ('0000000001', 1, 'IT002', 'GRN', 'G0001', '2', '2026-06-10', 'AMX2605', '2027-11-30', 5, 4.50, 6.00, 6.00, 10, 10, 'C', 'M', 'CAP', 'GST12', '8901000000021');
ALTER SEQUENCE store_issue_seq RESTART WITH 2;
