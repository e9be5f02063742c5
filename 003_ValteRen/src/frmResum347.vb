<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finaliser, where
            ' managed objects may already be gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents grpSeleccio As GroupBox
    Friend WithEvents optProveidor As RadioButton
    Friend WithEvents optClient As RadioButton
    Friend WithEvents chkNIF As CheckBox
    Friend WithEvents txtNIF As TextBox

#Region "Variables Form"
  Private mPrimeraActivacio As Boolean = True
  ''' <summary>
  ''' Defaults to False, so one fiscal year is assumed until this is set.
  ''' </summary>
  Private mDosExercicis As Boolean    'Indica si treballem amb 2 exercicis o 1

  'Taula principal
  Private mOrigenAdapt As New OleDb.OleDbDataAdapter
  ''' <summary>
  ''' Starts with no columns or rows until it is filled.
  ''' </summary>
  Private mOrigenTable As New DataTable
  Private mRow As DataRow
  'Taula temporal per el DGV
  Private mTmpAdapt As New OleDb.OleDbDataAdapter
  Private mTmpTable As New DataTable
  Private mTmpRow As DataRow
  Private mTmpRows() As DataRow
  'Constructors
  Private mCommandBuilder As OleDb.OleDbCommandBuilder
  Private mCommand As OleDb.OleDbCommand
  ''' <summary>
  ''' A VB bound of 2 gives three columns, indices 0 to 2, so the key can combine up to three
  ''' fields.
  ''' </summary>
  Private mPrimaryKey(2) As DataColumn
  'ConnectionStrings
  Private mConnActual As New OleDb.OleDbConnection
  Private mConnComparada As New OleDb.OleDbConnection
  'ConeixementProjecte
  Private mCLR() As String
  Private mPRS() As String
  'Elements de la classe
  Private mClsDadesFiscals As New clsGwDadesFiscals
  Private mClsPais As New clsPaís
  Private mClsCompte As New clsGwCompte
  Private mClsRes347 As New clsRes347

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
