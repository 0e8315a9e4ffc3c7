' Holds the shared state used by the entry classes: session globals, three ClsCommonDB objects
' whose connections those classes open, shared form references and loose result fields.
' SaveInToTag, the one routine, stores a snapshot of a form's control values in each control's
' Tag.
Option Strict Off
Option Explicit On

Module mdlFlightSchudule
	
	
	Public objdata As Object
	Public objgen As Object
	'To declare the globale variable
	Public GintUserID As Short
	Public GintCompanyID As Short
    Public GintFinancialId As Short
    Public GdtProcessDate As Date
	Public GstrProjectKey As String
	Public GStrMsgBoxCaption As String
    Public GintInterfaceid As Short

	'New Variables
	Public GStrMasterTable As String
	Public GStrMasterSql As String
	Public GStrMasterRelationTable As String

	Public objFlight As frmFlightShedule
    Public objclsComnRes As New CommonModule.ClsCommonDB
    Public objclsComnRes1 As New CommonModule.ClsCommonDB
	Public objclscommGen As New CommonModule.ClsCommonGen
	Public objUserActivity As New CommonModule.ClsCommonDB

    Public ResArrDate As Date
    Public ResDepDate As Date
    Public ResArrDay As String
    Public ResDepDay As String
    Public ResFlag As String
    ''' <summary>
    ''' Created when the module is first used, apart from frmob, which the entry class creates and
    ''' disposes.
    ''' </summary>
    Public objfrmmaster As New FrmMaster
    Public StrEditNew As String
    Public strRights As String
    Public intDayCount As Integer
    Public intGridIndex As Integer
    Public frmob As FrmMaster

    ''' <summary>
    ''' Only the form's own Controls collection is read, so controls nested in panels or group boxes
    ''' are not visited. Calls are late-bound because frmCurrent is Object.
    ''' </summary>
    Sub SaveInToTag(ByRef frmCurrent As Object)
        ' A Double counter still indexes correctly because it steps through whole numbers. An
        ' empty form gives 0 To -1, and the loop never runs.
        Dim lngLoop As Double
        With frmCurrent
            For lngLoop = 0 To (.Controls.Count - 1)
                ' TypeName gives the exact runtime class name, so subclasses of these controls
                ' match no Case and are skipped.
                Select Case TypeName(.Controls(lngLoop))
                    '----------------Textbox--------------
                    Case "TextBox"
                        .Controls(lngLoop).Tag = .Controls(lngLoop).Text
                        '----------------Combobox--------------
                    Case "ComboBox"
                        .Controls(lngLoop).Tag = .Controls(lngLoop).Text
                        '----------------Checkbox--------------
                    Case "CheckBox"
                        .Controls(lngLoop).Tag = .Controls(lngLoop).Checked
                        '----------------Option Button--------------
                    Case "RadioButton"
                        .Controls(lngLoop).Tag = .Controls(lngLoop).Checked
                        '----------------Date Time Picker--------------
                    Case "DTPicker"
                        ' A DBNull value is stored as "" so Tag never holds DBNull.
                        .Controls(lngLoop).Tag = IIf(IsDBNull(.Controls(lngLoop).Value), "", .Controls(lngLoop).Value)
                End Select
            Next
        End With
    End Sub


End Module
