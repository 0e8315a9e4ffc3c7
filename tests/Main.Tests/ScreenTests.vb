Imports System.IO
Imports System.Xml
Imports Xunit
Imports Main

''' <summary>The admin signed in, as the log-in leaves the module state once its lock-date check has passed.</summary>
Friend Module SignIn
    ''' <summary>
    ''' Sets the module state the log-in leaves once its lock-date check has passed, so a test can
    ''' open screens that sit behind that check. The password is read from the users table before
    ''' the UI call and passed on exactly as stored. Company 1 and user 1 are the ids the first run
    ''' gives the installation's company and its admin.
    ''' </summary>
    Friend Sub SignInAsAdmin()
        Dim password As String = CStr(Scalar("conacc", "select userpwd from users where userid = 1 and companyid = 1"))
        OnUi(Sub()
                 ' The subquery picks the highest BuildId, so with Build rows 3 and 7 the caption
                 ' becomes row 7's Version.
                 mdlReservation.strMsgCaption = CStr(Scalar("conres", "select Version from Build where BuildId = (select MAX(BuildId) from Build)"))
                 mdlReservation.ConnectionForAccounts()
                 mdlReservation.ConnectionForReservation()
                 mdlReservation.intCompanyid = 1
                 mdlReservation.intUserid = 1
                 mdlReservation.strUserName = "admin"
                 mdlReservation.strUserPassword = password
                 mdlReservation.gprossdate = Date.Today
             End Sub)
    End Sub
End Module

''' <summary>
''' F2 on the log-in screen opens frmConfig, which rewrites the connection and mail settings of the
''' installation's config files. The form gathers the files under the program's own folder and
''' restarts Main after Save; the test lets it rewrite a copy of an installation's config files.
''' </summary>
<Collection("Main")>
Public Class ConfigTests

    ''' <summary>
    ''' A config as an installation ships it. Both connection strings point at oldhost and the mail
    ''' keys hold old values, so every value the config screen rewrites can be seen to change. Each
    ''' test writes this text to its own temp file.
    ''' </summary>
    Private Const InstalledConfig As String =
        "<?xml version=""1.0"" encoding=""utf-8"" ?><configuration><appSettings>" &
        "<add key=""conres"" value=""user=sa;database=reservation;pwd=sa;server=oldhost"" />" &
        "<add key=""conacc"" value=""user=sa;database=accounts;pwd=sa;server=oldhost"" />" &
        "<add key=""SMTP"" value=""oldmail"" /><add key=""Port"" value=""25"" />" &
        "<add key=""UserName"" value=""u"" /><add key=""Password"" value=""p"" /><add key=""ftp"" value=""f"" />" &
        "</appSettings></configuration>"

    ''' <summary>
    ''' Loads the file fresh on each call and returns the value attribute of the appSettings add
    ''' element whose key matches. The key is placed inside quotes in the XPath, so it must not
    ''' contain a quote. A missing key leaves SelectSingleNode with Nothing, which ends the test
    ''' with an exception.
    ''' </summary>
    Private Shared Function Setting(ByVal file As String, ByVal key As String) As String
        Dim doc As New XmlDocument
        doc.Load(file)
        Return doc.SelectSingleNode("/configuration/appSettings/add[@key='" & key & "']").Attributes("value").Value
    End Function

    <Fact>
    Public Sub F2_RewritesTheServerAndMailSettings()
        ' A GUID-named folder keeps runs apart. It copies the installed layout: Main.exe.config at
        ' the top and Admin.exe.config in an Admin subfolder.
        Dim folder = Path.Combine(Path.GetTempPath(), "maincfg-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Admin"))
        Dim files = {Path.Combine(folder, "Main.exe.config"), Path.Combine(folder, "Admin", "Admin.exe.config")}
        For Each f In files : File.WriteAllText(f, InstalledConfig) : Next
        Try
            Dim shownServer As String = Nothing
            Dim outcome = Run(Function() New frmLogin(),
                              Sub(f) Raise(f, "frmLogin_KeyDown", New KeyEventArgs(Keys.F2)),
                              Function(text) "OK",
                              Sub(w)
                                  ' The callback is handed every window the log-in opens; only the
                                  ' config screen is filled.
                                  Dim config = TryCast(w, frmConfig)
                                  If config Is Nothing Then Return
                                  config.cboReservation.Text = "127.0.0.1"
                                  config.cboAccounts.Text = "127.0.0.1"
                                  config.txtSMTPHost.Text = "127.0.0.1"
                                  config.txtSMTPPort.Text = "2525"
                                  config.txtUserName.Text = "mailer"
                                  ' The form's own Save gathers the files and restarts Main, so
                                  ' the test calls UpdateAppSettings on each copy directly.
                                  For Each f In files : config.UpdateAppSettings(f) : Next
                                  ' read back by a new config screen, as it fills its fields from a file
                                  Using again As New frmConfig()
                                      ' Reads back the Admin copy, the second file, to show the
                                      ' nested file was rewritten too.
                                      again.LoadSettings(files(1))
                                      shownServer = again.cboReservation.Text
                                  End Using
                              End Sub)
            Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmConfig:"))
            For Each f In files
                ' Both files must come out the same. Each connection string gets its user,
                ' password and server replaced, while the database name is kept.
                Assert.Equal("user=reservation;database=reservation;pwd=RES_DB_PASSWORD;server=127.0.0.1", Setting(f, "conres"))
                Assert.Equal("user=accounts;database=accounts;pwd=ACC_DB_PASSWORD;server=127.0.0.1", Setting(f, "conacc"))
                Assert.Equal("127.0.0.1", Setting(f, "SMTP"))
                Assert.Equal("2525", Setting(f, "Port"))
                Assert.Equal("mailer", Setting(f, "UserName"))
            Next
            Assert.Equal("127.0.0.1", shownServer)
        Finally
            ' A recursive delete removes both copies and the Admin subfolder, even when an
            ' assertion has failed.
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>An installation's config file may hold comments, under the root and among its settings.</summary>
    <Fact>
    Public Sub F2_RewritesAConfigHoldingComments()
        Dim cfg = Path.Combine(Path.GetTempPath(), "maincfg-" & Guid.NewGuid().ToString("N") & ".config")
        ' Places one comment under the root, before appSettings, and one inside appSettings,
        ' before the first add. The assertions below show that both the rewrite and LoadSettings
        ' get past these comments.
        File.WriteAllText(cfg, InstalledConfig.Replace("<appSettings>", "<!-- settings --><appSettings><!-- database -->"))
        Try
            Dim shownServer As String = Nothing
            Run(Function() New frmLogin(),
                Sub(f) Raise(f, "frmLogin_KeyDown", New KeyEventArgs(Keys.F2)),
                Function(text) "OK",
                Sub(w)
                    Dim config = TryCast(w, frmConfig)
                    If config Is Nothing Then Return
                    config.cboReservation.Text = "127.0.0.1"
                    config.UpdateAppSettings(cfg)
                    Using again As New frmConfig()
                        again.LoadSettings(cfg)
                        shownServer = again.cboReservation.Text
                    End Using
                End Sub)
            Assert.Equal("user=reservation;database=reservation;pwd=RES_DB_PASSWORD;server=127.0.0.1", Setting(cfg, "conres"))
            Assert.Equal("127.0.0.1", shownServer)
        Finally
            File.Delete(cfg)
        End Try
    End Sub
End Class

''' <summary>
''' The company list (frmcompany1) behind the lock-date check: Deactivate and Activate of a company,
''' and Register Company on the register screen.
''' </summary>
<Collection("Main")>
Public Class CompanyListTests

    ''' <summary>Picks the named company's row, as a click on it does.</summary>
    Private Shared Sub Pick(ByVal list As frmcompany1, ByVal name As String)
        ' Compares cell 1 of each row with the exact name. The selection is cleared first so that
        ' only this row is selected, and the active row is set to it before the click handler is
        ' raised.
        For i As Integer = 0 To list.ugcompany.Rows.Count - 1
            If CStr(list.ugcompany.Rows(i).Cells(1).Value) = name Then
                list.ugcompany.Selected.Rows.Clear()
                list.ugcompany.Rows(i).Selected = True
                list.ugcompany.ActiveRow = list.ugcompany.Rows(i)
                Raise(list, "ugcompany_Click", EventArgs.Empty)
                Return
            End If
        Next
        ' A name that is not listed fails the test here, so the delete never acts on some other
        ' row.
        Throw New InvalidOperationException(name & " is not in the company list")
    End Sub

    ''' <summary>
    ''' Tag and strRegisterType are reset inside the factory, so the list opens in plain mode even
    ''' after a register test. Every message box is answered Yes, so the confirmation is accepted.
    ''' The same button deactivates or activates, depending on the company's current flag.
    ''' </summary>
    Private Shared Function Toggle(ByVal name As String) As Ui.Outcome
        Return Run(Function()
                       ' the company list as the log-in opens it (no registration under way)
                       mdlReservation.objfrmcompany.Tag = Nothing
                       mdlReservation.strRegisterType = ""
                       Return mdlReservation.objfrmcompany
                   End Function,
                   Sub(f)
                       Dim list = CType(f, frmcompany1)
                       Pick(list, name)
                       list.cmdDelete.PerformClick()
                   End Sub,
                   Function(text) "Yes")
    End Function

    <Fact>
    Public Sub DeactivateThenActivate_ChangesTheCompanysActiveFlag()
        SignInAsAdmin()
        ' The id is set 100 above the current maximum to stay clear of real companies; with a
        ' maximum of 3 it is 103. The row starts active (1), so the first Toggle deactivates it.
        Dim id As Integer = CInt(Scalar("conacc", "select max(companyid) from companymaster")) + 100
        Dim name As String = "ZZ Company " & DateTime.Now.ToString("HHmmssfff")
        Exec("conacc", "insert into companymaster (companyid, name, address1, address3, active) values (@p0, @p1, '', '', 1)", id, name)
        Try
            Dim off = Toggle(name)
            Assert.Contains("Are you sure you want to Deactivate the Company", off.Messages)
            Assert.False(CBool(Scalar("conacc", "select active from companymaster where companyid = @p0", id)))

            ' The variable is written in brackets because On is a Visual Basic keyword. The second
            ' Toggle finds the flag off and offers Activate instead.
            Dim [on] = Toggle(name)
            Assert.Contains("Are you sure you want to Activate the Company", [on].Messages)
            Assert.True(CBool(Scalar("conacc", "select active from companymaster where companyid = @p0", id)))
        Finally
            ' The inserted company is removed whatever the assertions found.
            Exec("conacc", "delete from companymaster where companyid = @p0", id)
        End Try
    End Sub

    <Fact>
    Public Sub RegisterCompany_OnTheRegisterScreen_OpensTheKeyFields()
        SignInAsAdmin()
        Dim keyOpen As Boolean, okText As String = Nothing
        Try
            Dim outcome = Run(Function()
                                  ' Tag "Register" opens the list as the register screen. The
                                  ' Finally block resets it so that later tests get the plain
                                  ' list.
                                  mdlReservation.objfrmcompany.Tag = "Register"
                                  Return mdlReservation.objfrmcompany
                              End Function,
                              Sub(f)
                                  ' the list's first row is the active one once the grid is bound
                                  Dim list = CType(f, frmcompany1)
                                  ' Ticking the box must enable the key fields and relabel OK,
                                  ' without raising a message, which the empty Messages assertion
                                  ' checks.
                                  list.chkRegisterCompany.Checked = True
                                  keyOpen = list.txtkey1.Enabled
                                  okText = list.cmdOk.Text
                              End Sub,
                              Function(text) "OK")
            Assert.Empty(outcome.Messages)
            Assert.True(keyOpen)
            ' The padded label is compared exactly as the form sets it.
            Assert.Equal("          Register             Company", okText)
        Finally
            OnUi(Sub()
                     mdlReservation.objfrmcompany.Tag = Nothing
                     mdlReservation.strRegisterType = ""
                 End Sub)
        End Try
    End Sub
End Class

''' <summary>
''' frmSwitch (behind the lock-date check) starts Admin\Admin.exe beside Main with the argument
''' company:user:yyyy/MM/dd:key. The test gives the program's folder the built Admin and reads the
''' started process's command line, then ends that process.
''' </summary>
<Collection("Main")>
Public Class SwitchTests

    ''' <summary>
    ''' Reads Linux /proc to find processes whose parent is this test process and whose command line
    ''' contains exe. Directories with non-numeric names, such as self, are skipped.
    ''' </summary>
    Private Shared Function Children(ByVal exe As String) As List(Of Integer)
        Dim self = Process.GetCurrentProcess().Id
        Dim found As New List(Of Integer)
        For Each d In Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(Path.GetFileName(d), pid) Then Continue For
            Try
                Dim stat = File.ReadAllText(Path.Combine(d, "stat"))
                ' The stat line is "pid (comm) state ppid ...". comm may contain spaces or
                ' parentheses, so the split starts after the last ')'. For "4242 (mono) S 4100
                ' ...", the text after ") " is "S 4100 ...", and field 1 gives parent 4100.
                Dim parent = CInt(stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1))
                If parent = self AndAlso File.ReadAllText(Path.Combine(d, "cmdline")).Contains(exe) Then found.Add(pid)
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
        Next
        Return found
    End Function

    <Fact>
    Public Sub D_StartsAdminWithCompanyUserDateAndKey()
        SignInAsAdmin()
        Dim home As String = Nothing
        ' The program's folder is read on the UI thread, where the application object lives.
        OnUi(Sub() home = Global.Main.My.MyProject.Application.Info.DirectoryPath)
        ' the installed layout: Admin\Admin.exe beside Main.exe (build/app)
        Dim built = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(SwitchTests).Assembly.Location), "..", "..", "..", "app", "Admin"))
        Assert.True(File.Exists(Path.Combine(built, "Admin.exe")), "Admin.exe is not built in " & built)
        Dim link = Path.Combine(home, "Admin")
        Dim linked As Boolean = False
        ' The symlink is made only when no Admin folder exists. linked records this, so the
        ' cleanup removes only a link this test created.
        If Not Directory.Exists(link) Then
            Process.Start("ln", "-s """ & built & """ """ & link & """").WaitForExit()
            linked = True
        End If
        Dim started As New List(Of Integer)
        Try
            ' Takes a snapshot before the key press, so only the Admin.exe started by the switch
            ' screen is counted.
            Dim before = Children("Admin.exe")
            Dim outcome = Run(Function() mdlReservation.objfrmswitch,
                              Sub(f) Raise(f, "frmSwitch_KeyPress", New KeyPressEventArgs("D"c)),
                              Function(text) "OK")
            Assert.Empty(outcome.Messages)
            ' The process starts asynchronously, so the test polls every 200 ms for up to 20
            ' seconds.
            Dim until = DateTime.Now.AddSeconds(20)
            Do
                started = Children("Admin.exe").Except(before).ToList()
                If started.Count > 0 OrElse DateTime.Now > until Then Exit Do
                Threading.Thread.Sleep(200)
            Loop
            Assert.Single(started)
            ' cmdline is NUL-separated and ends with a NUL, which leaves an empty last element;
            ' that is why the argument is taken as the last non-empty one.
            Dim args = File.ReadAllText("/proc/" & started(0) & "/cmdline").Split(ChrW(0))
            Assert.Contains(args, Function(a) a.Replace("\", "/").EndsWith("/Admin/Admin.exe"))
            ' In a date format, "/" is the culture's date separator. Fixing en-GB keeps the
            ' slashes, so company 1 and user 1 give "1:1:" followed by the date and the key.
            Assert.Equal("1:1:" & Date.Today.ToString("yyyy/MM/dd", New Globalization.CultureInfo("en-GB")) & ":CALDANIX/VB/PROJ/002", args.Last(Function(a) a <> ""))
        Finally
            ' A process that has already exited makes GetProcessById throw ArgumentException,
            ' which is ignored.
            For Each pid In started
                Try
                    Process.GetProcessById(pid).Kill()
                Catch ex As ArgumentException
                End Try
            Next
            ' Deleting the link removes the symlink itself and leaves the built Admin folder in
            ' place.
            If linked Then File.Delete(link)
        End Try
    End Sub
End Class
