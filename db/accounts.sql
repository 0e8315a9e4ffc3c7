-- Tables of the accounts database, from the columns the code reads and writes.
create database if not exists accounts;
use accounts;
create table aaccountmaster (
  accountdesc varchar(255),
  accountid int,
  active bit
);
create table accountmaster (
  companyid int,
  groupid int,
  accountid int,
  accountdesc varchar(255)
);
create table accountsinvoiceheader (
  companyid int,
  currencyid int,
  invoiceid int,
  proforma int
);
create table companymaster (
  CompanyID int,
  Name varchar(255),
  Address1 varchar(1000),
  Address2 varchar(1000),
  Address3 varchar(1000),
  Reservation tinyint(1),
  Payroll bit,
  EmailID varchar(255),
  Active bit,
  tempchar varchar(255),
  lockdate varchar(255),
  CompanyLogo longblob,
  CompanyImage longblob
);
create table countrymaster (
  CountryID int,
  CountryName varchar(255),
  CompanyID int,
  Active bit,
  Remarks varchar(255)
);
create table currencymaster (
  CurrencyID int,
  CompanyID int,
  CurrencyName varchar(255),
  CurrencySymbol varchar(255),
  CountryID int,
  Active bit,
  Remarks varchar(255)
);
create table customermaster (
  address1 varchar(1000),
  city int,
  companyid int,
  contactname varchar(255),
  countryid int,
  creditlimit decimal(18,4),
  currencyid int,
  customercode varchar(255),
  customerid int,
  customername varchar(255),
  emailid varchar(255),
  faxno varchar(255),
  phoneno varchar(255),
  toid int
);
create table customerpisettlementdetail (
  companyid int,
  csdetailid int,
  csid int,
  resinvoiceid int,
  serviceinvoiceid int
);
create table customerpisettlementheader (
  cancelled bit,
  companyid int,
  csid int,
  currencyid int,
  currexrate decimal(18,4),
  receiptid int
);
create table customersettlementdetail (
  companyid int,
  invoiceid int
);
create table exchangeratedetail (
  buyingrate decimal(18,4),
  companyid int,
  currencyid int,
  sellingrate decimal(18,4)
);
create table financialyear (
  FinYearID int,
  CompanyID int,
  StartMonth int,
  StartYear int,
  Period varchar(255),
  CurrentYear bit
);
create table groupmaster (
  accounttype varchar(255),
  companyid int,
  groupid int
);
create table interface (
  InterfaceID int,
  InterfaceName varchar(255),
  ModuleCode varchar(20)
);
create table miscsettings (
  blockproformaediting bit default 0,
  companycode varchar(255),
  companyid int,
  invoicebr bit default 0
);
create table resaccomodationbillrates (
  altered int,
  amount decimal(18,4),
  billid int,
  companyid int,
  fromdate datetime,
  noofrooms int,
  nooftourleader int,
  offdays decimal(18,4),
  rate decimal(18,4),
  reservationid int,
  todate datetime,
  tourleaderrate decimal(18,4),
  marketid int
);
create table resaccomodationrates (
  altered int,
  amount decimal(18,4),
  companyid int,
  fromdate datetime,
  invoiceid int,
  noofrooms int,
  nooftourleader int,
  offdays decimal(18,4),
  rate decimal(18,4),
  reservationid int,
  todate datetime,
  tourleaderrate decimal(18,4),
  marketid int
);
create table resaccountsbill (
  billid int,
  cancelled bit,
  companyid int
);
create table resaccountsinvoice (
  cancelled bit,
  companyid int,
  currencyid int,
  invoicedate datetime,
  invoiceid int,
  proforma int
);
create table resfacilitybillrates (
  amount decimal(18,4),
  billid int,
  companyid int,
  facilityrate decimal(18,4),
  reservationid int
);
create table resfacilityrates (
  amount decimal(18,4),
  companyid int,
  facilityrate decimal(18,4),
  invoiceid int,
  reservationid int
);
create table ressupbillrates (
  amount decimal(18,4),
  billid int,
  companyid int,
  reservationid int,
  supplementrate decimal(18,4)
);
create table ressuprates (
  amount decimal(18,4),
  companyid int,
  invoiceid int,
  reservationid int,
  supplementrate decimal(18,4)
);
create table restransferbillrates (
  amount decimal(18,4),
  arrtransferrate decimal(18,4),
  billid int,
  companyid int,
  deptransferrate decimal(18,4),
  reservationid int
);
create table restransferrates (
  amount decimal(18,4),
  arrtransferrate decimal(18,4),
  companyid int,
  deptransferrate decimal(18,4),
  invoiceid int,
  reservationid int
);
create table settinglog (
  tempchar varchar(255),
  extensionno varchar(255),
  lockdate varchar(255),
  instdate varchar(255),
  companyid int
);
create table userrights (
  companyid int,
  functionrights varchar(255),
  interfaceid int,
  modulecode varchar(255),
  userid int
);
create table users (
  UserID int,
  CompanyID int,
  UserName varchar(255),
  UserPwd varchar(255),
  Designation varchar(255),
  FirstName varchar(255),
  LastName varchar(255),
  Active bit
);
create table vendormaster (
  address1 varchar(1000),
  address2 varchar(1000),
  agentid int,
  companyid int,
  contactname varchar(255),
  currencyid int,
  emailid varchar(255),
  faxno varchar(255),
  phoneno varchar(255),
  resortid int,
  vendorcode varchar(255),
  vendorid int,
  vendorname varchar(255)
);
