Imports System.Data.SqlClient
Imports FiesMessageBox
''' <summary>
''' Gives a Windows Forms application one object for its database work: it runs SQL text through the
''' Mycon helper and puts the results into grids, list views and combo boxes, returns single values
''' or open readers, computes the next key as MAX+1, and runs inserts, updates and deletes either
''' directly or inside a transaction the caller supplies. The command, adapter and reader fields are
''' shared, and each call replaces them, so they always hold the objects of the latest call. The
''' second half writes an audit trail. LogActivity stores one header row per user action.
''' LogActivityDetail also stores which form controls changed value. That change capture lives in
''' the dsGetValue dataset and needs a fixed call order: Init builds the tables, GetOldValues
''' snapshots a form before editing, GetNewValues snapshots it afterwards, and LogActivityDetail
''' compares the two with Generate, saves the differences and calls Init again to reset.
''' </summary>
Public Class ClsCommonDB
    Dim i, ObjSql As Integer
    ''' <summary>
    ''' Result buffer for fnReturnField and TransactionfnReturnField. Both set it to an empty string
    ''' first, so a query with no rows never returns an earlier call's text.
    ''' </summary>
    Dim strReturn As String
    Public Server As String
    Public Database As String
    Public UserID As String
    Public Password As String
    ''' <summary>
    ''' Shared command object that each direct or transactional query method replaces.
    ''' LogActivityDetail and SaveDetailsToDataBase declare a local cmd that hides this field inside
    ''' those methods.
    ''' </summary>
    Dim cmd As SqlCommand
    ''' <summary>
    ''' Shared adapter that each grid, combo or DataTable fill replaces with a new one from
    ''' Mycon.createadapter.
    ''' </summary>
    Dim adpt As SqlDataAdapter
    Dim mysql As String
    ''' <summary>
    ''' Reader field that fnInsertListView, fnReturnRecordset, fnGetNextMaxNo,
    ''' TransactionfnGetNextMaxNo and TransactionfnReturnField each point at a new reader.
    ''' </summary>
    Dim dReader As SqlDataReader
    ''' <summary>
    ''' Used only by fnReturnField, so calling fnReturnField does not replace the reader reference
    ''' held in dReader.
    ''' </summary>
    Dim dReader1 As SqlDataReader
    Dim con As String
    ''' <summary>
    ''' Only openconnectiion assigns this field. It is a different object from Mycon.costring, which
    ''' is what ConString returns.
    ''' </summary>
    Dim costring As New SqlClient.SqlConnection
    ''' <summary>
    ''' Every SQL statement in this class is created through this object: createadapter for table
    ''' fills, createcommand for direct commands, and createcommandWithTransaction for commands that
    ''' must join a caller's transaction.
    ''' </summary>
    Dim Mycon As New databaseconnection
    ''' <summary>
    ''' Change-tracking workspace. It has no tables until Init adds OldValues, NewValues and
    ''' OutPutResult, and every audit-detail method reads or writes those tables by name.
    ''' </summary>
    Dim dsGetValue As New DataSet

    ''' <summary>
    ''' Builds a key=value connection string and passes it to Mycon. For example, server S1, user u,
    ''' database D and password p give "server=S1;uid=u;database=D;pwd=p". The values are joined
    ''' exactly as given, so each one must be free of semicolons to stay a single key.
    ''' </summary>
    Public Sub initializeConnection(ByVal Server As String, ByVal Database As String, ByVal UserID As String, ByVal Password As String)
        Mycon.initializeConnection("server=" & Server & ";uid=" & UserID & ";database=" & Database & ";pwd=" & Password & "")
    End Sub
    ''' <summary>
    ''' Replaces the costring field with a new SqlConnection built from the con field.
    ''' </summary>
    Private Sub openconnectiion()
        costring = New SqlConnection(con)
        If costring.State = ConnectionState.Open Then
            costring.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns the connection held by Mycon, not this class's own costring field.
    ''' </summary>
    Public Function ConString() As SqlClient.SqlConnection
        Return Mycon.costring
    End Function

    ''' <summary>
    ''' Fills a new DataTable from the query and binds it to the DataGrid, replacing the grid's
    ''' previous source. The grid's columns follow the query's select list.
    ''' </summary>
    Public Sub fnInsertDatagrid(ByVal Dtgrid As System.Windows.Forms.DataGrid, ByVal sql As String)
        Dim dt As DataTable
        dt = New DataTable
        adpt = Mycon.createadapter(sql)
        adpt.Fill(dt)
        Dtgrid.DataSource = dt
    End Sub
    ''' <summary>
    ''' Same behaviour as the DataGrid overload, for a DataGridView. Overload resolution picks the
    ''' version by the type of control passed in.
    ''' </summary>
    Public Sub fnInsertDatagrid(ByVal Dtgrid As System.Windows.Forms.DataGridView, ByVal sql As String)
        Dim dt As DataTable
        dt = New DataTable
        adpt = Mycon.createadapter(sql)
        adpt.Fill(dt)
        Dtgrid.DataSource = dt
    End Sub
    ''' <summary>
    ''' The argument parameter is the number of leading columns to show. Column 0 becomes the item
    ''' text and columns 1 to argument-1 become subitems, so argument 3 shows columns 0, 1 and 2.
    ''' With argument 1 or less, only the item text is added. The list is cleared first, so each
    ''' call replaces its contents. The finished reader stays in the shared dReader field.
    ''' </summary>
    Public Sub fnInsertListView(ByVal Lstview As System.Windows.Forms.ListView, ByVal sql As String, ByVal argument As Integer)
        Dim itm As System.Windows.Forms.ListViewItem
        Dim i As Integer
        Lstview.Items.Clear()
        cmd = Mycon.createcommand(sql)
        dReader = cmd.ExecuteReader()
        While dReader.Read = True
            itm = Lstview.Items.Add(dReader.GetValue(0))
            For i = 1 To argument - 1
                itm.SubItems.Add(dReader.GetValue(i))
            Next
        End While
    End Sub
    ''' <summary>
    ''' Builds "select TextField,ValueField from TableName", adding " where Criteria" when criteria
    ''' are given. For example, table Country, text CountryName, value CountryID and criteria
    ''' Active=1 give "select CountryName,CountryID from Country where Active=1". Criteria is raw
    ''' SQL placed after WHERE.
    ''' </summary>
    Public Sub PopulateCombo(ByVal ComboBoxName As System.Windows.Forms.ComboBox, ByVal TableName As String, ByVal TextField As String, ByVal ValueField As String, Optional ByVal Criteria As String = Nothing)
        Dim mySQL As String
        Dim Tables() As String
        Dim dt As DataTable
        mySQL = "select " & TextField & "," & ValueField & " from " & TableName
        ' VB's = treats Nothing and "" as equal, so an omitted Criteria and an empty one both
        ' leave the query without a WHERE clause.
        If Criteria = "" Or Criteria Is Nothing Then
            mySQL = mySQL
        Else
            mySQL = mySQL & " where " & Criteria
        End If
        Tables = New String() {TableName}
        dt = New DataTable
        Try
            adpt = Mycon.createadapter(mySQL)
            adpt.Fill(dt)
            ComboBoxName.DataSource = dt
            ' A filled column's Caption defaults to its column name, so the first select-list
            ' column is displayed and the second becomes SelectedValue.
            ComboBoxName.DisplayMember = dt.Columns(0).Caption
            ComboBoxName.ValueMember = dt.Columns(1).Caption
            ' Binding a table that has rows selects its first row. Setting index 0 back to -1
            ' leaves the combo showing no selection until the user picks one. An empty table
            ' already gives index -1 and is left unchanged.
            If ComboBoxName.SelectedIndex = 0 Then
                ComboBoxName.SelectedIndex = -1
            End If
        Catch ex As Exception
            ' Rethrows the original exception with its stack, so the caller sees the database or
            ' binding error unchanged.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The query may join several tables. Column order is the reverse of PopulateCombo: column 0 is
    ''' the value and column 1 is displayed. For example, "select ID, Name ..." shows Name, and
    ''' SelectedValue returns ID.
    ''' </summary>
    Public Sub PopulateComboMultipleTable(ByVal ComboBoxName As System.Windows.Forms.ComboBox, ByVal Query As String)
        Dim dt As DataTable
        dt = New DataTable
        Try
            adpt = Mycon.createadapter(Query)
            adpt.Fill(dt)
            ComboBoxName.DataSource = dt
            ComboBoxName.DisplayMember = dt.Columns(1).Caption
            ComboBoxName.ValueMember = dt.Columns(0).Caption
            If ComboBoxName.SelectedIndex = 0 Then
                ComboBoxName.SelectedIndex = -1
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Returns a reader that has already moved onto the first row when there is one. The caller
    ''' reads the current row's columns straight away and calls Read only to reach the second row.
    ''' When the query returns no rows, the reader is already exhausted. Closing the reader is left
    ''' to the caller, and the reference is also kept in the shared dReader field.
    ''' </summary>
    Public Function fnReturnRecordset(ByVal sql As String) As SqlDataReader
        cmd = Mycon.createcommand(sql)
        dReader = cmd.ExecuteReader()
        ' The Read call is kept for its effect of moving onto the first row. The If body is empty.
        If dReader.Read = True Then
        End If
        Return dReader
    End Function
    ''' <summary>
    ''' Returns the first column of the first row as text, or an empty string when there are no
    ''' rows. A NULL value also becomes an empty string, because DBNull.ToString returns one.
    ''' LogActivity and LogActivityDetail use this method to read the server time.
    ''' </summary>
    Public Function fnReturnField(ByVal sql As String) As String
        strReturn = ""
        cmd = Mycon.createcommand(sql)
        dReader1 = cmd.ExecuteReader()
        If dReader1.Read = True Then
            strReturn = dReader1.GetValue(0).ToString()
        End If
        Return strReturn.ToString()
    End Function
    ''' <summary>
    ''' Counts rows from the reader's current position and assumes the reader is already on a row,
    ''' as fnReturnRecordset and TransactionfnReturnRecordset leave it. With three rows and the
    ''' reader on row 1: count 1, Read moves to row 2 (count 2), Read moves to row 3 (count 3), then
    ''' Read returns False and the result is 3. The reader is consumed, so its rows can't be read
    ''' again afterwards.
    ''' </summary>
    Public Function fnReturnDataReaderCount(ByVal dr As SqlDataReader) As Integer
        Dim i As Integer
        i = 0
        ' A reader with no rows returns 0 without calling Read.
        If dr.HasRows Then
            Do
                i = i + 1
            Loop While dr.Read
        Else
            i = 0
        End If
        Return i
    End Function
    Public Function fnReturnDataTable(ByVal sql As String) As DataTable
        Dim dt As DataTable
        dt = New DataTable
        adpt = Mycon.createadapter(sql)
        adpt.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Computes the next key as MAX(field)+1 over the table, optionally filtered by Criteria. An
    ''' empty table, or one where the field is NULL in every row, makes MAX return NULL, and the
    ''' result is 1. A current maximum of 41 gives 42.
    ''' </summary>
    Public Function fnGetNextMaxNo(ByVal strTableName As String, ByVal fieldName As String, Optional ByVal Criteria As String = Nothing) As Integer
        Dim mystr As String
        ' In VB an empty string also equals Nothing, so passing "" queries the whole table with no
        ' WHERE clause.
        If Criteria = Nothing Then
            mystr = "select max(" & fieldName & ") as Maximum from " & strTableName
        Else
            mystr = "select max(" & fieldName & ") as Maximum from " & strTableName & " where " & Criteria
        End If

        cmd = Mycon.createcommand(mystr)
        dReader = cmd.ExecuteReader()

        ' A MAX query with no GROUP BY returns exactly one row, so Read succeeds. If it ever
        ' didn't, execution would fall through and return the Integer default of 0.
        If dReader.Read = True Then
            If dReader.IsDBNull(0) Then
                Return 1
            Else
                ' Val converts the numeric value through its text form to a Double. Adding 1 gives
                ' the next number, which is then returned as an Integer.
                Return Val(dReader.GetValue(0)) + 1
            End If
        End If

    End Function
    'Query Functions Starts Here
    Public Sub fnInsertRecordT(ByVal strQuery As String)
        ' Executes the statement text exactly as given, with no parameters. fnInsertRecord and
        ' fnUpdateSelectedRecord below run the same two steps, so all three behave the same.
        cmd = Mycon.createcommand(strQuery)
        cmd.ExecuteNonQuery()
    End Sub
    Public Sub fnInsertRecord(ByVal strQuery As String)
        cmd = Mycon.createcommand(strQuery)
        cmd.ExecuteNonQuery()
    End Sub
    Public Sub fnUpdateSelectedRecord(ByVal strQuery As String)
        cmd = Mycon.createcommand(strQuery)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Without Criteria, the statement has no WHERE clause and deletes every row of the table.
    ''' Because "" equals Nothing in VB, an empty Criteria does the same. Otherwise the text follows
    ''' WHERE verbatim, so table Orders with criteria ID=5 gives "Delete from   Orders where ID=5".
    ''' </summary>
    Public Sub fnDeleteSelectedRecord(ByVal strTableName As String, Optional ByVal Criteria As String = Nothing)
        Dim mySql As String
        If Criteria = Nothing Then
            mySql = "Delete from   " & strTableName & ""
        Else
            mySql = "Delete from   " & strTableName & " where " & Criteria
        End If
        cmd = Mycon.createcommand(mySql)
        cmd.ExecuteNonQuery()
    End Sub

    'Query Function Ends Here
    'Transaction Funtions starts here
    Public Function TransactionfnGetNextMaxNo(ByVal strTableName As String, ByVal fieldName As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection, Optional ByVal Criteria As String = Nothing) As Integer
        ' Uses the same MAX+1 rule as fnGetNextMaxNo, but the query runs on the caller's
        ' connection inside the caller's transaction. It therefore sees rows that this transaction
        ' has inserted but not yet committed.
        Dim mystr As String
        If Criteria = Nothing Then
            mystr = "select max(" & fieldName & ") as Maximum from " & strTableName
        Else

            mystr = "select max(" & fieldName & ") as Maximum from " & strTableName & " where " & Criteria
        End If
        cmd = Mycon.createcommandWithTransaction(mystr, transaction, Connection)
        dReader = cmd.ExecuteReader()
        ' When Read returns False, nothing is assigned to the function name and the result is the
        ' Integer default of 0.
        If dReader.Read = True Then
            If dReader.IsDBNull(0) Then
                TransactionfnGetNextMaxNo = 1
            Else
                TransactionfnGetNextMaxNo = Val(dReader.GetValue(0)) + 1
            End If
        End If
        ' Closes the reader before returning. A SqlConnection without multiple active result sets
        ' allows one open reader at a time, so the next command in the same transaction needs the
        ' reader closed.
        dReader.Close()
    End Function
    ''' <summary>
    ''' Transactional version of fnDeleteSelectedRecord, with the same rule: no Criteria, or an
    ''' empty one, deletes every row of the table.
    ''' </summary>
    Public Sub TransactionfnDeleteSelectedRecord(ByVal strTableName As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection, Optional ByVal Criteria As String = Nothing)
        Dim mySql As String
        If Criteria = Nothing Then
            mySql = "Delete from   " & strTableName & ""
        Else
            mySql = "Delete from   " & strTableName & " where " & Criteria
        End If
        cmd = Mycon.createcommandWithTransaction(mySql, transaction, Connection)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Runs the statement inside the given transaction. Commit and rollback stay with the caller;
    ''' nothing in this class ends a transaction.
    ''' </summary>
    Public Sub TransactionfnUpdateSelectedRecord(ByVal strQuery As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection)
        cmd = Mycon.createcommandWithTransaction(strQuery, transaction, Connection)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Insert counterpart of TransactionfnUpdateSelectedRecord. The statement is executed as given,
    ''' within the caller's transaction.
    ''' </summary>
    Public Sub TransactionfnInsertRecord(ByVal strQuery As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection)
        cmd = Mycon.createcommandWithTransaction(strQuery, transaction, Connection)
        cmd.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Returns the first column of the first row as text, or an empty string when there are no
    ''' rows. The reader is closed before returning so that later commands in the same transaction
    ''' can run.
    ''' </summary>
    Public Function TransactionfnReturnField(ByVal sql As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection) As String
        strReturn = ""
        cmd = Mycon.createcommandWithTransaction(sql, transaction, Connection)

        dReader = cmd.ExecuteReader()
        If dReader.Read = True Then
            ' The value is assigned straight to the String field, so it goes through VB's implicit
            ' conversion rather than the ToString call that fnReturnField uses.
            strReturn = dReader.GetValue(0)
        End If
        dReader.Close()
        Return strReturn.ToString()
    End Function

    ''' <summary>
    ''' Returns a reader already on its first row, like fnReturnRecordset, but enlisted in the given
    ''' transaction. The caller must close it before running another command on that connection;
    ''' TransactionfnReturnField and TransactionfnGetNextMaxNo close their own readers. A local
    ''' variable holds the reader, so the shared dReader field is not changed.
    ''' </summary>
    Public Function TransactionfnReturnRecordset(ByVal sql As String, ByVal transaction As SqlTransaction, ByVal Connection As SqlConnection) As SqlDataReader
        cmd = Mycon.createcommandWithTransaction(sql, transaction, Connection)
        Dim RecordSet As SqlDataReader
        RecordSet = cmd.ExecuteReader
        If RecordSet.Read = True Then
        End If
        Return RecordSet
    End Function

    ''' <summary>
    ''' Displays column 0 and sets no ValueMember. SelectedValue therefore returns the bound row
    ''' object instead of a column value.
    ''' </summary>
    Public Sub PopulateComboMultipleTableWithDisMem(ByVal ComboBoxName As System.Windows.Forms.ComboBox, ByVal Query As String)
        Dim dt As DataTable
        dt = New DataTable
        Try
            adpt = Mycon.createadapter(Query)
            adpt.Fill(dt)
            ComboBoxName.DataSource = dt
            ComboBoxName.DisplayMember = dt.Columns(0).Caption
            If ComboBoxName.SelectedIndex = 0 Then
                ComboBoxName.SelectedIndex = -1
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region " LOG USER ACTIVITIES "

    ''' <summary>
    ''' LogActivity and LogActivityDetail store the text from GetActivityName, not these numbers.
    ''' Several members exist under near-duplicate names, so the text chosen for each member is what
    ''' the log rows contain.
    ''' </summary>
    Public Enum Activity
        New_Click = 0
        Edit_Click = 1
        Delete_Click = 2
        Close_Click = 3
        Duplicate = 4
        Preview = 5
        ReInstate = 6
        Cancelled = 7
        Searched = 8
        Generate_Request = 9
        Print = 10
        Send_Mail = 11
        View = 12
        TO_Confirm = 13
        Resort_Request = 14
        Ok = 15
        Add = 16
        Save = 17
        Generate_Resort_Request = 18
        Resort_Confirmation = 19
        Generate_Confirm_TO = 20
        Mark_As_Processed = 21
        Full_View = 22
        Show = 23
        Login = 24
        Find = 25
        Clear = 26
        EMail = 27
        History = 28
        Remark = 29
        Previous = 30
        Nextt = 31
        Generate_Voucher = 32
        Custom = 33
        ActivateReportPreview = 34
        ActivityApplication = 35
        ActivityCancel = 36
        ActivityChangePwd = 37
        ActivityExited = 38
        ActivityOK = 39
        act_Close = 40
        AddAmend = 41
        Added_Amended = 42
        ADD_FACILITIES = 43
        Btn_Close = 44
        Btn_Print = 45
        Cancel = 46
        Canceled = 47
        CancelLogin = 48
        cCancel = 49
        Clicked_Cancel_Button = 50
        Clicked_OK_Button = 51
        Click_Clear = 52
        Click_Close = 53
        Click_Find = 54
        Click_View = 55
        cLogOff = 56
        Close = 57
        Closed = 58
        ClosedReinstate = 59
        ClosedWindow = 60
        CloseForm = 61
        CloseWindow = 62
        Close_Form = 63
        cmdClose_Click = 64
        cmdFullScreen_Click = 65
        COPY = 66
        Create = 67
        Created = 68
        Delete = 69
        Deleted = 70
        DeleteRecord = 71
        DirectExit = 72
        eDeActivated = 73
        EDIT = 74
        EditData = 75
        Edited = 76
        Editedrecord = 77
        EditRecord = 78
        eExited = 79
        eGenerateConfirmationforTO = 80
        eGenerateVoucher = 81
        emailsend = 82
        emailview = 83
        eResetted = 84
        eResortConfirmationRequestGenerationviaGrid = 85
        eSearch = 86
        Exit1 = 87
        FaxEmailPrint = 88
        fClose = 89
        FormClose = 90
        FormClosing = 91
        Generate = 92
        getPrint = 93
        getUpdate = 94
        getValidate = 95
        InApplication = 96
        Insert = 97
        InsertRecord = 98
        LogOff = 99
        Marked_as_Processed = 100
        Modi = 101
        Modified = 102
        Modify = 103
        Mofidy = 104
        NAVIGA = 105
        NewRecord = 106
        New_ = 107
        None = 108
        OpenCancel = 109
        opened = 110
        Opening = 111
        PRINTING = 112
        ReInstante = 113
        Report = 114
        RoomStatuspopulated = 115
        Saved = 116
        SavedRecord = 117
        Search = 118
        SendEMail = 119
        SendMail = 120
        ShowForm = 121
        Terminate = 122
        TOCONFIRMATION = 123
        Txt_Entry = 124
        Update = 125
        Updated = 126
        UserAdded = 127
        UserClosed = 128
        UserDeleted = 129
        UserEdited = 130
        ViewClosed = 131
        Viewed = 132
        ViewOnely = 133
        ViewRate = 134
        ViewReports = 135
        ViewReservation = 136
        VOUCHERS = 137
        ldClose = 138
        ldDetailEdit = 139
        Redo = 140
    End Enum


    ''' <summary>
    ''' Maps each activity to the text written into the log. Earlier members get readable text, such
    ''' as Full_View giving "Full View", ReInstate giving "Re-Instate" and Nextt giving "Next". From
    ''' ActivateReportPreview on, each case returns its own member name. Some members share text:
    ''' Close_Click and Close both give "Close", and Delete_Click and Delete both give "Delete". Any
    ''' value cast to Activity that matches no case returns "None".
    ''' </summary>
    Private Function GetActivityName(ByVal Activity As Activity) As String
        Select Case Activity
            Case ClsCommonDB.Activity.New_Click
                Return "New"
            Case ClsCommonDB.Activity.Edit_Click
                Return "Edit"
            Case ClsCommonDB.Activity.Delete_Click
                Return "Delete"
            Case ClsCommonDB.Activity.Close_Click
                Return "Close"
            Case ClsCommonDB.Activity.Duplicate
                Return "Duplicate"
            Case ClsCommonDB.Activity.Preview
                Return "Preview"
            Case ClsCommonDB.Activity.Cancelled
                Return "Cancelled"
            Case ClsCommonDB.Activity.Full_View
                Return "Full View"
            Case ClsCommonDB.Activity.Mark_As_Processed
                Return "Mark As Processed"
            Case ClsCommonDB.Activity.Resort_Request
                Return "Resort Request"
            Case ClsCommonDB.Activity.ReInstate
                Return "Re-Instate"
            Case ClsCommonDB.Activity.Searched
                Return "Searched"
            Case ClsCommonDB.Activity.TO_Confirm
                Return "To Confirm"
            Case ClsCommonDB.Activity.View
                Return "View"
            Case ClsCommonDB.Activity.Generate_Request
                Return "Generate Request"
            Case ClsCommonDB.Activity.Print
                Return "Print"
            Case ClsCommonDB.Activity.Send_Mail
                Return "Send Mail"
            Case ClsCommonDB.Activity.Ok
                Return "Ok"
            Case ClsCommonDB.Activity.Add
                Return "Add"
            Case ClsCommonDB.Activity.Save
                Return "Save"
            Case ClsCommonDB.Activity.Generate_Resort_Request
                Return "Generate Resort Request"
            Case ClsCommonDB.Activity.Resort_Confirmation
                Return "Resort Confirmation"
            Case ClsCommonDB.Activity.Generate_Confirm_TO
                Return "Generate Confirm TO"
            Case ClsCommonDB.Activity.Show
                Return "Show"
            Case ClsCommonDB.Activity.Login
                Return "Login"
            Case ClsCommonDB.Activity.Clear
                Return "Clear"
            Case ClsCommonDB.Activity.EMail
                Return "EMail"
            Case ClsCommonDB.Activity.History
                Return "History"
            Case ClsCommonDB.Activity.Custom
                Return "Custom"
            Case ClsCommonDB.Activity.Find
                Return "Find"
            Case ClsCommonDB.Activity.Remark
                Return "Remark"
            Case ClsCommonDB.Activity.Previous
                Return "Previous"
            Case ClsCommonDB.Activity.Nextt
                Return "Next"
            Case ClsCommonDB.Activity.Generate_Voucher
                Return "Generate Voucher"
            Case ClsCommonDB.Activity.ActivateReportPreview
                Return "ActivateReportPreview"
            Case ClsCommonDB.Activity.ActivityApplication
                Return "ActivityApplication"
            Case ClsCommonDB.Activity.ActivityCancel
                Return "ActivityCancel"
            Case ClsCommonDB.Activity.ActivityChangePwd
                Return "ActivityChangePwd"
            Case ClsCommonDB.Activity.ActivityExited
                Return "ActivityExited"
            Case ClsCommonDB.Activity.ActivityOK
                Return "ActivityOK"
            Case ClsCommonDB.Activity.act_Close
                Return "act_Close"
            Case ClsCommonDB.Activity.AddAmend
                Return "AddAmend"
            Case ClsCommonDB.Activity.Added_Amended
                Return "Added_Amended"
            Case ClsCommonDB.Activity.ADD_FACILITIES
                Return "ADD_FACILITIES"
            Case ClsCommonDB.Activity.Btn_Close
                Return "Btn_Close"
            Case ClsCommonDB.Activity.Btn_Print
                Return "Btn_Print"
            Case ClsCommonDB.Activity.Cancel
                Return "Cancel"
            Case ClsCommonDB.Activity.Canceled
                Return "Canceled"
            Case ClsCommonDB.Activity.CancelLogin
                Return "CancelLogin"
            Case ClsCommonDB.Activity.cCancel
                Return "cCancel"
            Case ClsCommonDB.Activity.Clicked_Cancel_Button
                Return "Clicked_Cancel_Button"
            Case ClsCommonDB.Activity.Clicked_OK_Button
                Return "Clicked_OK_Button"
            Case ClsCommonDB.Activity.Click_Clear
                Return "Click_Clear"
            Case ClsCommonDB.Activity.Click_Close
                Return "Click_Close"
            Case ClsCommonDB.Activity.Click_Find
                Return "Click_Find"
            Case ClsCommonDB.Activity.Click_View
                Return "Click_View"
            Case ClsCommonDB.Activity.cLogOff
                Return "cLogOff"
            Case ClsCommonDB.Activity.Close
                Return "Close"
            Case ClsCommonDB.Activity.Closed
                Return "Closed"
            Case ClsCommonDB.Activity.ClosedReinstate
                Return "ClosedReinstate"
            Case ClsCommonDB.Activity.ClosedWindow
                Return "ClosedWindow"
            Case ClsCommonDB.Activity.CloseForm
                Return "CloseForm"
            Case ClsCommonDB.Activity.CloseWindow
                Return "CloseWindow"
            Case ClsCommonDB.Activity.Close_Form
                Return "Close_Form"
            Case ClsCommonDB.Activity.cmdClose_Click
                Return "cmdClose_Click"
            Case ClsCommonDB.Activity.cmdFullScreen_Click
                Return "cmdFullScreen_Click"
            Case ClsCommonDB.Activity.COPY
                Return "COPY"
            Case ClsCommonDB.Activity.Create
                Return "Create"
            Case ClsCommonDB.Activity.Created
                Return "Created"
            Case ClsCommonDB.Activity.Delete
                Return "Delete"
            Case ClsCommonDB.Activity.Deleted
                Return "Deleted"
            Case ClsCommonDB.Activity.DeleteRecord
                Return "DeleteRecord"
            Case ClsCommonDB.Activity.DirectExit
                Return "DirectExit"
            Case ClsCommonDB.Activity.eDeActivated
                Return "eDeActivated"
            Case ClsCommonDB.Activity.EDIT
                Return "EDIT"
            Case ClsCommonDB.Activity.EditData
                Return "EditData"
            Case ClsCommonDB.Activity.Edited
                Return "Edited"
            Case ClsCommonDB.Activity.Editedrecord
                Return "Editedrecord"
            Case ClsCommonDB.Activity.EditRecord
                Return "EditRecord"
            Case ClsCommonDB.Activity.eExited
                Return "eExited"
            Case ClsCommonDB.Activity.eGenerateConfirmationforTO
                Return "eGenerateConfirmationforTO"
            Case ClsCommonDB.Activity.eGenerateVoucher
                Return "eGenerateVoucher"
            Case ClsCommonDB.Activity.emailsend
                Return "emailsend"
            Case ClsCommonDB.Activity.emailview
                Return "emailview"
            Case ClsCommonDB.Activity.eResetted
                Return "eResetted"
            Case ClsCommonDB.Activity.eResortConfirmationRequestGenerationviaGrid
                Return "eResortConfirmationRequestGenerationviaGrid"
            Case ClsCommonDB.Activity.eSearch
                Return "eSearch"
            Case ClsCommonDB.Activity.Exit1
                Return "Exit1"
            Case ClsCommonDB.Activity.Redo
                Return "Redo"
            Case ClsCommonDB.Activity.FaxEmailPrint
                Return "FaxEmailPrint"
            Case ClsCommonDB.Activity.fClose
                Return "fClose"
            Case ClsCommonDB.Activity.FormClose
                Return "FormClose"
            Case ClsCommonDB.Activity.FormClosing
                Return "FormClosing"
            Case ClsCommonDB.Activity.Generate
                Return "Generate"
            Case ClsCommonDB.Activity.getPrint
                Return "getPrint"
            Case ClsCommonDB.Activity.getUpdate
                Return "getUpdate"
            Case ClsCommonDB.Activity.getValidate
                Return "getValidate"
            Case ClsCommonDB.Activity.InApplication
                Return "InApplication"
            Case ClsCommonDB.Activity.Insert
                Return "Insert"
            Case ClsCommonDB.Activity.InsertRecord
                Return "InsertRecord"
            Case ClsCommonDB.Activity.LogOff
                Return "LogOff"
            Case ClsCommonDB.Activity.Marked_as_Processed
                Return "Marked_as_Processed"
            Case ClsCommonDB.Activity.Modi
                Return "Modi"
            Case ClsCommonDB.Activity.Modified
                Return "Modified"
            Case ClsCommonDB.Activity.Modify
                Return "Modify"
            Case ClsCommonDB.Activity.Mofidy
                Return "Mofidy"
            Case ClsCommonDB.Activity.NAVIGA
                Return "NAVIGA"
            Case ClsCommonDB.Activity.NewRecord
                Return "NewRecord"
            Case ClsCommonDB.Activity.New_
                Return "New_"
            Case ClsCommonDB.Activity.None
                Return "None"
            Case ClsCommonDB.Activity.OpenCancel
                Return "OpenCancel"
            Case ClsCommonDB.Activity.opened
                Return "opened"
            Case ClsCommonDB.Activity.Opening
                Return "Opening"
            Case ClsCommonDB.Activity.PRINTING
                Return "PRINTING"
            Case ClsCommonDB.Activity.ReInstante
                Return "ReInstante"
            Case ClsCommonDB.Activity.Report
                Return "Report"
            Case ClsCommonDB.Activity.RoomStatuspopulated
                Return "RoomStatuspopulated"
            Case ClsCommonDB.Activity.Saved
                Return "Saved"
            Case ClsCommonDB.Activity.SavedRecord
                Return "SavedRecord"
            Case ClsCommonDB.Activity.Search
                Return "Search"
            Case ClsCommonDB.Activity.SendEMail
                Return "SendEMail"
            Case ClsCommonDB.Activity.SendMail
                Return "SendMail"
            Case ClsCommonDB.Activity.ShowForm
                Return "ShowForm"
            Case ClsCommonDB.Activity.Terminate
                Return "Terminate"
            Case ClsCommonDB.Activity.TOCONFIRMATION
                Return "TOCONFIRMATION"
            Case ClsCommonDB.Activity.Txt_Entry
                Return "Txt_Entry"
            Case ClsCommonDB.Activity.Update
                Return "Update"
            Case ClsCommonDB.Activity.Updated
                Return "Updated"
            Case ClsCommonDB.Activity.UserAdded
                Return "UserAdded"
            Case ClsCommonDB.Activity.UserClosed
                Return "UserClosed"
            Case ClsCommonDB.Activity.UserDeleted
                Return "UserDeleted"
            Case ClsCommonDB.Activity.UserEdited
                Return "UserEdited"
            Case ClsCommonDB.Activity.ViewClosed
                Return "ViewClosed"
            Case ClsCommonDB.Activity.Viewed
                Return "Viewed"
            Case ClsCommonDB.Activity.ViewOnely
                Return "ViewOnely"
            Case ClsCommonDB.Activity.ViewRate
                Return "ViewRate"
            Case ClsCommonDB.Activity.ViewReports
                Return "ViewReports"
            Case ClsCommonDB.Activity.ViewReservation
                Return "ViewReservation"
            Case ClsCommonDB.Activity.VOUCHERS
                Return "VOUCHERS"
            Case ClsCommonDB.Activity.ldClose
                Return "ldClose"
            Case ClsCommonDB.Activity.ldDetailEdit
                Return "ldDetailEdit"
            Case Else
                Return "None"
        End Select
    End Function

    ''' <summary>
    ''' Writes one UserActivityHeader row. It reads the server time, computes the next ActivityID as
    ''' MAX+1, then inserts. The VALUES list has no column names, so its twelve values are
    ''' positional and must follow the table's column order. Any failure is shown in a message box
    ''' and not rethrown, so the caller carries on whether or not the row was written.
    ''' </summary>
    Public Sub LogActivity(ByVal CompanyID As Integer, ByVal UserID As Integer, ByVal InterfaceID As Integer, ByVal Activity As Activity, ByVal frmCurrForm As System.Windows.Forms.Form, Optional ByVal TransactionNumber As String = "None", Optional ByVal Remarks As String = "None")
        Try
            Dim CurrentDateTime As DateTime
            Dim mystr As String
            ' Takes the time from the database server's clock, so rows written from different
            ' workstations share one clock. The value reaches this method as text from
            ' fnReturnField, and CDate parses it back using the current culture.
            mystr = fnReturnField("Select  CURRENT_TIMESTAMP")
            CurrentDateTime = CDate(mystr)
            ' The ActivityID is computed while the statement text is built. Numeric IDs are joined
            ' into the text, while the form name, activity text and the other strings go in as
            ' parameters. The mode column is the literal 'None'.
            cmd = Mycon.createcommand("Insert InTo UserActivityHeader Values(" & fnGetNextMaxNo("UserActivityHeader", "ActivityID", Nothing) & "," & CompanyID & "," & InterfaceID & ",@FormName," & UserID & ",'None',@ActivityName, @ActivityTime,@TransactionNumber,@ComputerName,@WindowsUser,@Remarks)")
            cmd.Parameters.AddWithValue("@FormName", frmCurrForm.Name.ToString())
            cmd.Parameters.AddWithValue("@ActivityName", GetActivityName(Activity))
            ' The time is passed as text in the "yyyy/MM/dd HH:mm:ss" format, 24-hour clock, so
            ' five minutes and nine seconds past two in the afternoon ends in "14:05:09".
            cmd.Parameters.AddWithValue("@ActivityTime", Format(CurrentDateTime, "yyyy/MM/dd HH:mm:ss"))
            ' The optional default "None" applies only when the argument is omitted. This If turns
            ' an explicit Nothing into an empty string so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@TransactionNumber", If(TransactionNumber, ""))
            ' Environ reads the COMPUTERNAME and USERNAME environment variables of the running
            ' process. A variable that is not set gives an empty string.
            cmd.Parameters.AddWithValue("@ComputerName", Environ("ComputerName"))
            cmd.Parameters.AddWithValue("@WindowsUser", Environ("UserName"))
            cmd.Parameters.AddWithValue("@Remarks", If(Remarks, ""))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: LogActivity() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub
#End Region

#Region " LOG USER ACTIVTIES META DATA "

    ''' <summary>
    ''' Writes the same header row as LogActivity, with a caller-supplied Mode, then one detail row
    ''' per changed control. On the same instance, Init, GetOldValues and GetNewValues must have run
    ''' in that order beforehand, because this method reads the tables they fill.
    ''' </summary>
    Public Sub LogActivityDetail(ByVal CompanyID As Integer, ByVal UserID As Integer, ByVal InterfaceID As Integer, ByVal Activity As Activity, ByVal frmCurrForm As System.Windows.Forms.Form, Optional ByVal Mode As String = "None", Optional ByVal TransactionNumber As String = "None", Optional ByVal Remarks As String = "None")
        Try
            'LogUserActivity Headers
            Dim cmd As New SqlCommand
            Dim CurrentDateTime As DateTime
            Dim mystr As String
            Dim ReturnDateTime As String
            mystr = fnReturnField("Select  CURRENT_TIMESTAMP")
            CurrentDateTime = CDate(mystr)
            Dim ActivityID As Integer
            ' The key is taken once and used for both the header and every detail row, so the
            ' detail rows point at this header.
            ActivityID = fnGetNextMaxNo("UserActivityHeader", "ActivityID", Nothing)
            ReturnDateTime = fnReturnField("Select CreatedDay From UserHeader Where CompanyID=" & CompanyID & " And UserID=" & UserID)
            If ReturnDateTime <> "" Then
                ReturnDateTime = Format(CDate(ReturnDateTime), "dd/MM,yyyy")
            End If
            'Add Header master Values
            cmd = Mycon.createcommand("Insert InTo UserActivityHeader Values(" & ActivityID & "," & CompanyID & "," & InterfaceID & ",@FormName," & UserID & ",@Mode,@ActivityName, @ActivityTime,@TransactionNumber,@ComputerName,@WindowsUser,@Remarks)")
            cmd.Parameters.AddWithValue("@FormName", frmCurrForm.Name.ToString())
            cmd.Parameters.AddWithValue("@Mode", Mode.ToString())
            cmd.Parameters.AddWithValue("@ActivityName", GetActivityName(Activity))
            cmd.Parameters.AddWithValue("@ActivityTime", Format(CurrentDateTime, "yyyy/MM/dd HH:mm:ss"))
            cmd.Parameters.AddWithValue("@TransactionNumber", If(TransactionNumber, ""))
            cmd.Parameters.AddWithValue("@ComputerName", Environ("ComputerName"))
            cmd.Parameters.AddWithValue("@WindowsUser", Environ("UserName"))
            cmd.Parameters.AddWithValue("@Remarks", If(Remarks, ""))
            ' The header is inserted before Generate and SaveDetailsToDataBase run. If the insert
            ' throws, the Catch skips both calls, so no detail rows are written and the captured
            ' tables keep their rows until Init runs again.
            cmd.ExecuteNonQuery()
            'Generate() Method
            Generate()
            'Save Details to the Table
            SaveDetailsToDataBase(dsGetValue.Tables("OutPutResult"), ActivityID, CompanyID)

        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: LogActivityDetail() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first and adds one OldValues row per supported control, holding
    ''' its short type name, its Name and its value as text. Each value is also copied into the
    ''' control's Tag, replacing whatever the form kept there. Init must have run first. Otherwise
    ''' the OldValues table does not exist, the first Add throws, the error is shown, and the walk
    ''' stops.
    ''' </summary>
    Public Sub GetOldValues(ByVal parentCtr As Control)
        Try
            Dim ctrl As Control

            For Each ctrl In parentCtr.Controls
                If TypeOf ctrl Is TextBox Then
                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("OldValues").Rows.Add()
                    ' Keeps the text after the last dot of the full type name, so
                    ' System.Windows.Forms.TextBox is stored as "TextBox". A derived control is
                    ' stored under its own class name.
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = ctrl.Text

                ElseIf TypeOf ctrl Is CheckBox Then

                    Dim chkTmp As CheckBox = CType(ctrl, CheckBox)
                    ' Checked is a Boolean, but Init creates the column as a String, so the row
                    ' stores "True" or "False".
                    chkTmp.Tag = chkTmp.Checked

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = chkTmp.GetType.ToString.Substring(chkTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = chkTmp.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = chkTmp.Checked

                ElseIf TypeOf ctrl Is RadioButton Then

                    Dim rdoTmp As RadioButton = CType(ctrl, RadioButton)
                    rdoTmp.Tag = rdoTmp.Checked

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = rdoTmp.GetType.ToString.Substring(rdoTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = rdoTmp.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = rdoTmp.Checked

                ElseIf TypeOf ctrl Is ComboBox Then

                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = ctrl.Text

                ElseIf TypeOf ctrl Is ListView Then

                ElseIf TypeOf ctrl Is DateTimePicker Then

                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = ctrl.Text

                ElseIf TypeOf ctrl Is Infragistics.Win.UltraWinGrid.UltraGrid Then
                    ' The grid is serialised column by column: for each column, its name and "#",
                    ' each row's cell followed by ",", then "$". For example, columns Code and Qty
                    ' with two rows give "Code#A,B,$Qty#1,2,$". Only the first band is read.
                    Dim ugTmp As New Infragistics.Win.UltraWinGrid.UltraGrid
                    Dim strUG As String = ""
                    ugTmp = CType(ctrl, Infragistics.Win.UltraWinGrid.UltraGrid)

                    ' A grid with no rows adds no OldValues row. If a grid gains its first rows
                    ' between the two snapshots, the two tables differ in row count, and Generate
                    ' takes its copy-everything branch.
                    If ugTmp.Rows.Count > 0 Then
                        For iCol As Integer = 0 To ugTmp.DisplayLayout.Bands(0).Columns.Count - 1
                            strUG = strUG & ugTmp.DisplayLayout.Bands(0).Columns(iCol).ToString & "#"
                            For iRow As Integer = 0 To ugTmp.DisplayLayout.Rows.Count - 1
                                strUG = strUG & ugTmp.DisplayLayout.Rows(iRow).Cells(iCol).Value & ","
                            Next
                            strUG = strUG & "$"
                        Next

                        dsGetValue.Tables("OldValues").Rows.Add()
                        dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = ugTmp.GetType.ToString.Substring(ugTmp.GetType.ToString.LastIndexOf(".") + 1)
                        dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = ugTmp.Name
                        dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = strUG
                    End If

                ElseIf TypeOf ctrl Is TabControl Then

                    ' Records only the page names, joined with "#". Pages tabMain and tabNotes
                    ' give "tabMain#tabNotes#", so only adding, removing or renaming pages shows
                    ' as a change; switching the selected page does not.
                    Dim tabTmp As New TabControl
                    Dim strtab As String = ""
                    tabTmp = CType(ctrl, TabControl)
                    For iTab As Integer = 0 To tabTmp.TabCount - 1
                        strtab = strtab & tabTmp.TabPages(iTab).Name & "#"
                    Next

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = tabTmp.GetType.ToString.Substring(tabTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = tabTmp.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = strtab

                ElseIf TypeOf ctrl Is Infragistics.Win.UltraWinTabControl.UltraTabControl Then

                    ' Uses each tab's caption (Text), not a name, so renaming a caption counts as
                    ' a change.
                    Dim uTabTmp As New Infragistics.Win.UltraWinTabControl.UltraTabControl
                    Dim strUTab As String = ""
                    uTabTmp = CType(ctrl, Infragistics.Win.UltraWinTabControl.UltraTabControl)
                    For iTab As Integer = 0 To uTabTmp.Tabs.Count - 1
                        strUTab = strUTab & uTabTmp.Tabs(iTab).Text & "#"
                    Next

                    dsGetValue.Tables("OldValues").Rows.Add()
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlType") = uTabTmp.GetType.ToString.Substring(uTabTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("ControlName") = uTabTmp.Name
                    dsGetValue.Tables("OldValues").Rows(dsGetValue.Tables("OldValues").Rows.Count - 1).Item("OldValue") = strUTab

                Else

                End If
                ' Recurses into every control, including ones already recorded, so controls inside
                ' panels, group boxes and tab pages are reached. Rows follow the order of each
                ' Controls collection. Generate pairs OldValues and NewValues rows by position, so
                ' both walks must see the same controls in the same order.
                GetOldValues(ctrl)
            Next
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: GetOldValues() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors GetOldValues exactly, writing to the NewValues table and its NewValue column. Call
    ''' it on the same parent control after the user's edits. It also overwrites each control's Tag
    ''' with the current value.
    ''' </summary>
    Public Sub GetNewValues(ByVal parentCtr As Control)
        Try
            Dim ctrl As Control

            For Each ctrl In parentCtr.Controls
                If TypeOf ctrl Is TextBox Then
                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = ctrl.Text

                ElseIf TypeOf ctrl Is CheckBox Then

                    Dim chkTmp As CheckBox = CType(ctrl, CheckBox)
                    chkTmp.Tag = chkTmp.Checked

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = chkTmp.GetType.ToString.Substring(chkTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = chkTmp.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = chkTmp.Checked

                ElseIf TypeOf ctrl Is RadioButton Then

                    Dim rdoTmp As RadioButton = CType(ctrl, RadioButton)
                    rdoTmp.Tag = rdoTmp.Checked

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = rdoTmp.GetType.ToString.Substring(rdoTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = rdoTmp.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = rdoTmp.Checked

                ElseIf TypeOf ctrl Is ComboBox Then

                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = ctrl.Text

                ElseIf TypeOf ctrl Is ListView Then

                ElseIf TypeOf ctrl Is DateTimePicker Then

                    ctrl.Tag = ctrl.Text

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = ctrl.GetType.ToString.Substring(ctrl.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = ctrl.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = ctrl.Text

                ElseIf TypeOf ctrl Is Infragistics.Win.UltraWinGrid.UltraGrid Then
                    Dim ugTmp As New Infragistics.Win.UltraWinGrid.UltraGrid
                    Dim strUG As String = ""
                    ugTmp = CType(ctrl, Infragistics.Win.UltraWinGrid.UltraGrid)

                    ' Applies the same empty-grid rule as GetOldValues: a grid with no rows adds
                    ' nothing, which changes the row count that Generate compares.
                    If ugTmp.Rows.Count > 0 Then
                        For iCol As Integer = 0 To ugTmp.DisplayLayout.Bands(0).Columns.Count - 1
                            strUG = strUG & ugTmp.DisplayLayout.Bands(0).Columns(iCol).ToString & "#"
                            For iRow As Integer = 0 To ugTmp.DisplayLayout.Rows.Count - 1
                                strUG = strUG & ugTmp.DisplayLayout.Rows(iRow).Cells(iCol).Value & ","
                            Next
                            strUG = strUG & "$"
                        Next

                        dsGetValue.Tables("NewValues").Rows.Add()
                        dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = ugTmp.GetType.ToString.Substring(ugTmp.GetType.ToString.LastIndexOf(".") + 1)
                        dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = ugTmp.Name
                        dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = strUG
                    End If

                ElseIf TypeOf ctrl Is TabControl Then

                    Dim tabTmp As New TabControl
                    Dim strtab As String = ""
                    tabTmp = CType(ctrl, TabControl)
                    For iTab As Integer = 0 To tabTmp.TabCount - 1
                        strtab = strtab & tabTmp.TabPages(iTab).Name & "#"
                    Next

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = tabTmp.GetType.ToString.Substring(tabTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = tabTmp.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = strtab

                ElseIf TypeOf ctrl Is Infragistics.Win.UltraWinTabControl.UltraTabControl Then

                    Dim uTabTmp As New Infragistics.Win.UltraWinTabControl.UltraTabControl
                    Dim strUTab As String = ""
                    uTabTmp = CType(ctrl, Infragistics.Win.UltraWinTabControl.UltraTabControl)
                    For iTab As Integer = 0 To uTabTmp.Tabs.Count - 1
                        strUTab = strUTab & uTabTmp.Tabs(iTab).Text & "#"
                    Next

                    dsGetValue.Tables("NewValues").Rows.Add()
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlType") = uTabTmp.GetType.ToString.Substring(uTabTmp.GetType.ToString.LastIndexOf(".") + 1)
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("ControlName") = uTabTmp.Name
                    dsGetValue.Tables("NewValues").Rows(dsGetValue.Tables("NewValues").Rows.Count - 1).Item("NewValue") = strUTab

                Else

                End If
                ' Walks in the same order as GetOldValues, which the positional pairing in
                ' Generate depends on.
                GetNewValues(ctrl)
            Next
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: GetNewValues() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

    ''' <summary>
    ''' Fills OutPutResult from the two snapshots. When both have the same row count, row k of
    ''' NewValues is paired with row k of OldValues, and a result row is added when the names match
    ''' and the values differ. For example, txtName changing from "Smith" to "Smyth" gives one row
    ''' with both values, while an unchanged check box ("True" and "True") gives none. Rows are
    ''' appended; only Init empties the table.
    ''' </summary>
    Public Sub Generate()
        Dim ctr1, ctr2 As Integer
        Try
            If dsGetValue.Tables("NewValues").Rows.Count = dsGetValue.Tables("OldValues").Rows.Count Then
                For ctr1 = 0 To dsGetValue.Tables("NewValues").Rows.Count - 1
                    ' The items are Objects, so = and <> are late-bound comparisons of the stored
                    ' strings. And evaluates both sides every time.
                    If dsGetValue.Tables("NewValues").Rows(ctr1).Item("ControlName") = dsGetValue.Tables("OldValues").Rows(ctr1).Item("ControlName") And dsGetValue.Tables("NewValues").Rows(ctr1).Item("NewValue") <> dsGetValue.Tables("OldValues").Rows(ctr1).Item("OldValue") Then
                        dsGetValue.Tables("OutPutResult").Rows.Add()
                        dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("ControlType") = dsGetValue.Tables("NewValues").Rows(ctr1).Item("ControlType")
                        dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("ControlName") = dsGetValue.Tables("NewValues").Rows(ctr1).Item("ControlName")
                        dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("OldValue") = dsGetValue.Tables("OldValues").Rows(ctr1).Item("OldValue")
                        dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("NewValue") = dsGetValue.Tables("NewValues").Rows(ctr1).Item("NewValue")

                    End If
                Next
            Else
                ' With unequal row counts, positions can't be paired, so every NewValues row is
                ' copied with OldValue left empty. The detail log then holds the full new state of
                ' the form.
                For ctr2 = 0 To dsGetValue.Tables("NewValues").Rows.Count - 1
                    dsGetValue.Tables("OutPutResult").Rows.Add()
                    dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("ControlType") = dsGetValue.Tables("NewValues").Rows(ctr2).Item("ControlType")
                    dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("ControlName") = dsGetValue.Tables("NewValues").Rows(ctr2).Item("ControlName")
                    dsGetValue.Tables("OutPutResult").Rows(dsGetValue.Tables("OutPutResult").Rows.Count - 1).Item("NewValue") = dsGetValue.Tables("NewValues").Rows(ctr2).Item("NewValue")
                Next
            End If
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: Generate() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one UserActivityDetail row per OutPutResult row. The positional values are the
    ''' header's ActivityID, CompanyID, a sequence number, control type, name, old value and new
    ''' value. The sequence is i+1, so three changes are numbered 1, 2 and 3. An OldValue left empty
    ''' by Generate's fallback becomes an empty string through ToString.
    ''' </summary>
    Private Sub SaveDetailsToDataBase(ByVal dt As DataTable, ByVal ActivityID As Integer, ByVal CompanyID As Integer)
        Try
            Dim cmd As New SqlCommand
            Dim dtList As DataTable = dt
            For i As Integer = 0 To dtList.Rows.Count - 1
                cmd = Mycon.createcommand("Insert Into UserActivityDetail Values(" & ActivityID & "," & CompanyID & "," & (i + 1) & ",@ControlType,@ControlName,@OldValue,@NewValue)")
                cmd.Parameters.AddWithValue("@ControlType", dtList.Rows(i).Item("ControlType").ToString)
                cmd.Parameters.AddWithValue("@ControlName", dtList.Rows(i).Item("ControlName").ToString)
                cmd.Parameters.AddWithValue("@OldValue", dtList.Rows(i).Item("OldValue").ToString)
                cmd.Parameters.AddWithValue("@NewValue", dtList.Rows(i).Item("NewValue").ToString)
                cmd.ExecuteNonQuery()
            Next
            ' Resets the dataset after the last insert, so the next capture starts empty. An
            ' insert that throws jumps to the Catch, skips this call, and leaves the old rows in
            ' place.
            Init()
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: SaveDetailsToDataBase() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

    ''' <summary>
    ''' Removes all tables and rebuilds OutPutResult, OldValues and NewValues. Columns are added by
    ''' name only, so each one is a String column. Call this before the first GetOldValues, and
    ''' again whenever a capture is abandoned without LogActivityDetail. Otherwise rows from the
    ''' earlier snapshot stay in the tables and shift the positions that Generate pairs.
    ''' </summary>
    Public Sub Init()
        Try
            ' Clearing the collection drops each table together with its rows, so rebuilding the
            ' tables is what resets the capture.
            dsGetValue.Tables.Clear()

            dsGetValue.Tables.Add("OutPutResult")
            dsGetValue.Tables("OutPutResult").Columns.Add("ControlType")
            dsGetValue.Tables("OutPutResult").Columns.Add("ControlName")
            dsGetValue.Tables("OutPutResult").Columns.Add("OldValue")
            dsGetValue.Tables("OutPutResult").Columns.Add("NewValue")

            dsGetValue.Tables.Add("OldValues")
            dsGetValue.Tables("OldValues").Columns.Add("ControlType")
            dsGetValue.Tables("OldValues").Columns.Add("ControlName")
            dsGetValue.Tables("OldValues").Columns.Add("OldValue")

            dsGetValue.Tables.Add("NewValues")
            dsGetValue.Tables("NewValues").Columns.Add("ControlType")
            dsGetValue.Tables("NewValues").Columns.Add("ControlName")
            dsGetValue.Tables("NewValues").Columns.Add("NewValue")
        Catch ex As Exception
            FiesMsgBox.Show("Error in UA Module: Init() " & ex.Message, "Albatross 2008", FiesMessageBox.FiesMsgBox.CYButtons.CYButtonsOKCancel, FiesMessageBox.FiesMsgBox.CYIcon.CYIconHand)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Counts only the form's direct children, not controls nested inside containers, and returns
    ''' the number as text.
    ''' </summary>
    Public Function ControlCount(ByVal ctrl As System.Windows.Forms.Form) As String
        ControlCount = ctrl.Controls.Count.ToString
    End Function
End Class
