' Declares the controls and private state of a Windows Forms window that keeps an OleDb
' connection, adapters and tables. The constructor builds the controls, and Dispose releases the
' designer's component container before the base form cleans up.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuComprovacióNIF As ToolStripMenuItem
    Friend WithEvents mnuLlistatDelPlaDeComptes As ToolStripMenuItem
    Friend WithEvents optN As RadioButton
    Friend WithEvents optD As RadioButton
    Friend WithEvents optC As RadioButton
    Friend WithEvents btnModificarDadesFiscals As Button
    Friend WithEvents rbGrid As RadioButton
    Friend WithEvents rbTree As RadioButton
    Friend WithEvents dgv1 As DataGridView
    ''' <summary>
    ''' The BindingSource is created as a field initializer, so it already exists when
    ''' InitializeComponent runs in the constructor.
    ''' </summary>
    Friend WithEvents BS_DGV As BindingSource = New BindingSource()
    Friend WithEvents timer1 As Timer

    Private mSelect As String
    Private mComAdapt As OleDbDataAdapter
    Private mComTable As DataTable
    Private mConn As OleDbConnection
    Private mPGC As String

    Private mPrimeraActivació As Boolean

    Private mEstilClassic As Boolean = False

    Private mGridAdapt As OleDbDataAdapter
    Private mGridTable As DataTable
    Private mTotalAdapt As OleDbDataAdapter

    Private mLocalitzacioOriginalGrpBusca As Integer

    Private mFiltreGrid As String = ""

    ''' <summary>
    ''' InitializeComponent must run here before any control field is used, because those fields
    ''' stay Nothing until it sets them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call, not when disposing is
            ' False, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block ensures the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
