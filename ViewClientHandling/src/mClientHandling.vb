' Project-wide shared state: common-library instances, form references, reservation data arrays,
' pax grid column positions and report settings, all Public except the column constants.
Option Strict Off
Option Explicit On

Module mClientHandling
	'***********************************************************************************************
	'Purpose : 	Common enumeration, object variables, Variables and constants used in the project.
	'***********************************************************************************************
	Public objcommres As New CommonModule.ClsCommonDB
	''' <summary>
	''' Declared As Object, so calls on it are late-bound, which compiles only because Option Strict
	''' is Off; it is Nothing until assigned.
	''' </summary>
	Public clsRCommonDB As Object
	Public clsRCommonGen As Object
	Public objclsgen As New CommonModule.ClsCommonGen
	Public objLog As New VelraLia.WriteEventLog
	Public objcommres1 As New CommonModule.ClsCommonDB
	''' <summary>
	''' Unlike objfrmview, this form is not created here and stays Nothing until assigned.
	''' </summary>
	Public objfrmreservationsearch As frmReservationSearch
	Public objfrmview As New frmView
	
	Public gstrMsgBoxCaption As String

	Public strReservationType As String
    ''' <summary>
    ''' Every name in this list is a String array with no bounds, so each stays Nothing until
    ''' ReDim'd.
    ''' </summary>
    Public strarrGR(), strarrPT(), strarrSD(), strarrCD(), strarrPD(), strarrERD(), strarrEPD(), strarrTEPD() As String
    Public intarrCDID() As Short
    Public strarrCDStatus() As String
    Public strarrCancel() As String

    'Purpose : Used to Specify the Pax Details Grid's column values.
    '**************************************************************
    Private Const gEPDPaxType As Short = 0
	''' <summary>
	''' These zero-based column positions are Private, so only this module can use them.
	''' </summary>
	Private Const gEPDPaxName As Short = 1
	Private Const gEPDDTName As Short = 2
    '**************************************************************
    Private Const gEPDDFName As Short = 3
	Private Const gEPDRDID As Short = 4
	Private Const gEPDPaxid As Short = 5
	Private Const gEPDDTID As Short = 6
	Private Const gEPDDFID As Short = 7
	'**************************************************************   
	'Report Variables
	Public strRptName, strSelectFormula, strRights As String
	Public GintCompanyID As Short
	Public GintUserID As Short
	Public strProjectCode As String
	Public GintInterfaceID As Short
	Public dtmProductDateR As Date
	
End Module
