' Ticks or clears the one-resort checkbox from the current company's ShowSingleCategory setting.
Imports System.Data.SqlClient
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Public Sub ShowSingleCategory()
        Dim blnShowSingle As Boolean
        ' CInt puts the company id into the query as a whole number, and CBool turns the returned
        ' field into the flag.
        blnShowSingle = CBool(BasResReport.objclsres.fnReturnField("select ShowSingleCategory from settings where companyid= " & CInt(BasResReport.Gintcompanyid)))
        If blnShowSingle = True Then
            ChkOneResort.Checked = True
        Else
            ChkOneResort.Checked = False
        End If

    End Sub
End Class
