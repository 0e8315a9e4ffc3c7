' Keeps the passenger grid on the reservation details form in step with its master grid.
' Add_PaxDetails appends passenger rows cloned from an existing row, gives each the person type
' still short of the master row's counts, and tags it in column 12 with that master row's 1-based
' position. Delete_PaxDeatils removes a given number of rows carrying such a tag. Both act on the
' grids of objfrmReservationDetails1, and adding also queries the PersonType table for
' GintCompanyID.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Shared

Imports Infragistics.Win.UltraWinEditors

Imports IxdeVia.FfrmOptions

Imports Infragistics.Win.UltraWinToolbars
Imports VelraLia
Imports EmailClient.clsEmail

Imports Reservation

Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form

    'Add pax details based on master grid add details
    Private Sub Add_PaxDetails(ByVal addamt As Integer, ByVal AddPos As Integer, ByVal ids As Integer)

        ' addamt is how many rows to append. AddPos is the index of the pax row used as a template
        ' for the copied columns. ids is the 1-based master row position, also written to column
        ' 12 of each new row.
        Dim intadults As Integer
        Dim intchilds As Integer
        Dim strInfints As Integer
        Dim intRows As Integer
        Dim i As Integer
        Dim intAddDetails As Integer
        Dim reader As SqlDataReader
        Dim strPerson As String
        Dim IntPerson As Integer
        Dim intMasterRow As Integer
        Dim intNewRow As Integer

        ' The adult, child and infant type descriptions and IDs are fetched once per call. If the
        ' company has no row of a type, that pair stays at Nothing and 0.
        reader = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='A'")
        Dim strAdult As String
        Dim intAdult As Integer

        If reader.HasRows Then
            strAdult = reader.GetValue(0)
            intAdult = reader.GetValue(1)
        End If
        reader.Close()

        reader = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='C'")
        Dim strChild As String
        Dim intChild As Integer

        If reader.HasRows Then
            strChild = reader.GetValue(0)
            intChild = reader.GetValue(1)
        End If
        reader.Close()

        reader = objclscommRes.fnReturnRecordset("select PersonTypeDetails,PersonTypeID from  PersonType where  CompanyId=" & GintCompanyID & "  and Type='I'")
        Dim strInfant As String
        Dim intInfant As Integer
        If reader.HasRows Then
            strInfant = reader.GetValue(0)
            intInfant = reader.GetValue(1)
        End If
        reader.Close()


        For intAddDetails = 1 To addamt

            'intMasterRow is the master grid value where the link between pax and master row happens.
            intMasterRow = CType(objfrmReservationDetails1.ugMasterGrid.Rows.Item(ids - 1).Cells(0).Value, Integer)
            ' Columns 5, 6 and 7 of the master row hold the adult, child and infant counts. They
            ' are re-read on every pass, so each pass counts from scratch.
            intadults = CInt(Val(objfrmReservationDetails1.ugMasterGrid.Rows(ids - 1).Cells(5).Value))
            intchilds = CInt(Val(objfrmReservationDetails1.ugMasterGrid.Rows(ids - 1).Cells(6).Value))
            strInfints = CInt(Val(objfrmReservationDetails1.ugMasterGrid.Rows(ids - 1).Cells(7).Value))

            ' Each pax row tagged with ids has its type looked up and is subtracted from the
            ' matching count, leaving how many of each type are still missing. Rows added on
            ' earlier passes of this call carry the same tag, so they are counted too.
            For i = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                If objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells(12).Value = ids Then

                    reader = objclscommRes.fnReturnRecordset("select Type from  PersonType where  CompanyId=" & GintCompanyID & "  and  PersonTypeID=" & CInt(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells(20).Value))
                    Dim Strtype As String
                    Strtype = reader.GetValue(0)
                    reader.Close()

                    If Trim(Strtype) = "A" Then
                        intadults = intadults - 1
                    ElseIf Trim(Strtype) = "C" Then
                        intchilds = intchilds - 1
                    ElseIf Trim(Strtype) = "I" Then
                        strInfints = strInfints - 1
                    End If
                End If
            Next i

            ' Adults are filled first, then children, then infants. Example: the master row holds
            ' 2 adults and 1 child, one adult row exists, and addamt is 2. Pass one leaves adults
            ' at 1, so an adult row is added. Pass two leaves adults at 0 and children at 1, so a
            ' child row follows.
            If intadults <> 0 Then
                strPerson = strAdult
                IntPerson = intAdult
            ElseIf intchilds <> 0 Then
                strPerson = strChild
                IntPerson = intChild
            ElseIf strInfints <> 0 Then
                strPerson = strInfant
                IntPerson = intInfant
            End If


            ' This is read from the row at AddPos on the first pass only; later rows added in one
            ' call count up from it.
            If intAddDetails = 1 Then intRows = CInt(Val(objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(0).Text) + 1)

            ' AddNew appends to band 0, and the new row is taken to be the last entry in Rows.
            objfrmReservationDetails1.UgpaxDetails.DisplayLayout.Bands(0).AddNew()
            intNewRow = (objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1)

            ' Column 0 gets the running sequence number, columns 2 and 20 the chosen type's
            ' description and ID, and column 12 the master link. The other columns copy the
            ' template row's displayed Text rather than its Value.
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(0).Value = intRows
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(1).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(1).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(2).Value = strPerson
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(3).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(3).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(4).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(4).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(5).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(5).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(6).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(6).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(7).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(7).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(8).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(8).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(9).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(9).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(10).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(10).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(11).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(11).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(12).Value = ids
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(13).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(13).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(14).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(14).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(15).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(15).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(16).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(16).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(17).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(17).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(18).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(18).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(19).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(19).Text
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(20).Value = IntPerson
            objfrmReservationDetails1.UgpaxDetails.Rows(intNewRow).Cells(21).Value = objfrmReservationDetails1.UgpaxDetails.Rows(AddPos).Cells(21).Text
            intRows = CInt(Val(intRows) + 1)

        Next intAddDetails

    End Sub

    ''' <summary>
    ''' Deletes up to NoItem pax rows whose column 12 equals id, taking matches from the top first.
    ''' If fewer rows match, all of them go. A NoItem of 0 deletes nothing.
    ''' </summary>
    Private Sub Delete_PaxDeatils(ByVal id As Integer, ByVal NoItem As Integer)

        Try

            Dim intDelRow As Integer
            intDelRow = objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
            Dim pos As Integer = 0
            ' intDelRow counts the rows not yet examined since the last deletion, and pos is the
            ' row being examined. The loop ends when that count runs out.
            Do While intDelRow <> -1

                If (Val(objfrmReservationDetails1.UgpaxDetails.Rows(pos).Cells(12).Text) = id) And (NoItem > 0) Then
                    ' Delete(False) removes the row without a confirmation prompt. Later rows
                    ' shift up, so the scan restarts at row 0 with a fresh count. Example: tags
                    ' 1,2,1,1 with id 1 and NoItem 2 delete row 0, then the new row 1, leaving
                    ' tags 2,1.
                    objfrmReservationDetails1.UgpaxDetails.Rows(pos).Delete(False)
                    intDelRow = objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
                    NoItem = NoItem - 1
                    pos = 0
                Else
                    pos = pos + 1
                    intDelRow = intDelRow - 1
                End If
                If NoItem = 0 Then
                    Exit Do
                End If
            Loop

        Catch ex As Exception
            ' An exception stops any remaining deletions and is shown in an error message box.
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try

    End Sub

End Class
