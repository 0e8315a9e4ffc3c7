' Declares a Windows form type that adds no members of its own to Form.
Option Strict Off
Option Explicit On 
Public Class frmReference
    Inherits System.Windows.Forms.Form
End Class
