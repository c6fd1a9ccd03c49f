-- Stand-in for the live server's RSTLive database (the "TS Live" sync target, outside the program).
-- stubs/start-hosts.sh creates the database RSTLive on the local MariaDB and runs this script into it.
-- The sync (mdlMain.TSLAutoSync, frmTSLive) logs in as tblUser live/live and writes tblSales and tblSalesItem.
CREATE TABLE tblUser (
  UserId INT,
  UserName VARCHAR(50),
  Password VARCHAR(50),
  Active VARCHAR(5)
);
CREATE TABLE tblSales (
  InvId INT,
  InvNo VARCHAR(50),
  InvDate DATETIME,
  Party VARCHAR(200),
  Qty DOUBLE,
  BillAmt DOUBLE,
  UserId INT
);
CREATE TABLE tblSalesItem (
  InvID INT,
  ItemID INT,
  ItemCode VARCHAR(100),
  ItemName VARCHAR(200),
  Qty DOUBLE,
  Rate DOUBLE,
  Amount DOUBLE,
  UserID INT
);
INSERT INTO tblUser (UserId, UserName, Password, Active) VALUES (1, 'live', 'live', 'True');
