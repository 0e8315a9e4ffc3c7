' Defines a Windows Forms window whose constructor builds its controls through
' InitializeComponent, and whose Dispose releases the designer's component container before the
' base form cleans up.
#Region " Class Filename : frmAlert "

#Region " Impors "

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAlert
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose and only if it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " members "

    ''' <summary>
    ''' Dim at class level makes this field private, and it starts as False.
    ''' </summary>
    Dim blnfirst As Boolean

#End Region

End Class
#End Region
