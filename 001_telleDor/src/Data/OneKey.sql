-- The system database OneKey: every table the programs read or write, the two stored
-- procedures Chk_RD_Stat and Chk_U_Login_Stat, and the rows a first login needs.
-- Written for MariaDB running with sql_mode=MSSQL and lower_case_table_names=1
-- (see stubs/db.sh, which loads this file); string literals take single quotes.
--
-- Types: Boolean (SQL Server bit) columns are BOOL, i.e. TINYINT(1), which MySqlConnector
-- returns as System.Boolean with its default settings (BIT(1) comes back as UInt64, so it is
-- not used). Int keys and counters are INT (Int32), BIGINT (Int64) where telleDor's typed dataset
-- `ds` declares Long (the report tables), so that rows read back merge into it; back-end numbers and RptType are
-- TINYINT UNSIGNED (Byte). Dates are DATETIME(6): a date the program wrote comes back equal
-- when a command builder's WHERE compares it on the next update (DATETIME would drop the
-- fraction and the update would match no row). Identity columns are AUTO_INCREMENT.
-- Non-key columns allow NULL, since the code inserts whole rows through a command builder.
-- A NOT NULL column with a DEFAULT (RptColumn.ColPreview) is one the report writer leaves unset
-- and the viewers read as a value: as on SQL Server, a command builder leaves it out of an INSERT
-- whose row holds NULL there, so the default fills it.

CREATE DATABASE OneKey CHARACTER SET utf8mb4;
USE OneKey;

-- Login accounts. Passwords are plain text, compared after Trim (frmLogin).
CREATE TABLE UserMaster (
  UserID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  UserName VARCHAR(50) NOT NULL,
  Password VARCHAR(50) NULL,
  DefaultDomainID INT NULL,
  IsLogedIn BOOL NULL DEFAULT 0, -- BOOL = TINYINT(1): read as Boolean (see the header)
  IsShutDown BOOL NULL DEFAULT 1
);

-- DomainType: 0 system, 1 user.
CREATE TABLE DomainMaster (
  DomainID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  DomainName VARCHAR(100) NULL,
  DomainDescription VARCHAR(255) NULL,
  CompanyName VARCHAR(100) NULL,
  DomainType INT NULL,
  Owner INT NULL,
  CreatedDateTime DATETIME(6) NULL,
  RecStat BOOL NULL,
  LastModifiedUserID INT NULL,
  LastModifiedDateTime DATETIME(6) NULL,
  dir_nm VARCHAR(255) NULL
);

-- User <-> domain membership. UserType: 0 SysAdmin, 1 Admin, 2 User.
CREATE TABLE Users (
  UserID INT NOT NULL,
  DomainID INT NOT NULL,
  UserType INT NULL DEFAULT 2,
  IsActive BOOL NULL,
  Owner INT NULL,
  CreatedDateTime DATETIME(6) NULL,
  RecStat BOOL NULL,
  LastModifiedUserID INT NULL,
  LastModifiedDateTime DATETIME(6) NULL,
  PRIMARY KEY (UserID, DomainID)
);

-- Domain rights per user: a comma list of RightFlags starting with ACC.
CREATE TABLE ARights (
  UserID INT NOT NULL,
  DomainID INT NOT NULL,
  Rights VARCHAR(255) NULL,
  Owner INT NULL,
  RecStat BOOL NULL,
  CreatedDateTime DATETIME(6) NULL,
  LastModifiedUserID INT NULL,
  LastModifiedDateTime DATETIME(6) NULL,
  PRIMARY KEY (UserID, DomainID)
);

-- The rights catalogue. RightType: 0 application/domain rights, 1 report rights.
CREATE TABLE UserRightsMaster (
  RightFlag VARCHAR(3) NOT NULL PRIMARY KEY,
  RightDescription VARCHAR(100) NULL,
  RightType INT NULL,
  OrderS INT NULL,
  IsActive BOOL NULL
);

-- Report rights per user: a comma list such as 'ERP,VRP'.
CREATE TABLE RptURights (
  RptID VARCHAR(20) NOT NULL,
  UserID INT NOT NULL,
  Rights VARCHAR(255) NULL,
  Comments VARCHAR(255) NULL,
  Owner INT NULL,
  RecStat BOOL NULL,
  CreatedDateTime DATETIME(6) NULL,
  PRIMARY KEY (RptID, UserID)
);

-- User-data servers. ServerBackEnd: 0 Access, 1 SQLServer, 2 Sybase, 3 Oracle, 4 Vfp,
-- 5 MySQL, 6 XML, 7 DOS-FoxPro, 8 Excel, 9 SQLExpress, 10 DB2.
CREATE TABLE DataServer (
  ServerID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ServerName VARCHAR(100) NULL,
  DomainID INT NULL,
  ServerBackEnd TINYINT UNSIGNED NULL,
  ServerPath VARCHAR(255) NULL,
  DataServerName VARCHAR(100) NULL,
  DatabaseName VARCHAR(100) NULL,
  ServerUser VARCHAR(100) NULL,
  ServerPassword VARCHAR(100) NULL,
  ServerConnStr VARCHAR(1000) NULL
);

-- Stored user queries. A server used by a query cannot be deleted (frmDataServer).
CREATE TABLE query_info_master (
  qi_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  qi_name VARCHAR(100) NULL,
  qi_info VARCHAR(255) NULL,
  qi_query TEXT NULL,
  qi_connection VARCHAR(1000) NULL,
  qi_comments VARCHAR(1000) NULL,
  ServerId INT NULL,
  DomainId INT NULL,
  FOREIGN KEY (ServerId) REFERENCES DataServer (ServerID)
);

-- qc_column_type: 'C' calculated, 'D' data.
CREATE TABLE query_columns (
  qc_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  qc_query_id INT NULL,
  qc_name VARCHAR(100) NULL,
  qc_length INT NULL,
  qc_base_table VARCHAR(100) NULL,
  qc_base_column VARCHAR(100) NULL,
  qc_type VARCHAR(100) NULL,
  qc_title VARCHAR(100) NULL,
  qc_column_type CHAR(1) NULL,
  qc_rq_id INT NULL,
  qc_report_id INT NULL
);

CREATE TABLE report_queries (
  rq_id INT NOT NULL PRIMARY KEY,
  rq_query_id INT NULL
);

-- Report parameters. ParamType: 0 string, 1 numeric, 2 date, 3 logical.
CREATE TABLE para_master (
  ParameterID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ParamName VARCHAR(50) NULL,
  ParamDesc VARCHAR(255) NULL,
  ParaCaption VARCHAR(100) NULL DEFAULT '',
  ParamType INT NULL,
  ParamVal VARCHAR(255) NULL DEFAULT '',
  IsQuery BOOL NULL DEFAULT 0,
  QueryID INT NULL,
  DomainID INT NULL
);

-- A parameter used by a query cannot be deleted (frmParamManager).
CREATE TABLE para_query_master (
  QueryID INT NOT NULL,
  ParameterID INT NOT NULL,
  ParamValue VARCHAR(255) NULL,
  PRIMARY KEY (QueryID, ParameterID),
  FOREIGN KEY (ParameterID) REFERENCES para_master (ParameterID)
);

-- Report header. RptType: 0 grid, 1 cube, 3 KPI (RptPath is started).
CREATE TABLE RptMain (
  RptID VARCHAR(20) NOT NULL,
  DomainID BIGINT NOT NULL,
  RptHead VARCHAR(255) NULL,
  RptGroup VARCHAR(100) NULL,
  RptType TINYINT UNSIGNED NULL,
  AppName VARCHAR(100) NULL,
  DateRange BOOL NULL,
  RptPath VARCHAR(255) NULL,
  ExcelChk BOOL NULL,
  RptGroupID VARCHAR(20) NULL,
  IsPublic BOOL NULL,
  Owner BIGINT NULL,
  OwnerUser INT NULL,
  RecStat BOOL NULL,
  CreatedDateTime DATETIME(6) NULL,
  LastModifiedUserID INT NULL,
  LastModifiedDateTime DATETIME(6) NULL,
  URights VARCHAR(255) NULL,
  PRIMARY KEY (RptID, DomainID)
);

-- Report levels: data source and grid appearance (the 35 style columns hold RptStyles ids).
-- ViewType: 0 grid, 1 card, 2/3 advanced banded.
CREATE TABLE RptLevel (
  RptID VARCHAR(20) NOT NULL,
  RptLevelId VARCHAR(20) NOT NULL,
  DomainID BIGINT NOT NULL,
  RptLevelNm VARCHAR(100) NULL,
  LevelHead VARCHAR(255) NULL,
  QueryID BIGINT NULL,
  ParentLevelId VARCHAR(20) NULL,
  ParentKeys VARCHAR(255) NULL,
  ChildKeys VARCHAR(255) NULL,
  ViewType BIGINT NULL,
  BorderStyle BIGINT NULL,
  GrFtrShMod BIGINT NULL,
  GrpPnlText VARCHAR(255) NULL,
  DetailTab BOOL NULL,
  CardCaptionFormat VARCHAR(255) NULL,
  BandPanel BIGINT NULL,
  BandPanelBackground BIGINT NULL,
  ColumnFilterButton BIGINT NULL,
  ColumnFilterButtonActive BIGINT NULL,
  DetailTip BIGINT NULL,
  `Empty` BIGINT NULL,
  EvenRow BIGINT NULL,
  FilterCloseButton BIGINT NULL,
  FilterPanel BIGINT NULL,
  FixedLine BIGINT NULL,
  FocusedCell BIGINT NULL,
  FocusedRow BIGINT NULL,
  FooterPanel BIGINT NULL,
  GroupButton BIGINT NULL,
  GroupFooter BIGINT NULL,
  GroupPanel BIGINT NULL,
  GroupRow BIGINT NULL,
  HeaderPanel BIGINT NULL,
  HeaderPanelBackground BIGINT NULL,
  HideSelectionRow BIGINT NULL,
  HorzLine BIGINT NULL,
  OddRow BIGINT NULL,
  Preview BIGINT NULL,
  `Row` BIGINT NULL,
  RowSeparator BIGINT NULL,
  SelectedRow BIGINT NULL,
  VertLine BIGINT NULL,
  CardBorder BIGINT NULL,
  CardButton BIGINT NULL,
  CardCaption BIGINT NULL,
  EmptySpace BIGINT NULL,
  FieldCaption BIGINT NULL,
  FieldValue BIGINT NULL,
  FocusedCardCaption BIGINT NULL,
  SeparatorLine BIGINT NULL,
  IsTopRows BOOL NULL,
  TopColumnId BIGINT NULL,
  TopRows BIGINT NULL,
  LDataPath VARCHAR(255) NULL,
  LBackEnd TINYINT UNSIGNED NULL,
  LUserName VARCHAR(100) NULL,
  LPassword VARCHAR(100) NULL,
  LDataServerName VARCHAR(100) NULL,
  LQuery TEXT NULL,
  UseCo_Path BOOL NULL DEFAULT 0,
  TblName VARCHAR(100) NULL,
  TblPrimaryKey VARCHAR(100) NULL,
  PRIMARY KEY (RptID, RptLevelId, DomainID)
);

-- Report columns. ColumnType: C, N, D, L, M, P, H, G; sortorder: A, D, N.
CREATE TABLE RptColumn (
  RptId VARCHAR(20) NOT NULL,
  RptLevelId VARCHAR(20) NOT NULL,
  RptBandId BIGINT NULL,
  RptColId BIGINT NOT NULL,
  DomainID BIGINT NOT NULL,
  ColName VARCHAR(100) NULL,
  ColCaption VARCHAR(255) NULL,
  AutoFilldn BOOL NULL,
  BestFit BOOL NULL,
  FieldName VARCHAR(100) NULL,
  ColumnType VARCHAR(1) NULL,
  DisplayFmt VARCHAR(100) NULL,
  HeaderStyle BIGINT NULL,
  ImageAlign BIGINT NULL,
  ImgIndex BIGINT NULL,
  minwidth BIGINT NULL,
  rCount BIGINT NULL,
  ShowBtnMod BIGINT NULL,
  sortorder VARCHAR(1) NULL,
  style BIGINT NULL,
  smyfieldnm VARCHAR(100) NULL,
  smydisplayfmt VARCHAR(100) NULL,
  Smytype VARCHAR(20) NULL,
  colvisible BOOL NULL,
  width BIGINT NULL,
  colorder BIGINT NULL,
  GrpFieldNm VARCHAR(100) NULL,
  GrpDisplayFmt VARCHAR(100) NULL,
  GrpSmyType VARCHAR(20) NULL,
  BandRowId BIGINT NULL,
  GroupIndex BIGINT NULL,
  IsEditable BOOL NULL,
  colfixed BIGINT NULL,
  IsPivot BOOL NULL,
  PivotArea BIGINT NULL,
  SummaryCatg BIGINT NULL,
  SummaryType BIGINT NULL,
  SummaryVariationType BIGINT NULL,
  GroupInterval BIGINT NULL,
  IsDefault BOOL NULL,
  ImageIndex INT NULL,
  ColPreview BOOL NOT NULL DEFAULT 0,
  PRIMARY KEY (RptId, RptLevelId, RptColId, DomainID)
);

CREATE TABLE RptBand (
  RptID VARCHAR(20) NOT NULL,
  RptLevelId VARCHAR(20) NOT NULL,
  RptBandId BIGINT NOT NULL,
  DomainID BIGINT NOT NULL,
  RptBandCap VARCHAR(255) NULL,
  RptBandNm VARCHAR(100) NULL,
  AutoFillDn BOOL NULL,
  HeaderStyle BIGINT NULL,
  Row_Count BIGINT NULL,
  BndVisible BOOL NULL,
  BndMinWidth BIGINT NULL,
  BndWidth BIGINT NULL,
  BndFixed BIGINT NULL,
  BndOrder BIGINT NULL,
  BndOwnCols BOOL NULL,
  PRIMARY KEY (RptID, RptLevelId, RptBandId, DomainID)
);

CREATE TABLE RptPara (
  RptID VARCHAR(20) NOT NULL,
  ParaName VARCHAR(50) NOT NULL,
  DomainID BIGINT NOT NULL,
  ParaQry BIGINT NULL,
  IsActive BOOL NULL,
  ParaType VARCHAR(20) NULL,
  PRIMARY KEY (RptID, ParaName, DomainID)
);

CREATE TABLE RptComments (
  RptID VARCHAR(20) NOT NULL,
  DomainID BIGINT NOT NULL,
  Comments VARCHAR(1000) NULL,
  IsActive BOOL NULL,
  CommentOrder BIGINT NULL,
  RptCommID BIGINT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (RptID, DomainID, RptCommID),
  KEY (RptCommID)
);

-- SummaryID is given by the client (max + 1); QueryId refers to query_info_master.qi_id.
CREATE TABLE RptMIS_Summary (
  SummaryID BIGINT NOT NULL,
  RptID VARCHAR(20) NOT NULL,
  DomainID BIGINT NOT NULL,
  QueryId BIGINT NULL,
  Caption VARCHAR(255) NULL,
  IsActive BOOL NULL,
  Activated_from DATETIME(6) NULL,
  Created_By VARCHAR(50) NULL,
  PRIMARY KEY (SummaryID, RptID, DomainID)
);

-- StyleId is not given by the cube's INSERT: the server numbers it, as an identity column.
CREATE TABLE RptStyleConditions (
  RptId VARCHAR(20) NOT NULL,
  RptColId BIGINT NOT NULL,
  StyleId BIGINT NOT NULL AUTO_INCREMENT,
  DomainID BIGINT NOT NULL,
  RptLevelId VARCHAR(20) NOT NULL,
  `Condition` VARCHAR(50) NULL,
  Value1 BIGINT NULL,
  Value2 BIGINT NULL,
  IsCell BOOL NULL,
  IsGrandTotalCell BOOL NULL,
  IsTotalCell BOOL NULL,
  IsCustomTotalCell BOOL NULL,
  BackColor VARCHAR(20) NULL,
  ForeColor VARCHAR(20) NULL,
  PRIMARY KEY (RptId, RptColId, StyleId, DomainID, RptLevelId),
  KEY (StyleId)
);

-- The style catalogue, read as RptStyles by the report writer and as RptStyle by the grid
-- viewer (its import/export filters on RptID). Colours are Win32 COLORREF integers;
-- FontType '0'..'3' (regular, bold, italic, bold italic).
CREATE TABLE RptStyles (
  StyleID INT NOT NULL PRIMARY KEY,
  StyleName VARCHAR(100) NOT NULL,
  BackColor INT NULL,
  BackColor2 INT NULL,
  ForeColor INT NULL,
  FontType CHAR(1) NULL,
  FontStrikeout BOOL NULL,
  FontUnderline BOOL NULL,
  FontName VARCHAR(100) NULL,
  FontSize FLOAT NULL,
  GradientMode INT NULL,
  HAlignment INT NULL,
  VAlignment INT NULL,
  WordWrap BOOL NULL,
  ParentStyleName VARCHAR(100) NULL,
  RptID VARCHAR(20) NULL
);
CREATE VIEW RptStyle AS SELECT * FROM RptStyles;

-- Requests between users. RequestType 0-6, Status 0-4, Priority 0-2 (frmMainForm).
CREATE TABLE RptRequest (
  RequestID INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  RequestType INT NULL,
  DomainID INT NULL,
  UserID INT NULL,
  AssignTo INT NULL,
  CreatedDateTime DATETIME(6) NULL,
  RequestDescription VARCHAR(1000) NULL,
  RptID VARCHAR(20) NULL,
  Purpose VARCHAR(255) NULL,
  Status INT NULL,
  Priority INT NULL
);

-- The report-id counter: one row, overwritten with the last id given.
CREATE TABLE Main_RptID (
  RptID VARCHAR(20) NOT NULL PRIMARY KEY
);

-- Registration and activation codes (frmActivation); one row.
CREATE TABLE sign (
  ActKey VARCHAR(50) NULL,
  RegKey VARCHAR(50) NULL
);

-- Chk_RD_Stat: Result 1 when nothing belongs to the domain any more (no reports, servers,
-- queries or parameters, no other member, no user's default domain), so it may be deleted.
-- Columns are qualified, since the parameters share their names.
DELIMITER //
CREATE PROCEDURE Chk_RD_Stat(IN DomainID NUMERIC(10), IN UserID NUMERIC(10), OUT Result NUMERIC(10))
SQL SECURITY INVOKER
BEGIN
  IF EXISTS (SELECT 1 FROM RptMain r WHERE r.DomainID = DomainID)
     OR EXISTS (SELECT 1 FROM DataServer s WHERE s.DomainID = DomainID)
     OR EXISTS (SELECT 1 FROM query_info_master q WHERE q.DomainId = DomainID)
     OR EXISTS (SELECT 1 FROM para_master p WHERE p.DomainID = DomainID)
     OR EXISTS (SELECT 1 FROM Users u WHERE u.DomainID = DomainID AND u.UserID <> UserID)
     OR EXISTS (SELECT 1 FROM UserMaster m WHERE m.DefaultDomainID = DomainID) THEN
    SET Result = 0;
  ELSE
    SET Result = 1;
  END IF;
END //

-- Chk_U_Login_Stat: Result 1 when the user is logged in (on another station), else 0.
CREATE PROCEDURE Chk_U_Login_Stat(IN UserID NUMERIC(10), OUT Result NUMERIC(10))
SQL SECURITY INVOKER
BEGIN
  IF EXISTS (SELECT 1 FROM UserMaster m WHERE m.UserID = UserID AND m.IsLogedIn = 1) THEN
    SET Result = 1;
  ELSE
    SET Result = 0;
  END IF;
END //
DELIMITER ;

-- Seed rows a first login needs. At most 2 users: the login form closes when there are more.
INSERT INTO DomainMaster (DomainID, DomainName, DomainDescription, CompanyName, DomainType, Owner, CreatedDateTime, RecStat, LastModifiedUserID, LastModifiedDateTime)
VALUES (1, 'Default', 'Default domain', 'Company', 1, 1, NOW(), 0, 1, NOW());

INSERT INTO UserMaster (UserID, UserName, Password, DefaultDomainID, IsLogedIn, IsShutDown) VALUES
  (1, 'Admin', 'admin', 1, 0, 1),
  (2, 'User', 'user', 1, 0, 1);

INSERT INTO Users (UserID, DomainID, UserType, IsActive, Owner, CreatedDateTime, RecStat, LastModifiedUserID, LastModifiedDateTime) VALUES
  (1, 1, 0, 1, 1, NOW(), 0, 1, NOW()),
  (2, 1, 2, 1, 1, NOW(), 0, 1, NOW());

INSERT INTO ARights (UserID, DomainID, Rights, Owner, RecStat, CreatedDateTime, LastModifiedUserID, LastModifiedDateTime) VALUES
  (1, 1, 'ACC,APM,ADM,AUM,ASM,ARM,AQM,ARR', 1, 0, NOW(), 1, NOW()),
  (2, 1, 'ACC', 1, 0, NOW(), 1, NOW());

INSERT INTO UserRightsMaster (RightFlag, RightDescription, RightType, OrderS, IsActive) VALUES
  ('APM', 'Parameter Manager', 0, 1, 1),
  ('ADM', 'Domain Manager', 0, 2, 1),
  ('AUM', 'User Manager', 0, 3, 1),
  ('ASM', 'Server Manager', 0, 4, 1),
  ('ARM', 'Report Writer', 0, 5, 1),
  ('AQM', 'Query Manager', 0, 6, 1),
  ('ARR', 'Report Rights', 0, 7, 1),
  ('AIE', 'Import Export', 0, 8, 1),
  ('VRP', 'View Report', 1, 1, 1),
  ('ERP', 'Export Report', 1, 2, 1);

INSERT INTO Main_RptID (RptID) VALUES ('000000');

INSERT INTO sign (ActKey, RegKey) VALUES ('', '');

-- Styles 1..35 are the defaults of a new level's appearance columns, in their order.
INSERT INTO RptStyles (StyleID, StyleName) VALUES
  (1, 'BandPanel'), (2, 'BandPanelBackground'), (3, 'ColumnFilterButton'),
  (4, 'ColumnFilterButtonActive'), (5, 'DetailTip'), (6, 'Empty'), (7, 'EvenRow'),
  (8, 'FilterCloseButton'), (9, 'FilterPanel'), (10, 'FixedLine'), (11, 'FocusedCell'),
  (12, 'FocusedRow'), (13, 'FooterPanel'), (14, 'GroupButton'), (15, 'GroupFooter'),
  (16, 'GroupPanel'), (17, 'GroupRow'), (18, 'HeaderPanel'), (19, 'HeaderPanelBackground'),
  (20, 'HideSelectionRow'), (21, 'HorzLine'), (22, 'OddRow'), (23, 'Preview'), (24, 'Row'),
  (25, 'RowSeparator'), (26, 'SelectedRow'), (27, 'VertLine'), (28, 'CardBorder'),
  (29, 'CardButton'), (30, 'CardCaption'), (31, 'EmptySpace'), (32, 'FieldCaption'),
  (33, 'FieldValue'), (34, 'FocusedCardCaption'), (35, 'SeparatorLine');
