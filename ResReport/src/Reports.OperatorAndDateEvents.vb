' Reacts to the tour operator choice on the reports form, and what it loads depends on the report
' key in strselectedKey. For the confirmation report, it lists each non-cancelled reservation of
' that operator arriving between dtpFrom and dtpTo. For the two rate reports, it fills cboFlight
' with the operator's rate sheets. While blnfirst is True, selection changes do nothing. The
' queries use the shared objclsres helper, the Sq and dr fields, and the company id in
' Gintcompanyid.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Object
Partial Public Class Reports
    Inherits System.Windows.Forms.Form

    Private Sub cboTouroperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTouroperator.SelectedIndexChanged
        ' A new, column-less table bound as DataSource is how cboFlight gets emptied of rate
        ' sheets.
        Dim emptyTable As New DataTable
        ' Clearing the selection raises this event with index -1. The lists for the current key
        ' are emptied, and returning here keeps an empty SelectedValue out of the queries below.
        If cboTouroperator.SelectedIndex = -1 Then
            ' While blnfirst is True, nothing is cleared here or loaded below.
            If Not blnfirst = True Then
                Select Case strselectedKey
                    Case "cToConfirm"
                        lstRoomcategory.Items.Clear()
                    Case "CTorate", "cToSpRate"
                        cboFlight.DataSource = emptyTable
                End Select
            End If
            Exit Sub
        End If
        If Not blnfirst = True Then
            Select Case strselectedKey
                Case "cToConfirm"
                    If cboTouroperator.SelectedIndex > -1 Then
                        lstRoomcategory.Items.Clear()
                        lstRoomcategory.Visible = True
                        lstRoomcategory.Enabled = True
                        ' Takes the first passenger (paxid = 1) of each accommodation line and
                        ' skips cancelled reservations. The arrival dates are formatted
                        ' yyyy/MM/dd, so the range is sent year-first whatever the user's locale
                        ' is. Every joined table is held to Gintcompanyid.
                        Sq = " select rpd.PaxName,rad.ArrDate,vw.noofrooms,vw.NoOfAdults ,  vw.NoOfChild, vw.NoOfInfants , rh.reservationid,rh.resortrequestbit,rh.Amend,  rh.reservationno,ResortCode " & _
                                " from reservationheader rh,reservationpaxdetails  rpd , ReservationAccomodationDetails rad , vwNofPax vw, Resort" & _
                                " Where  rh.reservationid=rad.reservationid and rh.companyid=rad.companyid and rpd.companyid = rad.companyid" & _
                                " And rpd.ReservationID = rad.ReservationID  And rpd.paxid = 1 and rpd.resaccid=rad.resaccid and  rh.companyid= " & Gintcompanyid & _
                                " And vw.companyid=rh.companyid and vw.reservationid=rh.reservationid " & _
                                " and  Rh.CancelledBit<>1  and resort.resortid=rh.resortid and resort.companyid= " & _
                                " rh.companyid and  rh.toid =" & cboTouroperator.SelectedValue & _
                                " and  rad.ArrDate between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "'" & _
                                " Order by rh.ReservationID"
                        ' The loop below takes the current row before it calls Read, so the first
                        ' row is used without a Read first, and Read returning False ends the
                        ' loop.
                        dr = objclsres.fnReturnRecordset(Sq)
                        If dr.HasRows Then
                            Do
                                ' The row text joins the values with " - ". For example,
                                ' reservation 1045 with 2 rooms at resort code AB shows as "1045 -
                                ' name - arrival - 2 Rms - AB".
                                lstitem = lstRoomcategory.Items.Add("" & dr.Item("reservationno") & " - " & dr.Item("paxname") & " - " & Format(dr.Item("arrdate"), "dd/MM/yyyy") & " - " & dr.Item("noofrooms") & " Rms - " & dr.Item("ResortCode"))
                                ' Val turns the reservation id into a number, which is kept as the
                                ' item's first subitem so the id stays with the row.
                                lstitem.SubItems.Add(Val(dr.Item("reservationid")))
                                If Not dr.Read Then Exit Do
                            Loop
                        End If
                    End If
                ' Regular operator rate sheets (tobit = 1, sprate = 0), narrowed to the selected
                ' resort only when cboresortname has a selection.
                Case "CTorate"
                    If cboTouroperator.SelectedIndex > -1 Then
                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                        Else
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=0 and toid=" & cboTouroperator.SelectedValue & "")
                        End If
                    Else
                        cboFlight.DataSource = emptyTable
                    End If
                ' Same as the regular case, but for special rate sheets (sprate = 1).
                Case "cToSpRate"
                    If cboTouroperator.SelectedIndex > -1 Then
                        If cboresortname.SelectedIndex > -1 Then
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and resortid =" & cboresortname.SelectedValue & " and toid=" & cboTouroperator.SelectedValue & "")
                        Else
                            objclsres.PopulateComboMultipleTable(cboFlight, " select DISTINCT ratesheetid,RateSheetCode from ratesheetheader where Companyid=" & Gintcompanyid & " and tobit = 1 and sprate=1 and toid=" & cboTouroperator.SelectedValue & "")
                        End If
                    Else
                        cboFlight.DataSource = emptyTable
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Groups the report keys into arrival and departure sets, then checks which of optTO,
    ''' optResort and optFlight is ticked, then whether both pickers hold the same value. None of
    ''' these branches contains a statement.
    ''' </summary>
    Private Sub arrivalforecastcaption()


        Select Case strselectedKey

            Case "cArrivalForecast", "cClientArrival", "cClientShdArrival"

                If optTO.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                ElseIf optResort.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                ElseIf optFlight.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                Else
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                End If

            Case "cDepartureForecast", "CClientDeparture", "CClientShdDeparture"

                If optTO.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If

                ElseIf optResort.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                ElseIf optFlight.Checked = True Then
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                Else
                    If dtpFrom.Value = dtpTo.Value Then
                    Else
                    End If
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Only the "Cvoucher" key is matched here, and that case contains no statements.
    ''' </summary>
    Private Sub dtpFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.TextChanged
        Select Case strselectedKey
            Case "Cvoucher"
        End Select
    End Sub
End Class
