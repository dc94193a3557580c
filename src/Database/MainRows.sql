-- First rows of the <compcode>MAIN database. The loader replaces $(COMPCODE) (company code, upper case) and $(NODEID)
-- (last 4 characters of SKID). A year's sksunyear row comes from the setup tool (stubs/SKDATASETUP).
-- Operator ADMIN types 1234 then Enter: the login screen stores each digit key as Chr(KeyCode+186), so 1234 is kept as ëìíî.
-- Customers 1-4 are the account heads that the ParamControl rows CASHCODE, CREDITCODE, JOBCARDACCODE and JOBCARDADVANCEACCODE name.
INSERT INTO Code (CusCode, Operator, ParamCode, AgentCode) VALUES (4, 1, 0, 0)
GO
INSERT INTO Branch (Branch, BranchCode, CompCode, Flag, ServerName, Active) VALUES ('HEAD OFFICE', 1, '$(COMPCODE)', 'H', '127.0.0.1', 'Y')
GO
INSERT INTO Operator (Oper_Code, OperName, OperPass, OperLevel, AUser, Active, Lok, Branch, Retd, Edi, De) VALUES (1, 'ADMIN', 'ëìíî', 'Y', 'Y', 'Y', 'N', 1, 'N', 'N', 'N')
GO
INSERT INTO SecurityMast (Oper_Code, ControlCode, MenuName, Visible, Access, Active, Edi, De) VALUES
  (1, 'MnuFile', 'FILE', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuClear', 'CLEAR', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuLogin', 'LOGIN', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuYearSelect', 'YEAR SELECTION', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuDataBaseUtility', 'UTILITY', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuOperatorLogRelease', 'OPERATOR LOG RELEASE', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuSetup', 'SETUP', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuExit', 'EXIT', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuGeneralMaster', 'MASTER', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuGeneral', 'GENERAL', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuSecurityMaster', 'SECURITY MASTER', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuParamControl', 'CONTROLS', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuCashCounter', 'CASH COUNTER', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuHeadCreation', 'ACCOUNT HEAD', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuRemarks', 'REMARKS', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuStaff', 'STAFF', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuOperator', 'OPERATOR / STAFF', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuDepartment', 'DEPARTMENT', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuDesignation', 'DESIGNATION', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuYearEnd', 'YEAR END', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuTransaction', 'TRANSACTION', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardEntry', 'JOB CARD ENTRY', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardReady', 'JOB CARD READY', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardDelivery', 'JOB CARD DELIVERY', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardReturn', 'JOB CARD RETURN', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuReport', 'REPORT', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardPending', 'JOB CARD PENIDNG', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardReadys', 'JOB CARD READY', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardDelivered', 'JOB CARD DELIVERED', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardStatus', 'JOB CARD STATUS', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuJobCardReturnReport', 'JOB CARD RETURN', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuGeneralSms', 'GENERAL SMS', 'Y', 'Y', 'Y', 'N', 'N'),
  (1, 'MnuExits', 'EXIT', 'Y', 'Y', 'Y', 'N', 'N')
GO
INSERT INTO Project (ProjectName, ProjectCode, Active) VALUES ('JOB WORKS', 6, 'Y')
GO
INSERT INTO CashCounter (CashCounter, CashCountercode, BranchCode, Node_Id, Active) VALUES ('COUNTER 1', 'CC001', 1, '$(NODEID)', 'Y')
GO
INSERT INTO Customer (CusCode, CusName, Category, Accounts, baddebts, Branch, ProjectCode, Edi, De) VALUES
  (1, 'CASH', 'ACCOUNTS', 'Y', 'N', 1, 6, 'N', 'N'),
  (2, 'CREDIT', 'ACCOUNTS', 'Y', 'N', 1, 6, 'N', 'N'),
  (3, 'JOB CARD', 'ACCOUNTS', 'Y', 'N', 1, 6, 'N', 'N'),
  (4, 'JOB CARD ADVANCE', 'ACCOUNTS', 'Y', 'N', 1, 6, 'N', 'N')
GO
INSERT INTO ParamControl (ParamCode, ParamName, ParamType, ParamText, ParamLong, ParamDouble) VALUES
  ('DEFAULTBRANCHCODE', 'DEFAULT BRANCH CODE', 'L', '', 1, 0),
  ('MULTYBRANCHCODE', 'BRANCH CODES SHOWN', 'T', '', 0, 0),
  ('CASHCODE', 'CASH ACCOUNT CODE', 'L', '', 1, 0),
  ('CREDITCODE', 'CREDIT ACCOUNT CODE', 'L', '', 2, 0),
  ('JOBCARDACCODE', 'JOB CARD ACCOUNT CODE', 'L', '', 3, 0),
  ('JOBCARDADVANCEACCODE', 'JOB CARD ADVANCE ACCOUNT CODE', 'L', '', 4, 0),
  ('CUSTNAMEDUBLICATEALLOW', 'DUPLICATE CUSTOMER NAME ALLOWED', 'T', 'N', 0, 0),
  ('GENERALMESSAGE', 'GENERAL SMS MESSAGE', 'T', '', 0, 0),
  ('BACKUPPATH', 'BACKUP PATH', 'T', '', 0, 0),
  ('OPERPICTPATH', 'OPERATOR PICTURE PATH', 'T', 'PHOTOS', 0, 0),
  ('PICTUREPATH', 'PICTURE PATH', 'T', 'PHOTOS', 0, 0),
  ('EMAIL_ID', 'E-MAIL SENDER', 'T', 'shop@localhost', 0, 0),
  ('EMAIL_PASSWORD', 'E-MAIL PASSWORD', 'T', 'shop', 0, 0),
  ('EMAILSERVERNAME', 'E-MAIL SERVER', 'T', '127.0.0.1', 0, 0),
  ('EMAILSERVERPORTNO', 'E-MAIL SERVER PORT', 'T', '8025', 0, 0)
GO
