Imports Xunit

''' <summary>The tray menu's Default items open the same screens as the menu bar's.</summary>
Public Class TrayMenuTests

    <Fact>
    Public Sub TraySettingAndAlertOpenTheirScreens()
        ' The hub starts first, because the tray menu items clicked below belong to MainForm.
        Run(Sub() StartHub())
        ' Each click goes through Later; the next step waits for its screen, closes it, then waits
        ' until it is gone.
        Run(Sub() Later(Sub() MainForm.CMS_Setting.PerformClick()),
            Function()
                Dim f As Form = VisibleForm("frmSettingss")
                If f Is Nothing Then Return False
                f.Close()
                Return True
            End Function,
            Function() VisibleForm("frmSettingss") Is Nothing)
        Run(Sub() Later(Sub() MainForm.CMS_Alert.PerformClick()),
            Function()
                Dim f As Form = VisibleForm("frmAlert")
                If f Is Nothing Then Return False
                ' The alert screen opens as an MDI child of the main form.
                Assert.Same(MainForm, f.MdiParent)
                f.Close()
                Return True
            End Function,
            Function() VisibleForm("frmAlert") Is Nothing)
    End Sub
End Class
