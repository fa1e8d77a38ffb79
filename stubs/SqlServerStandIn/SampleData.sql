-- Sample rows for running the page on the SQL Server stand-in: a few categories and items, store issues from October to December 2026.
INSERT INTO MEDICINE_CATEGORY (MEDCATCODE, MEDCATDESC) VALUES
    ('C01', 'Tablets'), ('C02', 'Injections'), ('C03', 'Syrups'), ('C04', 'Ointments');

INSERT INTO ITEM_MASTER (IT_CODE, ITC_DESC, MEDCATCODE, ABC_CLASS, MINSTOCK, MAXSTOCK, MINROL, MEDROL, MAXROL) VALUES
    ('T001', 'Paracetamol 500mg', 'C01', 'B', 200, 2000, 300, 500, 800),
    ('T002', 'Amoxicillin 250mg', 'C01', 'B', 100, 1000, 150, 250, 400),
    ('T003', 'Metformin 500mg', 'C01', 'A', 150, 1500, 200, 400, 600),
    ('I001', 'Ceftriaxone 1g', 'C02', 'B', 20, 200, 30, 50, 80),
    ('I002', 'Insulin Regular 10ml', 'C02', 'C', 10, 100, 15, 25, 40),
    ('S001', 'Cough Syrup 100ml', 'C03', 'C', 30, 300, 40, 60, 90),
    ('O001', 'Betamethasone Cream 15g', 'C04', 'C', 10, 100, 15, 20, 30);

INSERT INTO STORE_ISSUE (ISSUE_NO, ISSUE_DATE, IT_CODE, QTY, AMOUNT) VALUES
    (1, '2026-10-15 10:00:00', 'O001', 4, 200),
    (2, '2026-10-31 23:00:00', 'I001', 5, 1000),
    (3, '2026-11-01 09:15:00', 'I001', 20, 3000),
    (4, '2026-11-08 11:00:00', 'S001', 12, 600),
    (5, '2026-11-10 12:30:00', 'T001', 500, 2500.25),
    (6, '2026-11-12 15:45:00', 'I002', 6, 1499.75),
    (7, '2026-11-15 10:20:00', 'T002', 70, 700),
    (8, '2026-11-20 16:00:00', 'T003', 100, 300),
    (9, '2026-11-30 17:30:00', 'I001', 10, 2000),
    (10, '2026-12-01 00:00:00', 'T003', 50, 150),
    (11, '2026-12-05 09:40:00', 'T002', 30, 300);
