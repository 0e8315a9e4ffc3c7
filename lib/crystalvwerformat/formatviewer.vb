Option Strict Off
Option Explicit On

Imports CrystalDecisions.Windows.Forms

''' <summary>
''' Gives a report viewer the reports program's standard look: the report fills the tab it sits in,
''' with no group tree, group tree button or refresh button, and no drill-down. The viewer passed in is
''' changed and handed back, as ResReports' frmReport assigns the result to its viewer.
''' </summary>
Public Class formatviewer

    Public Shared Function format(ByVal viewer As CrystalReportViewer) As CrystalReportViewer
        If viewer Is Nothing Then Return Nothing
        viewer.Dock = System.Windows.Forms.DockStyle.Fill
        viewer.DisplayGroupTree = False
        viewer.ShowGroupTreeButton = False
        viewer.ShowRefreshButton = False
        viewer.EnableDrillDown = False
        Return viewer
    End Function

End Class
