-- Tables that SynchronizerDataCopyLN reads from the satellite database.
-- The business tables named in tsERPBDEDBMAPLN.DBTableName and tstables.tablename
-- belong to each database; each carries an upd_flag column (and COMP for the mobile service, 4009).

-- The company number.
CREATE TABLE tsparameters (
  COMP INT NOT NULL
);

-- Field mapping: BDE field -> table column. PK: 0 none, 1 primary key, 2 reference key, 3 duplicate field.
-- datatype 'Enum' loads the field's values from tsERPDBENUMLN; BDEdatatype is String, Enum, Date,
-- DateOnly, TimeOnly, NumericTime, Number or Period. implementationType: BOLBOR, BStudio or COMMON.
CREATE TABLE tsERPBDEDBMAPLN (
  BDEName VARCHAR(80) NOT NULL,
  BDEFieldName VARCHAR(80) NOT NULL,
  DBFieldName VARCHAR(80) NOT NULL,
  DBTableName VARCHAR(80) NOT NULL,
  PK INT NOT NULL DEFAULT 0,
  datatype VARCHAR(20),
  BDEdatatype VARCHAR(20),
  implementationType VARCHAR(10) NOT NULL
);

-- Enum values: the name in the message -> the value stored in TABLENAME.FIELDNAME.
CREATE TABLE tsERPDBENUMLN (
  TABLENAME VARCHAR(80) NOT NULL,
  FIELDNAME VARCHAR(80) NOT NULL,
  ERPENUMNAME VARCHAR(80) NOT NULL,
  ERPENUMVALUE INT NOT NULL
);

-- Tables filled per entity: rows still flagged upd_flag = 1 are removed at the end of a message;
-- lutm is the last update, LastPL the last full list.
CREATE TABLE tstables (
  tablename VARCHAR(80) NOT NULL,
  BDENameBOLBOR VARCHAR(80),
  BDENameBStudio VARCHAR(80),
  ERPTableIDBOLBOR VARCHAR(80),
  ERPTableIDBStudio VARCHAR(80),
  lutm DATETIME,
  LastPL DATETIME
);

-- Table name per entity (GetTableNameFromBDEName).
CREATE TABLE tatables (
  TableName VARCHAR(80) NOT NULL,
  ERPTableidBOLBOR VARCHAR(80),
  ERPTableidBStudio VARCHAR(80)
);
