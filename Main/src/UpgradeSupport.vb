' Keeps a single module-wide Excel application instance, created on the module's first use.
Option Strict Off
Option Explicit On

Module UpgradeSupport
    Friend Excel_ExcelApplication_definst As Excel._ExcelApplication = New Excel._ExcelApplicationClass

End Module
