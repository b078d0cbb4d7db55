' Designer-generated part of the main Windows form, declaring an event-bound menu item and fields
' for a manager object, a Boolean flag, a caption string and a splash form.
Imports System.ComponentModel

Imports classPlan.clsCMS
Imports commonCode.clsCommonCode
Imports commonCode
Imports namlib.clsDB_Functions
Imports RenteFen.clsManager
Imports NamLib.clsLog

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods marked with a Handles clause receive this item's events.
    ''' </summary>
    Friend WithEvents mnuMajles_EffecterList As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Nothing is assigned here, so it stays Nothing until set.
    ''' </summary>
    Private v_manager As clsManager
    Private v_ignoreSplash As Boolean
    Private v_frmCap As String
    ''the Timer
    ''the form Spalsh
    Private v_splash As NORVEVIATanghihSplash

End Class
