' Declares the designer half of a Windows Forms window: the control fields, the constructor that
' builds them through InitializeComponent, and a Dispose override that releases the designer's
' component container before the base form. It also declares the form's working state, which other
' partial parts of the class read and change. That state covers record identifiers, two
' clsGwAssentCap instances, mode flags, an OleDb connection, adapter and table for a grid, and
' integers and a rectangle for dragging.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

    Public Sub New()

        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, where disposing is
            ' True, and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form is disposed even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class attach to these controls' events.
    ''' </summary>
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblDesquadre As Label
    Friend WithEvents tsbtnLíniaNova As ToolStripButton
    Friend WithEvents lblDataBloqueig As Label
    Friend WithEvents lblEliminant As Label
    Friend WithEvents mnuSortir As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnExtracte As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents lblNomCentre As Label
    Friend WithEvents txtSaldo As TextBox
    Friend WithEvents txtNomCentre As TextBox
    Friend WithEvents txtAsdCompte As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnImportar As Button
    Friend WithEvents grp1 As GroupBox
    Friend WithEvents btnExportar As Button
    Friend WithEvents lblMés As Label
    Friend WithEvents lblMenys As Label
    Friend WithEvents btnImprimir As Button
    Friend WithEvents BS_AssentCap As BindingSource
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

    Public mAsdIdDet As Long
    Public mAscIdCap As Long
    ''' <summary>
    ''' Each of these fields gets its own new instance when the form is constructed, so none of them
    ''' is Nothing.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap = New clsGwAssentCap()
    Public mClsAssentCapOld As clsGwAssentCap = New clsGwAssentCap()
    Public mClsComptabilitat As clsGwComptabilitat = New clsGwComptabilitat()
    Public mModeConsulta As Boolean
    Public mProvisional As Boolean
    Private mPrimeraActivació As Boolean
    Private mComboOberturaTancament As Boolean = False
    Private mEliminant As Boolean = False
    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean
    ''' <summary>
    ''' The adapter, table and connection start as Nothing until code assigns them.
    ''' </summary>
    Private mGridAdapt As OleDb.OleDbDataAdapter
    Private mGridTable As DataTable
    Private mConn As OleDb.OleDbConnection
    Private fromIndex As Integer
    Private dragIndex As Integer
    Private dragRect As Rectangle
    Private mVolemModificar As Boolean = False

End Class
