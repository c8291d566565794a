-- The program's database Core_BSContainers, in MariaDB's dialect (run through the TDS stand-in
-- stubs/SqlServer, which hands the program's T-SQL on to MariaDB). Loaded by stubs/start.
-- Tables and columns follow what src/ reads and writes (typed DataSet datMainCore, the table
-- adapters and the inline SQL); names are case-insensitive (lower_case_table_names=1).
--
-- Type mapping (SQL Server type the program expects -> type used here; the stand-in maps back):
--   int -> INT, tinyint (0-255) -> TINYINT UNSIGNED, smallint -> SMALLINT, bigint -> BIGINT,
--   bit -> BOOLEAN (= TINYINT(1), which the stand-in reports as bit), real -> FLOAT,
--   float -> DOUBLE, decimal(p,s) -> DECIMAL(p,s), varchar(n)/nvarchar(n) -> VARCHAR(n),
--   varchar(8000) -> TEXT, datetime -> DATETIME, identity -> AUTO_INCREMENT.
-- sysobjects/syscolumns are views over information_schema of the current database; an object's
-- id is CRC32 of its name in both.

DROP DATABASE IF EXISTS Core_BSContainers;
CREATE DATABASE Core_BSContainers CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE Core_BSContainers;

-- Plant set-up
CREATE TABLE InterfaceAdmin_PLC (PLCID INT AUTO_INCREMENT PRIMARY KEY, MachineName VARCHAR(50),
  CensorConstant FLOAT, SlaveNumber TINYINT UNSIGNED, QuantityLabelName VARCHAR(50),
  LastUpdateTime DATETIME, PortNumber INT, PLCType VARCHAR(20), SCADARequestTime INT,
  ScreenDumpInterval INT, ScadaRunInterval INT, ScadaStopInterval INT, InQuantityField VARCHAR(50),
  InQuantityField2 VARCHAR(50), OutQuantityField VARCHAR(50), MeasuringUnit VARCHAR(50));
CREATE TABLE InterfaceAdmin (SCADAID INT AUTO_INCREMENT PRIMARY KEY, MachineName VARCHAR(50) NOT NULL,
  PCName VARCHAR(50) NOT NULL, AdminUserName VARCHAR(12) NOT NULL DEFAULT '',
  AdminPassword VARCHAR(12) NOT NULL DEFAULT '', ActivePC BOOLEAN NOT NULL DEFAULT 1,
  ScreenDump BOOLEAN NOT NULL DEFAULT 0, WirelessWarningSMSNumber VARCHAR(10) NOT NULL DEFAULT '');
CREATE TABLE GroupMachine (GroupMachineID INT AUTO_INCREMENT UNIQUE, GroupName VARCHAR(50) NOT NULL,
  MachineID VARCHAR(25) NOT NULL, MoveTo DATETIME NOT NULL, MoveFrom DATETIME,
  PRIMARY KEY (GroupName, MachineID, MoveTo));
CREATE TABLE Machine (MachineID VARCHAR(25) PRIMARY KEY, Manufacturer VARCHAR(50), Model VARCHAR(50),
  UpgradeStatus VARCHAR(50));
CREATE TABLE Errors (ErrorID INT AUTO_INCREMENT PRIMARY KEY, `Procedure` VARCHAR(100),
  TimeHappened DATETIME, ErrorCode VARCHAR(500), SlaveNumber INT NOT NULL DEFAULT 0,
  StopStatus VARCHAR(50), ShiftStatus VARCHAR(50));
CREATE TABLE Priviledges (PersonID VARCHAR(50) PRIMARY KEY, Priviledge VARCHAR(1), NTUserGroup VARCHAR(50));
CREATE TABLE QueryLibrary (QueryID INT AUTO_INCREMENT PRIMARY KEY, QueryName VARCHAR(50) NOT NULL UNIQUE,
  SQLQuery TEXT NOT NULL, IsStoredProcedure BOOLEAN NOT NULL DEFAULT 0,
  IsCrystalReport BOOLEAN NOT NULL DEFAULT 0, UsePrintPreview BOOLEAN NOT NULL DEFAULT 0,
  ExcelScript TEXT NOT NULL);
CREATE TABLE dtproperties (id INT AUTO_INCREMENT PRIMARY KEY, objectid INT, property VARCHAR(64),
  value VARCHAR(255), version INT NOT NULL DEFAULT 0);

-- Shifts: Shift is a period of the day, ShiftName a crew; both are assigned per PLC
CREATE TABLE Shift (ShiftID INT AUTO_INCREMENT PRIMARY KEY, ShiftName VARCHAR(50) NOT NULL,
  ShiftTime DATETIME, ShiftDurationMinutes INT, ChangeOver BOOLEAN);
CREATE TABLE ShiftName (ShiftNameID INT AUTO_INCREMENT PRIMARY KEY, ShiftName VARCHAR(20) NOT NULL,
  SwitchPosition VARCHAR(20) NOT NULL DEFAULT '0');
CREATE TABLE ShiftPLC (PLCID INT NOT NULL, ShiftID INT NOT NULL, PRIMARY KEY (PLCID, ShiftID));
CREATE TABLE ShiftNamePLC (PLCID INT NOT NULL, ShiftNameID INT NOT NULL, PRIMARY KEY (PLCID, ShiftNameID));

-- Products: StandardItem is the item master, GroupItem the items of a machine group (ListOrder =
-- product switch order), ProductName/ProductNamePLC the panel's products with their standard speed
CREATE TABLE StandardItem (Itemnumber VARCHAR(50) PRIMARY KEY, Discontinued BOOLEAN DEFAULT 0,
  StandardCost FLOAT, StandardPrice FLOAT, ChangeoverMinutes FLOAT);
CREATE TABLE ItemSpecification (ItemSpecID INT AUTO_INCREMENT PRIMARY KEY, ItemNumber VARCHAR(50) NOT NULL,
  Definition BOOLEAN DEFAULT 0);
CREATE TABLE GroupItem (GroupItemID INT AUTO_INCREMENT UNIQUE, Groupname VARCHAR(50) NOT NULL,
  ItemNumber VARCHAR(50) NOT NULL, DiscontinuedDate DATETIME, ListOrder INT,
  PRIMARY KEY (Groupname, ItemNumber));
CREATE TABLE ProductName (ProductNameID INT AUTO_INCREMENT PRIMARY KEY, ProductName VARCHAR(50) NOT NULL,
  ProductCode VARCHAR(10), SwitchPosition VARCHAR(10));
CREATE TABLE ProductNamePLC (PLCID INT NOT NULL, ProductNameID INT NOT NULL, StandardTime FLOAT NOT NULL,
  PRIMARY KEY (PLCID, ProductNameID));

-- Stoppages
CREATE TABLE Category (CategoryID VARCHAR(4) PRIMARY KEY, Description VARCHAR(50));
CREATE TABLE SubCategory (SubCategoryID VARCHAR(4) PRIMARY KEY, Description VARCHAR(50));
CREATE TABLE DelayCode (GroupName VARCHAR(50) NOT NULL, ACode VARCHAR(10) NOT NULL,
  GroupDelayID INT AUTO_INCREMENT UNIQUE, Planned BOOLEAN NOT NULL DEFAULT 0,
  CategoryID VARCHAR(4) NOT NULL, SubCategoryID VARCHAR(4) NOT NULL, Description VARCHAR(80),
  Deactivated BOOLEAN NOT NULL DEFAULT 0, PRIMARY KEY (GroupName, ACode));

-- Efficiency records
CREATE TABLE OrderItem (OrderItemID INT AUTO_INCREMENT PRIMARY KEY, OrderNum VARCHAR(50), Item VARCHAR(50));
CREATE TABLE Job (JobID INT AUTO_INCREMENT PRIMARY KEY, Manufacturer VARCHAR(50), Model VARCHAR(50),
  UpgradeStatus VARCHAR(50), ItemSpecID INT, PlannedQty INT, PST FLOAT, OrderItemID INT, JobCardID VARCHAR(50));
CREATE TABLE Quantity (QuantityID INT AUTO_INCREMENT PRIMARY KEY, Prime FLOAT, Scrap FLOAT, Rework FLOAT,
  `On Hold` FLOAT);
-- The columns after the first two are the counters InterfaceAdmin_PLC.*QuantityField names
CREATE TABLE ExtendedQuantity (QuantityID INT PRIMARY KEY, `Slow Run Reason` VARCHAR(100),
  `Good Parts` INT, Blanks INT, Rejects INT);
CREATE TABLE EfficiencyPeriod (EfficiencyID INT AUTO_INCREMENT PRIMARY KEY, MachineID VARCHAR(25),
  PersonID VARCHAR(50), JobID INT, StartTime DATETIME, EndTime DATETIME, QuantityID INT, AST DOUBLE,
  `AT` DOUBLE, STDSpeed DOUBLE, STDCost DOUBLE, STDPrice DOUBLE);
CREATE TABLE TimeEvent (TimeEventID INT AUTO_INCREMENT PRIMARY KEY, MachineID VARCHAR(25),
  PersonID VARCHAR(50), JobID INT, `Time` DATETIME, MachineStatus BOOLEAN, OperatorStatus BOOLEAN,
  JobStatus BOOLEAN, QuantityID INT, GroupDelayID INT, ResponsibilityID INT, Note VARCHAR(255),
  RepairReferenceNumber VARCHAR(50), Duration FLOAT, EndTime DATETIME);
CREATE TABLE ConfigurationChanges (ConfigurationChangeID INT AUTO_INCREMENT PRIMARY KEY, EfficiencyID INT,
  StartTime DATETIME, EndTime DATETIME, AST FLOAT, `AT` FLOAT);

-- Per-machine tables: RealTimeUpdate_<M> (one row per shift period), LoggedData_<M> (run/stop
-- events; a start row's JoinInt points at the stop row it ends), Quantity_<M> (counts per product)
DELIMITER //
CREATE PROCEDURE make_machine_tables(IN m VARCHAR(25))
BEGIN
  DECLARE s TEXT;
  FOR t IN 1 .. 3 DO
    SET s = ELT(t,
      'CREATE TABLE RealTimeUpdate_~ (RealtimeUpdateID INT AUTO_INCREMENT PRIMARY KEY, effPeriod DATETIME,
         PeriodStart DATETIME, ShiftPOS INT, SCADALastRecord DATETIME, ShiftNameID INT, InQuantity INT DEFAULT 0,
         InQuantity2 INT DEFAULT 0, OutQuantity INT DEFAULT 0, Stoppages INT DEFAULT 0, TotalRunTime INT,
         TotalStopTime INT DEFAULT 0, TotalMinutes INT DEFAULT 0, RunStop VARCHAR(20), ClockworksRec BOOLEAN DEFAULT 0)',
      'CREATE TABLE LoggedData_~ (LoggedID INT AUTO_INCREMENT PRIMARY KEY, RealtimeUpdateID INT, TimeLog DATETIME,
         StoppageStatus BOOLEAN, JoinInt INT, CategoryID VARCHAR(4), GroupDelayID INT, GroupItemID INT,
         ShiftNumber INT, StoppageAccepted BOOLEAN DEFAULT 0)',
      'CREATE TABLE Quantity_~ (QuantityLogID INT AUTO_INCREMENT PRIMARY KEY, RealTimeUpdateID INT,
         StartTime DATETIME, GroupItemID INT, InQuantity INT DEFAULT 0, InQuantity2 INT DEFAULT 0, OutQuantity INT DEFAULT 0)');
    EXECUTE IMMEDIATE REPLACE(s, '~', m);
  END FOR;
END//

-- Standard speed (units a minute) of an item on a machine: its ProductNamePLC.StandardTime
CREATE FUNCTION StandardSpeedOf(m VARCHAR(50), item VARCHAR(50)) RETURNS FLOAT READS SQL DATA
  RETURN (SELECT AVG(pp.StandardTime) FROM ProductNamePLC pp
          JOIN ProductName p ON p.ProductNameID = pp.ProductNameID
          JOIN InterfaceAdmin_PLC ip ON ip.PLCID = pp.PLCID
          WHERE ip.MachineName = m AND p.ProductName = item)//
CREATE FUNCTION StandardSpeed_Press1(ItemNumber VARCHAR(50)) RETURNS FLOAT READS SQL DATA
  RETURN StandardSpeedOf('Press1', ItemNumber)//
CREATE FUNCTION StandardSpeed_Press2(ItemNumber VARCHAR(50)) RETURNS FLOAT READS SQL DATA
  RETURN StandardSpeedOf('Press2', ItemNumber)//
CREATE FUNCTION StandardSpeed_Press3(ItemNumber VARCHAR(50)) RETURNS FLOAT READS SQL DATA
  RETURN StandardSpeedOf('Press3', ItemNumber)//

-- Stored procedures: parameters in the order the program adds them (Machine.5.vb, Period.vb).
-- Standard time (minutes) of a quantity: the counted output of the machines of this
-- manufacturer/model/status (their OutQuantityField column of ExtendedQuantity) less @Scrap,
-- over the item's standard speed on those machines; cost and price from StandardItem.
CREATE PROCEDURE sp_Get_ST_IS(IN Manufacturer VARCHAR(50), IN Model VARCHAR(50), IN Status VARCHAR(50),
  IN ItemSpecID INT, IN ItemSpecIDFrom INT, IN QuantityID INT, IN Scrap FLOAT,
  OUT StandardTime FLOAT, OUT StandardSpeed FLOAT, OUT StandardCost FLOAT, OUT StandardPrice FLOAT)
BEGIN
  DECLARE vItem VARCHAR(50);
  DECLARE vQty DOUBLE;
  SELECT s.ItemNumber INTO vItem FROM ItemSpecification s WHERE s.ItemSpecID = ItemSpecID;
  SELECT AVG(pp.StandardTime) INTO StandardSpeed FROM ProductNamePLC pp
    JOIN ProductName p ON p.ProductNameID = pp.ProductNameID
    JOIN InterfaceAdmin_PLC ip ON ip.PLCID = pp.PLCID
    JOIN Machine m ON m.MachineID = ip.MachineName
    WHERE p.ProductName = vItem AND m.Manufacturer = Manufacturer AND m.Model = Model AND m.UpgradeStatus = Status;
  SELECT MAX(CASE ip.OutQuantityField WHEN 'Good Parts' THEN e.`Good Parts` WHEN 'Blanks' THEN e.Blanks
                                      WHEN 'Rejects' THEN e.Rejects END) INTO vQty
    FROM ExtendedQuantity e, InterfaceAdmin_PLC ip JOIN Machine m ON m.MachineID = ip.MachineName
    WHERE e.QuantityID = QuantityID AND m.Manufacturer = Manufacturer AND m.Model = Model AND m.UpgradeStatus = Status;
  SET StandardTime = (vQty - IFNULL(Scrap, 0)) / NULLIF(StandardSpeed, 0);
  SELECT si.StandardCost, si.StandardPrice INTO StandardCost, StandardPrice
    FROM StandardItem si WHERE si.Itemnumber = vItem;
END//

-- Standard changeover time (minutes) to an item: its StandardItem.ChangeoverMinutes (0 when the
-- item is unknown: the program reads this output without a DBNull check).
CREATE PROCEDURE sp_Get_ST_CC(IN Manufacturer VARCHAR(50), IN Model VARCHAR(50), IN Status VARCHAR(50),
  IN ItemSpecIDFrom INT, IN ItemSpecIDTo INT, IN QuantityID INT, IN CCDescription VARCHAR(50),
  OUT StandardTime FLOAT)
BEGIN
  SELECT IFNULL(MAX(si.ChangeoverMinutes), 0) INTO StandardTime
    FROM ItemSpecification t JOIN StandardItem si ON si.Itemnumber = t.ItemNumber
    WHERE t.ItemSpecID = ItemSpecIDTo;
END//

-- Quantities of a period for the presses of model HP200 (Press1, Press2: blanks in, rejects and
-- good parts counted): task = blanks, prime = good parts, scrap = rejects, on hold = blanks not
-- yet counted as good or rejected; rework stays as recorded in Quantity.
CREATE PROCEDURE sp_Hydra_HP200_Plant_Quantities(IN ItemSpecID INT, IN QuantityID INT, IN StartTime DATETIME,
  OUT TaskQuantity FLOAT, OUT Prime FLOAT, OUT Scrap FLOAT, OUT Rework FLOAT, OUT OnHold FLOAT)
BEGIN
  SELECT e.Blanks, e.`Good Parts`, e.Rejects, GREATEST(e.Blanks - e.`Good Parts` - e.Rejects, 0)
    INTO TaskQuantity, Prime, Scrap, OnHold FROM ExtendedQuantity e WHERE e.QuantityID = QuantityID;
  SELECT q.Rework INTO Rework FROM Quantity q WHERE q.QuantityID = QuantityID;
END//

-- Model HP300 (Press3) counts good parts and rejects only: task = good parts + rejects.
CREATE PROCEDURE sp_Hydra_HP300_Plant_Quantities(IN ItemSpecID INT, IN QuantityID INT, IN StartTime DATETIME,
  OUT TaskQuantity FLOAT, OUT Prime FLOAT, OUT Scrap FLOAT, OUT Rework FLOAT, OUT OnHold FLOAT)
BEGIN
  SELECT e.`Good Parts` + e.Rejects, e.`Good Parts`, e.Rejects INTO TaskQuantity, Prime, Scrap
    FROM ExtendedQuantity e WHERE e.QuantityID = QuantityID;
  SELECT q.Rework, q.`On Hold` INTO Rework, OnHold FROM Quantity q WHERE q.QuantityID = QuantityID;
END//
DELIMITER ;

CALL make_machine_tables('Press1');
CALL make_machine_tables('Press2');
CALL make_machine_tables('Press3');
DROP PROCEDURE make_machine_tables;

-- Views the typed DataSet fills (columns as in datMainCore.9/.10.Designer.vb)
CREATE VIEW ProductOverview AS
  SELECT ip.MachineName, pp.PLCID, pp.ProductNameID, p.ProductName, p.ProductCode, p.SwitchPosition, pp.StandardTime
  FROM ProductNamePLC pp JOIN ProductName p ON p.ProductNameID = pp.ProductNameID
  LEFT JOIN InterfaceAdmin_PLC ip ON ip.PLCID = pp.PLCID;
CREATE VIEW ShiftNameOverview AS
  SELECT sp.PLCID, ip.MachineName, sp.ShiftNameID, s.ShiftName, s.SwitchPosition
  FROM ShiftNamePLC sp JOIN ShiftName s ON s.ShiftNameID = sp.ShiftNameID
  LEFT JOIN InterfaceAdmin_PLC ip ON ip.PLCID = sp.PLCID;
CREATE VIEW ShiftsOverview AS
  SELECT sp.PLCID, ip.MachineName, sp.ShiftID, s.ShiftName, s.ShiftTime, s.ShiftDurationMinutes, s.ChangeOver
  FROM ShiftPLC sp JOIN Shift s ON s.ShiftID = sp.ShiftID
  LEFT JOIN InterfaceAdmin_PLC ip ON ip.PLCID = sp.PLCID;

-- SQL Server's catalogue as the program reads it (Machine.8.vb:768)
CREATE VIEW sysobjects AS
  SELECT TABLE_NAME AS name, CRC32(TABLE_NAME) AS id,
         IF(TABLE_TYPE = 'VIEW', 'V', 'U') AS xtype, IF(TABLE_TYPE = 'VIEW', 'V', 'U') AS type
  FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE()
  UNION ALL
  SELECT ROUTINE_NAME, CRC32(ROUTINE_NAME), IF(ROUTINE_TYPE = 'PROCEDURE', 'P', 'FN'),
         IF(ROUTINE_TYPE = 'PROCEDURE', 'P', 'FN')
  FROM information_schema.ROUTINES WHERE ROUTINE_SCHEMA = DATABASE();
CREATE VIEW syscolumns AS
  SELECT COLUMN_NAME AS name, CRC32(TABLE_NAME) AS id, ORDINAL_POSITION AS colid,
         ORDINAL_POSITION AS colorder, CHARACTER_MAXIMUM_LENGTH AS length,
         IF(IS_NULLABLE = 'YES', 1, 0) AS isnullable
  FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE();
