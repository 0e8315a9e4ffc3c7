Imports Microsoft.VisualBasic.FileIO

Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    Public Sub View_Pax_Details()

    End Sub

End Class
