-- Report data for ReportWriterTests: a user database (a DataServer's catalog) whose query
-- the report writer runs to generate a level's columns.
DROP DATABASE IF EXISTS TelleDorSample;
CREATE DATABASE TelleDorSample CHARACTER SET utf8mb4;
USE TelleDorSample;
CREATE TABLE Sales (
  Region VARCHAR(20) NOT NULL,
  SaleDate DATETIME NOT NULL,
  Amount DECIMAL(10,2) NOT NULL,
  Paid BOOL NOT NULL
);
INSERT INTO Sales (Region, SaleDate, Amount, Paid) VALUES
  ('North', '2026-01-15', 120.50, 1),
  ('South', '2026-01-20', 80.00, 0),
  ('North', '2026-02-03', 99.90, 1);
