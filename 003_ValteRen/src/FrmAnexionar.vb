' Declares a Windows Form with two combo boxes, accept and cancel buttons, two radio buttons,
' paired text boxes inside two group boxes, a file dialog, a tooltip and a status strip label. The
' constructor builds the controls through InitializeComponent. Dispose releases the component
' container before base cleanup.
Imports Microsoft.Win32
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Core
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and each stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents lblDiariO As System.Windows.Forms.Label
    Friend WithEvents comboDiarisOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optNumero As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtdata1 As System.Windows.Forms.TextBox
    Friend WithEvents txtdata0 As System.Windows.Forms.TextBox
    Friend WithEvents lblDiariD As System.Windows.Forms.Label
    Friend WithEvents ComboDiarisDesti As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpDates As System.Windows.Forms.GroupBox
    Friend WithEvents grpNumeros As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNum1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNum0 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProcesEnCurs As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' mProcedir starts as False, and both strings start as Nothing.
    ''' </summary>
    Dim mProcedir As Boolean
    Dim mCentrePredeterminat As String
    Dim mResumFinal As String

    ''' <summary>
    ''' InitializeComponent must run here before any control field is touched, or the WithEvents
    ''' fields are still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are only released on an explicit dispose, and the Nothing check covers
            ' forms that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
