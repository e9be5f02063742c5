Imports System.ComponentModel
Imports System.Data.Common
Imports System.Reflection
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Tests that use the program's globals (LaActual, LaTemporal, GwMissatges...) join this collection,
''' so that they run one at a time.
''' </summary>
<CollectionDefinition("Programa", DisableParallelization:=True)>
Public Class ProgramaColleccio
End Class

''' <summary>
''' Shared test set-up, just behind the licence check: what the main menu's Load sets up
''' (frmValteRenMenúGeneral_Load), then a fresh accounting made in a temp folder by the program's own
''' job, frmComptabilitatCrearBuida opened as the menu opens it, which leaves it loaded in LaActual
''' through LaActual.Carregar. The job runs under a Catalan culture, as the program's users run it.
''' </summary>
Public Module Fixture
    Private ReadOnly mLock As New Object
    Private mIniciat As Boolean
    Private ReadOnly mCarpetes As New List(Of String)

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.LPStr)> ByVal argv As String()) As Integer
    End Function

    ''' <summary>
    ''' The objects and lists the main menu's Load makes before any job runs. Application.StartupPath
    ''' is the folder of the process's first argument, the test host's here: it is pointed at
    ''' ValteRen.exe beside the tests, where the build puts GwMod.GW, GwMis.GW, GwWork.gw and GwDad.GW.
    ''' </summary>
    Public Sub IniciarPrograma()
        SyncLock mLock
            ' The program runs under its users' culture (LANG=ca_ES), from which its module takes its
            ' number formats when it starts (Mono may start it before this line runs): pbSeparadorDecimal
            ' is "," and amounts are typed as 850,40.
            CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("ca-ES")
            Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
            pbSeparadorDecimal = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            pbSeparadorMilers = NumberFormatInfo.CurrentInfo.NumberGroupSeparator
            Dim xArgs = Environment.GetCommandLineArgs()
            xArgs(0) = New Uri(GetType(clsGwComptabilitat).Assembly.CodeBase).LocalPath
            mono_runtime_set_main_args(xArgs.Length, xArgs)
            If mIniciat Then Return
            pbGwModCamí = Path.Combine(Application.StartupPath, "GwMod.GW")
            pbGwDadCamí = Path.Combine(Application.StartupPath, "GwDad.GW")
            pbXmax = SystemInformation.MaxWindowTrackSize.Width - 50
            pbYmax = SystemInformation.MaxWindowTrackSize.Height - 50
            LaActual = New clsGwComptabilitat
            LaComparada = New clsGwComptabilitat
            LaTemporal = New clsGwWork
            LaAnexa = New clsGwComptabilitat
            GwMissatges = New clsGwMissatges
            pbIdiomaInicial = "CA"
            pbIdiomaActual = pbIdiomaInicial
            pbClsRecentsMenú = New clsRecentsMenú
            GwMissatges.LlegirClavesIVA()
            GwMissatges.LlegirArrendSituacions()
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf zEsborrarCarpetes
            mIniciat = True
        End SyncLock
    End Sub

    ''' <summary>
    ''' The main menu as the program shows it, just behind the licence check: its Load, the program's own
    ''' set-up, runs; its Shown, which holds the licence check, is left out. Jobs are then opened with
    ''' their menu items (PerformClick) and MDI children show inside it. Call it before NovaComptabilitat:
    ''' its Load makes a new LaActual. It stays open for the other tests.
    ''' </summary>
    Public Function MenúGeneral() As frmValteRenMenúGeneral
        MsgBoxes.Vigilar()
        IniciarPrograma()
        If Not pbfrmMenúGeneral.Visible Then
            ' The program's settings are under its own name (with no entry assembly, Mono's
            ' Application.ProductName is the calling assembly's).
            SaveSetting("ValteRen", "Settings", "IdiomaInicial", "CA")
            Dim xClau = GetType(Form).GetField("ShownEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            Dim xEvents = CType(GetType(Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pbfrmMenúGeneral), EventHandlerList)
            xEvents.RemoveHandler(xClau, xEvents(xClau))
            pbfrmMenúGeneral.Show()
            Application.DoEvents()
            ' The test host's own arguments, which Load took, are not a command line of the program.
            pbComLinArgCamí = "" : pbComLinArgProcés = "" : pbComLinArgOpció1 = "" : pbComLinArgOpció2 = "" : pbComLinArgOpció3 = ""
        End If
        ' Windows an earlier test left open would make the jobs that need the others closed refuse.
        For Each xForm In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot pbfrmMenúGeneral AndAlso f IsNot pbfrmlogo).ToArray()
            xForm.Close()
            Application.DoEvents()
            If Not xForm.IsDisposed Then xForm.Dispose()
        Next
        zDesmarcar(pbfrmMenúGeneral.MenuStrip1.Items)
        Return pbfrmMenúGeneral
    End Function

    ' The menu marks an item Checked while its window is open; with the windows closed, none is.
    Private Sub zDesmarcar(ByVal xItems As ToolStripItemCollection)
        For Each xItem In xItems.OfType(Of ToolStripMenuItem)()
            xItem.Checked = False
            zDesmarcar(xItem.DropDownItems)
        Next
    End Sub

    ''' <summary>
    ''' Creates an empty accounting with the job and returns its path; LaActual holds it loaded. The
    ''' levels are the digits of each level, e.g. "2349"; xOpcions may tick the module checkboxes.
    ''' </summary>
    Public Function NovaComptabilitat(Optional ByVal xNom As String = "Fusteria Prova SL", Optional ByVal xAny As Integer = 2024,
                                      Optional ByVal xMes As Integer = 1, Optional ByVal xNivells As String = "2349",
                                      Optional ByVal xPGC As String = "2008",
                                      Optional ByVal xOpcions As Action(Of frmComptabilitatCrearBuida) = Nothing) As String
        Dim xCarpeta = CarpetaTemporal()
        CrearBuida(Sub(f)
                       f.txtNomEmpresa.Text = xNom
                       f.txtAnyInicial.Text = CStr(xAny)
                       f.comboMesos.Text = pbMesosCA(xMes - 1)
                       f.txtQuantsNivells.Text = CStr(Len(xNivells))
                       For i = 1 To 5
                           f.Controls.Find("txtNivells" & i, True)(0).Text = Mid(xNivells, i, 1)
                       Next
                       f.ComboPGC.Text = xPGC
                       f.chkRecents.Checked = False
                       f.txtNovaCarpeta.Text = xCarpeta
                       f.txtNouFitxer.Text = "Prova.mdb"
                       If xOpcions IsNot Nothing Then xOpcions(f)
                   End Sub)
        Return Path.Combine(xCarpeta, "Prova.mdb")
    End Function

    ''' <summary>The create job's cost option, with cost centres of 2 characters.</summary>
    Public Sub AmbCostos(ByVal f As frmComptabilitatCrearBuida)
        f.chkCostos.Checked = True
        f.txtQuantsNivellsCostos.Text = "1"
        f.txtNivellsCostos1.Text = "2"
    End Sub

    ''' <summary>A new empty folder under the temp folder, deleted when the tests end.</summary>
    Public Function CarpetaTemporal() As String
        Dim xCarpeta = Path.Combine(Path.GetTempPath(), "valteren-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(xCarpeta)
        SyncLock mCarpetes
            mCarpetes.Add(xCarpeta)
        End SyncLock
        Return xCarpeta
    End Function

    Private Sub zEsborrarCarpetes(ByVal sender As Object, ByVal e As EventArgs)
        SyncLock mCarpetes
            For Each xCarpeta In mCarpetes
                Try
                    Directory.Delete(xCarpeta, True)
                Catch
                End Try
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Opens frmComptabilitatCrearBuida modally as the menu does; once shown, xOmplir fills it and
    ''' Acceptar is pressed. A form the job leaves open (a refused input) is then closed. Message boxes
    ''' are answered by MsgBoxes, which keeps their texts.
    ''' </summary>
    Public Sub CrearBuida(ByVal xOmplir As Action(Of frmComptabilitatCrearBuida))
        MsgBoxes.Vigilar()
        IniciarPrograma()
        Dim xCultura = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ca-ES")
        Try
            Dim xForm As New frmComptabilitatCrearBuida
            QuanSObri(Of frmComptabilitatCrearBuida)(Sub(f)
                                                         xOmplir(f)
                                                         f.btnAcceptar.PerformClick()
                                                     End Sub)
            xForm.ShowDialog()
            xForm.Dispose()
        Finally
            Thread.CurrentThread.CurrentCulture = xCultura
        End Try
    End Sub

    ''' <summary>
    ''' Runs a scalar query through the program's OleDb classes, named here only through their base
    ''' classes (System.Data holds types of the same names): on the current accounting, read-only,
    ''' or on the open connection to GwMis.GW.
    ''' </summary>
    Public Function ConsultaActual(ByVal xSql As String, ParamArray xValors() As Object) As Object
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexióReadOnly), DbConnection)
            xConn.Open()
            Return zConsulta(xConn, xSql, xValors)
        End Using
    End Function

    Public Function ConsultaMissatges(ByVal xSql As String, ParamArray xValors() As Object) As Object
        Return zConsulta(GwMissatges.Conexió, xSql, xValors)
    End Function

    Private Function zConsulta(ByVal xConn As DbConnection, ByVal xSql As String, ByVal xValors() As Object) As Object
        Using xCmd = xConn.CreateCommand()
            xCmd.CommandText = xSql
            For Each xValor In xValors
                Dim xPar = xCmd.CreateParameter()
                xPar.Value = xValor
                xCmd.Parameters.Add(xPar)
            Next
            Return xCmd.ExecuteScalar()
        End Using
    End Function

End Module
