-- Tables of the reservation database, from the columns the code reads and writes.
create database if not exists reservation;
use reservation;
create table build (
  BuildID int,
  Version varchar(255)
);
create table cancellationpolicytype (
  accommodation int,
  accommodationbit bit,
  cancellationid int,
  companyid int,
  extra int,
  facility decimal(18,4),
  extrabit bit,
  fromday int,
  noshow int,
  periodid int,
  policytype int,
  ratesheetbit decimal(18,4),
  ratesheetid int,
  supplement int,
  today int,
  transferpercentage decimal(18,4),
  transport int
);
create table city (
  CompanyID int,
  CityID int,
  CountryID int,
  CityCode varchar(255),
  CityName varchar(255),
  AreaCode varchar(255),
  ZipCodeFrom varchar(255),
  ZipCodeTo varchar(255)
);
create table clientdetails (
  arrivaldate datetime,
  arrivalflightid int,
  arrivaltransferid int,
  arrresortid int,
  clientdetailid int,
  clientheaderid int,
  companyid int,
  confirmeddate datetime,
  countryid int,
  depdate datetime,
  depflightid int,
  depresortid int,
  deptransferid int,
  mealplanid int,
  noofadult int,
  noofchild int,
  noofinfant int,
  noofrooms int,
  paxname varchar(255),
  paxno varchar(255),
  paxtypeid int,
  resortid int,
  roomcategoryid int,
  roomtypeid int,
  status varchar(255)
);
create table clientheader (
  bookingdate datetime,
  bookingrefno varchar(255),
  cancelled bit default 0,
  clienthandlingno varchar(255),
  clientheaderid int,
  companyid int,
  invoicechk bit default 0,
  remarks varchar(1000),
  tickethandling int,
  toid int,
  userid int
);
create table company (
  CompanyID int,
  CompanyName varchar(255),
  CompanyAddress1 varchar(1000),
  CompanyAddress2 varchar(1000),
  CompanyAddress3 varchar(1000),
  Email varchar(255),
  CompanyLogo longblob
);
create table country (
  CompanyID int,
  CountryID int,
  MarketID int,
  CountryCode varchar(255),
  CountryName varchar(255),
  CountryTelephoneCode varchar(255),
  Nationality varchar(255)
);
create table facilities (
  CompanyID int,
  FSID int,
  FSCode varchar(255),
  FSDescription varchar(1000)
);
create table flightschedules (
  CompanyID int,
  FlightSheduleID int,
  ValidFrom datetime,
  ValidTo datetime,
  ArrFltNo varchar(255),
  ArrFltDay varchar(255),
  ArrTime datetime,
  ArrFrom varchar(255),
  DepFltNo varchar(255),
  DepFltDay varchar(255),
  DepTime datetime,
  DepTo varchar(255),
  AircraftType varchar(255),
  Route varchar(255),
  Remark varchar(1000),
  Date int,
  FlightSheduleNo varchar(255)
);
create table flightsheduledetails (
  CompanyID int,
  FlightSheduleID int,
  SlNo int,
  ArrDate datetime
);
create table interfaces (
  InterfaceID int,
  InterfaceName varchar(255),
  InterfaceCaption varchar(255),
  ModuleCode varchar(20),
  PrefixNeeded bit
);
create table market (
  CompanyID int,
  MarketID int,
  MarketCode varchar(255),
  MarketName varchar(255)
);
create table mealplans (
  CompanyID int,
  MealID int,
  MealCode varchar(255),
  MealDescription varchar(1000),
  DOrder int,
  AdultAmt decimal(18,4),
  ChildAmt decimal(18,4),
  ServiceCharge bit
);
create table paymentmode (
  CompanyID int,
  ModeID int,
  PaymentMode varchar(255),
  ShowinVoucher tinyint(1)
);
create table persontype (
  companyid int,
  dorder int,
  handlingrate decimal(18,4),
  persontypecode varchar(255),
  persontypedetails varchar(1000),
  persontypeid int,
  type varchar(255)
);
create table prefix (
  companyid int,
  interfaceid int,
  prefix varchar(255)
);
create table ratesheetaccodetail (
  childrate decimal(18,4),
  companyid int,
  mealplanid int,
  rate decimal(18,4),
  rateaccid int,
  ratesheetid int,
  ratesheetperiodid int,
  roomcategoryid int,
  roomtypeid int,
  sprate decimal(18,4)
);
create table ratesheetdetail (
  childtransdiscount int,
  companyid int,
  enddate datetime,
  ratecodeperiodid int,
  ratesheetid int,
  startdate datetime,
  tourleaderrate decimal(18,4)
);
create table ratesheetfacilitydetail (
  companyid int,
  facilityid int,
  rate decimal(18,4),
  ratecodeperiodid int,
  ratesheetid int
);
create table occupancydetail (
  companyid int,
  tocontractid int
);
create table occupancyheader (
  companyid int,
  tocontractid int
);
create table ratesheetheader (
  companyid int,
  currencyid int,
  edittobit bit,
  infantbedrate decimal(18,4),
  lastmodified varchar(255),
  marketid int,
  notes varchar(1000),
  ratesheetcode varchar(255),
  ratesheetdesc varchar(255),
  ratesheetid int,
  refno int,
  resortid int,
  reviseddate datetime,
  rtype varchar(255),
  sprate decimal(18,4),
  tariffdate datetime,
  tobit bit,
  togen int,
  toid int,
  verified bit
);
create table ratesheetsuppdetail (
  childsupplement int,
  companyid int,
  rate decimal(18,4),
  ratesheetid int,
  ratesheetperiodid int,
  supplementid int
);
create table ratesheettransferdetail (
  childrate decimal(18,4),
  companyid int,
  infantrate decimal(18,4),
  rate decimal(18,4),
  ratesheetid int,
  ratesheetperiodid int,
  transferid int
);
create table reservationaccomodationbillrates (
  adultbillrate decimal(18,4),
  amount decimal(18,4),
  childbillrate decimal(18,4),
  companyid int,
  infantbillrate decimal(18,4),
  reservationid int
);
create table reservationaccomodationdetails (
  arrdate datetime,
  arrtime datetime,
  companyid int,
  date datetime,
  days int,
  dayuseid int,
  depdate datetime,
  deptime datetime,
  extra int,
  mealplanid int,
  nights int,
  noofadults int,
  noofchild int,
  noofchildsupplement int,
  noofinfants int,
  noofrooms int,
  nooftourleaders int,
  offdays decimal(18,4),
  rcategoryid int,
  resaccid int,
  reservationid int,
  rmplanid int,
  roomcategoryid int,
  roomtypeid int,
  samepax varchar(255),
  samepaxbit bit,
  totalpax int,
  type varchar(255),
  typeid int
);
create table reservationaccomodationrates (
  adultrate decimal(18,4),
  amount decimal(18,4),
  childrate decimal(18,4),
  companyid int,
  fromdate datetime,
  infantrate decimal(18,4),
  noofrooms int,
  offdays decimal(18,4),
  reservationid int,
  todate datetime
);
create table reservationamendments (
  amendid int,
  companyid int,
  requestdate datetime,
  reservationid int,
  resortamendmentdetail varchar(1000),
  resortstatus varchar(255),
  toamendmentdetail varchar(1000),
  tostatus varchar(255),
  userid int
);
create table reservationfacdetails (
  amount decimal(18,4),
  companyid int,
  facilitybillrate decimal(18,4),
  facilityid int,
  facilityrate decimal(18,4),
  id int,
  nooftimes int,
  rate decimal(18,4),
  resaccid int,
  reservationid int,
  resfacid int
);
create table reservationheader (
  accountsremarks varchar(1000),
  airportremaks varchar(255),
  amend int default 0,
  arrtransfercompany int,
  billchk bit default 0,
  bookingreqbit bit,
  cancellationdate datetime,
  cancellationinvoice int,
  cancellationnotes varchar(1000),
  cancelled bit,
  cancelledbit bit default 0,
  clienthandling int,
  clienthandlingonly int,
  companyid int,
  confirmchk bit,
  confirmprintbit bit,
  createduser varchar(255),
  dayuseid int,
  deptransfercompany int,
  fltarrinvoiceno int,
  fltdepinvoiceno int,
  groupchk bit,
  groupname varchar(255),
  internalremarks varchar(1000),
  invoicechk bit default 0,
  marketid int,
  modeofpayments int,
  modifieddate datetime,
  modifieduser varchar(255),
  paxbit bit,
  payabletoresort int,
  proformaresbill varchar(255),
  ratesheetid int,
  reinstated varchar(255),
  rejectchk bit,
  requestdate datetime,
  requestprintbit bit,
  reservationdate datetime,
  reservationid int,
  reservationno varchar(255),
  reservationstatus varchar(255),
  reservationtype varchar(255),
  resort varchar(255),
  resortagentid int,
  resortallot int,
  resortconfirmbit bit,
  resortconfirmdate datetime,
  resortconfirmrefno varchar(255),
  resortid int,
  resortmail int,
  resortremarks varchar(1000),
  resortrequestbit bit,
  resortrequestno varchar(255),
  resortstatus varchar(255),
  specialrequest varchar(255),
  toallot int,
  toid int,
  tomail int,
  toremarks varchar(1000),
  toreqno varchar(255),
  tostatus varchar(255),
  totalchild int,
  totalinfant int,
  totalpax int,
  touroperator varchar(255),
  userid int,
  userremarks varchar(1000),
  voucherchkbit bit default 0,
  voucherno varchar(255),
  vouchershowarrangement bit default 0,
  waitdate datetime
);
create table reservationpaxdetails (
  arrflightno varchar(255),
  arrresortid int,
  arrtransfer varchar(255),
  companyid int,
  countryid int,
  depflightno varchar(255),
  depresortid int,
  deptransfer varchar(255),
  paxchangeid int,
  paxid int,
  paxname varchar(255),
  paxremarks varchar(1000),
  paxtypeid int,
  resaccid int,
  reservationid int,
  resortreject varchar(255),
  roomslno varchar(255),
  tickethandling int,
  tourleader int
);
create table reservationsupdetails (
  amount decimal(18,4),
  companyid int,
  id int,
  nooftimes int,
  resaccid int,
  reservationid int,
  ressupid int,
  supplementbillrate decimal(18,4),
  supplementid int,
  supplementrate decimal(18,4),
  supplementtype varchar(255)
);
create table reservationtickethandling (
  clientdetailid int,
  clientheaderid int,
  companyid int,
  contactno varchar(255),
  contactperson varchar(255),
  depfltid int,
  paxid int,
  remarks varchar(1000),
  reservationid int,
  status varchar(255),
  thid int,
  ticketconfirmdate datetime,
  ticketconfirmno varchar(255)
);
create table reservationtransferrates (
  amount decimal(18,4),
  arrtransferbillrate decimal(18,4),
  arrtransferrate decimal(18,4),
  companyid int,
  deptransferbillrate decimal(18,4),
  deptransferrate decimal(18,4),
  reservationid int
);
create table resort (
  accomodationaccid int,
  address1 varchar(1000),
  agentid int,
  atoll varchar(255),
  billlastnumber int,
  blockresort bit,
  comments varchar(1000),
  companyid int,
  contactperson varchar(255),
  discountaccid int,
  emailid varchar(255),
  facdiscountaccid int,
  facilityaccid int,
  faxno varchar(255),
  handlingaccid int,
  miscdiscountaccid int,
  name varchar(255),
  noofrooms int,
  phoneno varchar(255),
  prefix varchar(255),
  prelastnumber int,
  ratesonperroom decimal(18,4),
  resortcode varchar(255),
  resortid int,
  suppdiscountaccid int,
  supplementaccid int,
  transdiscountaccid int,
  transferaccid int,
  validatepax bit,
  website varchar(255)
);
create table resortagent (
  agentcode varchar(255),
  agentid int,
  atoll varchar(255),
  companyid int,
  contactperson varchar(255),
  emailid varchar(255),
  faxno varchar(255),
  name varchar(255),
  phoneno varchar(255)
);
create table salespersondetails (
  companyid int,
  salespersonid int,
  salespersonname varchar(255),
  targettype varchar(255)
);
create table contactmaster (
  companyid int,
  contactid int,
  contactname varchar(255),
  emailid varchar(255),
  title varchar(255),
  businessphone varchar(255),
  homephone varchar(255),
  mobile varchar(255),
  address varchar(1000),
  notes varchar(1000)
);
create table resortcontactperson (
  companyid int,
  designation varchar(255),
  email varchar(255),
  mobile varchar(255),
  name varchar(255),
  personid int,
  resortid int
);
create table resortcontractallotmentdetail (
  companyid int,
  noofrooms int,
  rcadid int,
  rescontractdetailid int,
  rescontractid int,
  roomcategoryid int
);
create table resortcontractdetail (
  companyid int,
  fromdate datetime,
  minbednights int,
  releaseperiod int,
  rescontractid int,
  resortcontractdetailid int,
  todate datetime
);
create table resortcontractheader (
  cancelled bit,
  cancelledremarks varchar(1000),
  companyid int,
  contractdate datetime,
  contractno varchar(255),
  creditlimit decimal(18,4),
  modeofpayment varchar(255),
  remarks varchar(1000),
  rescontractid int,
  resortid int,
  signedby varchar(255),
  yesno varchar(255)
);
create table resortcontractratesheet (
  companyid int,
  ratesheetid int,
  resortcontractid int
);
create table resortcontracttandc (
  companyid int,
  details varchar(1000),
  rescontractid int
);
create table resortdayuserate (
  dayuseid int,
  resortid int,
  companyid int,
  criteria varchar(255),
  ratepercent decimal(18,4),
  percentage bit,
  active bit,
  percentagebill bit,
  ratepercentbill decimal(18,4)
);
create table resortfacilities (
  companyid int,
  resortid int
);
create table resortmealplans (
  companyid int,
  mealid int,
  resortid int
);
create table resortroomcategory (
  active bit,
  companyid int,
  dorder int,
  noofrooms int,
  resortid int,
  roomcategoryid int,
  rrcid int
);
create table resortroommaxlimit (
  CompanyID int,
  MaxLimitID int,
  MarketID int,
  ResortID int,
  RoomCatID int,
  MaximumRate decimal(18,4)
);
create table resortroomtype (
  companyid int,
  resortid int,
  roomtypeid int,
  rrcid int,
  rrtid int
);
create table resorttransfertypes (
  companyid int,
  resortid int,
  transfertypeid int
);
create table roomcategory (
  companyid int,
  resortroomcategory varchar(255),
  roomcategorycode varchar(255),
  roomcategorydescription varchar(1000),
  roomcategoryid int,
  roomcatid int
);
create table roomtypecharacteristics (
  companyid int,
  resortid int
);
create table roomtype (
  companyid int,
  dorder int,
  noofadult int,
  noofpax int,
  roomdescription varchar(1000),
  roomtypecode varchar(255),
  roomtypeid int
);
create table settings (
  blockresediting int,
  companyid int,
  dateinresno varchar(255),
  detailedratesheet decimal(18,4),
  editratecode varchar(255),
  editverifiedratesheet decimal(18,4),
  invoicepath varchar(255),
  mailtoresort int,
  mailtoto int,
  maxresno int,
  msgvoucher varchar(1000),
  multiplecliententry int,
  multipleresort int,
  nextresno int,
  noofpreviousdays int,
  noofvouchers int,
  onewaytransrate decimal(18,4),
  printratesheetincrystal decimal(18,4),
  releaseperiod int,
  reporttemplate varchar(255),
  resortaccsettings int,
  seperatemealplanmarkup decimal(18,4),
  seperatevoucherno varchar(255),
  seppaxentry int,
  settingid int,
  showcancellationpolicy int,
  showsinglecategory int,
  showuserdefinedcaption int,
  specialrateonly decimal(18,4),
  splresno int,
  stopsaleschk int,
  updatechdepdate int,
  voucherpath varchar(255),
  voucherprefix varchar(255),
  fixedassetgroupid int default 0,
  bankgroupid int default 0
);
create table specialrequest (
  CompanyID int,
  SpecialRequestID int,
  SpecialRequestCode varchar(255),
  SpecialRequestDescription varchar(1000)
);
create table specialrights (
  companyid int,
  functionrights varchar(255),
  interfaceid int,
  modulecode varchar(255),
  userid int
);
create table ssrsconfig (
  companyid int,
  interfaceid int,
  reportpath varchar(255),
  reporturl varchar(255)
);
create table stopsalesdetails (
  companyid int,
  dremark varchar(1000),
  droomcategoryid int,
  fromdate datetime,
  noofrooms int,
  stopsalesheadid int,
  todate datetime
);
create table stopsalesheader (
  cancelled bit,
  cancelleddate datetime,
  cancelledremarks varchar(1000),
  companyid int,
  confirmed bit,
  fromdate datetime,
  lastmoduserid int,
  remarks varchar(1000),
  resortid int,
  roomcategory int,
  roomcategoryid int,
  stopsalesdate datetime,
  stopsalesid int,
  stopsalesno varchar(255),
  todate datetime,
  touroperatorid int,
  type varchar(255)
);
create table supplements (
  companyid int,
  supplementcode varchar(255),
  supplementdetails varchar(1000),
  supplementid int,
  suptype varchar(255)
);
create table tablecolumns (
  columnheader varchar(255),
  columnid int,
  columnname varchar(255),
  tableid int
);
create table tables (
  tableid int,
  tablename varchar(255)
);
create table tocontactperson (
  companyid int,
  designation varchar(255),
  email varchar(255),
  mobile varchar(255),
  name varchar(255),
  personid int,
  toid int
);
create table tocontractallotmentdetail (
  companyid int,
  noofrooms int,
  reservationid int,
  roomcategoryid int,
  tcadid int,
  tocontractdetailid int,
  tocontractid int
);
create table tocontractdetail (
  companyid int,
  fromdate datetime,
  minbednights int,
  releaseperiod int,
  resortid int,
  tocontractdetailid int,
  tocontractid int,
  todate datetime
);
create table tocontractheader (
  cancelled bit,
  cancelledremarks varchar(1000),
  companyid int,
  contractdate datetime,
  contractno varchar(255),
  modeofpayment varchar(255),
  remarks varchar(1000),
  signedby varchar(255),
  tocontractid int,
  toid int
);
create table tocontractratesheet (
  companyid int,
  ratesheetid int,
  tocontractid int
);
create table tocontracttandc (
  companyid int,
  details varchar(1000),
  tocontractid int
);
create table touroperatorresortdetail (
  companyid int,
  tocontractid int
);
create table touroperator (
  address varchar(1000),
  cityid int,
  companyid int,
  contactperson varchar(255),
  countryid int,
  creditlimit decimal(18,4),
  emailid varchar(255),
  faxno varchar(255),
  handlingrate decimal(18,4),
  invlastnumber int,
  jobtitle varchar(255),
  maxresno int,
  name varchar(255),
  phoneno varchar(255),
  prefix varchar(255),
  prelastnumber int,
  salespersonid int,
  stopsales int,
  tocode varchar(255),
  toid int,
  toname varchar(255),
  touroperatorid int
);
create table transfertype (
  CompanyID int,
  TransferTypeID int,
  TransferTypeCode varchar(255),
  TransferDescription varchar(1000),
  DOrder int,
  NoInvoice int
);
create table useractivitydetail (
  ActivityID int,
  CompanyID int,
  SlNo int,
  ControlType varchar(255),
  ControlName varchar(255),
  OldValue text,
  NewValue text
);
create table useractivityheader (
  ActivityID int,
  CompanyID int,
  InterfaceID int,
  FormName varchar(255),
  UserID int,
  Mode varchar(255),
  ActivityName varchar(255),
  ActivityTime datetime,
  TransactionNumber varchar(255),
  ComputerName varchar(255),
  WindowsUser varchar(255),
  Remarks varchar(1000)
);
create table userheader (
  UserID int,
  UserName varchar(255),
  UserPwd varchar(255),
  CompanyID int,
  CreatedDay datetime,
  Designation varchar(255),
  FirstName varchar(255),
  LastName varchar(255),
  Active bit
);
create table userresortstatus (
  companyid int,
  resortid int,
  userid int
);
create table userrightsdetails (
  companyid int,
  functionrights varchar(255),
  interfaceid int,
  modulecode varchar(255),
  userid int
);
create table vouchers (
  companyid int,
  reservationid int,
  userid int,
  voucherdate datetime,
  voucherid int,
  voucherno varchar(255)
);
