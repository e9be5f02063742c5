Option Explicit On
Imports System.Math
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Public mClsAssentCap As clsGwAssentCap = New clsGwAssentCap
    Public mNomesLectura As Boolean = False 'Passar la propietat ReadOnly de l'assentament
    Public mModificar As Boolean = False 'Indica si venim per modificar l'assentament
    Private mF1Actiu As Boolean = False 'Indica si ha prem la tecla f1 en una graella o formulari, mostra el llistat i esta esperant seleccionar opció
    Private mClsAssentDet As New clsGwAssentDet 'Objecte per recuperar i guardar l'asentament al fer un seek i la linia d'entrada de cada camp
    Private mClsLíniaAnterior As New clsGwAssentDet 'Guarda l'asentament quan surt d'una linia per si s'ha de fer un altre linia
    Private mClsCompte As New clsGwCompte 'Objecte per recuperar i guardar comptes de al fer un seek i la linia d'entrada de cada camp
    Private mClsCentreCost As New clsGwCentreCost 'Objecte per recuperar i guardar Centres de cost de al fer un seek i la linia d'entrada de cada camp
    Private mClsDivisa As New clsGwDivisa
    Private mCompte As String = "" 'Si hem de cambiar per los valors que hi ha a la cela empem un control que guarda la darrera lectura
    Private mCentre As String = "" 'Si hem de cambiar per los valors que hi ha a la cela empem un control que guarda la darrera lectura
    Private mAcumular As Boolean = False  'si hem de cambiar per los valors que hi ha a la cela empem un control que guarda la darrera lectura
    Private mUpdatar As Boolean = False 'Si hem de cambiar per los valors que hi ha a la linia empem un control per saber que venim de modificar la linia


    Private mEstilClassic As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used, since it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Other managed objects are released only when disposing is True; from a finalizer
            ' they may already be gone. The components field stays Nothing when the designer added
            ' nothing that needs it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the form's window handle and controls are still
            ' released even if disposing the components container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
