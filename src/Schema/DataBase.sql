-- Schema of the local database "User\DayAccount\All Users\DataBase.db" (SQLite, DBType 0).
-- The build makes an empty database from this file with the sqlite3 tool (Directory.Build.targets).
-- Tables and columns are the ones the SQL in src reads or writes.
--
-- Types:
--   Id       the row number the code reads (BitValue, "id in (...)"); never inserted.
--   PassID, UserID, GUserID are numbers (Max(...)+1 from 666666); the code writes and compares them
--            quoted as well as bare, which INTEGER affinity turns back into numbers.
--   Money columns are REAL: the code reads them into Double and sums them.
--   Dates are TEXT in the form the code writes them (Now() joined into the SQL text).
--
-- Date defaults: a column the code reads but an insert leaves out (AddTime, LastTime, ...) gets the
-- current local time in the text form that Now() has when it is joined into SQL under the program's
-- culture zh-CN with the zero-padded patterns MainMod.SoftCultureSet gives it: "yyyy/MM/dd HH:mm:ss"
-- (2024/03/05 09:07:03), text that sorts and compares in date order.
-- Money and flag columns that an insert leaves out but the code adds to, sums or compares default to 0.

CREATE TABLE UserPass (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  LoginPwd TEXT,
  Status INTEGER DEFAULT 0,
  PassWord TEXT,
  UserName TEXT,
  UserMail TEXT,
  UserMobile TEXT,
  sseOpen INTEGER DEFAULT 0,
  sseKey TEXT,
  sseCheckKey TEXT,
  UserTel TEXT,
  UserFax TEXT,
  UserQQ TEXT,
  sseColumn TEXT,
  Sex INTEGER DEFAULT 0,
  ApiKey TEXT,
  PetName TEXT,
  IDCardName TEXT,
  UserFace TEXT,
  Birthday TEXT,
  VipGrade INTEGER DEFAULT 0,
  VipEnd TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  Signature TEXT,
  UserMoney REAL DEFAULT 0,
  UserWangWang TEXT,
  Address TEXT,
  SoftSetting TEXT,
  RegIp TEXT,
  RegTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastPostTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LoginCount INTEGER DEFAULT 0,
  LoginIp TEXT,
  LoginPort TEXT,
  LoginTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastIP TEXT,
  LastTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime'))
);

CREATE TABLE UserLog (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  ScPage TEXT,
  Title TEXT,
  LSNo TEXT,
  Txt TEXT,
  PassID INTEGER,
  AddIp TEXT,
  AddTime TEXT
);

CREATE TABLE AccBox (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  BoxKey TEXT,
  Title TEXT,
  IsSSE INTEGER,
  sseColumn TEXT,
  Remark TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

-- Type is 'Book' (books) or 'Chnnl' (channels).
CREATE TABLE AccBoxBook (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  BoxKey TEXT,
  BookKey TEXT,
  Type TEXT,
  Title TEXT,
  IcoPath TEXT,
  Remark TEXT,
  IsSSE INTEGER,
  sseColumn TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

-- FcueKey is 'root' or the parent's cueKey; Layer is the depth, 1 at the top.
CREATE TABLE AccCourse (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  cueKey TEXT,
  FcueKey TEXT,
  Layer INTEGER,
  Title TEXT,
  Remark TEXT,
  IsSSE INTEGER,
  sseColumn TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

CREATE TABLE AccBank (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  BankKey TEXT,
  PassID INTEGER,
  Status INTEGER DEFAULT 0,
  Title TEXT,
  sMoney REAL DEFAULT 0,
  zMoney REAL DEFAULT 0,
  BankSNo TEXT,
  BankAddress TEXT,
  IsSSE INTEGER,
  sseColumn TEXT,
  Remark TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

-- Type is 'InC', 'OutC', 'Handler', 'payType' or 'Voucher'.
CREATE TABLE AccType (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  TypeKey TEXT,
  Type TEXT,
  Title TEXT,
  Remark TEXT,
  IsSSE INTEGER,
  sseColumn TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

-- Customers.
CREATE TABLE AccUser (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  PassID INTEGER,
  UserID INTEGER,
  GUserID INTEGER,
  Sex INTEGER,
  IsSSE INTEGER,
  UserStar INTEGER,
  Birthday TEXT,
  PetName TEXT,
  UserFace TEXT,
  sTips TEXT,
  IDCardName TEXT,
  UserMail TEXT,
  UserMobile TEXT,
  UserTel TEXT,
  UserFax TEXT,
  UserQQ TEXT,
  UserWangWang TEXT,
  Address TEXT,
  UnitPrice REAL,
  Remark TEXT,
  SysRemark TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT
);

-- One customer's running totals in one account set. The insert names only BoxKey, UserID and
-- PassID and the same batch then adds to one of the totals, so they start at 0.
CREATE TABLE AccAcc (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  BoxKey TEXT,
  UserID INTEGER,
  PassID INTEGER,
  Status INTEGER DEFAULT 0,
  ysMoney REAL DEFAULT 0,
  yzMoney REAL DEFAULT 0,
  sMoney REAL DEFAULT 0,
  zMoney REAL DEFAULT 0,
  nowYsMoney REAL DEFAULT 0,
  nowYzMoney REAL DEFAULT 0,
  AddIP TEXT,
  AddTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  LastTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime')),
  Remark TEXT
);

-- Ledger rows. mType is 's', 'z', 'ys' or 'yz'; mRed is 1 for a red-ink (reversing) row.
-- AccDay is the short date and AccTime the long time of the entry, as the culture writes them.
CREATE TABLE AccAccRecord (
  Id INTEGER PRIMARY KEY AUTOINCREMENT,
  RowGUID TEXT,
  SNo TEXT,
  PassID INTEGER,
  UserID INTEGER,
  UserTitle TEXT,
  mRed INTEGER,
  AccDay TEXT,
  AccTime TEXT,
  BoxKey TEXT,
  BookKey TEXT,
  CnlKey TEXT,
  cueKey TEXT,
  subjectKey TEXT,
  handlerKey TEXT,
  payTypeKey TEXT,
  voucherKey TEXT,
  BankKey TEXT,
  mType TEXT,
  eMoney REAL,
  eMoneyHis REAL,
  yMoneyHis REAL,
  bankMoneyHis REAL,
  Title TEXT,
  Explain TEXT,
  Exp1 TEXT,
  Exp2 TEXT,
  Exp3 TEXT,
  memoSNo TEXT,
  AddIp TEXT,
  AddTime TEXT,
  LastTime TEXT DEFAULT (strftime('%Y/%m/%d %H:%M:%S','now','localtime'))
);
