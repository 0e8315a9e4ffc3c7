' Reservation-side globals and form helpers: helper objects and two reservation detail forms are
' created when the module loads, while other references are filled in elsewhere. NextFocus turns
' Enter into Tab so keyboard entry moves through controls, and SaveInToTag copies current input
' values into each control's Tag.
Imports IxdeVia.frmReservationDetails
Imports IxdeVia.frmReservationGrid
Imports CommonModule.ClsCommonDB
Imports CommonModule.clsCommonGen
Imports System.data.DataRow
Imports System.Text.regularExpressions
Imports Infragistics.Win.UltraWinGrid


Module mReservation

    Public clsRCommonGen As New CommonModule.ClsCommonGen
    Public objclscommres1 As New CommonModule.ClsCommonDB
    Public res As New frmReservationDetails
    Public objfrmReservationDetails As New frmReservationDetails
    Public intvou As Integer
    Public strProjectCode As String
    Public strmailtype As String
    Public GintInterfaceID As Integer
    Public tmp As Integer = 3
    Public objfrmmultipleresort As frmmultipleresort
    Public strSelectFormula As String
    Public Objskin As Object
    Public strRights As String
    Public clsRCommonDB As Object
    Public blnHotel As Boolean

    Public Function fnReturnCode _
    (ByRef TableName As String, ByRef FieldName As String, _
    ByRef FieldCode As String, ByVal FieldValue As String) As Short

        ''Local Variable Declaration
        Dim strSQL As String

    End Function

    ''' <summary>
    ''' Acts only on KeyAscii 13 (Enter); SendKeys queues a Tab so focus moves to the next control
    ''' in tab order, and KeyAscii itself is left unchanged.
    ''' </summary>
    Public Sub NextFocus(ByRef KeyAscii As Short)

        ''On EnterKey pressed
        If KeyAscii = 13 Then

            ''Raise the 'Tab' Key [ Next Control Focus ]
            SendKeys.Send("{TAB}")

        End If

    End Sub

    Public Sub SaveInToTag(ByRef frmCurrent As Object)

        ''Local Variable Declaration
        Dim idx As Short

        With frmCurrent

            ' Loops only over the form's direct Controls collection, so controls inside panels or
            ' group boxes are not visited; TypeName matches exact runtime type names, so derived
            ' control classes are skipped.
            For idx = 0 To (.Controls.Count - 1)

                ''Save Controls text into its Tag [ only for Textbox, Combobox , Checkbox or Optionbutton ]
                Select Case TypeName(.Controls(idx))

                    Case "TextBox", "ComboBox"
                        .Controls(idx).Tag = .Controls(idx).Text

                    Case "CheckBox", "RadioButton"
                        .Controls(idx).Tag = .Controls(idx).Checked

                End Select

            Next

        End With

    End Sub

End Module
