-- Seed data standing in for the practice-management host's databases (SQL Server stand-in on
-- MariaDB, loaded once by stubs/start-db.sh). master.dbcase keeps each database name's spelling,
-- since MariaDB runs with lower_case_table_names=1 and sys.databases should show the real names.
CREATE DATABASE IF NOT EXISTS master;
CREATE TABLE IF NOT EXISTS master.dbcase (name VARCHAR(128) PRIMARY KEY);
REPLACE INTO master.dbcase VALUES ('master'), ('Lytec SharedData'), ('SELRABEX LYTEC DEMO'), ('SELRABEX LYTEC SECOND');

CREATE DATABASE IF NOT EXISTS `Lytec SharedData`;
CREATE TABLE IF NOT EXISTS `Lytec SharedData`.rginf (`Register Name` VARCHAR(100), `Register Date` DATETIME);

CREATE DATABASE IF NOT EXISTS `SELRABEX LYTEC DEMO`;
USE `SELRABEX LYTEC DEMO`;
CREATE TABLE INSURANCE (CODE VARCHAR(20), NAME VARCHAR(100));
CREATE TABLE `Insurance Category` (CODE VARCHAR(20), NAME VARCHAR(100));
CREATE TABLE CHARGES (PATIENT_CODE VARCHAR(20), INSURANCE_CODE VARCHAR(20), SERVICE_DATE DATETIME, AMOUNT DECIMAL(10,2));
INSERT INTO INSURANCE VALUES ('AET', 'Aetna'), ('BCBS', 'Blue Cross Blue Shield'), ('MCR', 'Medicare');
INSERT INTO `Insurance Category` VALUES ('COM', 'Commercial'), ('GOV', 'Government');
INSERT INTO CHARGES VALUES
  ('P001', 'AET', '2024-01-15', 125.00),
  ('P002', 'BCBS', '2024-02-03', 80.50),
  ('P001', 'MCR', '2024-03-22', 210.75),
  ('P003', 'AET', '2024-06-10', 95.00),
  ('P004', 'BCBS', '2024-11-30', 300.25);

CREATE DATABASE IF NOT EXISTS `SELRABEX LYTEC SECOND`;
USE `SELRABEX LYTEC SECOND`;
CREATE TABLE INSURANCE (CODE VARCHAR(20), NAME VARCHAR(100));
CREATE TABLE `Insurance Category` (CODE VARCHAR(20), NAME VARCHAR(100));
CREATE TABLE CHARGES (PATIENT_CODE VARCHAR(20), INSURANCE_CODE VARCHAR(20), SERVICE_DATE DATETIME, AMOUNT DECIMAL(10,2));
INSERT INTO INSURANCE VALUES ('AET', 'Aetna'), ('MCR', 'Medicare'), ('UHC', 'UnitedHealthcare');
INSERT INTO `Insurance Category` VALUES ('COM', 'Commercial'), ('GOV', 'Government');
INSERT INTO CHARGES VALUES
  ('S101', 'UHC', '2024-01-08', 150.00),
  ('S102', 'MCR', '2024-04-17', 65.40),
  ('S101', 'AET', '2024-08-05', 175.00),
  ('S103', 'MCR', '2024-12-12', 42.10);
