Partial Class frmRates
    Inherits System.Windows.Forms.Form

    Public WithEvents optNoround As System.Windows.Forms.RadioButton
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblToRes As System.Windows.Forms.Label
    Public WithEvents frato As System.Windows.Forms.GroupBox
End Class
