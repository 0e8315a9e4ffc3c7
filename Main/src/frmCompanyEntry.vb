Option Explicit On

Imports System.Data.SqlClient
Imports System.IO
Imports CommonModule
Imports FiesMessageBox
''' <summary>
''' Creates a company or edits one, writing matching rows to an accounts database through objclsAcc
''' and a reservation database through objclsRes. The caller sets Tag to "New" or "Edit" before
''' showing the form. Load prepares the controls for that mode, and cmdOk_Click validates and saves
''' along the same branch, using one transaction per database. In New mode the market, country and
''' currency check boxes each validate their section and grow the form to show the next one. A
''' chosen logo file is read into the picture field by UploadFile and then passed to an "UploadFile"
''' stored procedure.
''' </summary>
Public Class frmCompanyEntry

    ''' <summary>
    ''' Path of the logo file picked in btnBrowse_Click. An empty string means no new logo, and
    ''' cmdOk_Click uploads only when it is non-empty. Load clears it in both modes, so an Edit save
    ''' leaves the stored logo alone unless a new file is picked.
    ''' </summary>
    Dim stFileName As String
    ''' <summary>
    ''' Holds the last bitmap built by GetImageFromDB, which returns this field. On a fresh form it
    ''' is Nothing until a stored logo has been read.
    ''' </summary>
    Dim image As Bitmap
    ''' <summary>
    ''' Holds "1" or "0" taken from chkReservation. Both the insert and the update write it as the
    ''' Reservation column of companymaster.
    ''' </summary>
    Dim strReschk As String
    ''' <summary>
    ''' Shared reader used for the duplicate-name check, the logo read and the reservation company
    ''' lookup. Each use replaces the reader from the use before it.
    ''' </summary>
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Acctrans and Restrans are begun in cmdOk_Click once both connections have been reopened. The
    ''' same Try commits both or rolls both back.
    ''' </summary>
    Dim Acctrans As SqlTransaction
    Dim Restrans As SqlTransaction
    ''' <summary>
    ''' These starting instances are replaced by objclsAcc.ConString and objclsRes.ConString before
    ''' any command uses them.
    ''' </summary>
    Dim Acc As New SqlConnection
    Dim Res As New SqlConnection
    ''' <summary>
    ''' In Edit, True means the reservation database has no company row yet, so one is inserted
    ''' rather than updated.
    ''' </summary>
    Dim blnNewcompany As Boolean
    ''' <summary>
    ''' sqlforAcc and sqlforRes carry the text statements. sqlforSettingLog is bound to Acc and
    ''' Acctrans, so settinglog changes commit or roll back with the accounts writes.
    ''' </summary>
    Dim sqlforAcc As New SqlCommand
    Dim sqlforRes As New SqlCommand
    Dim sqlforSettingLog As New SqlCommand

    Dim picture As Byte()
    Dim objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' Only the Yes answer to the master-company prompt in New mode sets this. The settinglog
    ''' update in the New save needs both this flag and the ticked box.
    ''' </summary>
    Dim blnSetMastercompany As Boolean

    ''' <summary>
    ''' Public flags on how the form ended. blnOkClick is set once the New save has run its
    ''' statements. blnCloseClick is set by Cancel or by FormClosing.
    ''' </summary>
    Public blnCloseClick As Boolean
    Public blnOkClick As Boolean

    ''' <summary>
    ''' Only restacks the controls so the browse button covers the picture. stFileName and the
    ''' loaded image stay as they are, so a file chosen earlier is still uploaded on OK.
    ''' </summary>
    Private Sub RemovePictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePictureToolStripMenuItem.Click
        Try

            btnBrowse.BringToFront()
        Catch ex As Exception
            ' Every handler here uses this pattern: log the exception with the Err object, show
            ' the message, then close the form, which drops any unsaved input.
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The picture box and the browse button overlap, and BringToFront decides which one the user
    ''' sees. Choosing a file shows the picture; having no file at all shows the button.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click


        Try


            imgcompany.BringToFront()
            diapicbrowse.Title = "Add Company logo"
            ' The dialog opens in the system directory. RestoreDirectory puts the process's
            ' current directory back after the dialog closes.
            diapicbrowse.InitialDirectory = Environment.SystemDirectory
            ' The "All files" entry lets any file through. imgcompany.Load throws on a file that
            ' is not an image, and the catch then closes the form.
            diapicbrowse.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
            diapicbrowse.RestoreDirectory = True

            ' On Cancel the previous choice in stFileName is kept. The browse button comes back to
            ' the front only when no file was ever chosen, so an earlier logo stays visible.
            If diapicbrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
                stFileName = diapicbrowse.FileName

                If stFileName <> "" Then
                    ' StretchImage scales the logo to the box size whatever the image's own
                    ' dimensions are.
                    imgcompany.SizeMode = PictureBoxSizeMode.StretchImage
                    imgcompany.Load(stFileName)
                Else
                    btnBrowse.BringToFront()
                End If
            Else
                If stFileName = "" Then
                    btnBrowse.BringToFront()
                End If
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub

    Private Sub ChoosePictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChoosePictureToolStripMenuItem.Click
        Try
            ' The menu item and the picture's double-click both reuse the browse handler, so all
            ' three entry points follow one path.
            btnBrowse_Click(btnBrowse, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub


    Private Sub frmCompanyEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that happens before OK or Cancel has set a flag is recorded here as a close,
        ' for example Escape or the title-bar button. A finished OK keeps blnOkClick alone.
        If blnOkClick = False And blnCloseClick = False Then
            blnCloseClick = True
        End If
    End Sub

    Private Sub frmCompanyEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Keys.Escape has the value 27, the same code as the Escape character, so comparing
            ' the character code with the enum works. A close this way logs no cancel activity.
            If Asc(e.KeyChar) = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub

    Private Sub frmCompanyEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'Assign "New" to tag property in .show function else "Edit" to tag property in .show function

            Dim intcount As Integer

            ' Tag selects the mode. Any other value skips both branches, so only the
            ' master-company check and the snapshot below run.
            If Me.Tag = "New" Then

                btnBrowse.BringToFront()
                ' Focus is set before the fields are cleared. The name box is the first field the
                ' user fills in.
                txtComName.Focus()
                txtComName.Text = ""
                txtAddress1.Text = ""
                txtAddress2.Text = ""
                txtAddress3.Text = ""
                txtemail.Text = ""
                stFileName = ""
                imgcompany.Image = Nothing
                chkMastercompany.Checked = False

                blnCloseClick = False
                blnOkClick = False
                ' The loop runs 36 times and adds intcount minus 3. With current year Y the list
                ' holds Y-3 up to Y+32, so the year before and the years ahead can both be picked.
                For intcount = Now.Year To Now.Year + 35
                    cboStartYear.Items.Add(intcount - 3)
                Next

                cboStartYear.SelectedText = Now.Year
                ' Height 300 shows only the first section. The market, country and currency
                ' handlers later grow it to 426, 514 and 661 as each section is accepted.
                Me.Height = 300
                txtCompanycode.Text = ""
                ' The master box starts disabled in New mode. The Yes/No prompt in cmdOk_Click
                ' needs the box enabled, so a form loaded this way does not show that prompt.
                chkMastercompany.Enabled = False
                ' At y 580 the OK and Cancel buttons lie inside the form only once chkCurrency has
                ' grown it to 661. They are reached after all three sections are confirmed.
                cmdOk.Location = New Point(461, 580)
                cmdCancel.Location = New Point(567, 580)
                ' The three section boxes are re-enabled and unticked here, because each one
                ' disables itself once its section is accepted.
                chkCurrency.Enabled = True
                chkMarket.Enabled = True
                chkCountry.Enabled = True

                txtMarketMasterCode.Text = ""
                txtMarketMasterDescription.Text = ""
                txtCountryCode.Text = ""
                txtCountryName.Text = ""
                txtMarketname.Text = ""
                txtTelephone.Text = ""
                txtNationality.Text = ""
                txtCurrencySymbol.Text = ""
                txtCurrencyName.Text = ""
                txtCurrencyCountry.Text = ""
                txtfinyearperiod.Text = ""
                txtFinYearCurrency.Text = ""
                cboStartMonth.Text = ""
                cboStartYear.Text = ""


                chkCurrency.Checked = False
                chkMarket.Checked = False
                chkCountry.Checked = False

            ElseIf Me.Tag = "Edit" Then
                ' Edit shows the stored logo at once, with the picture in front. The height and
                ' button positions give the short layout that holds only the top fields.
                imgcompany.SizeMode = PictureBoxSizeMode.StretchImage
                imgcompany.BringToFront()
                imgcompany.Image = GetImageFromDB(intCompanyid)
                stFileName = ""
                Me.Height = 245
                cmdOk.Location = New Point(305, 168)
                cmdCancel.Location = New Point(411, 168)
                chkMastercompany.Enabled = True
                CenterToScreen()

            End If

            ' With no companies yet, the first company is ticked as master. The count reuses
            ' intcount after the year loop.
            intcount = objclsAcc.fnReturnField("select count(companyid) from companymaster")
            If intcount = 0 Then
                chkMastercompany.Checked = True
            End If

            ' GetOldValues records the controls at the end of Load. The Edit save calls
            ' GetNewValues after commit and then LogActivityDetail, which pairs the two snapshots.
            objclsRes.Init()
            objclsRes.GetOldValues(Me)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try

    End Sub

    Private Sub imgcompany_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgcompany.DoubleClick
        Try
            btnBrowse_Click(btnBrowse, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try

            ' Logs a Cancel activity before closing and sets blnCloseClick itself, so FormClosing
            ' finds the flag already set.
            objclsRes.LogActivity(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.Cancel, Me, "None", "None")
            blnCloseClick = True
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads Companylogo for the given company and turns the bytes into a Bitmap. A null logo
    ''' brings the browse button forward and stops the loop. With no row, the image field is
    ''' returned as it was.
    ''' </summary>
    Private Function GetImageFromDB(ByVal Companyid As Integer) As Image
        'download image From database
        Try
            dr = objclsAcc.fnReturnRecordset("Select Companylogo from companymaster where companyID=" & Companyid & "")
            If dr.HasRows Then
                Do
                    If IsDBNull(dr.Item("Companylogo")) Then
                        btnBrowse.BringToFront()
                        Exit Do
                    Else
                        Dim imageData As Byte() = DirectCast(dr.Item("Companylogo"), Byte())
                        ' The MemoryStream is left open. A Bitmap built from a stream needs that
                        ' stream for as long as the bitmap lives.
                        Dim ms As New System.IO.MemoryStream(imageData)
                        Dim img As New Bitmap(ms)
                        image = img
                    End If
                Loop While dr.Read
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
        Return image

    End Function
    Public Sub SaveCompanyImage()
        Try
            Dim fs As New FileStream(diapicbrowse.FileName, FileMode.Open)
            objclsAcc.fnInsertRecord("insert into companymaster (companyimage) values   " & _
                         "" & (fs.ReadByte) & " where companyid=" & intCompanyid & "")
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole file into the picture field. Returns -1 when the file is missing or reading
    ''' throws. On success no Return runs, so the Long default 0 comes back.
    ''' </summary>
    Public Function UploadFile(ByVal FileName As String) As Long

        If IO.File.Exists(FileName) = False Then
            Return -1
        End If

        Dim fs As IO.FileStream
        fs = Nothing

        Try

            fs = New FileStream(FileName, IO.FileMode.Open)
            Dim oFileInfo As New System.IO.FileInfo(FileName)
            Dim numBytes As Long = oFileInfo.Length
            Dim intNumBytes As Int32
            ' Convert.ToInt32 throws for files over Int32.MaxValue bytes. The catch turns that
            ' into -1, leaving picture as it was before.
            intNumBytes = Convert.ToInt32(numBytes)
            ' ReDim 0 To n-1 gives exactly n bytes: a 1,000-byte file gets indices 0 to 999, and
            ' an empty file gets an empty array.
            ReDim picture(0 To (intNumBytes - 1))
            fs.Read(picture, 0, intNumBytes)
            fs.Close()


        Catch ex As Exception
            Console.WriteLine(ex.Message & " - " & ex.StackTrace)
            Return -1
        End Try


    End Function


    Private Function uploadFileToDatabase(ByVal picture() As Byte, ByVal CompanyID As Integer) As Long

        Dim cn As System.Data.SqlClient.SqlConnection = Nothing
        Dim cmd As System.Data.SqlClient.SqlCommand = Nothing
        Dim IDParam As SqlParameter = Nothing
        Dim FileNameParam As SqlParameter = Nothing
        Dim TitleParam As SqlParameter = Nothing


        Dim ID As Long


        ID = -1

        Try

            cn = objclsAcc.ConString

            cmd = New SqlCommand("UploadFile", cn)

            cmd.CommandType = CommandType.StoredProcedure

            IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

            IDParam.Direction = ParameterDirection.Output

            TitleParam = New SqlParameter("@picture", SqlDbType.Image)

            TitleParam.Value = picture


            ' The company id travels in @FileName. @kFileName is output only, and the procedure
            ' sets it.
            FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

            FileNameParam.Value = CompanyID

            cmd.Parameters.Add(TitleParam)

            cmd.Parameters.Add(FileNameParam)

            cmd.Parameters.Add(IDParam)
            ' A closed connection is opened. An open one is closed and reopened, so the command
            ' always starts on a freshly opened connection.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            Else : cn.Close()
                cn.Open()
            End If


            cmd.ExecuteNonQuery()

            cn.Close()

            'Set the return value
            ID = IIf(IsDBNull(IDParam.Value), 1, -1)
            cn.Dispose()
            cmd.Dispose()

        Catch ex As Exception
            Console.WriteLine(ex.Message & " - " & ex.StackTrace)
            ID = -1
        End Try


        Return (ID)

    End Function

    ''' <summary>
    ''' Reads four random bytes as an unsigned 32-bit number and reduces it mod 999999 to 0 through
    ''' 999998. Adding one gives 1 through 999999. Callers format the result with "000000", so 42
    ''' becomes "000042", and every result fits in six digits.
    ''' </summary>
    Private Function GetRandomCode() As Integer
        Dim bytes(3) As Byte
        Using rng As New Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        ' The modulus is taken as UInteger before CInt, so the largest possible value, 999999,
        ' fits in an Integer without overflow.
        Return CInt(BitConverter.ToUInt32(bytes, 0) Mod 999999UI) + 1
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click


        Dim tempval As String
        Dim marketid As Integer
        Dim FileId As Long


        Try
            ' These checks run for both modes, in screen order. Each stops at the first failure
            ' and puts focus on that field so the user can fix it.
            If Trim(txtComName.Text) = "" Then
                FiesMsgBox.Show("Enter Company Name ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtComName.Focus()
                Exit Sub
            End If
            ' A trimmed name of at least five characters also gives Remove(4) below something to
            ' drop. Remove throws when its index is not inside the string, and the encryption keys
            ' use the first four characters of the name.
            If Trim(txtComName.Text).Length < 5 Then
                FiesMsgBox.Show("Company Name should contains atleast 5 characters ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtComName.Focus()
                Exit Sub
            End If
            If Trim(txtCompanycode.Text) = "" Then
                FiesMsgBox.Show("Enter Company Code ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtCompanycode.Focus()
                Exit Sub
            End If

            ' The email is optional. Only a non-empty entry is checked against EmailAddressCheck's
            ' pattern.
            If txtemail.Text <> "" Then
                If EmailAddressCheck(txtemail.Text) = False Then
                    FiesMsgBox.Show("Enter a valid E-mail Id", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtemail.Focus()
                    Exit Sub
                End If

            End If

            If Me.Tag = "New" Then
                ' Apostrophes in the trimmed name are doubled for the SQL literal. Whether the
                ' match ignores case depends on the database collation.
                dr = objclsAcc.fnReturnRecordset("select companyid from companymaster where name='" & Trim(txtComName.Text).Replace("'", "''") & "'")
                If dr.HasRows Then
                    FiesMsgBox.Show("Company With Same name exits ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtComName.Focus()
                    Exit Sub
                End If
                ' The prompt appears only when the box is both ticked and enabled. A No unticks it
                ' and leaves blnSetMastercompany False, so no settinglog update follows.
                If chkMastercompany.Checked = True And chkMastercompany.Enabled = True Then
                    If FiesMsgBox.Show("Setting the company as the Master company for Expiry Key will reset the product key.Do you want to Continue ?", strMsgCaption, FiesMsgBox.CYButtons.CYYesNo, FiesMsgBox.CYIcon.CYIcon_Question) = Windows.Forms.DialogResult.Yes Then
                        blnSetMastercompany = True
                    Else
                        blnSetMastercompany = False
                        chkMastercompany.Checked = False

                    End If
                End If
                ' Market, country, currency and financial-year fields are required only when
                ' creating. The Edit save changes only the top section.
                If Trim(txtMarketMasterCode.Text) = "" Then
                    FiesMsgBox.Show("Enter Market Code ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtMarketMasterCode.Focus()
                    Exit Sub
                End If
                If Trim(txtMarketMasterDescription.Text) = "" Then
                    FiesMsgBox.Show("Enter Market Name ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtMarketMasterDescription.Focus()
                    Exit Sub
                End If
                If Trim(txtCountryCode.Text) = "" Then
                    FiesMsgBox.Show("Enter Country Code", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtCountryCode.Focus()
                    Exit Sub
                End If
                If Trim(txtCountryName.Text) = "" Then
                    FiesMsgBox.Show("Enter Country Name", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtCountryName.Focus()
                    Exit Sub
                End If
                If Trim(txtNationality.Text) = "" Then
                    FiesMsgBox.Show("Enter Nationality", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtNationality.Focus()
                    Exit Sub
                End If
                If Trim(txtCurrencySymbol.Text) = "" Then
                    FiesMsgBox.Show("Enter Currency Symbol", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtCurrencySymbol.Focus()
                    Exit Sub
                End If
                If Trim(txtCurrencyName.Text) = "" Then
                    FiesMsgBox.Show("Enter Currency Name", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtCurrencyName.Focus()
                    Exit Sub
                End If

                If Trim(cboStartMonth.Text) = "" Then
                    FiesMsgBox.Show("Enter FinYear Start Month", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    cboStartMonth.Focus()
                    Exit Sub
                End If
                If Trim(cboStartYear.Text) = "" Then
                    FiesMsgBox.Show("Enter FinYear Start Year", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    cboStartYear.Focus()
                    Exit Sub
                End If
                If Trim(txtfinyearperiod.Text) = "" Then
                    FiesMsgBox.Show("Enter Finyear Period", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtfinyearperiod.Focus()
                    Exit Sub
                End If
                ' Val reads the leading number, so "12" passes and "13" is rejected. The empty
                ' case was already caught just above.
                If Val(txtfinyearperiod.Text) > 12 Then
                    FiesMsgBox.Show("Finyear Period should not be greater than 12", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtfinyearperiod.Focus()
                    Exit Sub
                End If


                ' The id is fetched before the transactions start and is reused for every row
                ' below. This read is not part of either transaction.
                intCompanyid = objclsAcc.fnGetNextMaxNo("companymaster", "companyid", Nothing)
                If chkReservation.Checked Then
                    strReschk = "1"
                Else : strReschk = "0"
                End If
                Acc = objclsAcc.ConString
                Res = objclsRes.ConString
                ' Each connection is closed if it is open and then opened, so BeginTransaction
                ' always runs on a freshly opened connection.
                If Acc.State = ConnectionState.Open Then Acc.Close()
                Acc.Open()
                If Res.State = ConnectionState.Open Then Res.Close()
                Res.Open()
                Acctrans = Acc.BeginTransaction()
                Restrans = Res.BeginTransaction()
                sqlforAcc.Connection = Acc
                sqlforRes.Connection = Res
                sqlforAcc.Transaction = Acctrans
                sqlforRes.Transaction = Restrans
                ' settinglog goes through the accounts connection and transaction, so it commits
                ' or rolls back together with companymaster.
                sqlforSettingLog.Connection = Acc
                sqlforSettingLog.Transaction = Acctrans
                Try

                    ' Apostrophes are doubled in the name and address values. The KeyPress
                    ' handlers below also drop typed apostrophes in those fields and in the email.
                    sqlforAcc.CommandText = "Insert into companymaster (CompanyID,Name,Address1,Address2,Address3,Reservation,payroll,emailid,active) values (" & intCompanyid & ",'" & txtComName.Text.Replace("'", "''") & "','" & txtAddress1.Text.Replace("'", "''") & "','" & txtAddress2.Text.Replace("'", "''") & "','" & txtAddress3.Text.Replace("'", "''") & "','" & strReschk & "',0,'" & txtemail.Text & "',1)"
                    sqlforAcc.ExecuteNonQuery()
                    ' The reservation database gets a company row only when Reservation is ticked.
                    ' The Edit save later inserts, updates or deletes that row to match the box.
                    If chkReservation.Checked = True Then
                        sqlforRes.CommandText = "Insert into company (CompanyID,CompanyName,CompanyAddress1,CompanyAddress2,CompanyAddress3,email) values (" & intCompanyid & ",'" & txtComName.Text.Replace("'", "''") & "','" & txtAddress1.Text.Replace("'", "''") & "','" & txtAddress2.Text.Replace("'", "''") & "','" & txtAddress3.Text.Replace("'", "''") & "','" & txtemail.Text & "')"
                        sqlforRes.ExecuteNonQuery()
                    End If
                    If chkMastercompany.Checked = True And blnSetMastercompany = True Then
                        ' The random code is encrypted twice with a key made of a fixed prefix and
                        ' the first four characters of the upper-cased name. The same key encrypts
                        ' extensionno, lockdate and instdate. printRenewal rebuilds this key from
                        ' the stored name, so these values are tied to the company name.
                        tempval = objencode.EnCrypt(Format(GetRandomCode(), "000000"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text).Remove(4))
                        tempval = objencode.EnCrypt(tempval, "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4)))
                        ' The update has no WHERE clause, so every settinglog row receives these
                        ' values and the new company id.
                        sqlforSettingLog.CommandText = "update accounts.dbo.settinglog set tempchar='" & tempval & "',extensionno='" & objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',lockdate='" & objencode.EnCrypt(CStr(Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',instdate='" & objencode.EnCrypt(CStr(Now), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',companyid=" & intCompanyid & ""
                        sqlforSettingLog.ExecuteNonQuery()

                    End If
                    ' blnDirectCompanyMaster selects first-setup handling. A settinglog row is
                    ' inserted instead of updated, admin users are created in both databases, the
                    ' lockdate is set ten years ahead and intExpiryCompanyid becomes 1. Otherwise
                    ' the block further down sets lockdate to yesterday.
                    If blnDirectCompanyMaster = True Then
                        tempval = objencode.EnCrypt(Format(GetRandomCode(), "000000"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text).Remove(4))
                        tempval = objencode.EnCrypt(tempval, "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4)))
                        sqlforAcc.CommandText = "insert into settinglog  " & _
                                    "(tempchar ," & _
                                    "extensionno ,lockdate  ,instdate,companyid ) values " & _
                                    "('" & tempval & "', '" & objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "', '" & _
                                     objencode.EnCrypt(CStr(Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "' , '" & objencode.EnCrypt(CStr(Now), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "'," & intCompanyid & ")"
                        sqlforAcc.ExecuteNonQuery()
                        ' The admin password is encrypted with a key from a fixed prefix and the
                        ' upper-cased user name. The inserts give no column list, so the values
                        ' fill the table's columns in order.
                        sqlforAcc.CommandText = "insert into accounts.dbo.Users values (1,1,'admin','" & objcryt.EnCrypt(Trim("admin"), "<ENCRYPTION-KEY>" & UCase("admin")) & "','','','',1)"
                        sqlforAcc.ExecuteNonQuery()
                        sqlforRes.CommandText = "insert into reservation.dbo.UserHeader values (1,'admin','" & objcryt.EnCrypt(Trim("admin"), "<ENCRYPTION-KEY>" & UCase("admin")) & "'," & intCompanyid & ",GETDATE(),'','','',1)"
                        sqlforRes.ExecuteNonQuery()
                        sqlforAcc.CommandText = "update companymaster set tempchar='" & tempval & "',lockdate='" & objencode.EnCrypt(CStr(Now.Date.AddYears(10)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "' where companyid=" & intCompanyid & ""
                        sqlforAcc.ExecuteNonQuery()
                        intExpiryCompanyid = 1
                    End If


                    ' The first market, country and currency each get id 1. The country row refers
                    ' to market 1 twice, and the currency row refers to country 1.
                    marketid = 1
                    sqlforRes.CommandText = "insert into reservation.dbo.Market values (" & intCompanyid & "," & marketid & ",'" & txtMarketMasterCode.Text.Replace("'", "''") & "','" & txtMarketMasterDescription.Text.Replace("'", "''") & "')"

                    sqlforRes.ExecuteNonQuery()
                    sqlforRes.CommandText = "insert into reservation.dbo.country values (" & intCompanyid & "," & marketid & "," & marketid & ",'" & txtCountryCode.Text.Replace("'", "''") & "',  '" & txtCountryName.Text.Replace("'", "''") & "','" & txtTelephone.Text.Replace("'", "''") & "','" & txtNationality.Text.Replace("'", "''") & "')"
                    sqlforRes.ExecuteNonQuery()
                    sqlforAcc.CommandText = "insert into accounts.dbo.CountryMaster values (" & marketid & ",'" & txtCountryName.Text.Replace("'", "''") & "'," & intCompanyid & ",1,'')"
                    sqlforAcc.ExecuteNonQuery()
                    sqlforAcc.CommandText = "insert into accounts.dbo.CurrencyMaster values (" & marketid & "," & intCompanyid & ",'" & txtCurrencyName.Text.Replace("'", "''") & "','" & txtCurrencySymbol.Text.Replace("'", "''") & "',  " & marketid & ",1,'')"
                    sqlforAcc.ExecuteNonQuery()

                    ' Writes two financial-year rows: id 0 for the year before the selected one,
                    ' with last column 0, and id 1 for the selected year, with last column 1.
                    ' Selecting year Y and the third month writes (0, company, 3, Y-1, period, 0)
                    ' and (1, company, 3, Y, period, 1). SelectedIndex + 1 makes the month
                    ' 1-based.
                    sqlforAcc.CommandText = "insert into accounts.dbo.FinancialYear values (0," & intCompanyid & "," & cboStartMonth.SelectedIndex + 1 & "," & Val(cboStartYear.SelectedItem) - 1 & ", '" & txtfinyearperiod.Text.Replace("'", "''") & "',0)"
                    sqlforAcc.ExecuteNonQuery()
                    sqlforAcc.CommandText = "insert into accounts.dbo.FinancialYear values (" & marketid & "," & intCompanyid & "," & cboStartMonth.SelectedIndex + 1 & "," & cboStartYear.SelectedItem & ", '" & txtfinyearperiod.Text.Replace("'", "''") & "',1)"
                    sqlforAcc.ExecuteNonQuery()
                    If blnDirectCompanyMaster = False Then
                        tempval = objencode.EnCrypt(Format(GetRandomCode(), "000000"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text).Remove(4))
                        tempval = objencode.EnCrypt(tempval, "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4)))
                        ' Outside first setup, lockdate is stored as yesterday's date, encrypted
                        ' with the name-derived key. printRenewal later shows this value as the
                        ' expiry date.
                        sqlforAcc.CommandText = "update companymaster set tempchar='" & tempval & "',lockdate='" & objencode.EnCrypt(CStr(Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "' where companyid=" & intCompanyid & ""
                        sqlforAcc.ExecuteNonQuery()
                    End If
                    ' Runs as a text command that begins with the procedure name, which SQL Server
                    ' executes without EXEC when it leads the batch. The period goes through Val,
                    ' so it is passed as a number.
                    sqlforAcc.CommandText = "spInsertAccountsDefaultValues " & intCompanyid & " , 1 ,1," & Val(txtfinyearperiod.Text.Replace("'", "''")) & " ,'" & txtCompanycode.Text.Replace("'", "''") & "',1"
                    sqlforAcc.ExecuteNonQuery()
                    sqlforRes.CommandText = "spInsertReservationDefaultValues " & intCompanyid & " , 1 ,1," & Val(txtfinyearperiod.Text.Replace("'", "''")) & " ,'" & txtCompanycode.Text.Replace("'", "''") & "'"
                    sqlforRes.ExecuteNonQuery()

                    ' blnOkClick is set before the logo upload and the commit, so it is already
                    ' True if either of those throws.
                    blnOkClick = True
                    If stFileName <> "" Then
                        ' UploadFile must run first: it fills the picture field that the @picture
                        ' parameter sends.
                        FileId = UploadFile(stFileName)
                        Dim IDParam As SqlParameter = Nothing
                        Dim FileNameParam As SqlParameter = Nothing
                        Dim TitleParam As SqlParameter = Nothing

                        ' This replaces the shared sqlforAcc with a stored-procedure command on
                        ' the reservation connection and transaction. A SqlCommand must use the
                        ' transaction of its own connection.
                        sqlforAcc = New SqlCommand("UploadFile", Res, Restrans)

                        sqlforAcc.CommandType = CommandType.StoredProcedure

                        IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

                        IDParam.Direction = ParameterDirection.Output

                        TitleParam = New SqlParameter("@picture", SqlDbType.Image)

                        TitleParam.Value = picture


                        FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

                        FileNameParam.Value = intCompanyid

                        sqlforAcc.Parameters.Add(TitleParam)

                        sqlforAcc.Parameters.Add(FileNameParam)

                        sqlforAcc.Parameters.Add(IDParam)


                        sqlforAcc.ExecuteNonQuery()

                    End If
                    ' When Reservation is ticked, the same bytes are sent again through the
                    ' accounts connection and transaction, reading the file a second time first.
                    If chkReservation.Checked = True Then
                        If stFileName <> "" Then
                            FileId = UploadFile(stFileName)
                            Dim IDParam As SqlParameter = Nothing
                            Dim FileNameParam As SqlParameter = Nothing
                            Dim TitleParam As SqlParameter = Nothing

                            sqlforAcc = New SqlCommand("UploadFile", Acc, Acctrans)

                            sqlforAcc.CommandType = CommandType.StoredProcedure

                            IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

                            IDParam.Direction = ParameterDirection.Output

                            TitleParam = New SqlParameter("@picture", SqlDbType.Image)

                            TitleParam.Value = picture


                            FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

                            FileNameParam.Value = intCompanyid

                            sqlforAcc.Parameters.Add(TitleParam)

                            sqlforAcc.Parameters.Add(FileNameParam)

                            sqlforAcc.Parameters.Add(IDParam)


                            sqlforAcc.ExecuteNonQuery()

                        End If
                    End If

                    ' These are two separate transactions committed one after the other. Each
                    ' database commits on its own connection, with no transaction shared between
                    ' them.
                    Acctrans.Commit()
                    Restrans.Commit()



                    ' Only company id 1 skips the registration message. Every other new company
                    ' also ticks chkRegisterCompany on objfrmcompany.
                    If intCompanyid <> 1 Then
                        FiesMsgBox.Show("Company has been created successfully.Need Registration to use further.Please Register. ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                        objfrmcompany.chkRegisterCompany.Checked = True
                    End If

                Catch ex As Exception
                    ' Both transactions are rolled back. The message is shown once directly, then
                    ' logged and shown again through objLog, and the form closes.
                    Acctrans.Rollback()
                    Restrans.Rollback()
                    MessageBox.Show(ex.Message)
                    objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

                    objLog.DisplayMessage(Err, strMsgCaption)


                    Me.Close()

                End Try
                ' The form closes after the New branch whether or not the inner catch ran.
                Me.Close()
            ElseIf Me.Tag = "Edit" Then
                ' Starts True. Only the lookup below, when Reservation is ticked and a row already
                ' exists, sets it False.
                blnNewcompany = True
                If Trim(txtComName.Text) = "" Then
                    FiesMsgBox.Show("Enter Company Name ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    txtComName.Focus()
                    Exit Sub
                End If
                ' There are two prompts. Renaming the current master warns that the key will
                ' reset, and ticking the box for another company warns that the master will move.
                ' Answering No stops the save before anything is written.
                If chkMastercompany.Checked = True Then
                    If intCompanyid = intExpCompanyid Then
                        ' The comparison is exact, so a change only in letter case or spaces still
                        ' counts as a rename.
                        If strSavedCompanyname <> txtComName.Text And chkMastercompany.Checked = True Then
                            If FiesMsgBox.Show("This company is already set as the master company for Expiry Key.Renaming the company will reset the product key.Please contact Contoso Or do you want to Continue ?", strMsgCaption, FiesMsgBox.CYButtons.CYYesNo, FiesMsgBox.CYIcon.CYIcon_Question) = Windows.Forms.DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    Else
                        If FiesMsgBox.Show("Another company is already set as the master company for Expiry Key.Changing the master company will reset the product key.Please contact Contoso Or do you want to Continue ?", strMsgCaption, FiesMsgBox.CYButtons.CYYesNo, FiesMsgBox.CYIcon.CYIcon_Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
                If chkReservation.Checked Then
                    strReschk = "1"
                Else : strReschk = "0"
                End If
                If chkReservation.Checked = True Then
                    ' The lookup runs through objclsRes outside the transaction, before the
                    ' connections below are reopened.
                    dr = objclsRes.fnReturnRecordset("select * from company where companyid=" & intCompanyid & "")
                    If dr.HasRows Then
                        blnNewcompany = False
                    Else : blnNewcompany = True
                    End If
                End If
                Try
                    Acc = objclsAcc.ConString
                    Res = objclsRes.ConString
                    If Acc.State = ConnectionState.Open Then Acc.Close()
                    Acc.Open()
                    If Res.State = ConnectionState.Open Then Res.Close()
                    Res.Open()
                    Acctrans = Acc.BeginTransaction()
                    Restrans = Res.BeginTransaction()
                    sqlforAcc.Connection = Acc
                    sqlforRes.Connection = Res
                    sqlforAcc.Transaction = Acctrans
                    sqlforRes.Transaction = Restrans
                    sqlforSettingLog.Connection = Acc
                    sqlforSettingLog.Transaction = Acctrans
                    sqlforAcc.CommandText = "update companymaster set [Name]= '" & txtComName.Text.Replace("'", "''") & "',emailid='" & txtemail.Text & "',Address1='" & txtAddress1.Text.Replace("'", "''") & "',Address2='" & txtAddress2.Text.Replace("'", "''") & "',Address3='" & txtAddress3.Text.Replace("'", "''") & "',Reservation='" & strReschk & "',payroll=0   where companyid = " & intCompanyid & ""
                    ' CommandType is set explicitly because sqlforAcc may already have been
                    ' replaced by a stored-procedure command.
                    sqlforAcc.CommandType = CommandType.Text
                    sqlforAcc.ExecuteNonQuery()

                    sqlforAcc.CommandText = "update Miscsettings set companycode= '" & txtCompanycode.Text.Replace("'", "''") & "' where companyid = " & intCompanyid & ""
                    sqlforAcc.CommandType = CommandType.Text
                    sqlforAcc.ExecuteNonQuery()

                    ' settinglog is rewritten only when the current master was renamed with its
                    ' box still ticked, or when another company is becoming master. The new values
                    ' use the key from the new name and point companyid at this company.
                    If intCompanyid = intExpCompanyid Then
                        If strSavedCompanyname <> txtComName.Text And chkMastercompany.Checked = True Then
                            tempval = objencode.EnCrypt(Format(GetRandomCode(), "000000"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text).Remove(4))
                            tempval = objencode.EnCrypt(tempval, "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4)))
                            sqlforSettingLog.CommandText = "update accounts.dbo.settinglog set tempchar='" & tempval & "',extensionno='" & objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',lockdate='" & objencode.EnCrypt(CStr(Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',instdate='" & objencode.EnCrypt(CStr(Now), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',companyid=" & intCompanyid & ""
                            sqlforSettingLog.ExecuteNonQuery()

                        End If
                    Else
                        If chkMastercompany.Checked = True Then
                            tempval = objencode.EnCrypt(Format(GetRandomCode(), "000000"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text).Remove(4))
                            tempval = objencode.EnCrypt(tempval, "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4)))
                            sqlforSettingLog.CommandText = "update accounts.dbo.settinglog set tempchar='" & tempval & "',extensionno='" & objencode.EnCrypt(Format(0, "00"), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',lockdate='" & objencode.EnCrypt(CStr(Now.Date.AddDays(-1)), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',instdate='" & objencode.EnCrypt(CStr(Now), "<ENCRYPTION-KEY>" & UCase(txtComName.Text.Remove(4))) & "',companyid=" & intCompanyid & ""
                            sqlforSettingLog.ExecuteNonQuery()

                        End If
                    End If
                    ' Here the logo goes to the accounts connection first. The reservation copy
                    ' below is written only while Reservation stays ticked.
                    If stFileName <> "" Then
                        FileId = UploadFile(stFileName)
                        Dim IDParam As SqlParameter = Nothing
                        Dim FileNameParam As SqlParameter = Nothing
                        Dim TitleParam As SqlParameter = Nothing

                        sqlforAcc = New SqlCommand("UploadFile", Acc, Acctrans)

                        sqlforAcc.CommandType = CommandType.StoredProcedure

                        IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

                        IDParam.Direction = ParameterDirection.Output

                        TitleParam = New SqlParameter("@picture", SqlDbType.Image)

                        TitleParam.Value = picture


                        FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

                        FileNameParam.Value = intCompanyid

                        sqlforAcc.Parameters.Add(TitleParam)

                        sqlforAcc.Parameters.Add(FileNameParam)

                        sqlforAcc.Parameters.Add(IDParam)


                        sqlforAcc.ExecuteNonQuery()

                    End If
                    ' With Reservation ticked, the reservation row is updated or inserted
                    ' according to blnNewcompany, each time with the logo. With it unticked, the
                    ' row is deleted, which changes nothing if there is none.
                    If chkReservation.Checked = True Then
                        If blnNewcompany = False Then
                            sqlforRes.CommandText = "update company set CompanyName= '" & txtComName.Text.Replace("'", "''") & "',email='" & txtemail.Text & "',CompanyAddress1='" & txtAddress1.Text.Replace("'", "''") & "',CompanyAddress2='" & txtAddress2.Text.Replace("'", "''") & "',CompanyAddress3='" & txtAddress3.Text.Replace("'", "''") & "' where companyid = " & intCompanyid & ""
                            sqlforRes.ExecuteNonQuery()
                            If stFileName <> "" Then
                                FileId = UploadFile(stFileName)
                                Dim IDParam As SqlParameter = Nothing
                                Dim FileNameParam As SqlParameter = Nothing
                                Dim TitleParam As SqlParameter = Nothing

                                sqlforAcc = New SqlCommand("UploadFile", Res, Restrans)

                                sqlforAcc.CommandType = CommandType.StoredProcedure

                                IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

                                IDParam.Direction = ParameterDirection.Output

                                TitleParam = New SqlParameter("@picture", SqlDbType.Image)

                                TitleParam.Value = picture


                                FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

                                FileNameParam.Value = intCompanyid

                                sqlforAcc.Parameters.Add(TitleParam)

                                sqlforAcc.Parameters.Add(FileNameParam)

                                sqlforAcc.Parameters.Add(IDParam)


                                sqlforAcc.ExecuteNonQuery()

                            End If

                        Else
                            sqlforRes.CommandText = "Insert into company (CompanyID,CompanyName,CompanyAddress1,CompanyAddress2,CompanyAddress3,email) values (" & intCompanyid & ",'" & txtComName.Text.Replace("'", "''") & "','" & txtAddress1.Text.Replace("'", "''") & "','" & txtAddress2.Text.Replace("'", "''") & "','" & txtAddress3.Text.Replace("'", "''") & "','" & txtemail.Text & "')"
                            sqlforRes.ExecuteNonQuery()
                            If stFileName <> "" Then
                                FileId = UploadFile(stFileName)
                                Dim IDParam As SqlParameter = Nothing
                                Dim FileNameParam As SqlParameter = Nothing
                                Dim TitleParam As SqlParameter = Nothing

                                sqlforAcc = New SqlCommand("UploadFile", Res, Restrans)

                                sqlforAcc.CommandType = CommandType.StoredProcedure

                                IDParam = New SqlParameter("@kFileName", SqlDbType.BigInt, 4)

                                IDParam.Direction = ParameterDirection.Output

                                TitleParam = New SqlParameter("@picture", SqlDbType.Image)

                                TitleParam.Value = picture


                                FileNameParam = New SqlParameter("@FileName", SqlDbType.BigInt, 4)

                                FileNameParam.Value = intCompanyid

                                sqlforAcc.Parameters.Add(TitleParam)

                                sqlforAcc.Parameters.Add(FileNameParam)

                                sqlforAcc.Parameters.Add(IDParam)


                                sqlforAcc.ExecuteNonQuery()

                            End If

                        End If
                    Else

                        sqlforRes.CommandText = "delete from company where companyid = " & intCompanyid & ""
                        sqlforRes.ExecuteNonQuery()

                    End If


                    Acctrans.Commit()
                    Restrans.Commit()
                    ' GetNewValues runs after the commit and pairs with GetOldValues from Load.
                    ' LogActivityDetail receives Tag as the mode.
                    objclsRes.GetNewValues(Me)
                    objclsRes.LogActivityDetail(intCompanyid, intUserid, intInterfaceID, ClsCommonDB.Activity.Update, Me, Me.Tag, "None", "None")


                Catch ex As Exception
                    Acctrans.Rollback()
                    Restrans.Rollback()
                    objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

                    objLog.DisplayMessage(Err, strMsgCaption)


                    Me.Close()
                End Try
                Me.Close()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, intInterfaceID, "LogIn", "Albatross 2008", ex, Err)

            objLog.DisplayMessage(Err, strMsgCaption)


            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The local part must start with a letter and end with a letter or digit, so it needs at least
    ''' two characters. The domain also needs two characters before a dot. The last part must start
    ''' and end with a letter and may contain further dots, so a one-letter local part or domain
    ''' name fails.
    ''' </summary>
    Private Function EmailAddressCheck(ByVal emailAddress As String) As Boolean


        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If


    End Function

    Private Sub txtComName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComName.KeyDown


        ' Enter sends a simulated Tab, so focus moves to the next control. The other KeyDown
        ' handlers below follow the same pattern.
        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtComName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComName.KeyPress
        ' Character 39 is the apostrophe. Marking it handled keeps it out of the box, so the user
        ' cannot type one into this field.
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtComName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComName.TextChanged
    End Sub

    Private Sub txtAddress1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress1.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAddress1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress1.KeyPress
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
    End Sub

    Private Sub txtAddress2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress2.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAddress2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress2.KeyPress
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAddress2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged
    End Sub

    Private Sub txtAddress3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress3.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtAddress3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress3.KeyPress
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress3.TextChanged
    End Sub

    Private Sub txtemail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtemail.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemail.TextChanged
    End Sub

    Private Sub imgcompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgcompany.Click
    End Sub

    Private Sub chkMastercompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMastercompany.CheckedChanged
        ' Setting Checked back to True raises this event again, but the inner test then finds the
        ' box ticked and does nothing, so there is no loop. The current master can only lose the
        ' role by ticking another company.
        If Me.Tag = "Edit" And objfrmcompany.blnEditClick = False Then
            If chkMastercompany.Checked = False Then
                If intExpCompanyid = intCompanyid Then
                    FiesMsgBox.Show("Cannot do this process.Please set any other company as the Master company for Expiry key", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                    chkMastercompany.Checked = True
                End If
            End If
        End If
    End Sub

    Private Sub chkReservation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkReservation.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Both market fields must be filled, or the box is unticked again. That raises this event once
    ''' more, but it acts only when the box is ticked. Once accepted, the box locks, the name is
    ''' copied and the form grows to 426 to show the country section.
    ''' </summary>
    Private Sub chkMarket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarket.CheckedChanged
        If chkMarket.Checked Then
            If Trim(txtMarketMasterCode.Text) = "" Then

                FiesMsgBox.Show("Enter Market Code ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtMarketMasterCode.Focus()
                chkMarket.Checked = False
                Exit Sub

            End If
            If Trim(txtMarketMasterDescription.Text) = "" Then

                FiesMsgBox.Show("Enter Market Description ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtMarketMasterDescription.Focus()
                chkMarket.Checked = False
                Exit Sub

            End If
            Me.Height = 426

            txtMarketname.Text = txtMarketMasterDescription.Text
            txtMarketname.Enabled = False
            chkMarket.Enabled = False
            CenterToScreen()
        End If
    End Sub

    ''' <summary>
    ''' Country code, name and nationality must all be filled. On success the country name is copied
    ''' to the currency section, the box locks, and the form grows to 514.
    ''' </summary>
    Private Sub chkCountry_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCountry.CheckedChanged
        If chkCountry.Checked Then

            If Trim(txtCountryCode.Text) = "" Then

                FiesMsgBox.Show("Enter Country Code ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtCountryCode.Focus()
                chkCountry.Checked = False

                Exit Sub
            End If
            If Trim(txtCountryName.Text) = "" Then
                FiesMsgBox.Show("Enter Country Name ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtCountryName.Focus()
                chkCountry.Checked = False

                Exit Sub
            End If
            If Trim(txtNationality.Text) = "" Then
                FiesMsgBox.Show("Enter Nationality ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtNationality.Focus()
                chkCountry.Checked = False

                Exit Sub
            End If

            txtCurrencyCountry.Text = txtCountryName.Text
            txtCurrencyCountry.Enabled = False
            chkCountry.Enabled = False
            Me.Height = 514
            CenterToScreen()

        End If

    End Sub

    ''' <summary>
    ''' Both currency fields must be filled. On success the currency name is copied to the
    ''' financial-year section and the form grows to 661, which also brings the OK and Cancel
    ''' buttons into view.
    ''' </summary>
    Private Sub chkCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCurrency.CheckedChanged
        If chkCurrency.Checked Then

            If Trim(txtCurrencySymbol.Text) = "" Then

                FiesMsgBox.Show("Enter Currency Symbol ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtCurrencySymbol.Focus()
                chkCurrency.Checked = False

                Exit Sub
            End If
            If Trim(txtCurrencyName.Text) = "" Then
                FiesMsgBox.Show("Enter Currency Name ", strMsgCaption, FiesMsgBox.CYButtons.CYOK, FiesMsgBox.CYIcon.CYIcon_Exclamation)
                txtCurrencyName.Focus()
                chkCurrency.Checked = False

                Exit Sub
            End If
            txtFinYearCurrency.Text = txtCurrencyName.Text
            txtFinYearCurrency.Enabled = False
            chkCurrency.Enabled = False
            Me.Height = 661
            CenterToScreen()

        End If

    End Sub

    Private Sub txtMarketMasterDescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMarketMasterDescription.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtMarketMasterDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMarketMasterDescription.KeyPress

    End Sub

    Private Sub txtMarketMasterDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarketMasterDescription.TextChanged
        ' Keeps the disabled market-name box matching the description. The country and currency
        ' TextChanged handlers below mirror their fields in the same way.
        txtMarketname.Text = txtMarketMasterDescription.Text
    End Sub

    Private Sub txtCountryName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCountryName.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub


    Private Sub txtCountryName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountryName.TextChanged
        txtCurrencyCountry.Text = txtCountryName.Text
    End Sub



    Private Sub txtCurrencyName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCurrencyName.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCurrencyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrencyName.TextChanged
        txtFinYearCurrency.Text = txtCurrencyName.Text
    End Sub

    Private Sub txtfinyearperiod_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfinyearperiod.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtfinyearperiod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfinyearperiod.KeyPress
        objclsgen.IsDataNumeric(e)
    End Sub

    Private Sub txtMarketMasterCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMarketMasterCode.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCountryCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCountryCode.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub txtMarketname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMarketname.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub txtTelephone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelephone.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtNationality_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNationality.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCurrencySymbol_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCurrencySymbol.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCurrencyCountry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCurrencyCountry.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub


    Private Sub cboStartMonth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStartMonth.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub cboStartYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStartYear.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtFinYearCurrency_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFinYearCurrency.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub chkCurrency_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCurrency.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtCompanycode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompanycode.KeyDown


        If (e.KeyCode = Keys.Enter) Then

            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Builds a nine-row, three-column sheet in Ugexp with labels in the first column and values in
    ''' the third. Rows 4 and 6 are spacers, and the Installation Date row gets no value. It fills
    ''' the sheet from the company row, then exports it to a chosen .xls file through UGExcel.
    ''' </summary>
    Private Sub printRenewal(ByVal intcompanyid As Integer)
        Ugexp.DisplayLayout.Bands(0).Reset()


        Ugexp.DisplayLayout.Bands(0).Groups.Add("NEW COMPANY REGISTRATION FORM")

        Ugexp.DisplayLayout.Bands(0).Columns.Add(1, "")
        Ugexp.DisplayLayout.Bands(0).Columns(0).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(2, "NEW COMPANY REGISTRATION FORM")
        Ugexp.DisplayLayout.Bands(0).Columns(1).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)
        Ugexp.DisplayLayout.Bands(0).Columns.Add(3, "")
        Ugexp.DisplayLayout.Bands(0).Columns(2).Group = Ugexp.DisplayLayout.Bands(0).Groups(0)

        ' Each AddNew appends one row, and rows are then addressed by index, so the order of these
        ' calls fixes which row holds each label.
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(0).Cells(0).Value = "Company Name:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(1).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(2).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(3).Cells(0).Value = "Address:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(5).Cells(0).Value = "Installation Code:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(7).Cells(0).Value = "Installation Date:"
        Ugexp.DisplayLayout.Bands(0).AddNew()
        Ugexp.Rows(8).Cells(0).Value = "Expiry Date:"

        ' The name is read from the database on its own, so the decryption key comes from the
        ' stored name and not from the text box.
        Dim strComName As String = objclsAcc.fnReturnField("select name from companymaster where CompanyID=" & intcompanyid & "")
        Dim dr As SqlDataReader
        dr = objclsAcc.fnReturnRecordset("select Name,Address1,Address2,Address3,tempchar,lockdate from Companymaster where CompanyID=" & intcompanyid & "")

        Ugexp.Rows(0).Cells(2).Value = UCase(dr("Name"))
        Ugexp.Rows(1).Cells(2).Value = dr("Address1")
        Ugexp.Rows(2).Cells(2).Value = dr("Address2")
        Ugexp.Rows(3).Cells(2).Value = dr("Address3")
        ' tempchar is copied as stored and shown in red. Only lockdate is decrypted.
        Ugexp.Rows(5).Cells(2).Value = dr("tempchar")
        Ugexp.Rows(5).Cells(2).Appearance.ForeColor = Color.Red
        ' The decrypted lockdate is parsed as a date and shown as a two-digit day, an abbreviated
        ' month and a two-digit year.
        Ugexp.Rows(8).Cells(2).Value = Format(CDate(objencode.DeCrypt(dr("lockdate"), "<ENCRYPTION-KEY>" & UCase(strComName).Remove(4))), "dd-MMM-yy")
        Dim xlSave As New SaveFileDialog
        xlSave.Filter = "Excel (*.xls)|*.xls "
        xlSave.InitialDirectory = "C:\"
        ' A cancelled dialog writes no file, and the filled grid stays as it is.
        If xlSave.ShowDialog() = Windows.Forms.DialogResult.OK Then

            UGExcel.Export(Ugexp, xlSave.FileName)
        End If
    End Sub

End Class
