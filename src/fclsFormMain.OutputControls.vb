' Declares two output labels, another label and a checkbox on the main form, all WithEvents so
' Handles clauses can bind their events.
Option Strict Off
Option Explicit On

Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Friend WithEvents lblOutput06 As System.Windows.Forms.Label
    Friend WithEvents lblOutput07 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkDisablePeak As System.Windows.Forms.CheckBox
#End Region 
End Class
