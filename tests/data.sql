-- The tests' data, dated from the first day of last month (@m), so that it stays within the listed years.
DELETE FROM RedeemProduct;
DELETE FROM ProductLevel;
INSERT INTO ProductLevel VALUES (1, 'Shop A'), (2, 'Shop B');
SET @m = DATE_FORMAT(CURDATE() - INTERVAL 1 MONTH, '%Y-%m-01');
INSERT INTO RedeemProduct VALUES
    (1, @m, 'P01', 'Coffee', 2, 100),
    (2, @m + INTERVAL 5 DAY + INTERVAL 10 HOUR, 'P01', 'Coffee', 1, 50),
    (1, LAST_DAY(@m) + INTERVAL 86399 SECOND, 'P02', 'Tea', 3, 90),
    (2, @m - INTERVAL 1 SECOND, 'P02', 'Tea', 7, 700),
    (1, LAST_DAY(@m) + INTERVAL 1 DAY, 'P03', 'Cake', 5, 500);
