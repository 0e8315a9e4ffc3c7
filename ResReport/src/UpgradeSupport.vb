' Holds one shared Excel Global interop object, created with the module.
Option Strict Off
Option Explicit On
Module UpgradeSupport
	
	Public ExcelGlobal_definst As New Microsoft.Office.Interop.Excel.Global
	
End Module
