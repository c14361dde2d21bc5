-- Test data, loaded after the library's Schema.sql into the database sync_tests.
-- Stands in for Oracle's to_date, which MariaDB lacks: the Oracle format elements the library
-- writes (yyyy, mm, dd, hh24, mi, ss) become STR_TO_DATE's.
CREATE FUNCTION to_date(s VARCHAR(30), f VARCHAR(30)) RETURNS DATETIME DETERMINISTIC
  RETURN STR_TO_DATE(s, REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(f, 'yyyy', '%Y'), 'mm', '%m'), 'dd', '%d'), 'hh24', '%H'), 'mi', '%i'), 'ss', '%s'));

CREATE TABLE ITEMS (COMP INT, ITEM VARCHAR(20) NOT NULL, DSCA VARCHAR(40), KITM INT, CRDT DATETIME, LDTM DECIMAL(10,2), NOTE VARCHAR(40), upd_flag INT);
CREATE TABLE ITEMLINES (COMP INT, ITEM VARCHAR(20) NOT NULL, PONO INT NOT NULL, QTY INT, upd_flag INT);
CREATE TABLE CALENDARS (CCAL VARCHAR(8) NOT NULL, upd_flag INT);
CREATE TABLE CALENDARDAYS (CCAL VARCHAR(8) NOT NULL, ract VARCHAR(20) NOT NULL, HRS INT, upd_flag INT);

INSERT INTO tsparameters VALUES (42);
INSERT INTO tsERPBDEDBMAPLN VALUES
 ('Item', 'code', 'ITEM', 'ITEMS', 1, 'String', 'String', 'COMMON'),
 ('Item', 'description', 'DSCA', 'ITEMS', 0, 'String', 'String', 'BOLBOR'),
 ('Item', 'kind', 'KITM', 'ITEMS', 0, 'Enum', 'Enum', 'COMMON'),
 ('Item', 'created', 'CRDT', 'ITEMS', 0, 'Date', 'Date', 'COMMON'),
 ('Item', 'leadTime', 'LDTM', 'ITEMS', 0, 'Period', 'Period', 'COMMON'),
 ('Item', 'note', 'NOTE', 'ITEMS', 0, 'Text', 'Text', 'COMMON'),
 ('ItemLine', 'code', 'ITEM', 'ITEMLINES', 1, 'String', 'String', 'COMMON'),
 ('ItemLine', 'line', 'PONO', 'ITEMLINES', 1, 'Number', 'Number', 'COMMON'),
 ('ItemLine', 'quantity', 'QTY', 'ITEMLINES', 0, 'Number', 'Number', 'COMMON'),
 ('Calendar_v2', 'calendarCode', 'CCAL', 'CALENDARS', 1, 'String', 'String', 'COMMON'),
 ('CalendarDay', 'calendarCode', 'CCAL', 'CALENDARDAYS', 1, 'String', 'String', 'COMMON'),
 ('CalendarDay', 'CCAL', 'ract', 'CALENDARDAYS', 1, 'String', 'String', 'COMMON'),
 ('CalendarDay', 'hours', 'HRS', 'CALENDARDAYS', 0, 'Number', 'Number', 'COMMON');
INSERT INTO tsERPDBENUMLN VALUES ('ITEMS', 'KITM', 'purchased', 1), ('ITEMS', 'KITM', 'manufactured', 2);
INSERT INTO tstables (tablename, BDENameBOLBOR, BDENameBStudio, ERPTableIDBOLBOR, ERPTableIDBStudio) VALUES
 ('ITEMS', 'Item', 'Item', 'Item', 'Item'), ('ITEMLINES', 'Item', 'Item', 'Item', 'Item');
INSERT INTO tatables VALUES ('ITEMS', 'Item', 'Item');
