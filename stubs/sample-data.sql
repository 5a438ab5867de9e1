-- STAND-IN data for the parts of the larger program that raise indents and issue stock: one hospital,
-- the pharmacy store PS01, three departments, four items with stock and recent issues, three suppliers
-- and three pending indents. Loaded by start.sh when the database is new.
INSERT INTO HO_SETTINGS (HO_CODE, HON_DECIMAL) VALUES ('H01', 2);
INSERT INTO OU_MASTER (OU_CODE, OUC_DESC) VALUES ('OU01', 'General Ward'), ('OU02', 'Intensive Care'), ('OU03', 'Casualty');
INSERT INTO IT_MASTER (IT_CODE, ITC_DESC) VALUES ('IT01', 'Paracetamol 500mg Tab'), ('IT02', 'Amoxicillin 250mg Cap'),
  ('IT03', 'Normal Saline 500ml'), ('IT04', 'Insulin Regular 10ml');
INSERT INTO SU_MASTER (SU_CODE, SUC_NAME) VALUES ('SU01', 'Medline Distributors'), ('SU02', 'CarePharma Traders'), ('SU03', 'Apex Surgicals');
INSERT INTO ST_STOCK (ST_CODE, IT_CODE, ITN_QOH) VALUES ('PS01', 'IT01', 1200), ('PS01', 'IT02', 340.5), ('PS01', 'IT03', 80), ('PS01', 'IT04', 12);
INSERT INTO ST_ISSUE (ST_CODE, IT_CODE, SID_DATE, SIN_QTY) VALUES
  ('PS01', 'IT01', CURDATE() - INTERVAL 3 DAY, 300), ('PS01', 'IT01', CURDATE() - INTERVAL 12 DAY, 450),
  ('PS01', 'IT02', CURDATE() - INTERVAL 5 DAY, 120), ('PS01', 'IT03', CURDATE() - INTERVAL 20 DAY, 60),
  ('PS01', 'IT04', CURDATE() - INTERVAL 2 DAY, 9), ('PS01', 'IT01', CURDATE() - INTERVAL 60 DAY, 900);
INSERT INTO IN_HEADER (INC_SLNO, IN_NO, IND_DATE, ST_CODE, OU_CODE, US_CODE) VALUES
  (1, 101, CURDATE() - INTERVAL 4 DAY, 'PS01', 'OU01', 'US02'),
  (2, 102, CURDATE() - INTERVAL 2 DAY, 'PS01', 'OU02', 'US03'),
  (3, 103, CURDATE(), 'PS01', 'OU03', 'US02');
INSERT INTO IN_DETAIL (INC_SLNO, IT_CODE, INN_QTY, SU_CODE) VALUES
  (1, 'IT01', 500, 'SU01'), (1, 'IT02', 150, 'SU02'), (2, 'IT04', 20, 'SU02'), (2, 'IT03', 100, NULL),
  (3, 'IT01', 250, 'SU01'), (3, 'IT03', 40, 'SU03');
