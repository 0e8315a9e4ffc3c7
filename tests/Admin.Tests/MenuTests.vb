Imports System.IO
Imports Xunit
Imports Admin

''' <summary>
''' Admin's main window menus: Security > BackUp Database, About, and log off / change user on
''' closing. frmMain is not shown (its Load reads the program's own argument and ends the process
''' without a valid one): its menu items and closing handler are worked the way the window would.
''' </summary>
<Collection("Admin")>
Public Class MenuTests

    Private Shared Sub StartAdmin()
        OnUi(Sub()
                 mdlAdmin.intCompanyid = 1
                 mdlAdmin.intUserid = 1
                 mdlAdmin.strprojkey = "CALDANIX/VB/PROJ/002"
                 mdlAdmin.DatabaseConnection()
             End Sub)
    End Sub

    ''' <summary>The program's main window (its default instance, the one the other windows refer to).</summary>
    Private Shared Function MainWindow() As frmMain
        Return Global.Admin.My.MyProject.Forms.frmMain
    End Function

    <Fact>
    Public Sub BackUpDatabase_WritesADumpOfEachDatabase()
        StartAdmin()
        Dim folder = Path.Combine(Path.GetTempPath(), "adminbackup-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim outcome = Run(Function() New Form(),
                              Sub(f)
                                  MainWindow().BackUpDatabaseToolStripMenuItem.PerformClick()
                              End Sub,
                              Function(text) "OK",
                              Sub(w)
                                  If w.Name <> "frmBackup" Then Return
                                  w.Controls.Find("txtFolder", True)(0).Text = folder
                                  CType(w.Controls.Find("cmdBackup", True)(0), Button).PerformClick()
                              End Sub)
            Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmBackup:"))
            Assert.Contains(outcome.Messages, Function(m) m.StartsWith("Backup completed:"))
            For Each db In {"accounts", "reservation"}
                Dim dumps = Directory.GetFiles(folder, db & "_*.bak")
                Assert.Single(dumps)
                Assert.True(New FileInfo(dumps(0)).Length > 0)
            Next
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsTheProductAndClosesOnOK()
        StartAdmin()
        Dim title As String = Nothing
        Dim closedByOK As Boolean = False
        Dim outcome = Run(Function() New Form(),
                          Sub(f)
                              MainWindow().AboutAdminToolStripMenuItem.PerformClick()
                          End Sub,
                          Function(text) "OK",
                          Sub(w)
                              Dim about = TryCast(w, frmAboutAdmin)
                              If about Is Nothing Then Return
                              title = about.lblTitle.Text
                              about.cmdOK.PerformClick()
                              closedByOK = Not about.Visible
                          End Sub)
        Assert.Single(outcome.Windows)
        Assert.Equal("Fi-es Admin Albatross-2008", title)
        Assert.True(closedByOK)
        Assert.Empty(outcome.Messages)
    End Sub

    ''' <summary>
    ''' Closing the main window asks Log Off / Change User. Change User starts Main.exe from the folder
    ''' above Admin's (the installed layout: Main.exe, Admin\Admin.exe) and ends Admin, so the test
    ''' reads what it would start and answers Cancel, which keeps the window open.
    ''' </summary>
    <Fact>
    Public Sub Closing_AsksToLogOff_ChangeUserWouldStartMainBesideAdminsFolder()
        StartAdmin()
        Dim target As String = Nothing
        Dim cancelled As Boolean = False
        Dim outcome = Run(Function() New Form(),
                          Sub(f)
                              Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
                              Raise(MainWindow(), "frmMain_FormClosing", closing)
                              cancelled = closing.Cancel
                          End Sub,
                          Function(text) "OK",
                          Sub(w)
                              Dim logoff = TryCast(w, frmLogoff)
                              If logoff Is Nothing Then Return
                              logoff.optChangeUser.Checked = True
                              target = logoff.fnExePath("\Main.exe")
                              logoff.cmdCancel.PerformClick()
                          End Sub)
        Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmLogoff:"))
        Assert.True(cancelled)
        Dim home As String = Global.Admin.My.MyProject.Application.Info.DirectoryPath
        Assert.Equal(Path.Combine(Path.GetDirectoryName(home), "Main.exe"), target.Replace("\", Path.DirectorySeparatorChar))
    End Sub
End Class
