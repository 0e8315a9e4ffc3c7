' Builds reservation numbers for the reservation details form from prefixes, tour operator codes
' and counters, each read from the database through objclscommRes.fnReturnRecordset and joined
' with slashes. GenereteReservationNo_TourCodeAddFormat joins the interface prefix, the tour
' operator code and that operator's next counter, then adds either a settings-driven sequence or
' the next number after the existing reservations. It also sets the shared ResLastNo and TourLast
' fields. Several routines set mReservation.GintInterfaceID before the prefix lookup, so the
' prefix depends on that value. Year suffixes come from dtmProductDateR, so it must be set before
' these functions are called.
Option Strict Off
Option Explicit On
#If Not CONFIG = "Debug" Then
Imports System.Runtime.InteropServices
#End If
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Imports Infragistics.Win.UltraWinGrid


Imports System.Data


Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form
    'edited in V 3.4.0
    'end of 3.4.0


    Private Function GenereteReservationNo_TourCodeAddFormat() As String
        ' These shared form fields are reset here and later set one past the counters used in the
        ' number.
        ResLastNo = 0
        TourLast = 0
        'Retreive Prefix
        Dim MyDR As SqlDataReader
        Dim LastId As String
        Dim PreFix As String
        'EDITED IN V 3.4.0
        MyDR = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = " & mReservation.GintInterfaceID)
        ' With no prefix row, PreFix stays Nothing, which concatenates as empty, so the number
        ' starts with the tour operator code.
        If Not MyDR.HasRows Then
            PreFix = Nothing
        Else
            PreFix = MyDR.GetValue(0).ToString()
        End If
        'END OF 3.4.0 
        'retrive tour operator code.
        MyDR = (objclscommRes.fnReturnRecordset("select tocode from Touroperator " & _
                                        "where companyid = " & GintCompanyID & " And  " & _
                                        " toid =" & cmbTOName.SelectedValue & ""))
        ' For example, prefix "PRE" and tocode "TOC" give "PRETOC/".
        PreFix = PreFix + MyDR("tocode") + "/"

        'Retreive Tour Operator MaxResNo
        MyDR = (objclscommRes.fnReturnRecordset("select isnull(maxResNo,0)maxResNo from Touroperator " & _
                                        "where companyid = " & GintCompanyID & " And  " & _
                                        " toid =" & cmbTOName.SelectedValue))
        ' A maxResNo of 41 gives LastId "42" and TourLast 43, and PreFix becomes "PRETOC/42/".
        LastId = CStr(Val(MyDR("maxResNo")) + 1)
        TourLast = Val(LastId) + 1
        PreFix = PreFix + LastId + "/"

        'EDITED IN V 3.4.0
        Dim MyDR1 As SqlDataReader
        Dim strSql As String
        Dim strRes, strField As String
        MyDR = (objclscommRes.fnReturnRecordset("select isnull(dateinResno,0) dateinResno from settings where  companyid  = " & GintCompanyID))
        ' This branches on whether a settings row exists for the company and its dateinResno
        ' value is set.
        If MyDR.HasRows = True AndAlso CBool(MyDR.GetValue(0)) Then
            ' nextresno 7 gives SubResNo "8" and ResLastNo 9, which is padded to four digits, so
            ' the result is "PRETOC/42/0009/yy".
            MyDR = (objclscommRes.fnReturnRecordset("select  isnull(nextresno,0)nextresno  from settings   WHERE   CompanyID = " & GintCompanyID))
            Dim SubResNo As String
            SubResNo = CStr(Val(MyDR.GetValue(0).ToString()) + 1)
            ResLastNo = Val(SubResNo) + 1
            strRes = PreFix & Format(Val(ResLastNo), "0000")
            strRes = strRes & "/" & Format(dtmProductDateR, "yy")

        Else
            ' This takes the highest numeric tail after PreFix among this company's numbers that
            ' start with it. Non-numeric tails are filtered out, and no match yields 0.
            strSql = "SELECT isnull(max(convert(int,right(ReservationNo,  len(ReservationNo)-" & Len(PreFix) & "))),0) FROM reservationheader  WHERE ReservationNo like '" & Trim(PreFix) & "%' and CompanyID = " & GintCompanyID & " and isnumeric(right(ReservationNo,len(ReservationNo)-" & Len(PreFix) & ")) = 1 "
            MyDR1 = objclscommRes.fnReturnRecordset(strSql)
            strField = MyDR1.GetValue(0)
            ' A result of 0 becomes 1, and any other value is incremented. A tail of 5 gives
            ' "PRETOC/42/6", with no padding or year in this branch.
            If strField = "0" Then
                strField = 1
            Else
                strField = CStr(Val(strField) + 1)
            End If
            strRes = PreFix & strField

        End If
        GenereteReservationNo_TourCodeAddFormat = strRes
        ' The number is also shown on lblRes.
        lblRes.Text = strRes
        ' END OF 3.4.0

    End Function

    Private Function generateReservationNo_New() As String


        Try


            ' Sets the interface id used for prefix lookups, then reads that interface's
            ' prefixneeded flag. Any exception is caught and ignored.
            mReservation.GintInterfaceID = 1505


            Dim MyDR As SqlDataReader
            MyDR = objclscommRes.fnReturnRecordset("select isnull(prefixneeded,0) as  prefixneeded from interfaces where  interfaceid = " & mReservation.GintInterfaceID)

        Catch ex As Exception

        End Try

    End Function

    Private Function genResNo() As String

        Try
            Dim PreFix As String
            Dim MaxResNo As String
            Dim strRes As String
            mReservation.GintInterfaceID = 1505


            Dim MyDR As SqlDataReader
            ' MaxResNo stays Nothing when the company has no settings row.
            MyDR = objclscommRes.fnReturnRecordset("SELECT MaxResNo FROM settings WHERE CompanyID = " & GintCompanyID)

            If MyDR.HasRows Then
                MaxResNo = MyDR("MaxResNo").ToString()
            End If


            MyDR = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = " & mReservation.GintInterfaceID)
            ' Only an existing prefix row is prepended. For example, "PRE" and "120" give
            ' "PRE120/yy". An exception makes the function return Nothing.
            If MyDR.HasRows Then
                PreFix = MyDR("Prefix").ToString()
                MaxResNo = PreFix & MaxResNo
            Else
                PreFix = ""
            End If

            strRes = MaxResNo
            strRes = strRes & "/" & Format(dtmProductDateR, "yy")
            genResNo = strRes

        Catch ex As Exception


        End Try
    End Function

    Private Function genResNo1() As String

        ' Any exception is passed on to the caller.
        Try
            Dim PreFix As String
            Dim strRes As String
            Dim MyDR As SqlDataReader
            mReservation.GintInterfaceID = 1505


            MyDR = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = " & mReservation.GintInterfaceID)

            ' Reading from a reader with no row throws, so this inner Try leaves PreFix as Nothing
            ' instead.
            Try
                PreFix = MyDR("Prefix").ToString()
            Catch ex As Exception
                PreFix = Nothing
            End Try


            Dim strSql, strField As String


            MyDR = (objclscommRes.fnReturnRecordset("select isnull(dateinResno,0) dateinResno from settings where  companyid  = " & GintCompanyID))
            ' When dateinResno is false, the sequence is scoped to numbers ending in the product
            ' year. Otherwise it follows the most recent reservation.
            If Not CBool(MyDR.GetValue(0)) Then

                Dim MyDR1 As SqlDataReader

                ' VB evaluates Len(PreFix) + 3 before the &, so the SQL length is len minus prefix
                ' length minus 3. For "PRE0012/yy", that is 10 - 6 = 4, and substring(…, 4, 4)
                ' gives "0012".
                strSql = "SELECT isnull(max(convert(int,substring(ReservationNo, " & Len(PreFix) + 1 & ", len(reservationno) -" & Len(PreFix) + 3 & "))),0) FROM reservationheader  WHERE ReservationNo like '" & Trim(PreFix) & "%/" & Format(dtmProductDateR, "yy") & "' and CompanyID = " & GintCompanyID & " and isnumeric(substring(ReservationNo, " & Len(PreFix) + 1 & ", len(reservationno) -" & Len(PreFix) + 3 & ")) = 1 "


                MyDR1 = objclscommRes.fnReturnRecordset(strSql)
                strField = MyDR1.GetValue(0)
                If strField = "0" Then
                    strField = 1
                Else
                    strField = CStr(Val(strField) + 1)
                End If
                ' A maximum of 12 gives "PRE0013".
                strRes = PreFix & Format(Val(strField), "0000")
            Else
                ' Takes the last seven characters of the company's highest reservationid. The
                ' regex keeps the digits just before a slash, so "0045/yy" gives 45, which becomes
                ' the unpadded "46".
                strSql = "select  TOP 1 right(ReservationNo,7) from reservationheader" & _
                        " where CompanyID=" & GintCompanyID & " order by reservationid desc "

                MyDR = objclscommRes.fnReturnRecordset(strSql)
                strField = Val(System.Text.RegularExpressions.Regex.Match(MyDR.GetValue(0).ToString(), "\d+(?=/)").Value)
                If strField = "0" Then
                    strField = 1
                Else
                    strField = CStr(Val(strField) + 1)
                End If
                strRes = PreFix & strField

            End If
            ' Both branches get the product year suffix, and the result is shown on lblRes.
            strRes = strRes & "/" & Format(dtmProductDateR, "yy")
            lblRes.Text = strRes
            genResNo1 = strRes

        Catch ex As Exception
            Throw


        End Try
    End Function
    Private Function generateReservationNo() As String

        Try
            Dim MaxResNo As String
            Dim strRes As String
            mReservation.GintInterfaceID = 1505


            Dim MyDR As SqlDataReader
            ' Uses settings MaxResNo as it stands, with no prefix or increment. With no row, the
            ' result is just "/yy". Exceptions are rethrown.
            MyDR = objclscommRes.fnReturnRecordset("SELECT MaxResNo FROM settings WHERE CompanyID = " & GintCompanyID)

            If MyDR.HasRows Then
                MaxResNo = MyDR("MaxResNo").ToString()
            End If

            strRes = MaxResNo
            strRes = strRes & "/" & Format(dtmProductDateR, "yy")
            generateReservationNo = strRes

        Catch ex As Exception
            Throw


        End Try
    End Function


End Class
