' Declares part of a designer-generated Windows Forms form: four controls declared WithEvents, so
' Handles clauses can bind to their events, plus three private state fields.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtCheckin_HoldMatch As System.Windows.Forms.TextBox
    Friend WithEvents chkDisplayScannerBeep As CheckBox
    Friend WithEvents rbilsApollo As RadioButton

    ''' <summary>
    ''' Both flags start as False, because Visual Basic sets Boolean fields to False by default.
    ''' </summary>
    Private changes As Boolean
    Private changes_network As Boolean
    Private KeyPadEdit As Control

End Class
