' Declares one button field on the partial frmSettings form, with late binding allowed.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.ComponentModel

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets frmSettings methods handle this button's events through Handles clauses.
    ''' </summary>
    Public WithEvents btnTrialExpired As System.Windows.Forms.Button

#End Region 

End Class
