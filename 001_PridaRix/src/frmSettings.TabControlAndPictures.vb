' Declares two picture boxes, a group box and a tab control as public fields of this partial form.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Web.Mail

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods in any part of the class handle these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Public WithEvents TabControl As System.Windows.Forms.TabControl

End Class
