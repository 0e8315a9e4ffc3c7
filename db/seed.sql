-- Reference rows the programs need to start. No settinglog row: the installation stays unregistered.
-- The admin password (users.UserPwd, userheader.UserPwd) is set by the start script with the
-- program's own DotnetEncoding.clscryptor, the way Main's frmLogin encodes it.
use reservation;
insert into build (BuildID, Version) values (1, 'Albatross 2008');
insert into company (CompanyID, CompanyName, CompanyAddress1, CompanyAddress2, CompanyAddress3, Email)
  values (1, 'Demo Travel', 'Address 1', '', '', 'demo@example.com');
insert into userheader (UserID, UserName, UserPwd, CompanyID, CreatedDay, Designation, FirstName, LastName, Active)
  values (1, 'admin', '', 1, now(), '', '', '', 1);
insert into settings (CompanyID, SettingID, noofpreviousdays, noofvouchers, msgvoucher, SpecialRateOnly, multipleclientEntry,
  ReleasePeriod, voucherPrefix, PrintRatesheetinCrystal, dateInresNO, StopsalesChk, MailtoResort, MailtoTO, multipleresort,
  detailedRatesheet, ResortAccSettings, splresno, onewayTransRate, ReportTemplate, MaxResNo, nextresno, seperateMealPlanMarkup,
  editVerifiedRatesheet, sepPaxEntry, showCancellationPolicy, showUserDefinedCaption, EditRateCode, BlockResEditing,
  ShowSingleCategory, SeperateVoucherNo, UpdateChDepdate, VoucherPath, InvoicePath)
  values (1, 1, 30, 1, '', 0, 0, 0, 'V', 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', '');
insert into market (CompanyID, MarketID, MarketCode, MarketName) values (1, 1, 'GEN', 'General');

insert into interfaces (InterfaceID, InterfaceName, InterfaceCaption, ModuleCode, PrefixNeeded) values
 (1000,'Settings','Settings','res',0),(1001,'Resort','Resort','res',0),(1002,'Tour Operator','Tour Operator','res',0),
 (1004,'Room Category','Room Category','res',0),(1005,'Room Type','Room Type','res',0),(1006,'Meal Plan','Meal Plan','res',0),
 (1007,'Transfer Type','Transfer Type','res',0),(1008,'Facilities','Facilities','res',0),
 (1009,'Reservation Search','Reservation Search','res',0),(1010,'Person Type','Person Type','res',0),
 (1011,'City','City','res',0),(1012,'Country','Country','res',0),(1013,'Market','Market','res',0),(1014,'Supplements','Supplements','res',0),
 (1015,'Payment Mode','Payment Mode','res',0),(1016,'Sales Person','Sales Person','res',0),
 (1501,'Resort Contract','Resort Contract','res',0),(1502,'Tour Operator Contract','Tour Operator Contract','res',0),
 (1503,'Stop Sales','Stop Sales','res',0),(1505,'Reservation','Reservation','res',1),(1506,'Flight Schedule','Flight Schedule','res',0),
 (1507,'Client Handling','Client Handling','res',0),(1508,'Rate Sheet','Rate Sheet','res',0),(1509,'Special Rate','Special Rate','res',0),
 (1510,'Ticket Handling','Ticket Handling','res',0),(1818,'Reservation View','Reservation View','res',0),
 (1828,'Graph Tool','Graph Tool','res',0),(1829,'Alert','Alert','res',0),(1830,'Contacts','Contacts','res',0),
 (1831,'Audit Reports','Audit Reports','res',0),(1832,'Edit Settings','Edit Settings','res',0),(1833,'Customer Stop Sales','Customer Stop Sales','res',0),
 (1801,'Arrivals','Arrivals','resR',0),(1802,'Departures','Departures','resR',0),(1803,'Bookings','Bookings','resR',0),
 (1804,'Resort Request','Resort Request','resR',0),(1805,'T/O Confirmation','T/O Confirmation','resR',0),
 (1806,'Voucher','Voucher','resR',1),(1807,'Voucher Print','Voucher Print','resR',0),(1808,'Transfers','Transfers','resR',0),
 (1809,'Rooming','Rooming','resR',0),(1810,'Occupancy Status','Occupancy Status','resR',0),(1811,'Statistics','Statistics','resR',0),
 (1812,'Pax Statistics','Pax Statistics','resR',0),(1813,'Tour Operator Profile','Tour Operator Profile','resR',0),
 (1814,'Resort Profile','Resort Profile','resR',0),(1815,'Rate Sheets','Rate Sheets','resR',0),(1816,'Contracts','Contracts','resR',0),
 (1817,'Flights','Flights','resR',0),(1819,'Graph Arrivals','Graph Arrivals','resR',0),(1820,'Graph Departures','Graph Departures','resR',0),
 (1821,'Resort Occupancy','Resort Occupancy','resR',0),(1822,'T/O Occupancy','T/O Occupancy','resR',0),
 (1823,'Graph Bookings','Graph Bookings','resR',0),(1824,'Graph Resorts','Graph Resorts','resR',0),
 (1825,'Graph Tour Operators','Graph Tour Operators','resR',0),(1826,'Graph Profit','Graph Profit','resR',0),(1827,'Room Allocation Chart','Room Allocation Chart','resR',0),
 (1900,'Ticketing','Ticketing','resR',0);

-- Admin's user screen keeps the rights of 1831 (listed with 'res') under 'resR', where Resreports reads them.
insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights)
  select 1, 1, if(InterfaceID = 1831, 'resR', ModuleCode), InterfaceID, 'NEDCPVAU' from interfaces where InterfaceID not in (1828, 1829, 1832, 1833);
insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights) values
 (1,1,'res',1828,'Y'),(1,1,'res',1829,'Y'),(1,1,'res',1832,'Y'),(1,1,'res',1833,'Y');
insert into specialrights (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights) values
 (1,1,'res',1834,'Y'),(1,1,'res',1835,'Y'),(1,1,'res',1836,'Y'),(1,1,'res',1837,'Y'),(1,1,'res',1838,'Y'),(1,1,'res',1839,'Y'),
 (1,1,'res',1840,'Y'),(1,1,'res',1841,'Y'),(1,1,'res',1842,'Y'),(1,1,'res',1843,'Y'),(1,1,'res',1844,'Y');

insert into tables (TableID, TableName) values (1,'FlightSchedules'),(2,'StopSalesHeader'),(3,'RateSheet');
insert into tablecolumns (TableID, ColumnID, ColumnName, ColumnHeader) values
 (1,1,'FlightSheduleID','ID'),(1,2,'ArrFltDay','Arr. Day'),(1,3,'ArrFltNo','Arr. Flight'),(1,4,'ArrTime','Arr. Time'),
 (1,5,'DepFltDay','Dep. Day'),(1,6,'DepFltNo','Dep. Flight'),(1,7,'DepTime','Dep. Time'),(1,8,'ValidFrom','Valid From'),
 (1,9,'ValidTo','Valid To'),(1,10,'ArrFrom','From'),(1,11,'DepTo','To'),(1,12,'Route','Route'),
 (2,1,'StopSalesID','ID'),(2,2,'StopSalesNo','Stop Sales No'),(2,3,'StopSalesDate','Stop Sales Date'),(2,4,'Resort','Resort'),
 (2,5,'TourOperator','Tour Operator'),(2,6,'Confirmed','Confirmed'),(2,7,'Cancelled','Cancelled'),
 (3,1,'RateSheetID','ID'),(3,2,'name','Resort'),(3,3,'toname','Tour Operator'),(3,4,'RateSheetCode','Rate Sheet Code'),
 (3,5,'RateSheetDesc','Rate Sheet Desc'),(3,6,'Marketname','Market'),(3,7,'minDate','Start Date'),(3,8,'maxDate','End Date');

use accounts;
-- CompanyLogo: a blank 1x1 PNG placeholder (the charts read the logo as image bytes).
insert into companymaster (CompanyID, Name, Address1, Address2, Address3, Reservation, Payroll, EmailID, Active, CompanyLogo)
  values (1, 'Demo Travel', 'Address 1', '', '', 1, 0, 'demo@example.com', 1,
          unhex('89504E470D0A1A0A0000000D4948445200000001000000010802000000907753DE0000000C49444154789C63F8FFFF3F0005FE02FE0DEF46B80000000049454E44AE426082'));
insert into miscsettings (CompanyID, CompanyCode, BlockProformaEditing, InvoiceBR) values (1, 'DEMO', 0, 0);
insert into users (UserID, CompanyID, UserName, UserPwd, Designation, FirstName, LastName, Active)
  values (1, 1, 'admin', '', '', '', '', 1);
insert into currencymaster (CurrencyID, CompanyID, CurrencyName, CurrencySymbol, CountryID, Active, Remarks) values (1, 1, 'US Dollar', 'USD', 1, 1, '');
insert into financialyear (FinYearID, CompanyID, StartMonth, StartYear, Period, CurrentYear) values (1, 1, 1, year(now()), '12', 1);
