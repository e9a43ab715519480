-- Test data for ZallaVo: a small report-data database (ZallaVoSample) and, in OneKey, the
-- report definitions that show it. Loaded by the tests' fixture after stubs/db.sh start;
-- it can be run again, since it drops and rewrites what it adds.
--   900001 "Customer Orders": level 000001 Customers (grid, grouped by City) with detail
--          level 000002 Orders (advanced banded, two bands), a comment and a summary.
--          User 'User' holds only the view right (VRP) on it.
--   900002 "Customer List": one level, and no rights rows at all.

DROP DATABASE IF EXISTS ZallaVoSample;
CREATE DATABASE ZallaVoSample;
USE ZallaVoSample;

CREATE TABLE Customers (
  CustomerID INT NOT NULL PRIMARY KEY,
  CustomerName VARCHAR(100) NOT NULL,
  City VARCHAR(50) NULL,
  Balance DECIMAL(12,2) NULL
);

CREATE TABLE Orders (
  OrderID INT NOT NULL PRIMARY KEY,
  CustomerID INT NOT NULL,
  OrderDate DATETIME NULL,
  Amount DECIMAL(12,2) NULL
);

INSERT INTO Customers (CustomerID, CustomerName, City, Balance) VALUES
  (1, 'Alder Trading', 'Leeds', 1200.50),
  (2, 'Birch Supplies', 'York', 340.00),
  (3, 'Cedar Stores', 'Leeds', 0.00);

INSERT INTO Orders (OrderID, CustomerID, OrderDate, Amount) VALUES
  (101, 1, '2026-01-05', 250.00),
  (102, 1, '2026-02-11', 125.25),
  (103, 2, '2026-02-20', 80.00),
  (104, 1, '2026-03-02', 410.10),
  (105, 3, '2026-03-15', 60.00);

USE OneKey;

DELETE FROM RptURights WHERE RptID IN ('900001', '900002');
DELETE FROM RptMIS_Summary WHERE RptID IN ('900001', '900002');
DELETE FROM RptComments WHERE RptID IN ('900001', '900002');
DELETE FROM RptBand WHERE RptID IN ('900001', '900002');
DELETE FROM RptColumn WHERE RptId IN ('900001', '900002');
DELETE FROM RptLevel WHERE RptID IN ('900001', '900002');
DELETE FROM RptMain WHERE RptID IN ('900001', '900002');
DELETE FROM query_info_master WHERE qi_id IN (9001, 9002, 9003);
DELETE FROM DataServer WHERE ServerID = 9001;
DELETE FROM RptStyles WHERE StyleID = 9001;

-- The data server: SQL Server back end (1) on localhost, catalog ZallaVoSample.
INSERT INTO DataServer (ServerID, ServerName, DomainID, ServerBackEnd, ServerPath, DataServerName, DatabaseName, ServerUser, ServerPassword) VALUES
  (9001, 'Sample data', 1, 1, 'localhost', 'localhost', 'ZallaVoSample', 'sa', 'sa');

INSERT INTO query_info_master (qi_id, qi_name, qi_query, ServerId, DomainId) VALUES
  (9001, 'Customers', 'Select CustomerID, CustomerName, City, Balance From Customers Order By CustomerID', 9001, 1),
  (9002, 'Orders', 'Select OrderID, CustomerID, OrderDate, Amount From Orders Order By OrderID', 9001, 1),
  (9003, 'Order count', 'Select Count(*) From ZallaVoSample.Orders', 9001, 1);

-- A style of our own for the even rows of the Customers level (BackColor is a COLORREF).
INSERT INTO RptStyles (StyleID, StyleName, BackColor) VALUES (9001, 'ZallaVoEvenRow', 15790320);

-- The values the report writer gives a report it saves (AppName, RptPath, the flags, dates and users).
INSERT INTO RptMain (RptID, DomainID, RptHead, RptGroup, RptType, AppName, DateRange, RptPath, ExcelChk, IsPublic, Owner, OwnerUser, RecStat, CreatedDateTime, LastModifiedUserID, LastModifiedDateTime) VALUES
  ('900001', 1, 'Customer Orders', 'Samples', 0, '', 0, '', 0, 0, 1, 1, 0, '2026-01-02 10:00:00', 1, '2026-01-02 10:00:00'),
  ('900002', 1, 'Customer List', 'Samples', 0, '', 0, '', 0, 0, 1, 1, 0, '2026-01-02 10:00:00', 1, '2026-01-02 10:00:00');

INSERT INTO RptLevel (RptID, RptLevelId, DomainID, RptLevelNm, LevelHead, QueryID, ParentLevelId, ParentKeys, ChildKeys, ViewType, GrpPnlText, DetailTab, EvenRow) VALUES
  ('900001', '000001', 1, 'Customers', 'Customers', 9001, '000001', NULL, NULL, 0, 'Customers by city', 1, 9001),
  ('900001', '000002', 1, 'Orders', 'Orders', 9002, '000001', 'CustomerID', 'CustomerID', 2, NULL, NULL, NULL),
  ('900002', '000001', 1, 'Customers', 'Customers', 9001, '000001', NULL, NULL, 0, NULL, NULL, NULL);

-- ColName is 'C' followed by the field name, as CreateColumn looks it up; smyfieldnm holds the
-- field name, which setGrid reads for every row.
INSERT INTO RptColumn (RptId, RptLevelId, RptBandId, RptColId, DomainID, ColName, ColCaption, FieldName, ColumnType, DisplayFmt, sortorder, Smytype, smyfieldnm, smydisplayfmt, colvisible, width, colorder, GroupIndex, IsDefault, ColPreview) VALUES
  ('900001', '000001', 0, 1, 1, 'CCustomerID', 'Customer No', 'CustomerID', 'C', NULL, NULL, NULL, 'CustomerID', NULL, 1, 80, 0, NULL, 1, 0),
  ('900001', '000001', 0, 2, 1, 'CCustomerName', 'Customer', 'CustomerName', 'C', NULL, 'A', NULL, 'CustomerName', NULL, 1, 200, 1, NULL, 1, 0),
  ('900001', '000001', 0, 3, 1, 'CCity', 'City', 'City', 'C', NULL, NULL, NULL, 'City', NULL, 1, 120, 2, 1, 1, 0),
  ('900001', '000001', 0, 4, 1, 'CBalance', 'Balance', 'Balance', 'N', '#,##0.00', NULL, 'S', 'Balance', '#,##0.00', 1, 110, 3, NULL, 1, 0),
  ('900001', '000002', 1, 5, 1, 'COrderID', 'Order No', 'OrderID', 'C', NULL, NULL, NULL, 'OrderID', NULL, 1, 70, 0, NULL, 1, 0),
  ('900001', '000002', 1, 6, 1, 'CCustomerID', 'Customer No', 'CustomerID', 'C', NULL, NULL, NULL, 'CustomerID', NULL, 0, 70, 1, NULL, 1, 0),
  ('900001', '000002', 1, 7, 1, 'COrderDate', 'Date', 'OrderDate', 'D', 'dd/MM/yyyy', NULL, NULL, 'OrderDate', NULL, 1, 90, 2, NULL, 1, 0),
  ('900001', '000002', 2, 8, 1, 'CAmount', 'Amount', 'Amount', 'N', '#,##0.00', NULL, 'S', 'Amount', '#,##0.00', 1, 100, 3, NULL, 1, 0);

INSERT INTO RptBand (RptID, RptLevelId, RptBandId, DomainID, RptBandCap, RptBandNm, AutoFillDn, Row_Count, BndVisible, BndMinWidth, BndFixed, BndOrder) VALUES
  ('900001', '000002', 1, 1, 'Order', 'bndOrder', 1, 1, 1, 30, 0, 1),
  ('900001', '000002', 2, 1, 'Values', 'bndValues', 1, 1, 1, 30, 0, 2);

-- What the report writer gives a new level, column and band, which its panel reads without a null check.
UPDATE RptLevel SET IsTopRows = 0, TopColumnId = 0, TopRows = 0 WHERE RptID IN ('900001', '900002');
UPDATE RptColumn SET AutoFillDn = 1, BestFit = 0, ShowBtnMod = 0, SortOrder = COALESCE(SortOrder, 'N'), HeaderStyle = 1, Style = 1,
  PivotArea = 1, SummaryCatg = 1, SummaryType = 1, SummaryVariationType = 1, GroupInterval = 1 WHERE RptId IN ('900001', '900002');
UPDATE RptBand SET BndOwnCols = 1, HeaderStyle = 1 WHERE RptID IN ('900001', '900002');

INSERT INTO RptComments (RptID, DomainID, Comments, IsActive, CommentOrder) VALUES
  ('900001', 1, 'Sample orders of three customers', 1, 1);

INSERT INTO RptMIS_Summary (SummaryID, RptID, DomainID, QueryId, Caption, IsActive) VALUES
  (1, '900001', 1, 9003, 'Orders', 1);

INSERT INTO RptURights (RptID, UserID, Rights, RecStat) VALUES
  ('900001', 2, 'VRP', 1);
