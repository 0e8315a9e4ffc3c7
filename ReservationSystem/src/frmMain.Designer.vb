Partial Class frmmain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMarket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CountryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPersonT As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnuRoomCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnupersonType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMealsPlan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnufecilities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupplimentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents olStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnupaymentmode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuresortagent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTourOperator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IxdeViaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReservation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuchangepassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRoomstatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgListTB As System.Windows.Forms.ImageList
    Friend WithEvents Rates As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbResort As System.Windows.Forms.ToolBarButton
    Friend WithEvents Resevation As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbview As System.Windows.Forms.ToolBarButton

    Friend WithEvents tbbRoomStatus As System.Windows.Forms.ToolBarButton
    Friend WithEvents Reports As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuClientHandling As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoomStatus As System.Windows.Forms.ToolBarButton
    Friend WithEvents UpdateBookiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewBookingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewClientHandligToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRes As System.Windows.Forms.ToolStripMenuItem
End Class
