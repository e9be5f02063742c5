' Declares the controls and shared state of a Windows Forms window, in designer-generated form.
' The controls are checked list boxes, panels, buttons, a data grid, text boxes, labels, a combo
' box, check boxes and two radio buttons. The state fields hold selection keys, query strings,
' several one-dimensional string arrays, a two-dimensional string array and a set of OleDb
' data-access objects. As class fields, they keep their values between calls and every method of
' the form can use them.
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.IO.File
Imports Microsoft.VisualBasic.FileIO
Imports System.String
Imports System.Convert
Imports ICSharpCode
Imports System.ComponentModel
Imports System
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach handlers to these controls with Handles
    ''' clauses. Friend makes them visible to other code in the same assembly.
    ''' </summary>
    Friend WithEvents btnGuardarCompte As System.Windows.Forms.Button
    Friend WithEvents pnlCentre As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarCentre As System.Windows.Forms.Button
    Friend WithEvents chkListBoxCentre As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnFiltratgeMúltipleCentre As System.Windows.Forms.Button
    Friend WithEvents pnlPartides As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarPartides As System.Windows.Forms.Button
    Friend WithEvents chkListBoxPartides As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnFiltratgeMúltiplePartida As System.Windows.Forms.Button
    Friend WithEvents pnlPartidesInvsible As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkListBoxPartidesInvisible As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlPressupost As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarPressupost As System.Windows.Forms.Button
    Friend WithEvents chkListBoxPressupost As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnFiltratgeMúltiplePressupost As System.Windows.Forms.Button
    Friend WithEvents pnlPressupostInvisible As System.Windows.Forms.Panel
    Friend WithEvents BtnGuardarPressupostInvisible As System.Windows.Forms.Button
    Friend WithEvents chkListBoxPressupostInvisible As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTotalImputat As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblImportImputatText As System.Windows.Forms.Label
    Friend WithEvents lblImportText As System.Windows.Forms.Label
    Friend WithEvents lblImportDesquadrat As System.Windows.Forms.Label
    Friend WithEvents grpDiari As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents btnSeleccionarTots As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents txtAssignaPercentatgePressupost As System.Windows.Forms.TextBox
    Friend WithEvents lblDesripcióAssent As System.Windows.Forms.Label
    Friend WithEvents txtBuscaDescripcióAssent As System.Windows.Forms.TextBox
    Friend WithEvents txtBuscaDescripcióCompte As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcióCompte As System.Windows.Forms.Label
    Friend WithEvents lblPercOImport As System.Windows.Forms.Label
    Friend WithEvents rbImport As System.Windows.Forms.RadioButton
    Friend WithEvents rbPerc As System.Windows.Forms.RadioButton
    Friend WithEvents chkSeleccionaTotsComptes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeleccionaTotsCentre As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeleccionaTotsPartides As System.Windows.Forms.CheckBox
    Friend WithEvents chkSeleccionaTotsPressupost As System.Windows.Forms.CheckBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkCarregarTots As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBuscaControl As System.Windows.Forms.TextBox
    Friend WithEvents btnEsborrarFiltresAss As Button
    Friend WithEvents pnlCompte As Panel
    Friend WithEvents lblComentari As Label
    Friend WithEvents txtBuscaComentari As TextBox

    ''' <summary>
    ''' These three are Public, so other classes can set or read them directly on an instance of the
    ''' form.
    ''' </summary>
    Public mPreId As String
    Public mParId As String
    Public mCenCodi As String

    Private mSelect As String
    Private mSelectSenseGroup As String
    Private mSelectBg As String
    Private mTriaId As String
    ''' <summary>
    ''' A class-level Dim is Private. The Boolean starts as False, and the Strings start as Nothing
    ''' until they are assigned.
    ''' </summary>
    Dim mPrimeraActivació As Boolean
    Dim mCentre As String
    Dim mPartida As String

    ''' <summary>
    ''' Starts at 0 until assigned. It is Public, so callers outside the form can read or change it.
    ''' </summary>
    Public mFilaGrid As Integer

    Private mClauABuscar1 As String
    Private mClauABuscar2 As String
    ''' <summary>
    ''' Declared without an As clause, so this field is typed Object and can hold a value of any
    ''' type.
    ''' </summary>
    Private mClauABuscar3

    Dim DiariActiuId As String

    ''' <summary>
    ''' An open OleDbDataReader keeps its connection busy until the reader is closed.
    ''' </summary>
    Dim mReader As OleDb.OleDbDataReader
    ''' <summary>
    ''' This two-dimensional array and the one-dimensional arrays below are Nothing until they are
    ''' sized or assigned, so indexing them before that throws a NullReferenceException.
    ''' </summary>
    Private mColocacio(,) As String
    Private mCentresArray() As String
    Private mPressupostsArray() As String
    Private mPressupostsDataIniciArray() As String
    Private mPressupostsDataFiArray() As String
    Private mPressupostosSumAssArray() As String
    Private mImportsImputats() As String

    ''' <summary>
    ''' These data-access objects are Public. Once an OleDbCommandBuilder is attached to an adapter,
    ''' it can generate insert, update and delete commands from the adapter's select command.
    ''' </summary>
    Public pbConexió As OleDb.OleDbConnection
    Public pbTable As DataTable
    Public pbAdapt As OleDb.OleDbDataAdapter
    Public pbRow As DataRow
    Public pbCommandBuilder As OleDb.OleDbCommandBuilder

End Class
