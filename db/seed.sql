-- Sample data for a small plant in Core_BSContainers, and the program's SQL login scada/scada.
-- Loaded by stubs/start after schema.sql, with @@HOST@@ replaced by this computer's name: Press1
-- and Press2 are polled from this workstation, Press3 is shown read-only from its stored rows.
USE Core_BSContainers;

CREATE USER IF NOT EXISTS 'scada'@'127.0.0.1' IDENTIFIED BY 'scada';
CREATE USER IF NOT EXISTS 'scada'@'localhost' IDENTIFIED BY 'scada';
GRANT ALL ON Core_BSContainers.* TO 'scada'@'127.0.0.1', 'scada'@'localhost';

INSERT INTO InterfaceAdmin_PLC (PLCID, MachineName, CensorConstant, SlaveNumber, QuantityLabelName, PortNumber,
  PLCType, SCADARequestTime, ScreenDumpInterval, ScadaRunInterval, ScadaStopInterval, InQuantityField,
  InQuantityField2, OutQuantityField, MeasuringUnit) VALUES
 (1, 'Press1', 1, 1, 'Parts', 7, 'LCD16', 1000, 0, 3000, 10000, 'Blanks', 'Rejects', 'Good Parts', 'pcs'),
 (2, 'Press2', 1, 2, 'Parts', 7, 'LCD16', 1000, 0, 3000, 10000, 'Blanks', 'Rejects', 'Good Parts', 'pcs'),
 (3, 'Press3', 1, 3, 'Parts', 7, 'LCD16', 1000, 0, 3000, 10000, 'Blanks', 'Rejects', 'Good Parts', 'pcs');
INSERT INTO InterfaceAdmin (MachineName, PCName, AdminUserName, AdminPassword) VALUES
 ('Press1', '@@HOST@@', 'admin', 'admin'), ('Press2', '@@HOST@@', 'admin', 'admin'),
 ('Press3', 'READONLY', 'admin', 'admin');
-- One machine a group (the typed GroupMachine table keeps GroupName unique)
INSERT INTO GroupMachine (GroupName, MachineID, MoveTo) VALUES
 ('Press Line 1', 'Press1', '2024-01-01'), ('Press Line 2', 'Press2', '2024-01-01'),
 ('Press Line 3', 'Press3', '2024-01-01');
INSERT INTO Machine VALUES ('Press1', 'Hydra', 'HP200', 'Plant'), ('Press2', 'Hydra', 'HP200', 'Plant'),
 ('Press3', 'Hydra', 'HP300', 'Plant');

INSERT INTO Shift VALUES (1, 'Morning', '1900-01-01 06:00', 480, 1), (2, 'Afternoon', '1900-01-01 14:00', 480, 0),
 (3, 'Night', '1900-01-01 22:00', 480, 0);
INSERT INTO ShiftName VALUES (1, 'No Shift', '0'), (2, 'Team A', '1'), (3, 'Team B', '2'), (4, 'Team C', '3');
INSERT INTO ShiftPLC SELECT p.PLCID, s.ShiftID FROM InterfaceAdmin_PLC p, Shift s;
INSERT INTO ShiftNamePLC SELECT p.PLCID, s.ShiftNameID FROM InterfaceAdmin_PLC p, ShiftName s;

INSERT INTO StandardItem VALUES ('No Production', 0, NULL, NULL, NULL), ('No Report', 0, NULL, NULL, NULL),
 ('Bracket A10', 0, 0.42, 0.95, 25), ('Bracket A20', 0, 0.55, 1.20, 25), ('Panel B100', 0, 2.10, 4.50, 40),
 ('Hinge C5', 0, 0.18, 0.40, 15);
INSERT INTO ItemSpecification VALUES (1, 'No Production', 1), (2, 'No Report', 1), (3, 'Bracket A10', 1),
 (4, 'Bracket A20', 1), (5, 'Panel B100', 1), (6, 'Hinge C5', 1);
INSERT INTO ProductName VALUES (1, 'Bracket A10', 'A10', '0'), (2, 'Bracket A20', 'A20', '1'),
 (3, 'Panel B100', 'B100', '2'), (4, 'Hinge C5', 'C5', '3');
-- StandardTime is the standard speed in parts a minute
INSERT INTO ProductNamePLC VALUES (1, 1, 60), (1, 2, 45), (1, 3, 20), (1, 4, 120),
 (2, 1, 55), (2, 2, 40), (2, 3, 18), (3, 1, 50), (3, 3, 22), (3, 4, 100);
-- Items of each group on the product switch (ListOrder) are those with a speed on its machine
INSERT INTO GroupItem (Groupname, ItemNumber, ListOrder)
 SELECT g.GroupName, pn.ProductName, pn.ProductNameID FROM GroupMachine g
 JOIN InterfaceAdmin_PLC ip ON ip.MachineName = g.MachineID
 JOIN ProductNamePLC pp ON pp.PLCID = ip.PLCID JOIN ProductName pn ON pn.ProductNameID = pp.ProductNameID;
INSERT INTO GroupItem (Groupname, ItemNumber, ListOrder)
 SELECT g.GroupName, i.Itemnumber, NULL FROM GroupMachine g, StandardItem i
 WHERE i.Itemnumber IN ('No Production', 'No Report');

-- Stoppage categories and codes ('No Value' is the default, 'Undefined Minutes' counts time
-- without contact; CC product changeover and SE set-up start efficiency changeovers, and the
-- panel's Enter takes a CC code as a product changeover only under the name 'Configuration
-- Changes'; GEN and NSH are not offered on the panel)
INSERT INTO Category VALUES ('NV', 'No Value'), ('UM', 'Undefined Minutes'), ('CC', 'Configuration Changes'), ('SE', 'SE'),
 ('GEN', 'General'), ('NSH', 'No Shift'), ('MEC', 'Mechanical'), ('ELE', 'Electrical'), ('MAT', 'Material');
INSERT INTO SubCategory VALUES ('NA', 'Not Applicable'), ('PL', 'Planned'), ('UP', 'Unplanned');
INSERT INTO DelayCode (GroupName, ACode, Planned, CategoryID, SubCategoryID, Description)
 SELECT g.GroupName, d.ACode, d.Planned, d.CategoryID, d.SubCategoryID, d.Description FROM GroupMachine g,
 (SELECT '000' ACode, 0 Planned, 'NV' CategoryID, 'NA' SubCategoryID, 'No Value' Description
  UNION ALL SELECT '999', 0, 'UM', 'NA', 'Undefined Minutes'
  UNION ALL SELECT 'CC1', 1, 'CC', 'PL', 'Die Change'
  UNION ALL SELECT 'CC2', 1, 'CC', 'PL', 'Tool Change'
  UNION ALL SELECT 'SE1', 1, 'SE', 'PL', 'Machine Setup'
  UNION ALL SELECT 'G01', 1, 'GEN', 'PL', 'Break'
  UNION ALL SELECT 'N01', 1, 'NSH', 'PL', 'No Shift'
  UNION ALL SELECT 'M01', 0, 'MEC', 'UP', 'Hydraulic Fault'
  UNION ALL SELECT 'M02', 0, 'MEC', 'UP', 'Die Jam'
  UNION ALL SELECT 'E01', 0, 'ELE', 'UP', 'Sensor Fault'
  UNION ALL SELECT 'T01', 0, 'MAT', 'UP', 'No Material') d;

-- One finished efficiency record (the program copies the layout of Job, Quantity and
-- ExtendedQuantity from an existing row)
INSERT INTO OrderItem VALUES (1, 'No Order', 'Bracket A10');
INSERT INTO Job VALUES (1, 'Hydra', 'HP200', 'Plant', 3, 0, 0, 1, NULL);
INSERT INTO Quantity VALUES (1, 950, 20, 0, 30);
INSERT INTO ExtendedQuantity VALUES (1, '', 950, 1000, 20);
INSERT INTO EfficiencyPeriod VALUES (1, 'Press1', 'Team A', 1, '2024-01-02 06:00', '2024-01-02 14:00', 1,
 15.83, 440, 60, 0.42, 0.95);
INSERT INTO TimeEvent SELECT 1, 'Press1', 'Team A', 1, '2024-01-02 09:10', 1, 0, 0, 1, GroupDelayID, 2, '',
 NULL, 40, '2024-01-02 09:50' FROM DelayCode WHERE GroupName = 'Press Line 1' AND ACode = 'M01';

INSERT INTO Priviledges VALUES ('admin', 'S', 'secret'), ('operator', 'U', 'operator');
INSERT INTO QueryLibrary (QueryName, SQLQuery, ExcelScript) VALUES
 ('Latest errors', 'SELECT TOP 20 * FROM Errors ORDER BY ErrorID DESC', ''),
 ('Stoppage codes', 'SELECT GroupName, ACode, CategoryID, Description FROM DelayCode ORDER BY GroupName, ACode', ''),
 ('Machines', 'SELECT MachineName, SlaveNumber, PortNumber, OutQuantityField FROM InterfaceAdmin_PLC', '');
INSERT INTO Errors (`Procedure`, TimeHappened, ErrorCode, SlaveNumber, StopStatus, ShiftStatus) VALUES
 ('DoMachine (Line-0)', '2024-01-02 07:15:00', 'Packet checksum wrong', 1, 'False', 'False'),
 ('LinkLossDo (Line-0)', '2024-01-02 09:12:00', 'No reply from PLC', 2, 'True', 'False'),
 ('SaveClockWorksStoppage (Line-0)', '2024-01-02 14:01:00', 'Timeout expired', 1, 'False', 'True');

-- Press1's and Press2's previous day (shifts and the day's Total row), from which their first start
-- catches up to the day it runs
INSERT INTO RealTimeUpdate_Press1 (effPeriod, PeriodStart, ShiftPOS, SCADALastRecord, ShiftNameID, InQuantity,
  InQuantity2, OutQuantity, Stoppages, TotalRunTime, TotalStopTime, TotalMinutes, RunStop, ClockworksRec)
 SELECT CURDATE() - INTERVAL 1 DAY + INTERVAL e HOUR, CURDATE() - INTERVAL 1 DAY + INTERVAL h HOUR, pos,
  CURDATE() - INTERVAL 1 DAY + INTERVAL h + 8 HOUR, 1, 0, 0, 0, 0, 480, 0, 480, 'Run', 0
 FROM (SELECT 6 e, 6 h, 1 pos UNION ALL SELECT 14, 14, 2 UNION ALL SELECT 22, 22, 3 UNION ALL SELECT 6, 30, 4) d;
INSERT INTO RealTimeUpdate_Press2 SELECT * FROM RealTimeUpdate_Press1;
-- Their product that day, Bracket A10: each shift's quantity row, and the run logged in the Night
-- shift, from whose GroupItemID the first start takes its current product
INSERT INTO Quantity_Press1 (RealTimeUpdateID, StartTime, GroupItemID) SELECT r.RealtimeUpdateID, r.PeriodStart,
 gi.GroupItemID FROM RealTimeUpdate_Press1 r, GroupItem gi WHERE r.ShiftPOS <= 3 AND gi.Groupname = 'Press Line 1'
 AND gi.ItemNumber = 'Bracket A10';
INSERT INTO Quantity_Press2 (RealTimeUpdateID, StartTime, GroupItemID) SELECT r.RealtimeUpdateID, r.PeriodStart,
 gi.GroupItemID FROM RealTimeUpdate_Press2 r, GroupItem gi WHERE r.ShiftPOS <= 3 AND gi.Groupname = 'Press Line 2'
 AND gi.ItemNumber = 'Bracket A10';
INSERT INTO LoggedData_Press1 (RealtimeUpdateID, TimeLog, StoppageStatus, CategoryID, GroupDelayID, GroupItemID,
  ShiftNumber) SELECT 3, CURDATE() - INTERVAL 1 DAY + INTERVAL 22 HOUR, 0, 'NV', d.GroupDelayID, gi.GroupItemID, 3
 FROM DelayCode d JOIN GroupItem gi ON gi.Groupname = d.GroupName
 WHERE d.GroupName = 'Press Line 1' AND d.ACode = '000' AND gi.ItemNumber = 'Bracket A10';
INSERT INTO LoggedData_Press2 (RealtimeUpdateID, TimeLog, StoppageStatus, CategoryID, GroupDelayID, GroupItemID,
  ShiftNumber) SELECT 3, CURDATE() - INTERVAL 1 DAY + INTERVAL 22 HOUR, 0, 'NV', d.GroupDelayID, gi.GroupItemID, 3
 FROM DelayCode d JOIN GroupItem gi ON gi.Groupname = d.GroupName
 WHERE d.GroupName = 'Press Line 2' AND d.ACode = '000' AND gi.ItemNumber = 'Bracket A10';

-- Press3's shifts of the day the data is loaded: Morning, Afternoon (running), Night not yet begun
-- (the shift day begins with the 06:00 changeover shift, so before 06:00 it is yesterday)
SET @day = CURDATE() - INTERVAL (HOUR(NOW()) < 6) DAY;
INSERT INTO RealTimeUpdate_Press3 (RealtimeUpdateID, effPeriod, PeriodStart, ShiftPOS, SCADALastRecord,
  ShiftNameID, InQuantity, InQuantity2, OutQuantity, Stoppages, TotalRunTime, TotalStopTime, TotalMinutes,
  RunStop, ClockworksRec) VALUES
 (1, @day + INTERVAL 6 HOUR, @day + INTERVAL 6 HOUR, 1, @day + INTERVAL 14 HOUR, 2, 2481, 31, 2440, 2, 425, 55, 480, 'Stopped', 0),
 (2, @day + INTERVAL 14 HOUR, @day + INTERVAL 14 HOUR, 2, @day + INTERVAL 16 HOUR, 3, 1204, 9, 1190, 1, 105, 15, 120, 'Run', 1),
 (3, @day + INTERVAL 22 HOUR, @day + INTERVAL 22 HOUR, 3, NULL, 4, 0, 0, 0, 0, 0, 0, 0, NULL, 0);
INSERT INTO Quantity_Press3 (RealTimeUpdateID, StartTime, GroupItemID, InQuantity, InQuantity2, OutQuantity)
 SELECT q.r, @day + INTERVAL q.h MINUTE, gi.GroupItemID, q.o + q.i2 + 5, q.i2, q.o FROM GroupItem gi,
 (SELECT 1 r, 360 h, 'Bracket A10' item, 20 i2, 1500 o UNION ALL SELECT 1, 700, 'Hinge C5', 11, 940
  UNION ALL SELECT 2, 840, 'Hinge C5', 9, 1190) q
 WHERE gi.Groupname = 'Press Line 3' AND gi.ItemNumber = q.item;
-- Stoppages: a stop row (StoppageStatus 1) and the start row that ends it (JoinInt = stop row)
INSERT INTO LoggedData_Press3 (LoggedID, RealtimeUpdateID, TimeLog, StoppageStatus, JoinInt, CategoryID,
  GroupDelayID, GroupItemID, ShiftNumber, StoppageAccepted)
 SELECT s.id, s.r, @day + INTERVAL s.m MINUTE, s.st, s.j, d.CategoryID, d.GroupDelayID,
  (SELECT GroupItemID FROM GroupItem WHERE Groupname = 'Press Line 3' AND ItemNumber = s.item), s.r, 1
 FROM DelayCode d JOIN
 (SELECT 1 id, 1 r, 480 m, 1 st, NULL j, 'M01' code, 'Bracket A10' item UNION ALL SELECT 2, 1, 510, 0, 1, 'M01', 'Bracket A10'
  UNION ALL SELECT 3, 1, 675, 1, NULL, 'CC1', 'Bracket A10' UNION ALL SELECT 4, 1, 700, 0, 3, 'CC1', 'Hinge C5'
  UNION ALL SELECT 5, 2, 930, 1, NULL, 'T01', 'Hinge C5' UNION ALL SELECT 6, 2, 945, 0, 5, 'T01', 'Hinge C5') s
 ON d.ACode = s.code AND d.GroupName = 'Press Line 3';
