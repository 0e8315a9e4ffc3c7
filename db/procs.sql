-- Stored procedures the code calls. Parameters carry the names the callers give them (without '@');
-- procedures called as text ("GetTotalRates 1, 2") take their arguments in the callers' order.
delimiter //
use reservation//

-- frmResort.checkUsage: IntUsed > 0 when the resort's room category is used by a reservation or a rate sheet.
create or replace procedure spCheckRoomCategoryUsed(intRoomCategoryID int, intCompanyID int, intResortID int, chrType char(1), out IntUsed smallint)
begin
  select (select count(*) from reservationaccomodationdetails rad join reservationheader rh
            on rh.CompanyID = rad.CompanyID and rh.ReservationID = rad.ReservationID
          where rad.CompanyID = intCompanyID and rh.ResortID = intResortID and rad.RoomCategoryID = intRoomCategoryID)
       + (select count(*) from ratesheetaccodetail ra join ratesheetheader rs
            on rs.CompanyID = ra.CompanyID and rs.RateSheetID = ra.RateSheetID
          where ra.CompanyID = intCompanyID and rs.ResortID = intResortID and ra.RoomCategoryID = intRoomCategoryID)
  into IntUsed;
end//

create or replace procedure spCheckMealPlanUsed(intMealPlanID int, intCompanyID int, intResortID int, chrType char(1), out IntUsed smallint)
begin
  select (select count(*) from reservationaccomodationdetails rad join reservationheader rh
            on rh.CompanyID = rad.CompanyID and rh.ReservationID = rad.ReservationID
          where rad.CompanyID = intCompanyID and rh.ResortID = intResortID and rad.MealPlanID = intMealPlanID)
       + (select count(*) from ratesheetaccodetail ra join ratesheetheader rs
            on rs.CompanyID = ra.CompanyID and rs.RateSheetID = ra.RateSheetID
          where ra.CompanyID = intCompanyID and rs.ResortID = intResortID and ra.MealPlanID = intMealPlanID)
  into IntUsed;
end//

create or replace procedure spCheckRoomTypeUsed(intRoomTypeID int, intRoomCategoryID int, intCompanyID int, intResortID int, chrType char(1), out IntUsed smallint)
begin
  select (select count(*) from reservationaccomodationdetails rad join reservationheader rh
            on rh.CompanyID = rad.CompanyID and rh.ReservationID = rad.ReservationID
          where rad.CompanyID = intCompanyID and rh.ResortID = intResortID and rad.RoomTypeID = intRoomTypeID
            and (intRoomCategoryID = 0 or rad.RoomCategoryID = intRoomCategoryID))
       + (select count(*) from ratesheetaccodetail ra join ratesheetheader rs
            on rs.CompanyID = ra.CompanyID and rs.RateSheetID = ra.RateSheetID
          where ra.CompanyID = intCompanyID and rs.ResortID = intResortID and ra.RoomTypeID = intRoomTypeID
            and (intRoomCategoryID = 0 or ra.RoomCategoryID = intRoomCategoryID))
  into IntUsed;
end//

-- FfrmResEntry: the tour operator's live reservations not yet invoiced, with the total of their rates.
create or replace procedure GetTotalRates(CompanyID int, TOID int)
begin
  select rh.ReservationNo, sum(r.Amount) as TotalRates
  from reservationheader rh
  join reservationaccomodationrates r on r.CompanyID = rh.CompanyID and r.ReservationID = rh.ReservationID
  where rh.CompanyID = CompanyID and rh.TOID = TOID and coalesce(rh.InvoiceChk, 0) = 0 and coalesce(rh.CancelledBit, 0) = 0
  group by rh.ReservationID, rh.ReservationNo
  order by rh.ReservationID;
end//

-- FfrmResEntry: how many of the tour operator's live, uninvoiced reservations have no rates.
create or replace procedure CountUninvoicedReservation(CompanyID int, TOID int)
begin
  select count(*) from reservationheader rh
  where rh.CompanyID = CompanyID and rh.TOID = TOID and coalesce(rh.InvoiceChk, 0) = 0 and coalesce(rh.CancelledBit, 0) = 0
    and not exists (select 1 from reservationaccomodationrates r where r.CompanyID = rh.CompanyID and r.ReservationID = rh.ReservationID);
end//

-- frmCompanyEntry: stores the company logo; kFileName gives back the company id.
create or replace procedure UploadFile(picture longblob, FileName bigint, out kFileName bigint)
begin
  update company set CompanyLogo = picture where CompanyID = FileName;
  set kFileName = FileName;
end//

-- frmCompanyEntry (new company): a settings row and full rights for the creating user.
create or replace procedure spInsertReservationDefaultValues(CompanyID int, UserID int, FinYearID int, Period int, CompanyCode varchar(255))
begin
  if not exists (select 1 from settings s where s.CompanyID = CompanyID) then
    insert into settings (CompanyID, SettingID, noofpreviousdays, noofvouchers, msgvoucher, SpecialRateOnly, multipleclientEntry,
      ReleasePeriod, voucherPrefix, PrintRatesheetinCrystal, dateInresNO, StopsalesChk, MailtoResort, MailtoTO, multipleresort,
      detailedRatesheet, ResortAccSettings, splresno, onewayTransRate, ReportTemplate, MaxResNo, nextresno)
    values (CompanyID, 1, 30, 1, '', 0, 0, 0, CompanyCode, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', 1, 1);
  end if;
  delete from userrightsdetails where userrightsdetails.UserID = UserID and userrightsdetails.CompanyID = CompanyID;
  insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights)
    select UserID, CompanyID, i.ModuleCode, i.InterfaceID,
           case when i.InterfaceID in (1828, 1829, 1832, 1833) then 'Y' else 'NEDCPVAU' end
    from interfaces i where i.ModuleCode in ('res', 'resR');
end//

use accounts//

create or replace procedure UploadFile(picture longblob, FileName bigint, out kFileName bigint)
begin
  update companymaster set CompanyLogo = picture where CompanyID = FileName;
  set kFileName = FileName;
end//

-- frmCompanyEntry (new company): the accounts-side settings row.
create or replace procedure spInsertAccountsDefaultValues(CompanyID int, UserID int, FinYearID int, Period int, CompanyCode varchar(255), CurrencyID int)
begin
  if not exists (select 1 from miscsettings m where m.CompanyID = CompanyID) then
    insert into miscsettings (CompanyID, CompanyCode) values (CompanyID, CompanyCode);
  end if;
end//
delimiter ;


delimiter //
use reservation//

-- ---------------------------------------------------------------------------------------------
-- Room status (allotment charts, occupancy). The callers pass dates as 'yyyy/MM/dd', one resort id
-- or a quoted list of ids, and a quoted list of room category ids ('3,7,9'). A room counts as
-- occupied on each night from arrival to the night before departure, for every reservation that is
-- neither cancelled nor rejected; the allotment of a date is the rooms of the uncancelled contracts
-- (resort contracts, or the tour operator's contracts) whose period covers it.
-- roomstatus_fill leaves one row per listed category and date in tmp_roomstatus, categories in the
-- order of the list, dates ascending:
--   pTour null: resort contracts and all reservations of the resorts;
--   pTour set:  the tour operator's contracts for the resorts and that operator's reservations;
--   pAllot:   null all reservations, 1 only those marked inside the resort allotment, 0 only those outside.
-- ---------------------------------------------------------------------------------------------
create or replace procedure roomstatus_fill(pFrom date, pTo date, pResorts varchar(4000), pCompany int,
                                            pCats varchar(4000), pTour int, pAllot int)
begin
  declare vRes varchar(4000) default replace(replace(coalesce(pResorts, ''), ' ', ''), '''', '');
  declare vCats varchar(4000) default replace(replace(coalesce(pCats, ''), ' ', ''), '''', '');
  drop temporary table if exists tmp_roomstatus;
  create temporary table tmp_roomstatus as
    with recursive d (dt) as (
      select pFrom where pFrom <= pTo
      union all select dt + interval 1 day from d where dt < pTo
    ),
    occ as (
      select rad.roomcategoryid as catid, d.dt,
             sum(coalesce(rad.noofrooms, 0)) as rooms,
             sum(coalesce(rad.noofadults, 0) + coalesce(rad.noofchild, 0) + coalesce(rad.noofinfants, 0)) as pax
      from reservationheader rh
      join reservationaccomodationdetails rad on rad.companyid = rh.companyid and rad.reservationid = rh.reservationid
      join d on d.dt >= date(rad.arrdate) and d.dt < date(rad.depdate)
      where rh.companyid = pCompany and find_in_set(rh.resortid, vRes) > 0
        and coalesce(rh.cancelledbit, 0) = 0 and coalesce(rh.rejectchk, 0) = 0
        and (pTour is null or rh.toid = pTour)
        and (pAllot is null or coalesce(rh.resortallot, 0) = pAllot)
      group by rad.roomcategoryid, d.dt
    ),
    alt as (
      select a.roomcategoryid as catid, d.dt, sum(coalesce(a.noofrooms, 0)) as rooms, max(cd.releaseperiod) as relperiod
      from resortcontractheader h
      join resortcontractdetail cd on cd.companyid = h.companyid and cd.rescontractid = h.rescontractid
      join resortcontractallotmentdetail a on a.companyid = cd.companyid and a.rescontractid = cd.rescontractid
                                          and a.rescontractdetailid = cd.resortcontractdetailid
      join d on d.dt between date(cd.fromdate) and date(cd.todate)
      where pTour is null and h.companyid = pCompany and coalesce(h.cancelled, 0) = 0 and find_in_set(h.resortid, vRes) > 0
      group by a.roomcategoryid, d.dt
      union all
      select a.roomcategoryid, d.dt, sum(coalesce(a.noofrooms, 0)), max(cd.releaseperiod)
      from tocontractheader h
      join tocontractdetail cd on cd.companyid = h.companyid and cd.tocontractid = h.tocontractid
      join tocontractallotmentdetail a on a.companyid = cd.companyid and a.tocontractid = cd.tocontractid
                                      and a.tocontractdetailid = cd.tocontractdetailid
      join d on d.dt between date(cd.fromdate) and date(cd.todate)
      where pTour is not null and h.companyid = pCompany and coalesce(h.cancelled, 0) = 0 and h.toid = pTour
        and find_in_set(cd.resortid, vRes) > 0
      group by a.roomcategoryid, d.dt
    )
    select rc.roomcategoryid as roomcatid, rc.roomcategorycode as roomtype,
           find_in_set(rc.roomcategoryid, vCats) as catorder, cast(d.dt as datetime) as dtDate,
           cast(coalesce(alt.rooms, 0) as signed) as rcAlloted, cast(coalesce(occ.rooms, 0) as signed) as occupied,
           cast(coalesce(occ.pax, 0) as signed) as noofpax, alt.relperiod as relperiod,
           cast(coalesce((select sum(rrc.noofrooms) from resortroomcategory rrc
                          where rrc.companyid = pCompany and find_in_set(rrc.resortid, vRes) > 0
                            and rrc.roomcategoryid = rc.roomcategoryid), 0) as signed) as noofrooms
    from roomcategory rc
    cross join d
    left join occ on occ.catid = rc.roomcategoryid and occ.dt = d.dt
    left join alt on alt.catid = rc.roomcategoryid and alt.dt = d.dt
    where rc.companyid = pCompany and find_in_set(rc.roomcategoryid, vCats) > 0;
end//

-- The rows of tmp_roomstatus as the room status charts read them (IxdeVia, RelChart, ReservationSystem, Resreports):
-- roomcatid, roomtype, dtDate, rcAlloted/alloted, occupied, noofpax, Available, OccPer,
-- noofroomtype (categories in the result) and noofrecord (dates per category).
create or replace procedure roomstatus_rows()
begin
  declare vCats int;
  declare vDays int;
  select count(distinct t.roomcatid), count(distinct t.dtDate) into vCats, vDays from tmp_roomstatus t;
  select t.roomcatid, t.roomtype, t.dtDate, t.rcAlloted, t.rcAlloted as alloted, t.occupied, t.noofpax,
         t.rcAlloted - t.occupied as Available,
         cast(case when t.rcAlloted = 0 then 0 else t.occupied * 100.0 / t.rcAlloted end as decimal(18,2)) as OccPer,
         vCats as noofroomtype, vDays as noofrecord
  from tmp_roomstatus t
  order by t.catorder, t.roomcatid, t.dtDate;
end//

-- With Summary = 1 (ReservationSystem front page): one row of totals over the period and categories.
create or replace procedure roomstatus_summary()
begin
  select cast(coalesce(sum(t.rcAlloted), 0) as signed) as rcalloted, cast(coalesce(sum(t.occupied), 0) as signed) as occupied,
         cast(coalesce(sum(t.rcAlloted - t.occupied), 0) as signed) as Available,
         cast(case when coalesce(sum(t.rcAlloted), 0) = 0 then 0 else sum(t.occupied) * 100.0 / sum(t.rcAlloted) end as decimal(18,2)) as OccPer,
         cast(coalesce(sum(t.noofpax), 0) as signed) as noofpax
  from tmp_roomstatus t;
end//

create or replace procedure spresortRoomStatus(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null, null);
  call roomstatus_rows();
end//

create or replace procedure spresortRoomStatusDupForQualaLor(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int,
                                                             RoomCategoryID varchar(4000), Summary int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null, null);
  if coalesce(Summary, 0) = 1 then call roomstatus_summary(); else call roomstatus_rows(); end if;
end//

create or replace procedure spToRoomStatus(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int,
                                           RoomCategoryID varchar(4000), TOID int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, coalesce(TOID, 0), null);
  call roomstatus_rows();
end//

create or replace procedure spToRoomStatusDupForQualaLor(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int,
                                                         RoomCategoryID varchar(4000), TOID int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, coalesce(TOID, 0), null);
  call roomstatus_rows();
end//

-- Resreports graphs: one row per date, column 1 the rooms occupied that night (all listed categories).
create or replace procedure spToRoomStatusTest(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int,
                                               RoomCategoryID varchar(4000), TOID int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, coalesce(TOID, 0), null);
  select t.dtDate, cast(sum(t.occupied) as signed) as occupied, cast(sum(t.rcAlloted) as signed) as alloted
  from tmp_roomstatus t group by t.dtDate order by t.dtDate;
end//

create or replace procedure spRoomStatusGraph(FromDate date, ToDate date, ResortID varchar(4000), CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null, null);
  select t.dtDate, cast(sum(t.occupied) as signed) as occupied, cast(sum(t.rcAlloted) as signed) as alloted
  from tmp_roomstatus t group by t.dtDate order by t.dtDate;
end//

-- ReservationSystem frmRoomAllocationChart (resort-wise): one row per resort and date, read by ordinal:
-- 0 resortid, 1 companyid, 2 date, 3 resort name, 4 occupied, 5 pax, 6 alloted, 7 available.
create or replace procedure roomstatus_resortwise(pFrom date, pTo date, pResort int, pCompany int, pCats varchar(4000), pAllot int)
begin
  call roomstatus_fill(pFrom, pTo, pResort, pCompany, pCats, null, pAllot);
  select pResort as resortid, pCompany as companyid, t.dtDate,
         (select r.name from resort r where r.companyid = pCompany and r.resortid = pResort limit 1) as ResortName,
         cast(sum(t.occupied) as signed) as occupied, cast(sum(t.noofpax) as signed) as noofpax,
         cast(sum(t.rcAlloted) as signed) as alloted, cast(sum(t.rcAlloted - t.occupied) as signed) as available
  from tmp_roomstatus t group by t.dtDate order by t.dtDate;
end//

create or replace procedure spRoomStatusResortWise(FromDate date, ToDate date, ResortID int, CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_resortwise(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null);
end//

create or replace procedure spRoomStatusResortWiseInAllot(FromDate date, ToDate date, ResortID int, CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_resortwise(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, 1);
end//

create or replace procedure spRoomStatusResortWiseOutAllot(FromDate date, ToDate date, ResortID int, CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_resortwise(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, 0);
end//

-- Resreports/ResReport "Room Category Status Resort wise": the resort's categories, per date, before its report is shown.
create or replace procedure spResortRoomcategoryStatus(FromDate date, ToDate date, ResortID int, CompanyID int)
begin
  declare vCats varchar(4000);
  select group_concat(rrc.roomcategoryid order by rrc.dorder, rrc.roomcategoryid) into vCats
  from resortroomcategory rrc where rrc.companyid = CompanyID and rrc.resortid = ResortID;
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, vCats, null, null);
  call roomstatus_rows();
end//

-- Occupancy's chart: per category and date, the resort's rooms (noofrooms), allotment, occupied
-- rooms and the release period of the contract covering the date.
create or replace procedure spResortOccupancy(FromDate date, ToDate date, ResortID int, CompanyID int, RoomCategoryID varchar(4000))
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null, null);
  select t.roomcatid, t.roomtype, t.dtDate as dtdate, t.noofrooms, t.rcAlloted as rcalloted, t.occupied, t.noofpax, t.relperiod
  from tmp_roomstatus t order by t.catorder, t.roomcatid, t.dtDate;
end//

-- Resreports occupancy forecast (Excel): grouped by roomCategory, one row per date;
-- noofRoomcategory = categories in the result, noofRecords = dates per category.
create or replace procedure occupancyforecast_rows()
begin
  declare vCats int;
  declare vDays int;
  select count(distinct t.roomcatid), count(distinct t.dtDate) into vCats, vDays from tmp_roomstatus t;
  select t.roomcatid, t.roomtype as roomCategory, t.dtDate, t.rcAlloted as alloted, t.rcAlloted as rcalloted,
         t.occupied, t.noofpax, vDays as noofRecords, vCats as noofRoomcategory
  from tmp_roomstatus t order by t.catorder, t.roomcatid, t.dtDate;
end//

create or replace procedure spresortoccupancyforecast(FromDate date, ToDate date, ResortID int, RoomCategoryID varchar(4000), CompanyID int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, null, null);
  call occupancyforecast_rows();
end//

create or replace procedure sptooccupancyforecast(FromDate date, ToDate date, ResortID int, RoomCategoryID varchar(4000), TOID int, CompanyID int)
begin
  call roomstatus_fill(FromDate, ToDate, ResortID, CompanyID, RoomCategoryID, coalesce(TOID, 0), null);
  call occupancyforecast_rows();
end//

-- Resreports T/O occupancy status: for each resort and room category the tour operator has a contract
-- allotment or reservations in, one row per date of the period that has either.
create or replace procedure spToOccupancystatus(FromDate date, ToDate date, TOID int, CompanyID int)
begin
  declare vRes varchar(4000);
  declare vCats varchar(4000);
  select group_concat(distinct x.resortid), group_concat(distinct x.catid) into vRes, vCats from (
    select rh.resortid, rad.roomcategoryid as catid
    from reservationheader rh join reservationaccomodationdetails rad on rad.companyid = rh.companyid and rad.reservationid = rh.reservationid
    where rh.companyid = CompanyID and rh.toid = TOID and rad.arrdate <= ToDate and rad.depdate > FromDate
    union
    select cd.resortid, a.roomcategoryid
    from tocontractheader h
    join tocontractdetail cd on cd.companyid = h.companyid and cd.tocontractid = h.tocontractid
    join tocontractallotmentdetail a on a.companyid = cd.companyid and a.tocontractid = cd.tocontractid and a.tocontractdetailid = cd.tocontractdetailid
    where h.companyid = CompanyID and h.toid = TOID and coalesce(h.cancelled, 0) = 0 and cd.fromdate <= ToDate and cd.todate >= FromDate
  ) x;
  call roomstatus_fill(FromDate, ToDate, vRes, CompanyID, vCats, coalesce(TOID, 0), null);
  select t.dtDate, t.roomcatid, t.roomtype, t.rcAlloted as alloted, t.occupied, t.noofpax, t.rcAlloted - t.occupied as available
  from tmp_roomstatus t where t.rcAlloted <> 0 or t.occupied <> 0
  order by t.dtDate, t.catorder;
end//

-- ---------------------------------------------------------------------------------------------
-- SpecialRate frmMarkup: a tour operator's rate sheet made from a resort rate sheet (rsheetid) under a new
-- id (rsheetidnew), with markups. opmode 1 adds incr percent, otherwise incr as an amount
-- (for adult room rates times the room type's adults when Perpax = 1); Round = 1 rounds to whole
-- numbers; a rate of 0 or none stays as it is. The ...Splitted forms copy one rate period only.
-- The new header refers to the resort sheet through RefNo, as the rates form looks it up: the source
-- itself, or the source's own RefNo when the source is already a tour operator's sheet (duplicate).
-- ---------------------------------------------------------------------------------------------
create or replace function markup_rate(pRate decimal(18,4), pMode int, pIncr double, pTimes int, pRound int) returns decimal(18,4) deterministic
begin
  declare v double;
  if pRate is null or pRate = 0 then return pRate; end if;
  set v = case when pMode = 1 then pRate * (1 + coalesce(pIncr, 0) / 100) else pRate + coalesce(pIncr, 0) * coalesce(pTimes, 1) end;
  return case when coalesce(pRound, 0) = 1 then round(v, 0) else v end;
end//

create or replace procedure ratesheet_copy_head(pSheet int, pNew int, pCompany int, pTour int, pSpRate int, pVerified int, pPeriod int)
begin
  insert into ratesheetheader (companyid, ratesheetid, resortid, toid, marketid, ratesheetcode, ratesheetdesc, infantbedrate, tobit,
                               refno, edittobit, togen, sprate, verified, rtype, notes, lastmodified, currencyid, tariffdate, reviseddate)
    select h.companyid, pNew, h.resortid, pTour, h.marketid, h.ratesheetcode, h.ratesheetdesc, h.infantbedrate, 1,
           coalesce(h.refno, pSheet), 0, 1, coalesce(pSpRate, h.sprate), coalesce(pVerified, h.verified), h.rtype, h.notes, h.lastmodified, h.currencyid, h.tariffdate, h.reviseddate
    from ratesheetheader h where h.companyid = pCompany and h.ratesheetid = pSheet;
  insert into ratesheetdetail (companyid, ratesheetid, ratecodeperiodid, startdate, enddate, tourleaderrate, childtransdiscount)
    select d.companyid, pNew, d.ratecodeperiodid, d.startdate, d.enddate, d.tourleaderrate, d.childtransdiscount
    from ratesheetdetail d where d.companyid = pCompany and d.ratesheetid = pSheet and (pPeriod is null or d.ratecodeperiodid = pPeriod);
end//

create or replace procedure spUpdateToHeadDetail(rsheetid int, rsheetidnew int, companyid int, toid int, RateType int, Verified int)
begin
  call ratesheet_copy_head(rsheetid, rsheetidnew, companyid, toid, RateType, Verified, null);
end//

create or replace procedure spUpdateToHeadDetailSplitted(rsheetid int, rsheetidnew int, companyid int, toid int, RateType int, Verified int, ratecodeperiodid int)
begin
  call ratesheet_copy_head(rsheetid, rsheetidnew, companyid, toid, RateType, Verified, ratecodeperiodid);
end//

create or replace procedure ratesheet_copy_acco(pSheet int, pNew int, pCompany int, pCat int, pMode int, pAdult double, pChild double,
                                                pRound int, pPerPax int, pPeriod int)
begin
  delete from ratesheetaccodetail where ratesheetaccodetail.companyid = pCompany and ratesheetaccodetail.ratesheetid = pNew
    and ratesheetaccodetail.roomcategoryid = pCat and (pPeriod is null or ratesheetaccodetail.ratesheetperiodid = pPeriod);
  insert into ratesheetaccodetail (companyid, ratesheetid, ratesheetperiodid, rateaccid, roomcategoryid, roomtypeid, mealplanid, rate, childrate, sprate)
    select a.companyid, pNew, a.ratesheetperiodid, a.rateaccid, a.roomcategoryid, a.roomtypeid, a.mealplanid,
           markup_rate(a.rate, pMode, pAdult, case when coalesce(pPerPax, 0) = 1 then coalesce(rt.noofadult, 1) else 1 end, pRound),
           markup_rate(a.childrate, pMode, pChild, 1, pRound), a.sprate
    from ratesheetaccodetail a
    left join roomtype rt on rt.companyid = a.companyid and rt.roomtypeid = a.roomtypeid
    where a.companyid = pCompany and a.ratesheetid = pSheet and a.roomcategoryid = pCat and (pPeriod is null or a.ratesheetperiodid = pPeriod);
end//

create or replace procedure spUpdateToAcco(rsheetid int, rsheetidnew int, companyid int, RcategoryID int, opmode int, incrAdult double,
                                           incrChild double, Round int, Perpax int)
begin
  call ratesheet_copy_acco(rsheetid, rsheetidnew, companyid, RcategoryID, opmode, incrAdult, incrChild, Round, Perpax, null);
end//

create or replace procedure spUpdateToAccoSplitted(rsheetid int, rsheetidnew int, companyid int, RcategoryID int, opmode int, incrAdult double,
                                                   incrChild double, Round int, Perpax int, ratecodeperiodid int)
begin
  call ratesheet_copy_acco(rsheetid, rsheetidnew, companyid, RcategoryID, opmode, incrAdult, incrChild, Round, Perpax, ratecodeperiodid);
end//

-- FtsType: 1 facility (Ftsid = FacilityID), 2 transfer (TransferID; child and infant rates get their own
-- increments), 3 supplement (SupplementID).
create or replace procedure ratesheet_copy_fts(pSheet int, pNew int, pCompany int, pMode int, pIncr double, pId int, pType int,
                                               pRound int, pChild double, pInfant double, pPeriod int)
begin
  if pType = 1 then
    delete from ratesheetfacilitydetail where ratesheetfacilitydetail.companyid = pCompany and ratesheetfacilitydetail.ratesheetid = pNew
      and ratesheetfacilitydetail.facilityid = pId and (pPeriod is null or ratesheetfacilitydetail.ratecodeperiodid = pPeriod);
    insert into ratesheetfacilitydetail (companyid, ratesheetid, ratecodeperiodid, facilityid, rate)
      select f.companyid, pNew, f.ratecodeperiodid, f.facilityid, markup_rate(f.rate, pMode, pIncr, 1, pRound)
      from ratesheetfacilitydetail f
      where f.companyid = pCompany and f.ratesheetid = pSheet and f.facilityid = pId and (pPeriod is null or f.ratecodeperiodid = pPeriod);
  elseif pType = 2 then
    delete from ratesheettransferdetail where ratesheettransferdetail.companyid = pCompany and ratesheettransferdetail.ratesheetid = pNew
      and ratesheettransferdetail.transferid = pId and (pPeriod is null or ratesheettransferdetail.ratesheetperiodid = pPeriod);
    insert into ratesheettransferdetail (companyid, ratesheetid, ratesheetperiodid, transferid, rate, childrate, infantrate)
      select t.companyid, pNew, t.ratesheetperiodid, t.transferid, markup_rate(t.rate, pMode, pIncr, 1, pRound),
             markup_rate(t.childrate, pMode, pChild, 1, pRound), markup_rate(t.infantrate, pMode, pInfant, 1, pRound)
      from ratesheettransferdetail t
      where t.companyid = pCompany and t.ratesheetid = pSheet and t.transferid = pId and (pPeriod is null or t.ratesheetperiodid = pPeriod);
  elseif pType = 3 then
    delete from ratesheetsuppdetail where ratesheetsuppdetail.companyid = pCompany and ratesheetsuppdetail.ratesheetid = pNew
      and ratesheetsuppdetail.supplementid = pId and (pPeriod is null or ratesheetsuppdetail.ratesheetperiodid = pPeriod);
    insert into ratesheetsuppdetail (companyid, ratesheetid, ratesheetperiodid, supplementid, rate, childsupplement)
      select s.companyid, pNew, s.ratesheetperiodid, s.supplementid, markup_rate(s.rate, pMode, pIncr, 1, pRound), s.childsupplement
      from ratesheetsuppdetail s
      where s.companyid = pCompany and s.ratesheetid = pSheet and s.supplementid = pId and (pPeriod is null or s.ratesheetperiodid = pPeriod);
  end if;
end//

create or replace procedure spUpdateFTS(rsheetid int, rsheetidnew int, companyid int, opmode int, incr double, Ftsid int, FtsType int,
                                        Round int, childrate double, infantrate double)
begin
  call ratesheet_copy_fts(rsheetid, rsheetidnew, companyid, opmode, incr, Ftsid, FtsType, Round, childrate, infantrate, null);
end//

create or replace procedure spUpdateFTSSplitted(rsheetid int, rsheetidnew int, companyid int, opmode int, incr double, Ftsid int, FtsType int,
                                                Round int, childrate double, ratecodeperiodid int, infantrate double)
begin
  call ratesheet_copy_fts(rsheetid, rsheetidnew, companyid, opmode, incr, Ftsid, FtsType, Round, childrate, infantrate, ratecodeperiodid);
end//

-- The cancellation policy of the resort sheet (all periods for PeriodID 0, else that period) copied to
-- the tour operator's sheet, with the next CancellationIDs of the company. The callers pass no company:
-- the rows are those of the companies in which the tour operator's sheet exists.
create or replace procedure spTOCancellationPolicy(ResortRateSheetId int, TORateSheetId int, PeriodID int)
begin
  delete from cancellationpolicytype
    where cancellationpolicytype.ratesheetid = TORateSheetId and (coalesce(PeriodID, 0) = 0 or cancellationpolicytype.periodid = PeriodID)
      and cancellationpolicytype.companyid in (select h.companyid from ratesheetheader h where h.ratesheetid = TORateSheetId);
  insert into cancellationpolicytype (cancellationid, companyid, ratesheetid, periodid, fromday, today, accommodation, transport,
                                      supplement, extra, accommodationbit, extrabit, ratesheetbit, noshow, policytype, transferpercentage)
    select (select coalesce(max(x.cancellationid), 0) from cancellationpolicytype x where x.companyid = c.companyid)
             + row_number() over (partition by c.companyid order by c.cancellationid),
           c.companyid, TORateSheetId, c.periodid, c.fromday, c.today, c.accommodation, c.transport,
           c.supplement, c.extra, c.accommodationbit, c.extrabit, c.ratesheetbit, c.noshow, c.policytype, c.transferpercentage
    from cancellationpolicytype c
    where c.ratesheetid = ResortRateSheetId and (coalesce(PeriodID, 0) = 0 or c.periodid = PeriodID)
      and c.companyid in (select h.companyid from ratesheetheader h where h.ratesheetid = TORateSheetId);
end//

-- frmMarkup "duplicate": the selected tour operator's sheet (frmMaster's selling list) copied unchanged to
-- another tour operator under the company's next RateSheetID (the caller takes that id back as the
-- highest one); the copy keeps the resort sheet as its RefNo.
create or replace procedure spDuplicateTorate(intToid int, intRatesheetid int, intCompanyid int)
begin
  declare vNew int;
  select coalesce(max(h.ratesheetid), 0) + 1 into vNew from ratesheetheader h where h.companyid = intCompanyid;
  call ratesheet_copy_head(intRatesheetid, vNew, intCompanyid, intToid, null, null, null);
  insert into ratesheetaccodetail (companyid, ratesheetid, ratesheetperiodid, rateaccid, roomcategoryid, roomtypeid, mealplanid, rate, childrate, sprate)
    select a.companyid, vNew, a.ratesheetperiodid, a.rateaccid, a.roomcategoryid, a.roomtypeid, a.mealplanid, a.rate, a.childrate, a.sprate
    from ratesheetaccodetail a where a.companyid = intCompanyid and a.ratesheetid = intRatesheetid;
  insert into ratesheetfacilitydetail (companyid, ratesheetid, ratecodeperiodid, facilityid, rate)
    select f.companyid, vNew, f.ratecodeperiodid, f.facilityid, f.rate
    from ratesheetfacilitydetail f where f.companyid = intCompanyid and f.ratesheetid = intRatesheetid;
  insert into ratesheettransferdetail (companyid, ratesheetid, ratesheetperiodid, transferid, rate, childrate, infantrate)
    select t.companyid, vNew, t.ratesheetperiodid, t.transferid, t.rate, t.childrate, t.infantrate
    from ratesheettransferdetail t where t.companyid = intCompanyid and t.ratesheetid = intRatesheetid;
  insert into ratesheetsuppdetail (companyid, ratesheetid, ratesheetperiodid, supplementid, rate, childsupplement)
    select s.companyid, vNew, s.ratesheetperiodid, s.supplementid, s.rate, s.childsupplement
    from ratesheetsuppdetail s where s.companyid = intCompanyid and s.ratesheetid = intRatesheetid;
end//

-- ---------------------------------------------------------------------------------------------
-- spReservationRates CompanyID, ReservationID, MarketID, SpecialRate, 'R' (IxdeVia on saving a booking,
-- EvraRix when rates are applied): rewrites the reservation's accommodation rates, bill rates and transfer
-- rates, which nothing else writes.
-- Selling rates come from the tour operator's rate sheet for the booking's resort and the market, with
-- SpRate = SpecialRate; bill rates from the resort's sheet the operator's sheet was made from (RefNo),
-- or else the resort's own sheet (no tour operator) for that market. Where several sheets qualify the
-- newest (highest id) with a period in the stay is used. Each accommodation line gives one row per rate
-- period it spans: adult amount = rate x nights x rooms (x adults when the resort's rates are not per
-- room), child = child rate x nights x children, infant = the sheet's infant bed rate x nights x infants;
-- the line's free nights (OffDays) are not charged, taken from its first period. Transfers: one row per
-- pax with an arrival or departure transfer, priced by pax type (C child, I infant, else adult) in the
-- period covering the arrival or departure date.
-- ---------------------------------------------------------------------------------------------
create or replace procedure spReservationRates(CompanyID int, ReservationID int, MarketID int, SpecialRate int, RateType varchar(10))
begin
  declare vResort int;
  declare vTour int;
  declare vPerRoom int;
  select rh.resortid, rh.toid into vResort, vTour from reservationheader rh
   where rh.companyid = CompanyID and rh.reservationid = ReservationID limit 1;
  select coalesce(r.ratesonperroom, 0) <> 0 into vPerRoom from resort r where r.companyid = CompanyID and r.resortid = vResort limit 1;

  delete from reservationaccomodationrates where reservationaccomodationrates.companyid = CompanyID and reservationaccomodationrates.reservationid = ReservationID;
  delete from reservationaccomodationbillrates where reservationaccomodationbillrates.companyid = CompanyID and reservationaccomodationbillrates.reservationid = ReservationID;
  delete from reservationtransferrates where reservationtransferrates.companyid = CompanyID and reservationtransferrates.reservationid = ReservationID;

  -- the lines with the sheet that sells them
  drop temporary table if exists tmp_reslines;
  create temporary table tmp_reslines as
    select rad.resaccid, rad.roomcategoryid, rad.roomtypeid, rad.mealplanid, coalesce(rad.noofrooms, 0) as rooms,
           coalesce(rad.noofadults, 0) as adults, coalesce(rad.noofchild, 0) as children, coalesce(rad.noofinfants, 0) as infants,
           date(rad.arrdate) as arr, date(rad.depdate) as dep, coalesce(rad.offdays, 0) as offdays,
           (select max(h.ratesheetid) from ratesheetheader h join ratesheetdetail d on d.companyid = h.companyid and d.ratesheetid = h.ratesheetid
             where h.companyid = CompanyID and h.resortid = vResort and h.toid = vTour and h.marketid = MarketID
               and coalesce(h.sprate, 0) = coalesce(SpecialRate, 0)
               and date(d.startdate) < date(rad.depdate) and date(d.enddate) >= date(rad.arrdate)) as sellsheet,
           cast(null as signed) as billsheet
    from reservationaccomodationdetails rad
    where rad.companyid = CompanyID and rad.reservationid = ReservationID;
  update tmp_reslines l set l.billsheet = coalesce(
      (select h.refno from ratesheetheader h where h.companyid = CompanyID and h.ratesheetid = l.sellsheet and h.refno is not null limit 1),
      (select max(h.ratesheetid) from ratesheetheader h join ratesheetdetail d on d.companyid = h.companyid and d.ratesheetid = h.ratesheetid
        where h.companyid = CompanyID and h.resortid = vResort and h.toid is null and h.marketid = MarketID
          and coalesce(h.sprate, 0) = coalesce(SpecialRate, 0) and date(d.startdate) < l.dep and date(d.enddate) >= l.arr));

  -- one row per line and rate period of the selling sheet (or of the bill sheet when there is none)
  drop temporary table if exists tmp_resperiods;
  create temporary table tmp_resperiods as
    select l.*, d.ratecodeperiodid as periodid,
           greatest(l.arr, date(d.startdate)) as pfrom, least(l.dep, date(d.enddate) + interval 1 day) as pto
    from tmp_reslines l
    join ratesheetdetail d on d.companyid = CompanyID and d.ratesheetid = coalesce(l.sellsheet, l.billsheet)
    where date(d.startdate) < l.dep and date(d.enddate) >= l.arr;
  alter table tmp_resperiods add column nights int, add column adultrate decimal(18,4), add column childrate decimal(18,4),
    add column infantrate decimal(18,4), add column adultbill decimal(18,4), add column childbill decimal(18,4), add column infantbill decimal(18,4);
  update tmp_resperiods p set p.nights = greatest(datediff(p.pto, p.pfrom) - case when p.pfrom = p.arr then p.offdays else 0 end, 0);
  update tmp_resperiods p
    left join ratesheetaccodetail a on a.companyid = CompanyID and a.ratesheetid = p.sellsheet and a.ratesheetperiodid = p.periodid
         and a.roomcategoryid = p.roomcategoryid and a.roomtypeid = p.roomtypeid and a.mealplanid = p.mealplanid
    left join ratesheetheader h on h.companyid = CompanyID and h.ratesheetid = p.sellsheet
    set p.adultrate = coalesce(a.rate, 0) * p.nights * case when vPerRoom then p.rooms else p.adults end,
        p.childrate = coalesce(a.childrate, 0) * p.nights * p.children,
        p.infantrate = coalesce(h.infantbedrate, 0) * p.nights * p.infants;
  update tmp_resperiods p
    left join ratesheetdetail bd on bd.companyid = CompanyID and bd.ratesheetid = p.billsheet
         and date(bd.startdate) <= p.pfrom and date(bd.enddate) >= p.pfrom
    left join ratesheetaccodetail a on a.companyid = CompanyID and a.ratesheetid = p.billsheet and a.ratesheetperiodid = bd.ratecodeperiodid
         and a.roomcategoryid = p.roomcategoryid and a.roomtypeid = p.roomtypeid and a.mealplanid = p.mealplanid
    left join ratesheetheader h on h.companyid = CompanyID and h.ratesheetid = p.billsheet
    set p.adultbill = coalesce(a.rate, 0) * p.nights * case when vPerRoom then p.rooms else p.adults end,
        p.childbill = coalesce(a.childrate, 0) * p.nights * p.children,
        p.infantbill = coalesce(h.infantbedrate, 0) * p.nights * p.infants;

  insert into reservationaccomodationrates (companyid, reservationid, fromdate, todate, noofrooms, offdays, adultrate, childrate, infantrate, amount)
    select CompanyID, ReservationID, p.pfrom, p.pto, p.rooms, case when p.pfrom = p.arr then p.offdays else 0 end,
           p.adultrate, p.childrate, p.infantrate, p.adultrate + p.childrate + p.infantrate
    from tmp_resperiods p order by p.resaccid, p.pfrom;
  insert into reservationaccomodationbillrates (companyid, reservationid, adultbillrate, childbillrate, infantbillrate, amount)
    select CompanyID, ReservationID, p.adultbill, p.childbill, p.infantbill, p.adultbill + p.childbill + p.infantbill
    from tmp_resperiods p order by p.resaccid, p.pfrom;

  -- transfers, per pax
  insert into reservationtransferrates (companyid, reservationid, arrtransferrate, deptransferrate, arrtransferbillrate, deptransferbillrate, amount)
    select CompanyID, ReservationID, x.arrsell, x.depsell, x.arrbill, x.depbill, x.arrsell + x.depsell
    from (
      select
        coalesce((select case pt.type when 'C' then t.childrate when 'I' then t.infantrate else t.rate end
                  from ratesheettransferdetail t join ratesheetdetail d on d.companyid = t.companyid and d.ratesheetid = t.ratesheetid and d.ratecodeperiodid = t.ratesheetperiodid
                  where t.companyid = CompanyID and t.ratesheetid = l.sellsheet and t.transferid = px.arrtransfer
                    and l.arr between date(d.startdate) and date(d.enddate) limit 1), 0) as arrsell,
        coalesce((select case pt.type when 'C' then t.childrate when 'I' then t.infantrate else t.rate end
                  from ratesheettransferdetail t join ratesheetdetail d on d.companyid = t.companyid and d.ratesheetid = t.ratesheetid and d.ratecodeperiodid = t.ratesheetperiodid
                  where t.companyid = CompanyID and t.ratesheetid = l.sellsheet and t.transferid = px.deptransfer
                    and l.dep between date(d.startdate) and date(d.enddate) limit 1), 0) as depsell,
        coalesce((select case pt.type when 'C' then t.childrate when 'I' then t.infantrate else t.rate end
                  from ratesheettransferdetail t join ratesheetdetail d on d.companyid = t.companyid and d.ratesheetid = t.ratesheetid and d.ratecodeperiodid = t.ratesheetperiodid
                  where t.companyid = CompanyID and t.ratesheetid = l.billsheet and t.transferid = px.arrtransfer
                    and l.arr between date(d.startdate) and date(d.enddate) limit 1), 0) as arrbill,
        coalesce((select case pt.type when 'C' then t.childrate when 'I' then t.infantrate else t.rate end
                  from ratesheettransferdetail t join ratesheetdetail d on d.companyid = t.companyid and d.ratesheetid = t.ratesheetid and d.ratecodeperiodid = t.ratesheetperiodid
                  where t.companyid = CompanyID and t.ratesheetid = l.billsheet and t.transferid = px.deptransfer
                    and l.dep between date(d.startdate) and date(d.enddate) limit 1), 0) as depbill
      from reservationpaxdetails px
      join tmp_reslines l on l.resaccid = px.resaccid
      left join persontype pt on pt.companyid = px.companyid and pt.persontypeid = px.paxtypeid
      where px.companyid = CompanyID and px.reservationid = ReservationID
        and (coalesce(px.arrtransfer, '0') not in ('', '0') or coalesce(px.deptransfer, '0') not in ('', '0'))
    ) x;
  drop temporary table if exists tmp_resperiods;
  drop temporary table if exists tmp_reslines;
end//

delimiter ;
