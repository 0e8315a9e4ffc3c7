-- Views the code reads, built from the tables it writes.
use reservation;

create or replace view vwstartenddate as
  select CompanyID, RateSheetID, min(StartDate) as MinDate, max(EndDate) as MaxDate
  from ratesheetdetail group by CompanyID, RateSheetID;

create or replace view vwstartenddatesplitted as
  select CompanyID, RateSheetID, RateCodePeriodID, StartDate as MinDate, EndDate as MaxDate
  from ratesheetdetail;

create or replace view vwnofpax as
  select CompanyID, ReservationID, sum(NoOfRooms) as NoOfRooms, sum(NoOfAdults) as NoOfAdults,
         sum(NoOfChild) as NoOfChild, sum(NoOfInfants) as NoOfInfants
  from reservationaccomodationdetails group by CompanyID, ReservationID;

create or replace view vwreservationaccomodationdetails as
  select * from reservationaccomodationdetails;

-- one row per room line; the flights are those of the line's first guest (Resreports/ResReport select by them).
create or replace view vwtoreplay as
  select rh.CompanyID, rh.ReservationID, t.TOName, rad.NoOfAdults, rad.ArrDate, rad.DepDate, rh.ConfirmChk, rh.CancelledBit,
         rh.TOID, rh.ResortID, rad.ResAccID, rh.PaxBit, rad.RoomCategoryID, rh.ModeOfPayments,
         (select af.ArrFltNo from reservationpaxdetails rpd join flightschedules af on af.CompanyID = rpd.CompanyID and af.FlightSheduleID = rpd.ArrFlightNo
          where rpd.CompanyID = rad.CompanyID and rpd.ReservationID = rad.ReservationID and rpd.ResAccID = rad.ResAccID order by rpd.PaxID limit 1) as ArrFlightNo,
         (select df.DepFltNo from reservationpaxdetails rpd join flightschedules df on df.CompanyID = rpd.CompanyID and df.FlightSheduleID = rpd.DepFlightNo
          where rpd.CompanyID = rad.CompanyID and rpd.ReservationID = rad.ReservationID and rpd.ResAccID = rad.ResAccID order by rpd.PaxID limit 1) as DepFlightNo
  from reservationheader rh
  join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID;

create or replace view vwclienthandling as
  select ch.CompanyID, ch.ClientHeaderID, cd.ClientDetailID, r.Name as ResortName, ch.TOID, t.TOName, cd.PaxNo,
         cd.ArrivalDate, cd.DepDate, ch.Cancelled, ch.TicketHandling, cd.ResortID, af.ArrFltNo, df.DepFltNo
  from clientheader ch
  join clientdetails cd on cd.CompanyID = ch.CompanyID and cd.ClientHeaderID = ch.ClientHeaderID
  left join resort r on r.CompanyID = cd.CompanyID and r.ResortID = cd.ResortID
  left join touroperator t on t.CompanyID = ch.CompanyID and t.TOID = ch.TOID
  left join flightschedules af on af.CompanyID = cd.CompanyID and af.FlightSheduleID = cd.ArrivalFlightID
  left join flightschedules df on df.CompanyID = cd.CompanyID and df.FlightSheduleID = cd.DepFlightID;

create or replace view vwhandlingclient as
  -- ViewClientHandling's frmView reads this view by position as well as by name: 2 BookingDate, 4 UserID, 5 Remarks,
  -- 6 ClientHandlingNo, 19 TOName, 23 Name (pax), 26 ArrDate, 27 DepDate, 37 and 41 the nationality.
  select ch.CompanyID, ch.ClientHeaderID, ch.BookingDate, ch.TOID, ch.UserID, ch.Remarks, ch.ClientHandlingNo,
         ch.BookingRefNo, ch.Cancelled, ch.TicketHandling, ch.InvoiceChk, cd.ClientDetailID, cd.ResortID,
         r.Name as ResortName, r.ResortCode, rc.RoomCategoryCode, rt.RoomDescription, mp.MealCode, t.TOCode, t.TOName,
         cd.NoOfRooms, cd.NoOfAdult, cd.NoOfChild, cd.PaxName as Name, cd.PaxNo, cd.NoOfInfant,
         cd.ArrivalDate as ArrDate, cd.DepDate, af.ArrFltNo as ArrFlightNo, df.DepFltNo as DepFlightNo,
         ar.Name as ArrResortName, dr.Name as DepResortName, att.TransferDescription as ArrTransfer,
         dtt.TransferDescription as DepTransfer, cd.Status, cd.ConfirmedDate, cd.CountryID, c.Nationality,
         c.CountryName, cd.ArrivalFlightID, cd.DepFlightID, c.Nationality as PaxNationality
  from clientheader ch
  join clientdetails cd on cd.CompanyID = ch.CompanyID and cd.ClientHeaderID = ch.ClientHeaderID
  left join touroperator t on t.CompanyID = ch.CompanyID and t.TOID = ch.TOID
  left join resort r on r.CompanyID = cd.CompanyID and r.ResortID = cd.ResortID
  left join roomcategory rc on rc.CompanyID = cd.CompanyID and rc.RoomCategoryID = cd.RoomCategoryID
  left join roomtype rt on rt.CompanyID = cd.CompanyID and rt.RoomTypeID = cd.RoomTypeID
  left join mealplans mp on mp.CompanyID = cd.CompanyID and mp.MealID = cd.MealPlanID
  left join flightschedules af on af.CompanyID = cd.CompanyID and af.FlightSheduleID = cd.ArrivalFlightID
  left join flightschedules df on df.CompanyID = cd.CompanyID and df.FlightSheduleID = cd.DepFlightID
  left join resort ar on ar.CompanyID = cd.CompanyID and ar.ResortID = cd.ArrResortID
  left join resort dr on dr.CompanyID = cd.CompanyID and dr.ResortID = cd.DepResortID
  left join transfertype att on att.CompanyID = cd.CompanyID and att.TransferTypeID = cd.ArrivalTransferID
  left join transfertype dtt on dtt.CompanyID = cd.CompanyID and dtt.TransferTypeID = cd.DepTransferID
  left join country c on c.CompanyID = cd.CompanyID and c.CountryID = cd.CountryID;

create or replace view vwbookings as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortRequestNo, rh.ReservationDate, r.Name as ResortName,
         t.TOName, rpd.PaxName,
         (select min(rad.ArrDate) from reservationaccomodationdetails rad where rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID) as ArrDate,
         (select max(rad.DepDate) from reservationaccomodationdetails rad where rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID) as DepDate,
         rh.ReservationStatus, rh.TOID, rh.ResortID, rh.ResortAgentID, rh.ConfirmChk, rh.CancelledBit, rh.CancellationDate,
         rh.BillChk, rh.InvoiceChk
  from reservationheader rh
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join reservationpaxdetails rpd on rpd.CompanyID = rh.CompanyID and rpd.ReservationID = rh.ReservationID and rpd.PaxID = 1;

create or replace view vwbookinglist as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ReservationDate, rh.ReservationStatus, rh.ResortStatus,
         rh.TOStatus, rh.ToReqNo, rh.ResortID, r.Name as ResortName, t.TOName, ra.Name as AgentName, rh.UserID,
         rh.ResortRemarks, rh.TORemarks, rh.UserRemarks, rh.InternalRemarks, rh.AccountsRemarks, rh.Airportremaks,
         rh.SpecialRequest, rh.ModeOfPayments, du.Criteria as DayUseCriteria, rpd.PaxName, c.CountryName,
         af.ArrFltNo as ArrFlightNo, df.DepFltNo as DepFlightNo, rpd.ArrTransfer, rpd.DepTransfer, rad.OffDays
  from reservationheader rh
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join resortagent ra on ra.CompanyID = rh.CompanyID and ra.AgentID = rh.ResortAgentID
  left join resortdayuserate du on du.CompanyID = rh.CompanyID and du.DayUseID = rh.DayUseID
  left join reservationpaxdetails rpd on rpd.CompanyID = rh.CompanyID and rpd.ReservationID = rh.ReservationID
  left join country c on c.CompanyID = rpd.CompanyID and c.CountryID = rpd.CountryID
  left join flightschedules af on af.CompanyID = rpd.CompanyID and af.FlightSheduleID = rpd.ArrFlightNo
  left join flightschedules df on df.CompanyID = rpd.CompanyID and df.FlightSheduleID = rpd.DepFlightNo
  left join reservationaccomodationdetails rad on rad.CompanyID = rpd.CompanyID and rad.ReservationID = rpd.ReservationID and rad.ResAccID = rpd.ResAccID;

create or replace view vwratesheetrep as
  select rh.CompanyID, rh.RateSheetID, rd.RateCodePeriodID as RateSheetPeriodID, rh.RType, rh.RateSheetCode, rh.RateSheetDesc,
         m.MarketName, r.Name as ResortName, t.TOName, rh.ResortID,
         concat(date_format(rd.StartDate, '%d/%m/%Y'), ' - ', date_format(rd.EndDate, '%d/%m/%Y')) as Period,
         ra.RoomCategoryID, rc.RoomCategoryCode, rrc.DOrder as RCDOrder, rt.RoomTypeCode, mp.MealCode, mp.DOrder as MPDOrder,
         ra.Rate, ra.ChildRate, rh.InfantBedRate
  from ratesheetheader rh
  join ratesheetdetail rd on rd.CompanyID = rh.CompanyID and rd.RateSheetID = rh.RateSheetID
  join ratesheetaccodetail ra on ra.CompanyID = rd.CompanyID and ra.RateSheetID = rd.RateSheetID and ra.RateSheetPeriodID = rd.RateCodePeriodID
  left join market m on m.CompanyID = rh.CompanyID and m.MarketID = rh.MarketID
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join roomcategory rc on rc.CompanyID = ra.CompanyID and rc.RoomCategoryID = ra.RoomCategoryID
  left join resortroomcategory rrc on rrc.CompanyID = ra.CompanyID and rrc.ResortID = rh.ResortID and rrc.RoomCategoryID = ra.RoomCategoryID
  left join roomtype rt on rt.CompanyID = ra.CompanyID and rt.RoomTypeID = ra.RoomTypeID
  left join mealplans mp on mp.CompanyID = ra.CompanyID and mp.MealID = ra.MealPlanID;

-- Contract periods. ElriTec's T/O contracts list: one row per contract, its whole period (first from, last to).
-- SolviVik's resort contracts list: one row per contract detail line.
create or replace view vwtocontractsubperiod as
  select cd.CompanyID, cd.TOContractID, min(cd.ResortID) as ResortID, min(cd.FromDate) as FromDate, max(cd.ToDate) as ToDate
  from tocontractdetail cd
  group by cd.CompanyID, cd.TOContractID;

create or replace view vwresortcontractsubperiod as
  select cd.CompanyID, cd.ResContractID, cd.ResortContractDetailID, cd.FromDate, cd.ToDate, cd.ReleasePeriod, cd.MinBedNights
  from resortcontractdetail cd;

-- Contracts with their periods, for the contract reports' selections (CompanyID, FromDate, ToDate, ResortID, TOID).
create or replace view vwtocontract as
  select ch.CompanyID, ch.TOContractID, ch.ContractNo, ch.ContractDate, ch.TOID, t.TOName, cd.TOContractDetailID, cd.ResortID,
         r.Name as ResortName, cd.FromDate, cd.ToDate, cd.ReleasePeriod, cd.MinBedNights, a.RoomCategoryID, rc.RoomCategoryCode,
         a.NoOfRooms, ch.Cancelled, ch.SignedBy, ch.Remarks
  from tocontractheader ch
  join tocontractdetail cd on cd.CompanyID = ch.CompanyID and cd.TOContractID = ch.TOContractID
  left join tocontractallotmentdetail a on a.CompanyID = cd.CompanyID and a.TOContractID = cd.TOContractID and a.TOContractDetailID = cd.TOContractDetailID
  left join touroperator t on t.CompanyID = ch.CompanyID and t.TOID = ch.TOID
  left join resort r on r.CompanyID = cd.CompanyID and r.ResortID = cd.ResortID
  left join roomcategory rc on rc.CompanyID = a.CompanyID and rc.RoomCategoryID = a.RoomCategoryID;

create or replace view vwresortcontract as
  select ch.CompanyID, ch.ResContractID, ch.ContractNo, ch.ContractDate, ch.ResortID, r.Name as ResortName, cd.ResortContractDetailID,
         cd.FromDate, cd.ToDate, cd.ReleasePeriod, cd.MinBedNights, a.RoomCategoryID, rc.RoomCategoryCode, a.NoOfRooms,
         ch.Cancelled, ch.SignedBy, ch.Remarks, ch.CreditLimit, ch.ModeOfPayment
  from resortcontractheader ch
  join resortcontractdetail cd on cd.CompanyID = ch.CompanyID and cd.ResContractID = ch.ResContractID
  left join resortcontractallotmentdetail a on a.CompanyID = cd.CompanyID and a.ResContractID = cd.ResContractID and a.ResContractDetailID = cd.ResortContractDetailID
  left join resort r on r.CompanyID = ch.CompanyID and r.ResortID = ch.ResortID
  left join roomcategory rc on rc.CompanyID = a.CompanyID and rc.RoomCategoryID = a.RoomCategoryID;

-- Resreports T/O occupancy: the operators' room category allotments (uncancelled contracts) and confirmed, live bookings.
create or replace view vwtoroomcategoryalloment as
  select ch.CompanyID, ch.TOID, ch.TOContractID, cd.TOContractDetailID, cd.ResortID, a.RoomCategoryID, a.NoOfRooms, cd.FromDate, cd.ToDate,
         cd.ReleasePeriod
  from tocontractheader ch
  join tocontractdetail cd on cd.CompanyID = ch.CompanyID and cd.TOContractID = ch.TOContractID
  join tocontractallotmentdetail a on a.CompanyID = cd.CompanyID and a.TOContractID = cd.TOContractID and a.TOContractDetailID = cd.TOContractDetailID
  where coalesce(ch.Cancelled, 0) = 0;

create or replace view vwconfirmedbookings as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.TOID, rh.ResortID, rad.ResAccID, rad.RoomCategoryID, rad.NoOfRooms,
         rad.NoOfAdults, rad.NoOfChild, rad.NoOfInfants, rad.ArrDate, rad.DepDate
  from reservationheader rh
  join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  where rh.ConfirmChk = 1 and coalesce(rh.CancelledBit, 0) = 0;

-- Resort request and voucher prints (record selections on ReservationID, CompanyID, ResortID): one row per room line.
create or replace view vwresortreq as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortRequestNo, rh.RequestDate, rh.ResortID, r.Name as ResortName,
         rh.TOID, t.TOName, rh.ToReqNo, rh.ReservationStatus, rh.ResortStatus, rh.ResortRemarks, rh.SpecialRequest,
         rad.ResAccID, rc.RoomCategoryCode, rc.RoomCategoryDescription, rt.RoomTypeCode, rt.RoomDescription, mp.MealCode,
         mp.MealDescription, rad.NoOfRooms, rad.NoOfAdults, rad.NoOfChild, rad.NoOfInfants, rad.ArrDate, rad.DepDate
  from reservationheader rh
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  left join roomcategory rc on rc.CompanyID = rad.CompanyID and rc.RoomCategoryID = rad.RoomCategoryID
  left join roomtype rt on rt.CompanyID = rad.CompanyID and rt.RoomTypeID = rad.RoomTypeID
  left join mealplans mp on mp.CompanyID = rad.CompanyID and mp.MealID = rad.MealPlanID;

create or replace view vwvoucher as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.VoucherNo, rh.ResortID, r.Name as ResortName, r.Address1 as ResortAddress,
         rh.TOID, t.TOName, rh.ToReqNo, rh.ResortConfirmRefNo, rpd.PaxName, rad.ResAccID, rc.RoomCategoryDescription,
         rt.RoomDescription, mp.MealDescription, rad.NoOfRooms, rad.NoOfAdults, rad.NoOfChild, rad.NoOfInfants, rad.ArrDate, rad.DepDate
  from reservationheader rh
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join reservationpaxdetails rpd on rpd.CompanyID = rh.CompanyID and rpd.ReservationID = rh.ReservationID and rpd.PaxID = 1
  left join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  left join roomcategory rc on rc.CompanyID = rad.CompanyID and rc.RoomCategoryID = rad.RoomCategoryID
  left join roomtype rt on rt.CompanyID = rad.CompanyID and rt.RoomTypeID = rad.RoomTypeID
  left join mealplans mp on mp.CompanyID = rad.CompanyID and mp.MealID = rad.MealPlanID;

use accounts;

-- IxdeVia reservation details: the invoices (first column InvoiceID) that carry a reservation's rates.
create or replace view vwinvoicereservations as
  select distinct x.InvoiceID, x.CompanyID, x.ReservationID
  from (select InvoiceID, CompanyID, ReservationID from resaccomodationrates
        union select InvoiceID, CompanyID, ReservationID from restransferrates) x;

-- Customer ledger (IxdeVia credit check, CustomerDifferenceTool): the invoiced amounts of the customer whose
-- tour operator made the reservation. The accounts tables hold no receipt amounts or invoice dates,
-- so payments are 0 and tDate is empty; c-columns equal the plain ones (no exchange rates held).
create or replace view vwcustomerledgerdetailed as
  select cast(null as datetime) as tDate, i.InvoiceID as tNo, i.CompanyID, cm.CustomerID,
         sum(coalesce(ra.Amount, 0)) as invamt, cast(0 as decimal(18,4)) as PmtAmt,
         sum(coalesce(ra.Amount, 0)) as cinvamt, cast(0 as decimal(18,4)) as cPmtAmt
  from resaccountsinvoice i
  join resaccomodationrates ra on ra.CompanyID = i.CompanyID and ra.InvoiceID = i.InvoiceID
  join reservation.reservationheader rh on rh.CompanyID = ra.CompanyID and rh.ReservationID = ra.ReservationID
  join customermaster cm on cm.CompanyID = rh.CompanyID and cm.TOID = rh.TOID
  where coalesce(i.Cancelled, 0) = 0
  group by i.InvoiceID, i.CompanyID, cm.CustomerID;

create or replace view vwcustomerledger as
  select tDate, tNo, CompanyID, CustomerID, invamt, PmtAmt, cinvamt, cPmtAmt from vwcustomerledgerdetailed;

-- Supplier ledger (VendorDifferenceToolDataLayer): the billed amounts of the resort's vendor; same limits as above.
create or replace view vwsupplierledgerdetailed as
  select cast(null as datetime) as tDate, b.BillID as tNo, b.CompanyID, vm.VendorID,
         sum(coalesce(br.Amount, 0)) as BillAmt, cast(0 as decimal(18,4)) as PmtAmt,
         sum(coalesce(br.Amount, 0)) as cBillAmt, cast(0 as decimal(18,4)) as cPmtAmt
  from resaccountsbill b
  join resaccomodationbillrates br on br.CompanyID = b.CompanyID and br.BillID = b.BillID
  join reservation.reservationheader rh on rh.CompanyID = br.CompanyID and rh.ReservationID = br.ReservationID
  join vendormaster vm on vm.CompanyID = rh.CompanyID and vm.ResortID = rh.ResortID
  where coalesce(b.Cancelled, 0) = 0
  group by b.BillID, b.CompanyID, vm.VendorID;

-- graphtoprofit performance graphs: one row per reservation with its invoiced and billed amounts (uncancelled
-- invoices and bills), dated by its first invoice. The accounts tables hold no miscellaneous charges
-- (the Misc amounts are 0); bed nights are the invoiced accommodation nights times rooms.
create or replace view vwreservationprofit as
  select l.CompanyID, l.ReservationID, rh.TOID, rh.ResortID, min(l.InvoiceDate) as InvoiceDate,
         sum(case when l.Kind = 'IA' then l.Amount else 0 end) as InvoiceAccRate,
         sum(case when l.Kind = 'BA' then l.Amount else 0 end) as BillAccomodationRates,
         sum(case when l.Kind = 'IT' then l.Amount else 0 end) as InvTransferAmount,
         sum(case when l.Kind = 'BT' then l.Amount else 0 end) as BillTransferAmount,
         sum(case when l.Kind = 'IS' then l.Amount else 0 end) as InvSuppAmount,
         sum(case when l.Kind = 'BS' then l.Amount else 0 end) as BillSuppAmount,
         sum(case when l.Kind = 'IF' then l.Amount else 0 end) as InvFacilityAmont,
         sum(case when l.Kind = 'BF' then l.Amount else 0 end) as BillFacilityAmont,
         cast(0 as decimal(18,4)) as InvoiceMiscAmount, cast(0 as decimal(18,4)) as BillMiscAmount,
         sum(l.BedNights) as InvoiceBedNight
  from (select i.CompanyID, r.ReservationID, i.InvoiceDate, 'IA' as Kind, coalesce(r.Amount, 0) as Amount,
               datediff(r.ToDate, r.FromDate) * coalesce(r.NoOfRooms, 0) as BedNights
          from resaccomodationrates r join resaccountsinvoice i on i.CompanyID = r.CompanyID and i.InvoiceID = r.InvoiceID
          where coalesce(i.Cancelled, 0) = 0
        union all select i.CompanyID, r.ReservationID, i.InvoiceDate, 'IT', coalesce(r.Amount, 0), 0
          from restransferrates r join resaccountsinvoice i on i.CompanyID = r.CompanyID and i.InvoiceID = r.InvoiceID
          where coalesce(i.Cancelled, 0) = 0
        union all select i.CompanyID, r.ReservationID, i.InvoiceDate, 'IS', coalesce(r.Amount, 0), 0
          from ressuprates r join resaccountsinvoice i on i.CompanyID = r.CompanyID and i.InvoiceID = r.InvoiceID
          where coalesce(i.Cancelled, 0) = 0
        union all select i.CompanyID, r.ReservationID, i.InvoiceDate, 'IF', coalesce(r.Amount, 0), 0
          from resfacilityrates r join resaccountsinvoice i on i.CompanyID = r.CompanyID and i.InvoiceID = r.InvoiceID
          where coalesce(i.Cancelled, 0) = 0
        union all select b.CompanyID, r.ReservationID, null, 'BA', coalesce(r.Amount, 0), 0
          from resaccomodationbillrates r join resaccountsbill b on b.CompanyID = r.CompanyID and b.BillID = r.BillID
          where coalesce(b.Cancelled, 0) = 0
        union all select b.CompanyID, r.ReservationID, null, 'BT', coalesce(r.Amount, 0), 0
          from restransferbillrates r join resaccountsbill b on b.CompanyID = r.CompanyID and b.BillID = r.BillID
          where coalesce(b.Cancelled, 0) = 0
        union all select b.CompanyID, r.ReservationID, null, 'BS', coalesce(r.Amount, 0), 0
          from ressupbillrates r join resaccountsbill b on b.CompanyID = r.CompanyID and b.BillID = r.BillID
          where coalesce(b.Cancelled, 0) = 0
        union all select b.CompanyID, r.ReservationID, null, 'BF', coalesce(r.Amount, 0), 0
          from resfacilitybillrates r join resaccountsbill b on b.CompanyID = r.CompanyID and b.BillID = r.BillID
          where coalesce(b.Cancelled, 0) = 0) l
  join reservation.reservationheader rh on rh.CompanyID = l.CompanyID and rh.ReservationID = l.ReservationID
  group by l.CompanyID, l.ReservationID, rh.TOID, rh.ResortID;

use reservation;

use reservation;

-- Resreports/ResReport meal-plan-wise arrival and departure lists: one row per room line with its meal plan.
create or replace view vwbookingsmpwise as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortID, r.Name as ResortName, rh.TOID, t.TOName,
         rpd.PaxName, rad.ResAccID, rad.MealPlanID, mp.MealCode, mp.MealDescription, rc.RoomCategoryCode, rt.RoomTypeCode,
         rad.NoOfRooms, rad.NoOfAdults, rad.NoOfChild, rad.NoOfInfants, rad.ArrDate, rad.DepDate, rh.ConfirmChk, rh.CancelledBit
  from reservationheader rh
  join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  left join mealplans mp on mp.CompanyID = rad.CompanyID and mp.MealID = rad.MealPlanID
  left join roomcategory rc on rc.CompanyID = rad.CompanyID and rc.RoomCategoryID = rad.RoomCategoryID
  left join roomtype rt on rt.CompanyID = rad.CompanyID and rt.RoomTypeID = rad.RoomTypeID
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join reservationpaxdetails rpd on rpd.CompanyID = rh.CompanyID and rpd.ReservationID = rh.ReservationID and rpd.PaxID = 1;

-- Resreports/ResReport ticket handling departure list: the tickets of reservations (ClientHeaderID null) and of client
-- handlings (ReservationID null), with their resort, T/O and departure flight, as ReservationSystem's ticket list joins them.
create or replace view vwtickethandling as
  select th.CompanyID, th.THID, th.ReservationID, th.ClientHeaderID, th.ClientDetailID, rh.ReservationNo,
         coalesce(th.ContactPerson, rpd.PaxName) as PaxName, th.ContactNo, rh.ResortID, r.Name as ResortName, rh.TOID, t.TOName,
         th.DepFltID, f.DepFltNo, f.DepTime, th.TicketConfirmDate, th.TicketConfirmNo, th.Status, th.Remarks
  from reservationtickethandling th
  join reservationheader rh on rh.CompanyID = th.CompanyID and rh.ReservationID = th.ReservationID
  left join reservationpaxdetails rpd on rpd.CompanyID = th.CompanyID and rpd.ReservationID = th.ReservationID and rpd.PaxID = th.PaxID
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join flightschedules f on f.CompanyID = th.CompanyID and f.FlightSheduleID = th.DepFltID
  where th.ClientHeaderID is null
  union all
  select th.CompanyID, th.THID, th.ReservationID, th.ClientHeaderID, th.ClientDetailID, ch.ClientHandlingNo,
         coalesce(th.ContactPerson, cd.PaxName), th.ContactNo, cd.ResortID, r.Name, ch.TOID, t.TOName,
         th.DepFltID, f.DepFltNo, f.DepTime, th.TicketConfirmDate, th.TicketConfirmNo, th.Status, th.Remarks
  from reservationtickethandling th
  join clientheader ch on ch.CompanyID = th.CompanyID and ch.ClientHeaderID = th.ClientHeaderID
  left join clientdetails cd on cd.CompanyID = ch.CompanyID and cd.ClientHeaderID = ch.ClientHeaderID and cd.ClientDetailID = 1
  left join resort r on r.CompanyID = cd.CompanyID and r.ResortID = cd.ResortID
  left join touroperator t on t.CompanyID = ch.CompanyID and t.TOID = ch.TOID
  left join flightschedules f on f.CompanyID = th.CompanyID and f.FlightSheduleID = th.DepFltID
  where th.ReservationID is null;

-- Resreports/ResReport reservations not invoiced: the reservations that no uncancelled accounts invoice carries.
create or replace view vwbookingnotinvoiced as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo
  from reservationheader rh
  where not exists (
    select 1
    from (select CompanyID, InvoiceID, ReservationID from accounts.resaccomodationrates
          union all select CompanyID, InvoiceID, ReservationID from accounts.restransferrates
          union all select CompanyID, InvoiceID, ReservationID from accounts.ressuprates
          union all select CompanyID, InvoiceID, ReservationID from accounts.resfacilityrates) x
    join accounts.resaccountsinvoice i on i.CompanyID = x.CompanyID and i.InvoiceID = x.InvoiceID
    where x.CompanyID = rh.CompanyID and x.ReservationID = rh.ReservationID and coalesce(i.Cancelled, 0) = 0);

-- Resreports/ResReport rooming list: one row per guest of each room line of a reservation.
create or replace view vwarrivals as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortID, r.Name as ResortName, rh.TOID, t.TOName, rh.ToReqNo,
         rh.ResortConfirmRefNo, rad.ResAccID, rc.RoomCategoryCode, rc.RoomCategoryDescription, rt.RoomTypeCode, rt.RoomDescription,
         mp.MealCode, rad.NoOfRooms, rad.NoOfAdults, rad.NoOfChild, rad.NoOfInfants, rad.ArrDate, rad.DepDate,
         rpd.PaxID, rpd.PaxName, rpd.RoomSlNo, c.CountryName, c.Nationality, af.ArrFltNo as ArrFlightNo, df.DepFltNo as DepFlightNo,
         rpd.PaxRemarks, rh.SpecialRequest, rh.ConfirmChk, rh.CancelledBit
  from reservationheader rh
  join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  left join reservationpaxdetails rpd on rpd.CompanyID = rad.CompanyID and rpd.ReservationID = rad.ReservationID and rpd.ResAccID = rad.ResAccID
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join roomcategory rc on rc.CompanyID = rad.CompanyID and rc.RoomCategoryID = rad.RoomCategoryID
  left join roomtype rt on rt.CompanyID = rad.CompanyID and rt.RoomTypeID = rad.RoomTypeID
  left join mealplans mp on mp.CompanyID = rad.CompanyID and mp.MealID = rad.MealPlanID
  left join country c on c.CompanyID = rpd.CompanyID and c.CountryID = rpd.CountryID
  left join flightschedules af on af.CompanyID = rpd.CompanyID and af.FlightSheduleID = rpd.ArrFlightNo
  left join flightschedules df on df.CompanyID = rpd.CompanyID and df.FlightSheduleID = rpd.DepFlightNo;

-- Resreports nationality-wise arrivals: one row per guest of the live (uncancelled) bookings, with the guest's country.
create or replace view vwarrivalforecastnationalitywise as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortID, r.Name as ResortName, rh.TOID, t.TOName,
         rad.ResAccID, rad.ArrDate, rad.DepDate, rpd.PaxID, rpd.PaxName, rpd.CountryID, c.CountryName, c.Nationality,
         rh.ConfirmChk, rh.CancelledBit
  from reservationheader rh
  join reservationaccomodationdetails rad on rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID
  join reservationpaxdetails rpd on rpd.CompanyID = rad.CompanyID and rpd.ReservationID = rad.ReservationID and rpd.ResAccID = rad.ResAccID
  left join country c on c.CompanyID = rpd.CompanyID and c.CountryID = rpd.CountryID
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  where coalesce(rh.CancelledBit, 0) = 0;

-- Resreports/ResReport T/O rate list: each rate sheet with the whole span of its periods (one row per sheet).
create or replace view vwratesheetperiod as
  select rh.CompanyID, rh.RateSheetID, rh.RateSheetCode, rh.RateSheetDesc, rh.TOID, rh.ResortID,
         min(rd.StartDate) as StartDate, max(rd.EndDate) as EndDate
  from ratesheetheader rh
  join ratesheetdetail rd on rd.CompanyID = rh.CompanyID and rd.RateSheetID = rh.RateSheetID
  group by rh.CompanyID, rh.RateSheetID, rh.RateSheetCode, rh.RateSheetDesc, rh.TOID, rh.ResortID;

-- Resreports report heading subreport (selected on the company alone): the company's name, address and logo.
create or replace view vwresheader as
  select CompanyID, CompanyName, CompanyAddress1, CompanyAddress2, CompanyAddress3, Email, CompanyLogo
  from company;

-- Resreports accounts and airport remarks of chosen reservations.
create or replace view vwresaccountsremarks as
  select rh.CompanyID, rh.ReservationID, rh.ReservationNo, rh.ResortID, r.Name as ResortName, rh.TOID, t.TOName, rpd.PaxName,
         (select min(rad.ArrDate) from reservationaccomodationdetails rad where rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID) as ArrDate,
         (select max(rad.DepDate) from reservationaccomodationdetails rad where rad.CompanyID = rh.CompanyID and rad.ReservationID = rh.ReservationID) as DepDate,
         rh.AccountsRemarks, rh.Airportremaks
  from reservationheader rh
  left join resort r on r.CompanyID = rh.CompanyID and r.ResortID = rh.ResortID
  left join touroperator t on t.CompanyID = rh.CompanyID and t.TOID = rh.TOID
  left join reservationpaxdetails rpd on rpd.CompanyID = rh.CompanyID and rpd.ReservationID = rh.ReservationID and rpd.PaxID = 1;
