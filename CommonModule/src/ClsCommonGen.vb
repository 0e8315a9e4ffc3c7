' Gives Windows Forms screens shared helpers for clearing inputs in a container, computing age in
' whole years, filtering keystrokes in KeyPress handlers and checking that a required text or
' combo box is filled. The clearing methods visit only the direct children of the container they
' are given, so controls inside nested panels or group boxes are left as they are. The keystroke
' helpers take the calling handler's KeyPressEventArgs and act by setting Handled or by sending
' keys to the focused control.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Public Class ClsCommonGen
    Sub ClearTexboxes(ByVal ctrl As Control)

        For Each Ctl As Control In ctrl.Controls

            If TypeOf Ctl Is TextBox Then

                CType(Ctl, TextBox).Text = ""

            End If

        Next

    End Sub
    Sub ClearTexboxes(ByVal ctrl As GroupBox)

        For Each Ctl As Control In ctrl.Controls

            If TypeOf Ctl Is TextBox Then

                CType(Ctl, TextBox).Text = ""

            End If

        Next

    End Sub
    ''' <summary>
    ''' Example: born 10 March 2000 and today is 5 February 2024 gives 24, then the earlier month
    ''' drops it to 23.
    ''' </summary>
    Function CalculateAge(ByVal dt As Date) As Integer

        Dim age As Integer
        'Substract the date entered from the current date
        age = DateTime.Now.Year - dt.Year

        'optionally check for month and day
        If DateTime.Now.Month < dt.Month _
        Or (DateTime.Now.Month = dt.Month _
        And DateTime.Now.Day < dt.Day) Then
            age = age - 1
        End If

        CalculateAge = age

    End Function
    Sub ClearControls(ByVal ctrl As Control)

        For Each Ctl As Control In ctrl.Controls

            If TypeOf Ctl Is TextBox Then

                CType(Ctl, TextBox).Text = ""

            End If

            If TypeOf Ctl Is ComboBox Then

                CType(Ctl, ComboBox).Text = ""

            End If

            If TypeOf Ctl Is CheckBox Then

                CType(Ctl, CheckBox).Checked = False

            End If

        Next

    End Sub
    Sub EnterKeyNavigate(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If e.KeyChar = Chr(13) Then

            SendKeys.Send(vbTab)

        End If

    End Sub
    ''' <summary>
    ''' Digits, the period and backspace (Chr(8)) pass through, and any other key is swallowed by
    ''' setting Handled.
    ''' </summary>
    Sub IsDataNumeric(ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Not IsNumeric(e.KeyChar) And e.KeyChar <> "." And e.KeyChar <> Chr(8) Then

            e.Handled = True

        End If

    End Sub
    Sub NoSingleQuotesValidation(Optional ByVal e As System.Windows.Forms.KeyPressEventArgs = Nothing, Optional ByVal Text As String = Nothing)

        If Not e Is Nothing Then

            If e.KeyChar = Chr(39) Then

                e.Handled = True

            End If

        End If


        ' Trim turns a Nothing Text into an empty string, so a call with only e passes this check,
        ' while a quote already in the text sends a simulated backspace.
        If InStr(Trim(Text), Chr(39)) > 0 Then

            SendKeys.Send(vbBack)

        End If

    End Sub
    Function ValidateControl(ByVal ctlcont As Control, ByVal Message As String, ByVal Caption As String) As Boolean

        ' Any other control type leaves the result at its default of False and shows no message.
        If TypeOf ctlcont Is TextBox Or TypeOf ctlcont Is ComboBox Then

            If Trim(ctlcont.Text) = Nothing Then

                MessageBox.Show(Message, Caption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                ctlcont.Select()
                ValidateControl = False

            Else

                ValidateControl = True


            End If

        End If

    End Function
End Class
