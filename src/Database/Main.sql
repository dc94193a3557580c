-- Tables of the <compcode>MAIN database (MainCon; HeadMainCon at the head office) that no code in src creates.
-- Column names and types follow the INSTALL routines of FrmDataBaseUtilities where those name the column.
CREATE TABLE Code (
  CusCode decimal(20,5),
  Operator decimal(20,5),
  ParamCode int,
  AgentCode decimal(20,5)
)
GO
CREATE TABLE Branch (
  Rno int identity(1,1),
  Branch varchar(50),
  BranchCode int,
  CompCode varchar(20),
  Flag varchar(1),
  ServerName varchar(100),
  Active varchar(1)
)
GO
CREATE TABLE sksunyear (
  Rno int identity(1,1),
  FromDate smalldatetime,
  ToDate smalldatetime,
  Active varchar(1)
)
GO
CREATE TABLE ParamControl (
  Rno int identity(1,1),
  ParamCode varchar(50),
  ParamName varchar(100),
  ParamType varchar(1),
  ParamText varchar(150),
  ParamLong bigint,
  ParamDate smalldatetime,
  ParamDouble decimal(20,5),
  Lok varchar(1)
)
GO
CREATE TABLE Params (
  Rno int identity(1,1),
  Code int,
  Area varchar(50),
  City varchar(50),
  Category varchar(50),
  BloodGroup varchar(50),
  Religion varchar(50),
  Member varchar(50),
  Occupation varchar(50),
  Remarks varchar(100),
  Active varchar(1)
)
GO
CREATE TABLE Operator (
  Rno int identity(1,1),
  Oper_Code decimal(20,5),
  OperName varchar(50),
  OperPass varchar(50),
  OperLevel varchar(1),
  AUser varchar(1),
  OperType varchar(20),
  Active varchar(1),
  Lok varchar(1),
  Qualy varchar(50),
  Jdate smalldatetime,
  Bdate smalldatetime,
  Branch int,
  DepartmentCode int,
  DesignationCode int,
  Retd varchar(1),
  RDate smalldatetime,
  sof varchar(50),
  cof varchar(50),
  Oper_ShName varchar(20),
  AttnCode varchar(20),
  LunchHrs decimal(9,2),
  FInTime datetime,
  FOutTime datetime,
  SInTime datetime,
  SOutTime datetime,
  Gender varchar(10),
  doorno varchar(50),
  add1 varchar(100),
  add2 varchar(100),
  add3 varchar(100),
  area varchar(50),
  city varchar(50),
  pincode varchar(10),
  CommPer decimal(9,2),
  phone varchar(30),
  cell varchar(30),
  email varchar(100),
  Introducer varchar(50),
  CusCode decimal(20,5),
  Pictpath varchar(100),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Edi varchar(1),
  EDIDated smalldatetime,
  EdiTime datetime,
  EdiStaff varchar(50),
  De varchar(1),
  Transfered char(1),
  BR1 char(1)
)
GO
CREATE TABLE OperDepartMent (
  Rno int identity(1,1),
  Oper_Code decimal(20,5),
  OperLevel varchar(1),
  Active varchar(1),
  Jdate smalldatetime,
  Branch int,
  DepartmentCode int,
  DesignationCode int,
  Retd varchar(1),
  EndDate smalldatetime,
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Edi varchar(1),
  EDIDated smalldatetime,
  EdiTime datetime,
  EdiStaff varchar(50),
  De varchar(1),
  DeDated smalldatetime,
  DeTime datetime,
  deStaff varchar(50),
  BR1 char(1)
)
GO
CREATE TABLE OperatorLog (
  Rno int identity(1,1),
  OperName varchar(50),
  Oper_Code decimal(20,5),
  ServerDate smalldatetime,
  UpDated smalldatetime,
  UpTime datetime,
  Node_ID varchar(4),
  INOUT varchar(1),
  Remarks varchar(50),
  ReleaseOper_Code decimal(20,5)
)
GO
CREATE TABLE ViewMaster (
  ViewName varchar(50),
  ViewCode int,
  Node_Id varchar(4),
  ViewName1 varchar(100)
)
GO
CREATE TABLE SecurityMast (
  Rno int identity(1,1),
  Oper_Code decimal(20,5),
  Frdate smalldatetime,
  ToDate smalldatetime,
  ControlCode varchar(100),
  MainMenuName varchar(100),
  SubMenuName varchar(100),
  MenuName varchar(100),
  MenuID int,
  Visible varchar(1),
  Access varchar(1),
  Active varchar(1),
  AddCnt int,
  EditCnt int,
  DeleteCnt int,
  ViewCnt int,
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Edi varchar(1),
  EDIDated smalldatetime,
  EdiTime datetime,
  EdiStaff varchar(50),
  De varchar(1)
)
GO
CREATE TABLE Department (
  Rno int identity(1,1),
  Department varchar(50),
  DepartmentCode int,
  DepartmentOrder int,
  Active varchar(1),
  Email varchar(100),
  Email1 varchar(100),
  Email2 varchar(100),
  Cell varchar(30),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  De varchar(1)
)
GO
CREATE TABLE Designation (
  Rno int identity(1,1),
  Designation varchar(50),
  DesignationCode int,
  DesignationOrder int,
  Active varchar(1),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Transfered char(1),
  BR1 char(1)
)
GO
CREATE TABLE CashCounter (
  Rno int identity(1,1),
  CashCounter varchar(30),
  CashCountercode varchar(5),
  BranchCode int,
  Active varchar(1),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Node_Id varchar(4),
  Transfered char(1),
  BR1 char(1),
  SuperMarketEstNo decimal(20,5),
  SuperMarketSalNo decimal(20,5),
  SuperMarketSalRetNo decimal(20,5),
  SuperMarketPurNo decimal(20,5),
  SuperMarketPurRetNo decimal(20,5),
  OutStandReceiptNo decimal(20,5),
  OutStandIssueNo decimal(20,5),
  PaymentNo decimal(20,5),
  SuperMarketEstRetNo decimal(20,5),
  DPurHoldNo int,
  DPurRecNo int,
  DPurIssNo int,
  SuperMarketEstOrderNo decimal(20,5),
  SuperMarketOrderNo decimal(20,5),
  SuperMarketDeliveryNoteNo decimal(20,5),
  SuperMarketRejectionINNo decimal(20,5),
  SuperMarketOrdDeliveryNo decimal(20,5),
  TranNo decimal(20,5),
  PointsRecIssNo decimal(20,5),
  HotelSalNo decimal(20,5),
  SUPERSCHDISCNO decimal(20,5),
  SUPERSCHDISCADJTNO decimal(20,5),
  MedicalEstNo decimal(20,5),
  MedicalSalNo decimal(20,5),
  MedicalSalRetNo decimal(20,5),
  MedicalPurNo decimal(20,5),
  MedicalPurRetNo decimal(20,5),
  MedicalEstRetNo decimal(20,5),
  MedicalEstOrderNo decimal(20,5),
  MedicalOrderNo decimal(20,5),
  MedicalDeliveryNoteNo decimal(20,5),
  MedicalRejectionINNo decimal(20,5),
  MedicalOrdDeliveryNo decimal(20,5)
)
GO
CREATE TABLE Project (
  Rno int identity(1,1),
  ProjectName varchar(50),
  ProjectCode int,
  Active varchar(1)
)
GO
CREATE TABLE Customer (
  Rno int identity(1,1),
  CusCode decimal(20,5),
  CusName varchar(100),
  Salutation varchar(10),
  NameT nvarchar(100),
  cof varchar(50),
  sof varchar(50),
  doorno varchar(50),
  add1 varchar(100),
  add2 varchar(100),
  add3 varchar(100),
  area varchar(50),
  city varchar(50),
  State varchar(50),
  pincode varchar(10),
  phone varchar(30),
  cell varchar(30),
  email varchar(100),
  CusOrder int,
  ContactPerson varchar(50),
  ContactPersonCell varchar(30),
  Category varchar(30),
  Accounts varchar(1),
  Savings varchar(1),
  Loan varchar(1),
  Jewellers varchar(1),
  baddebts varchar(1),
  CreditDays int,
  CreditAmtLimit decimal(15,2),
  WholeSaleRate varchar(1),
  AgentCode decimal(20,5),
  AreaCode varchar(20),
  Branch int,
  ProjectCode int,
  PanNo varchar(20),
  TinNo varchar(20),
  ServiceTaxNo varchar(20),
  CSTNo varchar(20),
  BankName varchar(50),
  IFSCCode varchar(20),
  BankAcNo varchar(30),
  Oper_ShName varchar(20),
  AttnCode varchar(20),
  Gender varchar(10),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50),
  Edi varchar(1),
  EDIDated smalldatetime,
  EdiTime datetime,
  EdiStaff varchar(50),
  De varchar(1),
  DeDated smalldatetime,
  DeTime datetime,
  deStaff varchar(50),
  Transfered char(1),
  Bckup char(1),
  BR1 char(1)
)
GO
CREATE TABLE LinkAcHead (
  Rno int identity(1,1),
  CusCode decimal(20,5),
  ProjectCode int,
  Branch int,
  Active varchar(1)
)
GO
CREATE TABLE AreaMaster (
  Rno int identity(1,1),
  AreaName varchar(50),
  AreaCode varchar(20),
  Active varchar(1)
)
GO
CREATE TABLE AgentMaster (
  Rno int identity(1,1),
  AgentName varchar(50),
  AgentCode decimal(20,5),
  De varchar(1)
)
GO
CREATE TABLE SMSTable (
  Rno int identity(1,1),
  Message varchar(500),
  InsertDate smalldatetime,
  InsertTime datetime,
  Send varchar(1),
  SendDate smalldatetime,
  SenderID varchar(20),
  PortNo varchar(10),
  Node_Id varchar(4),
  CusCode decimal(20,5),
  Mobile varchar(20),
  UpDated smalldatetime,
  UpTime datetime,
  upStaff varchar(50)
)
GO
CREATE TABLE Category (
  Rno int identity(1,1),
  CategoryName varchar(50),
  CategoryCode varchar(5),
  Active varchar(1),
  Tax decimal(9,2),
  PTax decimal(9,2),
  Purity decimal(6,2),
  SaleBillNo bigint,
  SaleReturnBillNo bigint,
  PurchaseBillNo bigint,
  PurchaseReturnBillNo bigint,
  ReceiptBillNo bigint,
  IssueBillNo bigint
)
GO
CREATE TABLE Metal (
  Rno int identity(1,1),
  MetalName varchar(50),
  MetalCode varchar(5),
  Active varchar(1),
  MetalOrder int,
  SaleBillNo bigint,
  SaleReturnBillNo bigint,
  PurchaseBillNo bigint,
  PurchaseReturnBillNo bigint,
  ReceiptBillNo bigint,
  IssueBillNo bigint
)
GO
