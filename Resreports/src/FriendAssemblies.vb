' ResReport, the older version of this screen, uses this program's globals (BasResReport) and its
' report viewer form (frmviewReport and its Friend rptViewer).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ResReport")>
