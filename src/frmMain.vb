' Declares the main form's controls and per-form state, and releases them on disposal, as the
' designer-generated half of the partial frmMain class. The constructor builds the control tree.
' The WithEvents fields then hold the labels, the Wako text boxes, combo boxes and date pickers,
' the buttons, check boxes and menu items, and a VBReport report control. Dispose tears down the
' components container before handing off to the base Form. Handlers bound with Handles clauses
' attach as each field is assigned.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows Form デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Per-instance integer set to 0 by its initializer, which runs before the constructor body, so
    ''' every new form starts from the same value.
    ''' </summary>
    Private intWEdit As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents fields below stay Nothing until
    ''' it assigns them, and any Handles-bound handler remains unattached until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees that the base Form releases its handle and child controls
        ' even if disposing the container throws.
        Try
            ' disposing is False when this is reached from the finalizer, where other managed
            ' objects may already be finalized, so the container is only disposed on an explicit
            ' Dispose call. The Nothing check covers a form where no container component was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' WithEvents makes each assignment to these fields detach Handles-bound handlers from the old
    ''' control and attach them to the new one. Friend lets other code in the same assembly read and
    ''' replace them.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbIshiki As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents txtKeizoku As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTeido As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmbKiou As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbKoisyo As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKiou As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNday2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtNday1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNNisu As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtGNisu As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtGDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtGDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNisu As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents txtKotei As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtGipsDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtGipsDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtRiyu As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtKNisu As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtKangoDay2 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents txtKangoDay1 As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbTenki As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtShindanDay As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbDoctor As WakoCombBoxEx.WakoComboBoxEx
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtSakuseiDay As WakoDateTimePicker.WakoDateTimePicker
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmdSave, cmdPrint, chkPreview and the other buttons and check boxes are standard Windows
    ''' Forms types, while the data-entry fields use the Wako controls, so their values are read and
    ''' written through those types' own members.
    ''' </summary>
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolGetByomei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolGetSyusyoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkPerson As System.Windows.Forms.CheckBox
    Friend WithEvents mnuToolZipService As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Report control from the VBReport library, held like the other fields so that Handles clauses
    ''' can bind to its events.
    ''' </summary>
    Friend WithEvents XlsReportCtrl1 As VBReport.XlsReportCtrl.XlsReportCtrl
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolORCA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdORCA As System.Windows.Forms.Button
    Friend WithEvents cmdORCAByomei As System.Windows.Forms.Button
End Class
