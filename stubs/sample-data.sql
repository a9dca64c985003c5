-- STAND-IN for the request data of the wider system: HR/HOD uniform requests are entered on
-- another screen that is not part of this module. A few departments, employees, items, the
-- head-office setting and requests dated relative to today, loaded into a new database.

INSERT INTO LL_HO_SETTINGS (HO_CODE, QUERY_BACKDAYS) VALUES ('HO1', 30);

INSERT INTO LL_DEPARTMENT (DEPT_CODE, DEPT_NAME) VALUES
    ('HR', 'Human Resources'), ('NUR', 'Nursing'), ('HK', 'Housekeeping'), ('LAB', 'Laboratory');

INSERT INTO LL_EMPLOYEE (EMP_CODE, EMP_NAME, DEPT_CODE) VALUES
    ('E001', 'Maria Thomas', 'HR'), ('E002', 'Joseph Kurian', 'NUR'), ('E003', 'Anitha Raj', 'NUR'),
    ('E004', 'Suresh Menon', 'NUR'), ('E005', 'Fatima Begum', 'HK'), ('E006', 'Ravi Kumar', 'HK'),
    ('E007', 'Lakshmi Nair', 'LAB'), ('E008', 'Daniel George', 'LAB');

INSERT INTO LL_ITEM (ITEM_CODE, ITEM_NAME) VALUES
    ('SCRUB', 'Scrub Suit'), ('COAT', 'Lab Coat'), ('APRON', 'Apron'), ('CAP', 'Surgical Cap');

INSERT INTO LL_UNIFORM_REQUEST (URD_SLNO, URD_REFDATE, URD_TYPE, URD_REQUESTED_BY) VALUES
    (1001, CURDATE() - INTERVAL 1 DAY, 'HR', 'E001'),
    (1002, CURDATE() - INTERVAL 3 DAY, 'HOD', 'E002'),
    (1003, CURDATE() - INTERVAL 7 DAY, 'HOD', 'E006'),
    (1004, CURDATE() - INTERVAL 12 DAY, 'HR', 'E001'),
    (1005, CURDATE() - INTERVAL 20 DAY, 'HOD', 'E008'),
    (1006, CURDATE() - INTERVAL 45 DAY, 'HR', 'E001');

INSERT INTO LL_UNIFORM_REQUEST_LINE (URL_SLNO, URL_SERIAL, URL_DEPT_CODE, URL_EMP_CODE, URL_ITEM_CODE, URL_QTY, URL_ISSUED_QTY) VALUES
    (1001, 1, 'NUR', 'E003', 'SCRUB', 3, 0), (1001, 2, 'NUR', 'E004', 'SCRUB', 2, 1),
    (1002, 1, 'NUR', 'E003', 'CAP', 4, 0), (1002, 2, 'NUR', 'E004', 'APRON', 2, 2),
    (1003, 1, 'HK', 'E005', 'APRON', 3, 1), (1003, 2, 'HK', 'E005', 'SCRUB', 2, 0),
    (1004, 1, 'LAB', 'E007', 'COAT', 2, 0), (1004, 2, 'HK', 'E005', 'CAP', 5, 0), (1004, 3, 'LAB', 'E007', 'CAP', 1, 0),
    (1005, 1, 'LAB', 'E007', 'COAT', 1, 0), (1005, 2, 'LAB', 'E008', 'COAT', 1, 0),
    (1006, 1, 'NUR', 'E003', 'COAT', 1, 0);
