Partial Class frmReport
    Inherits System.Windows.Forms.Form

    Public WithEvents lvwVoucher As System.Windows.Forms.ListView
    Public WithEvents _lvwVoucher_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwVoucher_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
End Class
