Imports Westwind.Utilities
Imports System.Windows.Forms
Imports System.Management

Imports RenleTro
Imports RenleTro.Windows.Forms

Imports RenleTro.CabineTRACK.Lordezo
Imports RenleTro.CabineTRACK.Lordezo.Extensions
Imports RenleTro.CabineTRACK.Lordezo.LabelPrinting
Imports RenleTro.CabineTRACK.Lordezo.Options
Imports RenleTro.CabineTRACK.CALVENEX
Imports RenleTro.RFID.EPCglobal
Imports RenleTro.RFID.Impinj

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container may never have been created, so it is checked for Nothing
        ' before disposal. The check on disposing keeps managed objects from being touched when
        ' the call comes from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run whether or not disposing is True. It releases the form's window
        ' handle and disposes its child controls, so removing it would leak every control on every
        ' tab.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnTagData As System.Windows.Forms.Button
    Friend WithEvents btnShifts As System.Windows.Forms.Button
    Friend WithEvents tabShifts As System.Windows.Forms.TabPage
    Friend WithEvents lblShift1StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift1StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShift2StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift2StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShift3StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift3StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbRunInSAMode As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnOFD As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' The file and folder dialogs are non-visual components. They are disposed with the form
    ''' rather than as child controls.
    ''' </summary>
    Friend WithEvents ofdItemNumbers As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbVerboseLoggingEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmailNotification As System.Windows.Forms.Button
    Friend WithEvents txtEmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmailUserId As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gbxMaxOverage As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown throws ArgumentOutOfRangeException when Value is set outside Minimum..Maximum.
    ''' Stored overage limits must therefore fall within the configured range before they are loaded
    ''' into these controls.
    ''' </summary>
    Friend WithEvents nudMaxItemOvr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudMaxPalletOvr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSMTPort As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtHostPort As System.Windows.Forms.TextBox
    Friend WithEvents txtHostIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnFDB As System.Windows.Forms.Button
    Friend WithEvents FBDItemFile As System.Windows.Forms.FolderBrowserDialog

#Region "Class Attributes"

    ''' <summary>
    ''' Protected rather than Private, so forms derived from this one can reach the same reader
    ''' control instance.
    ''' </summary>
    Protected mReaderCtrl As LLRPControl

    Private mCurrentTab As TabPage
    Private mInitialized As Boolean
    Private mValidator As FormValidator
    Private mCurrentValue As String

#End Region
End Class
