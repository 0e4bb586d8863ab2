-- Stand-in for the HR program's database: the tables and procedures that the report screen and the
-- payroll service stand-in read, with sample rows. Loaded by setup.sh; safe to load again.
CREATE DATABASE IF NOT EXISTS hrd;
CREATE USER IF NOT EXISTS 'hrd'@'%' IDENTIFIED BY 'hrd';
GRANT ALL ON hrd.* TO 'hrd'@'%';
USE hrd;

CREATE OR REPLACE TABLE mst_general (general_type VARCHAR(30), general_code VARCHAR(10), general_name VARCHAR(50));
INSERT INTO mst_general SELECT 'Month_name', seq, MONTHNAME(MAKEDATE(2000, 1) + INTERVAL seq - 1 MONTH) FROM seq_1_to_12;
INSERT INTO mst_general VALUES ('Religion', '1', 'Islam'), ('Religion', '2', 'Kristen');

CREATE OR REPLACE TABLE mst_setting (setting_id VARCHAR(30), setting_value VARCHAR(100));
INSERT INTO mst_setting VALUES ('company_name', 'PT Sejahtera Abadi');

CREATE OR REPLACE TABLE mst_employee (employee_id VARCHAR(10), employee_name VARCHAR(50), channel_id VARCHAR(10),
 department_name VARCHAR(50), unit_name VARCHAR(50), position_name VARCHAR(50), salary DECIMAL(12, 2));
INSERT INTO mst_employee VALUES
 ('E001', 'Budi Santoso', '01', 'Finance', 'Accounting', 'Staff', 5000000),
 ('E002', 'Siti Rahma', '01', 'Operations', 'Warehouse', 'Supervisor', 7000000),
 ('E003', 'Agus Wijaya', '02', 'Sales', 'Retail', 'Manager', 9000000);

-- Each employee's JHT, JKK and JKM contributions for January to April 2015 and January to February 2016.
CREATE OR REPLACE TABLE tr_payrollhistory (employee_id VARCHAR(10), payroll_year INT, payroll_month INT,
 component_name VARCHAR(10), payrollhistory_amount DECIMAL(12, 2));
INSERT INTO tr_payrollhistory
 SELECT e.employee_id, p.y, p.m, c.n, e.salary * c.rate FROM mst_employee e
 JOIN (SELECT 2015 y, 1 m UNION SELECT 2015, 2 UNION SELECT 2015, 3 UNION SELECT 2015, 4 UNION SELECT 2016, 1 UNION SELECT 2016, 2) p
 JOIN (SELECT 'JHT' n, 0.02 rate UNION SELECT 'JKK', 0.0024 UNION SELECT 'JKM', 0.003) c;

DELIMITER //
-- Returns the table's rows that match criteria, a WHERE expression, or all of them where it is empty.
CREATE OR REPLACE PROCEDURE select_where(tbl VARCHAR(64), criteria VARCHAR(1000))
BEGIN
  SET @sql = CONCAT('SELECT * FROM ', tbl, IF(IFNULL(criteria, '') = '', '', CONCAT(' WHERE ', criteria)));
  PREPARE stmt FROM @sql;
  EXECUTE stmt;
  DEALLOCATE PREPARE stmt;
END//
CREATE OR REPLACE PROCEDURE gcMstGeneral_Select(criteria VARCHAR(1000), channel_id VARCHAR(10))
  CALL select_where('mst_general', criteria)//
CREATE OR REPLACE PROCEDURE gcMstSetting_Select(criteria VARCHAR(1000), channel_id VARCHAR(10))
  CALL select_where('mst_setting', criteria)//
DELIMITER ;
