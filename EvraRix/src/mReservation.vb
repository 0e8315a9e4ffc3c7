' Holds shared module-level state (database helpers, company and user ids, form instances) and two
' lookups that go between a code and a name in a caller-named table. Each builds one SQL query,
' runs it through objcommres.fnReturnRecordset, takes column 0 of the returned reader, falls back
' to 0 or "" when there are no rows, and closes the reader.
Imports System.Data.SqlClient
Imports CommonModule

Module mReservation
    Public objfrmnorate As frmnorateres
    Public objcommres, objcommres1, objcommacc, objcommacc1 As New ClsCommonDB
    Public objclscommGen As New ClsCommonGen()
    Public gstrMsgBoxCaption As String
    Public objLog As New VelraLia.WriteEventLog
    Public strReservationType, straction, strRights As String
    Public GintCompanyID, GintUserID As Integer
    Public objfrmrateview As New FrmRateView
    Public strProjectCode As String
    Public GintInterfaceID As Integer
    Public dtmProductDateR As Date

    Public Function fnReturnCode(ByRef TableName As String, ByRef FieldName As String, ByRef FieldCode As String, ByVal FieldValue As String) As Int16
        'Returns the specified Codes from the Custom masters
        Dim strSQLQry As String
        Dim MyRs As SqlDataReader
        ' Quotes in the value are doubled, so O'Neil becomes O''Neil; table and column names go in
        ' as given.
        strSQLQry = "select " & FieldCode & " from " & TableName & " where " & FieldName & " = '" & Replace(FieldValue, "'", "''") & "'"
        MyRs = objcommres.fnReturnRecordset(strSQLQry)
        If MyRs.HasRows Then
            fnReturnCode = CType(MyRs.GetValue(0), Int16)
        Else
            ' No match returns 0, which callers cannot tell apart from a stored code of 0.
            fnReturnCode = 0
        End If
        MyRs.Close()
    End Function

    Public Function fnReturnName(ByRef TableName As String, ByRef FieldName As String, ByRef FieldCode As String, ByVal FieldValue As Int16) As String
        'Returns the specified Names from the Custom masters
        Dim strSQLQry As String
        Dim MyRs As SqlDataReader
        ' Str gives a leading space for non-negative numbers, so 5 becomes " 5", which SQL
        ' accepts.
        strSQLQry = "select " & FieldName & " from " & TableName & " where " & FieldCode & " = " & Str(FieldValue)
        MyRs = objcommres.fnReturnRecordset(strSQLQry)
        If MyRs.HasRows Then
            fnReturnName = CType(MyRs.GetValue(0), String)
        Else
            fnReturnName = ""
        End If
        MyRs.Close()
    End Function

End Module
