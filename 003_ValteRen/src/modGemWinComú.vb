Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection.MethodBase
Imports ICSharpCode.SharpZipLib.Zip
Imports ValteRen.modFuncions
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports ValteRen.modValteRen
Imports System.Data.SqlClient
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Numerics
Imports CrystalDecisions.CrystalReports

Module modGemWinComú

    Public pbErrorText As String = ""

    Public pbPasswordEntrat As Boolean
    Public pbPasswordEntratEC As String
    Public pbPasswordErroni As String

    Public pbTriat As String
    Public pbTriat2 As String
    Public pbTriatDescripció As String
    Public pbTriatNota As String
    Public pbTriatId As Long
    Public pbTriatNif As String

    Public pbTriatCompteCodi As String
    Public pbTriatCompteFiltreNom As String
    Public pbTriatCompteDescripció As String
    Public pbTriatCentreCodi As String
    Public pbTriatCentreFiltreNom As String
    Public pbTriatCentreDescripció As String
    Public pbTriatPartidaCodi As String
    Public pbTriatPartidaFiltreNom As String
    Public pbTriatPartidaDescripció As String
    Public pbTriatComptePGCCodi As String
    Public pbTriatComptePGCFiltreNom As String
    Public pbTriatComptePGCDescripció As String

    Public pbTriatDadesFiscals As New clsGwDadesFiscals

    Public pbTriatBanc As String = ""
    Public pbTriatDate As Date

    Public pbTriatCancel As Boolean
    Public pbTriatBoolean As Boolean

    Public pbCanvisPendents As String

    Public pbMesosCA() As String = {"gener", "febrer", "març", "abril", "maig", "juny", "juliol", "agost", "setembre", "octubre", "novembre", "desembre", "obertura", "tancament"}
    Public pbMesosEN() As String = {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December", "opening", "closing"}
    Public pbMesosES() As String = {"enero", "febrero", "marzo", "abril", "mayo", "junio", "julio", "agosto", "septiembre", "octubre", "noviembre", "diciembre", "apertura", "cierre"}
    Public pbMesosFR() As String = {"janvier", "février", "mars", "avril", "mai", "juin", "juillet", "août", "septembre", "octobre", "novembre", "décembre", "oberture", "fermeture"}

    Public pbPlaGenCompModels() As String = {"1990", "2008", "2008PYME", "2013FUND"}

    Public pbCrystalInstalat As Boolean
    Public pbMySQLInstalat As Boolean
    Public pbAutoEditarUnAssentamentId As Long
    Public pbAutoEditarUnAssentamentDiari As String
    Public pbAutoExtractarUnCompte As String
    Public pbAutoExtraLlisUnCompte As String
    Public pbAutoPladeComptes As Boolean
    Public pbAutoNovaLínia As Boolean
    Public pbComLinArgCamí As String = ""
    Public pbComLinArgProcés As String = ""
    Public pbComLinArgOpció1 As String = ""
    Public pbComLinArgOpció2 As String = ""
    Public pbComLinArgOpció3 As String = ""

    Public pbIniciarProcés As String = ""
    Public pbUltimaDataPagament As String = ""
    Public pbTancarSenseCondicions As Boolean = False

    Public pbGwDadCamí As String = Path.Combine(Application.StartupPath, "GwDad.GW")
    Public pbGwModCamí As String = Path.Combine(Application.StartupPath, "GwMod.GW")
    Public pbCnsDivises = "Select Divises.*, Format([DivCanvi1Euro],'0.000000') & ' ' & [DivCodi] AS ExprCanvi1Euro, Format(IIF([DivCanvi1Euro]=0,0,1/[DivCanvi1Euro]),'0.000000') & ' €'  As ExprCanvi1Div FROM Divises Order by DivCodi"
    Public pbAssistentRemot = "TeamViewerQS_TelriTo.exe"
    Public pbAssistentRemotWindows = "quickassist.exe"
    Public pbCnsAssComplet = "SELECT AssentCap.*, AssentDet.*, Comptes.ComDescripció, Pressupost.PreId, Pressupost.PreCodi, Partides.ParId, Partides.ParCodi, AssentDetNotes.AsdnNota, IIF(IsNull(AsdnNota), '', trim(left(AsdnNota,200))) As xHiHaNota FROM (((AssentCap LEFT JOIN (Comptes RIGHT JOIN AssentDet ON Comptes.ComCodi = AssentDet.AsdCompte) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet) left join pressupost On pressupost.PreId = AssentDet.PreId) left join partides On partides.ParId = AssentDet.PrePParId "
    Public pbCnsAssCapDet = "Select AssentCap.*, AssentDet.* FROM AssentCap left JOIN AssentDet On AssentCap.AscIdCap = AssentDet.AsdIdCap"
    Public pbCnsAssCapDetCom = "Select AssentCap.*, AssentDet.*, Comptes.ComDescripció FROM (AssentCap LEFT JOIN AssentDet On AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN Comptes On AssentDet.AsdCompte = Comptes.ComCodi"

    Public pbVoleuCancelar As String = "Voleu cancelar el procés ?"

    Public pbCaracterDecimal As String = IIf(1.1 = "1,1", ",", ".")

    Public pbTriatColection As New Collection
    Public pbCCDistribCentres As New Collection
    Public pbTriats As New Collection

    Public pbValidacióPredefContínua As Boolean = False
    Public pbEntradaPreviaProveidorIRPFAvisat As Boolean = False
    Public pbEntradaPreviaClientIvaAvisat As Boolean = False

    Public pbAutoPagamentEfecte As Long = 0

    Function AssRegIvaRBloquejat(xIdAss As Long, ByRef xRegNúmero As Long, ByRef xRegId As Long, Optional xConn As OleDbConnection = Nothing) As Boolean
        AssRegIvaRBloquejat = False
        Dim mConnZ As OleDbConnection = Nothing
        Try
            If IsNothing(xConn) Then
                mConnZ = New OleDbConnection(LaActual.CadenaConnexió)
                mConnZ.Open()
            Else
                mConnZ = xConn
            End If
            Dim mSQl = "Select IvRId, IvRNúmero From IvaRep Where IvRBloquejat And IvRAsdIdDet=" & xIdAss
            Dim da = New OleDbDataAdapter(mSQl, mConnZ)
            Dim dt = New DataTable
            da.Fill(dt) : If dt.Rows.Count > 0 Then
                xRegNúmero = dt.Rows(0).Item("IvRNúmero")
                xRegId = dt.Rows(0).Item("IvRId")
                AssRegIvaRBloquejat = True
            End If
            dt.Dispose() : da.Dispose()
            If IsNothing(xConn) Then
                mConnZ.Close()
                mConnZ.Dispose()
            End If
        Catch ex As Exception
            If IsNothing(xConn) AndAlso Not IsNothing(mConnZ) Then mConnZ.Dispose()
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Function AssRegIvaSBloquejat(xIdAss As Long, ByRef xRegNúmero As Long, ByRef xRegId As Long, Optional xConn As OleDbConnection = Nothing) As Boolean
        AssRegIvaSBloquejat = False
        Dim mConnZ As OleDbConnection = Nothing
        Try
            If IsNothing(xConn) Then
                mConnZ = New OleDbConnection(LaActual.CadenaConnexió)
                mConnZ.Open()
            Else
                mConnZ = xConn
            End If
            Dim mSQl = "Select IvSId, IvSNúmero From IvaSup Where IvSBloquejat And IvSAsdIdDet=" & xIdAss
            Dim da = New OleDbDataAdapter(mSQl, mConnZ)
            Dim dt = New DataTable
            da.Fill(dt) : If dt.Rows.Count > 0 Then
                xRegNúmero = dt.Rows(0).Item("IvSNúmero")
                xRegId = dt.Rows(0).Item("IvSId")
                AssRegIvaSBloquejat = True
            End If
            dt.Dispose() : da.Dispose()
            If IsNothing(xConn) Then
                mConnZ.Close()
                mConnZ.Dispose()
            End If
        Catch ex As Exception
            If IsNothing(xConn) AndAlso Not IsNothing(mConnZ) Then mConnZ.Dispose()
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Function AssRegRetIrpfBloquejat(xIdAss As Long, ByRef xRegNúmero As Long, ByRef xRegId As Long, Optional xConn As OleDbConnection = Nothing) As Boolean
        AssRegRetIrpfBloquejat = False
        Dim mConnZ As OleDbConnection = Nothing
        Try
            If IsNothing(xConn) Then
                mConnZ = New OleDbConnection(LaActual.CadenaConnexió)
                mConnZ.Open()
            Else
                mConnZ = xConn
            End If
            Dim mSQl = "Select RetId, RetNúmero From RetenIRPF Where RetBloquejat And RetAsdIdDet=" & xIdAss
            Dim da = New OleDbDataAdapter(mSQl, mConnZ)
            Dim dt = New DataTable
            da.Fill(dt) : If dt.Rows.Count > 0 Then
                xRegNúmero = dt.Rows(0).Item("RetNúmero")
                xRegId = dt.Rows(0).Item("RetId")
                AssRegRetIrpfBloquejat = True
            End If
            dt.Dispose() : da.Dispose()
            If IsNothing(xConn) Then
                mConnZ.Close()
                mConnZ.Dispose()
            End If
        Catch ex As Exception
            If IsNothing(xConn) AndAlso Not IsNothing(mConnZ) Then mConnZ.Dispose()
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Function AvísCanvisPendents(xCanvis As String) As Long

        Dim mSMG = Trad("Atenció! Hi ha canvis pendents de desar.{ES}Atención! Hay cambios pendientes de guardar.") & fCR(2) & xCanvis & fCR(2) & Trad("Voleu desar els canvis ?{ES}Desea guardar los cambios ?")
        AvísCanvisPendents = MsgBox(mSMG, MsgBoxStyle.YesNoCancel)
    End Function

    Function EntrarNouCompte(xCodi As String, Optional xDescripció As String = "", Optional xNif As String = "") As String
        pbTriatCompteCodi = ""
        pbTriatCompteDescripció = ""
        pbTriatNif = ""
        With frmComptesAlta
            .txtComCodi.Text = xCodi
            .txtComCodi.Enabled = (xCodi = "")
            .txtComCodi.TabStop = (xCodi = "")
            .txtComDescripció.Text = xDescripció
            .txtComNif.Text = xNif
            .ShowDialog()
        End With
        EntrarNouCompte = pbTriatCompteCodi
    End Function
    Function TriaArrendamentSituació(xCodi As String) As String
        TriaArrendamentSituació = ""
        Try

            pbTriat = xCodi

            Dim iFmr = New frmIvaArrendamentSituacióTria
            iFmr.ShowDialog() : iFmr.Dispose()

            TriaArrendamentSituació = pbTriat

        Catch ex As Exception
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Function TriaBanc(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim mFrm = New frmBancsTria : mFrm.ShowDialog()

        TriaBanc = pbTriat

    End Function
    Function TriaClauSiiTaula(ByVal xSiiTId As String, Optional xSiiTDValor As String = "") As String

        pbTriat = xSiiTDValor : pbTriatDescripció = ""
        Dim mFrm = New frmSiiTaulesTria
        mFrm.mSiiTId = xSiiTId
        mFrm.ShowDialog()

        TriaClauSiiTaula = pbTriat

    End Function
    Function TriaClaveIva(xClave As String) As String

        pbTriat = xClave

        Dim mFrm = New frmIvaClavesTria : mFrm.ShowDialog()

        TriaClaveIva = pbTriat

    End Function
    Function TriaComptePGC(ByVal xCom As String, Optional xPGC As String = "2008PYME") As String

        Dim i As Byte
        Dim mCar As String = ""
        Dim mTrobat As Boolean = False

        xCom = Trim(xCom)

        For i = 1 To Len(xCom)
            mCar = Mid(xCom, i, 1)
            If mCar < "0" Or mCar > "9" Then
                mTrobat = True : Exit For
            End If
        Next

        TriaComptePGC = ""
        If mTrobat Then
            pbTriatComptePGCCodi = ""
            pbTriatComptePGCFiltreNom = xCom
        Else
            pbTriatComptePGCCodi = xCom
            pbTriatComptePGCFiltreNom = ""
        End If
        Dim mFrm As New frmComptesPGCTria
        mFrm.ShowDialog()
        mFrm.Dispose()

        TriaComptePGC = pbTriatComptePGCCodi

    End Function
    Function TriaDivisa(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim mFrm = New frmDivisesTria : mFrm.ShowDialog()

        TriaDivisa = pbTriat

    End Function
    Function TriaPaís(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim mFrm = New frmPaisosTria : mFrm.ShowDialog()

        TriaPaís = pbTriat

    End Function

    Function TriaCodiPartida(ByVal xCodi As String) As String

        pbTriat = xCodi
        Dim mFrm = New frmSeleccionaPartides : mFrm.ShowDialog()

        TriaCodiPartida = pbTriat

    End Function

    Function TriaCodiPressupost(ByVal xId As String) As String

        pbTriat = xId
        Dim mFrm = New frmSeleccionaPressupost : mFrm.ShowDialog()

        TriaCodiPressupost = pbTriat
    End Function
    Function TriaIdPressupost(ByVal xId As String) As String

        pbTriat = xId
        Dim mFrm = New frmSeleccionaPressupost : mFrm.ShowDialog()

        TriaIdPressupost = pbTriatId
    End Function

    Function TriaCodiDesc(ByVal xCodi As String) As String
        TriaCodiDesc = pbTriatDescripció
    End Function
    Function TriaId(ByVal xId As String) As String
        TriaId = pbTriatId
    End Function

    Function TriaPGC(ByVal xCodi As String) As String

        pbTriat = xCodi

        Dim mFrm = New frmPGCTria : mFrm.ShowDialog()

        TriaPGC = pbTriat

    End Function

    Function TriaIvaRepRefCad(Optional ByVal xRef As String = "") As String
        pbTriat = xRef
        Dim mFrm As New frmIvaRepRefCadTria
        mFrm.ShowDialog()

        TriaIvaRepRefCad = pbTriat
    End Function

    Public Sub Load_Deure(xD() As Double, xRow As DataRow)

        Const mcQuè = "ComDeure"

        xD(0) = IIf(IsDBNull(xRow(mcQuè & "00")), 0, xRow(mcQuè & "00"))
        xD(1) = IIf(IsDBNull(xRow(mcQuè & "01")), 0, xRow(mcQuè & "01"))
        xD(2) = IIf(IsDBNull(xRow(mcQuè & "02")), 0, xRow(mcQuè & "02"))
        xD(3) = IIf(IsDBNull(xRow(mcQuè & "03")), 0, xRow(mcQuè & "03"))
        xD(4) = IIf(IsDBNull(xRow(mcQuè & "04")), 0, xRow(mcQuè & "04"))
        xD(5) = IIf(IsDBNull(xRow(mcQuè & "05")), 0, xRow(mcQuè & "05"))
        xD(6) = IIf(IsDBNull(xRow(mcQuè & "06")), 0, xRow(mcQuè & "06"))
        xD(7) = IIf(IsDBNull(xRow(mcQuè & "07")), 0, xRow(mcQuè & "07"))
        xD(8) = IIf(IsDBNull(xRow(mcQuè & "08")), 0, xRow(mcQuè & "08"))
        xD(9) = IIf(IsDBNull(xRow(mcQuè & "09")), 0, xRow(mcQuè & "09"))
        xD(10) = IIf(IsDBNull(xRow(mcQuè & "10")), 0, xRow(mcQuè & "10"))
        xD(11) = IIf(IsDBNull(xRow(mcQuè & "11")), 0, xRow(mcQuè & "11"))
        xD(12) = IIf(IsDBNull(xRow(mcQuè & "12")), 0, xRow(mcQuè & "12"))
        xD(13) = IIf(IsDBNull(xRow(mcQuè & "13")), 0, xRow(mcQuè & "13"))
    End Sub

    Public Sub Load_DeureCostos(xD() As Double, xRow As DataRow)

        Const mcQuè = "CenDeure"

        xD(0) = IIf(IsDBNull(xRow(mcQuè & "00")), 0, xRow(mcQuè & "00"))
        xD(1) = IIf(IsDBNull(xRow(mcQuè & "01")), 0, xRow(mcQuè & "01"))
        xD(2) = IIf(IsDBNull(xRow(mcQuè & "02")), 0, xRow(mcQuè & "02"))
        xD(3) = IIf(IsDBNull(xRow(mcQuè & "03")), 0, xRow(mcQuè & "03"))
        xD(4) = IIf(IsDBNull(xRow(mcQuè & "04")), 0, xRow(mcQuè & "04"))
        xD(5) = IIf(IsDBNull(xRow(mcQuè & "05")), 0, xRow(mcQuè & "05"))
        xD(6) = IIf(IsDBNull(xRow(mcQuè & "06")), 0, xRow(mcQuè & "06"))
        xD(7) = IIf(IsDBNull(xRow(mcQuè & "07")), 0, xRow(mcQuè & "07"))
        xD(8) = IIf(IsDBNull(xRow(mcQuè & "08")), 0, xRow(mcQuè & "08"))
        xD(9) = IIf(IsDBNull(xRow(mcQuè & "09")), 0, xRow(mcQuè & "09"))
        xD(10) = IIf(IsDBNull(xRow(mcQuè & "10")), 0, xRow(mcQuè & "10"))
        xD(11) = IIf(IsDBNull(xRow(mcQuè & "11")), 0, xRow(mcQuè & "11"))
        xD(12) = IIf(IsDBNull(xRow(mcQuè & "12")), 0, xRow(mcQuè & "12"))
        xD(13) = IIf(IsDBNull(xRow(mcQuè & "13")), 0, xRow(mcQuè & "13"))
    End Sub
    Public Sub Load_Haver(xH() As Double, xRow As DataRow)

        Const mcQuè = "ComHaver"

        xH(0) = IIf(IsDBNull(xRow(mcQuè & "00")), 0, xRow(mcQuè & "00"))
        xH(1) = IIf(IsDBNull(xRow(mcQuè & "01")), 0, xRow(mcQuè & "01"))
        xH(2) = IIf(IsDBNull(xRow(mcQuè & "02")), 0, xRow(mcQuè & "02"))
        xH(3) = IIf(IsDBNull(xRow(mcQuè & "03")), 0, xRow(mcQuè & "03"))
        xH(4) = IIf(IsDBNull(xRow(mcQuè & "04")), 0, xRow(mcQuè & "04"))
        xH(5) = IIf(IsDBNull(xRow(mcQuè & "05")), 0, xRow(mcQuè & "05"))
        xH(6) = IIf(IsDBNull(xRow(mcQuè & "06")), 0, xRow(mcQuè & "06"))
        xH(7) = IIf(IsDBNull(xRow(mcQuè & "07")), 0, xRow(mcQuè & "07"))
        xH(8) = IIf(IsDBNull(xRow(mcQuè & "08")), 0, xRow(mcQuè & "08"))
        xH(9) = IIf(IsDBNull(xRow(mcQuè & "09")), 0, xRow(mcQuè & "09"))
        xH(10) = IIf(IsDBNull(xRow(mcQuè & "10")), 0, xRow(mcQuè & "10"))
        xH(11) = IIf(IsDBNull(xRow(mcQuè & "11")), 0, xRow(mcQuè & "11"))
        xH(12) = IIf(IsDBNull(xRow(mcQuè & "12")), 0, xRow(mcQuè & "12"))
        xH(13) = IIf(IsDBNull(xRow(mcQuè & "13")), 0, xRow(mcQuè & "13"))
    End Sub
    Public Sub Load_HaverCostos(xH() As Double, xRow As DataRow)

        Const mcQuè = "CenHaver"

        xH(0) = IIf(IsDBNull(xRow(mcQuè & "00")), 0, xRow(mcQuè & "00"))
        xH(1) = IIf(IsDBNull(xRow(mcQuè & "01")), 0, xRow(mcQuè & "01"))
        xH(2) = IIf(IsDBNull(xRow(mcQuè & "02")), 0, xRow(mcQuè & "02"))
        xH(3) = IIf(IsDBNull(xRow(mcQuè & "03")), 0, xRow(mcQuè & "03"))
        xH(4) = IIf(IsDBNull(xRow(mcQuè & "04")), 0, xRow(mcQuè & "04"))
        xH(5) = IIf(IsDBNull(xRow(mcQuè & "05")), 0, xRow(mcQuè & "05"))
        xH(6) = IIf(IsDBNull(xRow(mcQuè & "06")), 0, xRow(mcQuè & "06"))
        xH(7) = IIf(IsDBNull(xRow(mcQuè & "07")), 0, xRow(mcQuè & "07"))
        xH(8) = IIf(IsDBNull(xRow(mcQuè & "08")), 0, xRow(mcQuè & "08"))
        xH(9) = IIf(IsDBNull(xRow(mcQuè & "09")), 0, xRow(mcQuè & "09"))
        xH(10) = IIf(IsDBNull(xRow(mcQuè & "10")), 0, xRow(mcQuè & "10"))
        xH(11) = IIf(IsDBNull(xRow(mcQuè & "11")), 0, xRow(mcQuè & "11"))
        xH(12) = IIf(IsDBNull(xRow(mcQuè & "12")), 0, xRow(mcQuè & "12"))
        xH(13) = IIf(IsDBNull(xRow(mcQuè & "13")), 0, xRow(mcQuè & "13"))
    End Sub

    Public Sub OmplirComboPGCs(xCombo As ComboBox, ByVal xPGC As String)
        For Each mPGC As Object In pbPlaGenCompModels
            xCombo.Items.Add(mPGC)
            If mPGC = xPGC Then xCombo.Text = xPGC
        Next
    End Sub
    Function Trad(ByVal xNum As Object, Optional ByVal xText As Object = "", Optional xRefrescaCatalà As Boolean = False) As String
        Trad = GwMissatges.Tradueix(xNum, xText, xRefrescaCatalà)
    End Function
    Function VerificarDadesFiscals(xComptabilitat As clsGwComptabilitat, xNif As String, Optional xNom As String = "") As Boolean

        pbTriatNif = "" : pbTriatDescripció = ""

        pbTriatDadesFiscals.Buidar()
        Dim mCal As Boolean = False
        VerificarDadesFiscals = False
        If xNif <> "" Then
            If NifCifBo(xNif) Then
                mCal = True
            Else
                If NifCifBo(NifReparar(xNif)) Then
                    xNif = NifReparar(xNif) : mCal = True
                End If
            End If
            pbTriatDadesFiscals.Carregar(xComptabilitat, xNif)
            If pbTriatDadesFiscals.DadFisNif <> "" Then
                VerificarDadesFiscals = True
                pbTriatNif = pbTriatDadesFiscals.DadFisNif
                pbTriatDescripció = pbTriatDadesFiscals.DadFisNom
            Else
                If mCal Then
                    Dim mMsg = xNif & fCR(1) & xNom & fCR(2) & Trad(1023.111, "Aquest NIF no disposa de fitxa de dades d'identificació fiscal")
                    mMsg = mMsg & fCR(2) & Trad(1023.112, "Voleu fer-la d'alta ?")
                    If MsgBox(mMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim MyDadF As New clsGwDadesFiscals
                        With MyDadF
                            .DadFisNif = xNif
                            .DadFisNom = xNom
                            .DadFisPaís = "ES"
                            .Crear(LaActual)
                        End With

                        Dim iFrm As New frmDadesFiscalsFitxa
                        With iFrm
                            .mDadFisNif = xNif
                            .ShowDialog()
                            .Dispose()
                        End With
                        VerificarDadesFiscals = True
                    End If
                Else
                    MsgBox(Trad(121.101, "NIF o CIF incorrecte"))
                End If
            End If
        End If

    End Function

    Function zComprovarCompte(ByVal xCompte As String, Optional ByVal xAlta As Boolean = False, Optional xAvisar As Boolean = True,
                              Optional xDescripció As String = "", Optional xNif As String = "", Optional xValidarOperatiu As Boolean = True) As Boolean

        zComprovarCompte = False
        pbErrorText = ""
        Try
            Dim mMsg As String = ""
            Dim mNivell As Integer

            Dim mLongitud = Len(Trim(xCompte))

            If mLongitud = 0 Then
                pbErrorText = Trad(9.03, "El codi de compte és buit")
                If xAvisar Then MsgBox(pbErrorText)
                Exit Function
            End If

            mNivell = LaActual.QuinNivellÉs(xCompte)
            If mNivell = -1 Then
                pbErrorText = xCompte & " : " & Trad(9.034, "El nombre de dígits del codi de compte, hauria de ser de:") & "  " & LaActual.NivellsText
                If xAvisar Then MsgBox(pbErrorText)
                Exit Function
            End If

            For i = 1 To mLongitud
                If InStr("0123456789", Mid(Trim(xCompte), i, 1)) = 0 Then 'cal un caràcter numèric
                    pbErrorText = xCompte & " : " & Trad(9.036, "En el codi, només s'admeten números.")
                    If xAvisar Then MsgBox(pbErrorText)
                    i = mLongitud
                    Exit Function
                End If
            Next

            Dim mBaseCC As New clsGwCompte
            mBaseCC.Carregar(LaActual, xCompte)


            If mBaseCC.ComCodi = "" Then
                If xAlta And mNivell > 0 Then
                    If mBaseCC.ComQuantsGermansHiHa > 0 Then
                        pbErrorText = Trad(9.031, "El compte no existeix")
                        If MsgBox(xCompte & " " & xDescripció & fCR(1) & fCR(1) & Trad(9.033, "Aquest compte no existeix. Voleu crear-lo ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            xCompte = EntrarNouCompte(xCompte, xDescripció, xNif)
                            If Len(pbTriatCompteCodi) > 0 Then
                                With mBaseCC
                                    .ComCodi = Trim(xCompte)
                                    .ComDescripció = pbTriatCompteDescripció
                                    .ComNif = pbTriatNif
                                    If .Crear() Then
                                        zComprovarCompte = True
                                        If pbTriatNif <> "" Then
                                            If VerificarDadesFiscals(LaActual, pbTriatNif, pbTriatCompteDescripció) Then
                                            End If
                                        End If
                                    End If
                                End With
                                pbErrorText = "" : pbTriatDescripció = "" : pbTriatNif = ""
                            Else : Exit Function
                            End If
                        Else : Exit Function
                        End If
                    End If
                End If
                If Not zComprovarCompte Then
                    pbErrorText = xCompte & " : " & Trad(9.031, "El compte no existeix")
                    If xAvisar Then MsgBox(pbErrorText)
                End If
                Exit Function
            End If
            If xValidarOperatiu Then
                If mBaseCC.ComÉsOperatiu Then
                    zComprovarCompte = True
                Else
                    mMsg = Trad("Compte incorrecte o té subcomptes{ES}Cuenta incorrecta o tiene subcuentas")
                    mMsg = Replace(mMsg, "#", mBaseCC.ComCodi)
                    MsgBox(mMsg, MsgBoxStyle.Exclamation)
                End If
            Else
                zComprovarCompte = True
            End If
        Catch ex As Exception
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Function zComprovarCentre(ByVal xCentre As String, Optional ByVal xAlta As Boolean = False,
                              Optional xAvisar As Boolean = True, Optional xDescripció As String = "") As Boolean

        zComprovarCentre = False
        Dim mMsg As String = ""

        Dim mLongitud = Len(Trim(xCentre))
        Dim mBaseCC As New clsGwCentreCost

        If mLongitud <> LaActual.LongitudCentreCostOperatiu Then
            mMsg = xCentre & " : " & Replace(Trad(12.034, "El codi de Centre de Cost, ha de ser de # dígits."), "#", LaActual.LongitudCentreCostOperatiu)
            If xAvisar Then MsgBox(mMsg, MsgBoxStyle.Exclamation)
            Exit Function
        End If

        For i = 1 To mLongitud
            If InStr("0123456789ABCÇDEFGHIJKLMNÑOPQRSTUVWXYZ", Mid(UCase(xCentre), i, 1)) = 0 Then
                mMsg = xCentre & fCR(1) & Trad(9.136, "En el codi, només s'admeten números i lletres entre A-Z.")
                If xAvisar Then MsgBox(mMsg, MsgBoxStyle.Exclamation)
                Exit Function
            End If
        Next

        mBaseCC.Carregar(LaActual, xCentre)
        If mBaseCC.CenCodi = "" Then
            If xAlta Then
                If mBaseCC.CenQuantsGermansHiHa > 0 Then
                    If MsgBox(xCentre & " : " & Trad(12.033, "Aquest centre no existeix. Voleu crear-lo ?"), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        Dim mDesc As String = ""
                        mDesc = InputBox(Trad(12.022, "Entreu la descripció del nou centre de cost:"), Trad(12.023, "Altes de centres de cost"))
                        If Len(mDesc) > 0 Then
                            With mBaseCC
                                .CenCodi = UCase(Trim(xCentre))
                                .CenDescripció = Left(mDesc, 40)
                                .Crear()
                                zComprovarCentre = True
                                pbErrorText = ""
                            End With
                        Else : Exit Function
                        End If

                    End If
                End If
            End If
            If Not zComprovarCentre Then
                pbErrorText = xCentre & " : " & Trad(12.031, "El centre de cost no existeix")
                If xAvisar Then MsgBox(pbErrorText)
            End If
        Else
            zComprovarCentre = True
        End If

    End Function
    Function CalCentreCost(xCompte As String, xTableComptes As DataTable, xComptabilitat As clsGwComptabilitat) As Boolean
        CalCentreCost = False
        Try
            If xComptabilitat.OpcióCostos Then
                Dim mCompte As String = Left(xCompte, xComptabilitat.Nivells(0))
                Dim dwC_PGC As DataRow
                dwC_PGC = xTableComptes.Rows.Find(mCompte)
                If dwC_PGC Is Nothing Then
                    MsgBox(mCompte & " : " & Trad("El compte no existeix{ES}Lacuenta no existe"))
                    Exit Function
                Else
                    If dwC_PGC("ComCostos") = True Then
                        CalCentreCost = True
                    Else
                        dwC_PGC = xTableComptes.Rows.Find(xCompte)
                        If Not dwC_PGC Is Nothing Then
                            CalCentreCost = dwC_PGC("ComCostos")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Function AssPredefEntrarParam(xAssDescripció As String,
                                  xA1SíNo As Boolean, xA1Descripció As String, ByRef xA1Valor As String,
                                  xA2SíNo As Boolean, xA2Descripció As String, ByRef xA2Valor As String,
                                  xN1SíNo As Boolean, xN1Descripció As String, ByRef xN1Valor As Double,
                                  xN2SíNo As Boolean, xN2Descripció As String, ByRef xN2Valor As Double,
                                  xN3SíNo As Boolean, xN3Descripció As String, ByRef xN3Valor As Double,
                                  xN4SíNo As Boolean, xN4Descripció As String, ByRef xN4Valor As Double) As Boolean
        AssPredefEntrarParam = False
        Try

            Dim mIni As Integer = pbTriatColection.Count
            For i As Integer = 1 To mIni
                pbTriatColection.Remove(1)
            Next

            If xA1SíNo Or xA2SíNo Or xN1SíNo Or xN2SíNo Or xN3SíNo Or xN4SíNo Then
                Dim iFrm = New frmAssentamentsPredefParametres
                With iFrm
                    .txtA1.Enabled = xA1SíNo : .txtA1.TabStop = xA1SíNo
                    .lblA1.Text = xA1Descripció
                    .txtA2.Enabled = xA2SíNo : .txtA2.TabStop = xA2SíNo
                    .lblA2.Text = xA2Descripció

                    .txtN1.Enabled = xN1SíNo : .txtN1.TabStop = xN1SíNo
                    .lblN1.Text = xN1Descripció
                    .txtN2.Enabled = xN2SíNo : .txtN2.TabStop = xN2SíNo
                    .lblN2.Text = xN2Descripció
                    .txtN3.Enabled = xN3SíNo : .txtN3.TabStop = xN3SíNo
                    .lblN3.Text = xN3Descripció
                    .txtN4.Enabled = xN4SíNo : .txtN4.TabStop = xN4SíNo
                    .lblN4.Text = xN4Descripció

                    .lblAssentament.Text = xAssDescripció

                    .gp1.Visible = (xA1SíNo Or xA2SíNo)
                    .gp2.Visible = (xN1SíNo Or xN2SíNo Or xN3SíNo Or xN4SíNo)

                    .ShowDialog()
                    .Dispose()
                End With

                If pbTriatColection.Count = 6 Then
                    xA1Valor = pbTriatColection(1)
                    xA2Valor = pbTriatColection(2)

                    xN1Valor = pbTriatColection(3)
                    xN2Valor = pbTriatColection(4)
                    xN3Valor = pbTriatColection(5)
                    xN4Valor = pbTriatColection(6)
                    AssPredefEntrarParam = True
                End If
            Else
                AssPredefEntrarParam = True
            End If
        Catch ex As Exception
            MsgBox("Funció  " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Function AssPredefCalcularFòrmula(ByVal xFòrmula As Object, ByVal xImport1 As Object, ByVal xImport2 As Object, ByVal xImport3 As Object, ByVal xImport4 As Object) As Double

        AssPredefCalcularFòrmula = 0

        Try
            If xFòrmula = "" Then Exit Function

            Dim mF As String = Replace(xFòrmula, " ", "")
            mF = Replace(mF, "=", "")
            mF = Replace(mF, "N", "n")  'per reduir l'entrada de text
            mF = Replace(mF, "X", "*")
            mF = Replace(mF, "x", "*")
            mF = Replace(mF, "[n1]", xImport1)
            mF = Replace(mF, "[n2]", xImport2)
            mF = Replace(mF, "[n3]", xImport3)
            mF = Replace(mF, "[n4]", xImport4)
            mF = Replace(mF, ",", ".")

            If Left(mF, 1) = "-" Or Left(mF, 1) = "-" Then mF = "0" & mF

            Dim mMax = 10

            Dim mValors(mMax) As Double
            Dim mValorsIni As Integer = 0
            Dim mValorTxt As String = ""

            Dim mFuncions(mMax) As String
            Dim mFuncionsIni As Integer = 0

            Dim mCar As String

            Dim i, j As Integer
            Dim mKarAnt As String = ""

            For i = 1 To Len(mF)
                mCar = Mid(mF, i, 1)
                Select Case mCar
                    Case "0" To "9", ".", ","
                        If mKarAnt = "V" Then
                            mValorTxt = mValorTxt & mCar
                        Else
                            mValorsIni = mValorsIni + 1
                            mValorTxt = mCar
                        End If
                        mKarAnt = "V"
                    Case "+", "-", "*", "/"
                        If mKarAnt = "O" And mCar = "-" Then
                            mValorsIni = mValorsIni + 1
                            mValorTxt = mCar
                            mKarAnt = "V"
                        Else
                            mValors(mValorsIni) = Math.Round(CDbl(PuntToComa(mValorTxt)), 2)
                            mFuncionsIni = mFuncionsIni + 1
                            mFuncions(mFuncionsIni) = mCar
                            mKarAnt = "O"
                        End If
                    Case Else
                    End Select
            Next

            If mKarAnt = "V" Then
                mValors(mValorsIni) = Math.Round(CDbl(PuntToComa(mValorTxt)), 2)
            Else
            End If

            For i = 1 To mFuncionsIni
                Select Case mFuncions(i)
                    Case "*"
                        mValors(i) = mValors(i) * mValors(i + 1)
                        For j = i + 1 To mValorsIni
                            mValors(j) = mValors(j + 1)
                            mFuncions(j - 1) = mFuncions(j)
                        Next
                        mValorsIni = mValorsIni - 1
                        mFuncionsIni = mFuncionsIni - 1
                        i = i - 1
                    Case "/"
                        mValors(i) = Divideix(mValors(i), mValors(i + 1))
                        For j = i + 1 To mValorsIni
                            mValors(j) = mValors(j + 1)
                            mFuncions(j - 1) = mFuncions(j)
                        Next
                        mValorsIni = mValorsIni - 1
                        mFuncionsIni = mFuncionsIni - 1
                        i = i - 1
                    Case Else
                End Select
            Next

            AssPredefCalcularFòrmula = mValors(1)
            For i = 1 To mFuncionsIni
                Select Case mFuncions(i)
                    Case "+"
                        AssPredefCalcularFòrmula = AssPredefCalcularFòrmula + mValors(i + 1)
                    Case "-"
                        AssPredefCalcularFòrmula = AssPredefCalcularFòrmula - mValors(i + 1)
                    Case Else
                End Select
            Next

            AssPredefCalcularFòrmula = Math.Round(AssPredefCalcularFòrmula, 2)
        Catch ex As Exception
            MsgBox("Funció " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
    Public Sub TutorialApartats(xApartat As Integer)
        Dim mFrm As New frmCrViewer
        Dim mCryTaules As New TableLogOnInfos
        Dim mCryTaula As New TableLogOnInfo
        Dim mCryConnexió As New ConnectionInfo

        Try
            mFrm.mCryRpt.Load(Application.StartupPath & "\Tutorial.rpt")

            'PER DONAR VALOR A LA BASE DE DADES UTILITZADA
            With mCryConnexió
                .DatabaseName = GwMissatges.Camí
            End With

            Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables = mFrm.mCryRpt.Database.Tables

            For Each ReportTable In Tables
                mCryTaula = ReportTable.LogOnInfo
                mCryTaula.ConnectionInfo = mCryConnexió
                ReportTable.ApplyLogOnInfo(mCryTaula)
            Next

            PasParamCR(mFrm.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mFrm.mCryRpt, "pApartat", xApartat)

            With mFrm.CrystalReportViewer1
                .ToolPanelView = IIf(xApartat = 0, CrystalDecisions.Windows.Forms.ToolPanelViewType.ParameterPanel, CrystalDecisions.Windows.Forms.ToolPanelViewType.None)

                .ReportSource = mFrm.mCryRpt
                .Refresh()
            End With
            mFrm.Show()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub EscrDadGen(xTaula As String, xCampConsulta As String, xCampModifica As String, xClau As String, xValor As Object, xComptabilitat As clsGwComptabilitat, xEliminar As Boolean)
        Dim mConn As OleDbConnection = Nothing
        Try
            Dim mCmd As OleDbCommand
            Dim mResult As Long
            Dim mSQL As String
            If xEliminar Then
                If ExisteixValorTaulaDadesGenerals(xTaula, xCampConsulta, xClau, xComptabilitat.CadenaConnexióReadOnly) Then
                    mSQL = "DELETE * FROM " & xTaula & " WHERE " & xCampConsulta & "= ?"
                    mConn = New OleDbConnection(xComptabilitat.CadenaConnexió)
                    mConn.Open()
                    mCmd = New OleDbCommand(mSQL, mConn)
                    mCmd.Parameters.AddWithValue("?", If(xClau, ""))
                    mResult = mCmd.ExecuteNonQuery()
                    If mResult > 0 Then
                    Else
                        MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error eliminant el valor en el clau {ES}Error eliminando el valor en la llave ") & xClau, MsgBoxStyle.Exclamation)
                    End If

                    mConn.Close()
                    mConn.Dispose()
                End If
            End If

            If ExisteixValorTaulaDadesGenerals(xTaula, xCampConsulta, xClau, xComptabilitat.CadenaConnexióReadOnly) Then
                mSQL = "UPDATE " & xTaula & " Set " & xCampModifica & "= ? WHERE " & xCampConsulta & "= ?"
                mConn = New OleDbConnection(xComptabilitat.CadenaConnexió)
                mConn.Open()
                mCmd = New OleDbCommand(mSQL, mConn)
                mCmd.Parameters.AddWithValue("?", If(CStr(xValor), ""))
                mCmd.Parameters.AddWithValue("?", If(xClau, ""))
                mResult = mCmd.ExecuteNonQuery()
                If mResult = 1 Then
                Else
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error modificant el valor en el clau {ES}Error modificando el valor en la llave ") & xClau, MsgBoxStyle.Exclamation)
                End If

                mConn.Close()
                mConn.Dispose()
            Else
                mSQL = "INSERT INTO " & xTaula & " (" & xCampConsulta & ", " & xCampModifica & " ) VALUES (?, ?)"
                mConn = New OleDbConnection(xComptabilitat.CadenaConnexió)
                mConn.Open()
                mCmd = New OleDbCommand(mSQL, mConn)
                mCmd.Parameters.AddWithValue("?", If(xClau, ""))
                mCmd.Parameters.AddWithValue("?", If(CStr(xValor), ""))
                mResult = mCmd.ExecuteNonQuery()
                If mResult = 1 Then
                Else
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error guardant el valor en la clau {ES}Error guardando el valor en la llave ") & xClau, MsgBoxStyle.Exclamation)
                End If

                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            If Not IsNothing(mConn) Then mConn.Dispose()
            MsgBox("modGemWinComu-> " & GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Function ExisteixValorTaulaDadesGenerals(xTaula As String, xCampConsulta As String, xClau As String, xCadenaConnexio As String) As Boolean

        ExisteixValorTaulaDadesGenerals = False
        Dim mConn = New OleDbConnection(xCadenaConnexio)
        mConn.Open()
        Dim mSQL As String = "SELECT " & xCampConsulta & " FROM " & xTaula & " where " & xCampConsulta & "=?"
        Dim mCmd = New OleDbCommand(mSQL, mConn)
        mCmd.Parameters.AddWithValue("?", If(xClau, ""))
        Dim mLect As String = mCmd.ExecuteScalar
        If mLect <> "" Then ExisteixValorTaulaDadesGenerals = True
        mConn.Close()
        mConn.Dispose()
    End Function

    Public Sub PGC_PlaDeComptes()

        Dim mFrm As New frmCrViewer
        Dim mCryTaules As New TableLogOnInfos
        Dim mCryTaula As New TableLogOnInfo
        Dim mCryConnexió As New ConnectionInfo

        Try
            Dim mPGCTriat As String = TriaPGC(LaActual.PGC)
            If mPGCTriat = "" Then Exit Sub

            mFrm.mCryRpt.Load(Application.StartupPath & "\ComptesOficial.rpt")

            'PER DONAR VALOR A LA BASE DE DADES UTILITZADA
            With mCryConnexió
                .DatabaseName = GwMissatges.Camí
            End With

            Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables = mFrm.mCryRpt.Database.Tables

            For Each ReportTable As CrystalDecisions.CrystalReports.Engine.Table In Tables
                mCryTaula = ReportTable.LogOnInfo
                mCryTaula.ConnectionInfo = mCryConnexió
                ReportTable.ApplyLogOnInfo(mCryTaula)
            Next
            PasParamCR(mFrm.mCryRpt, "pPGC", mPGCTriat)
            PasParamCR(mFrm.mCryRpt, "pIdioma", pbIdiomaActual)

            With mFrm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mFrm.mCryRpt
                .Refresh()
            End With
            mFrm.Show()
        Catch ex As Exception
            MsgBox("modGemWinComu-> " & GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub PGC_ModelsComptesAnuals_AssignacióComptes(Optional xCompte As String = "", Optional xPGC As String = "")

        Dim mFrm As New frmCrViewer
        Dim mCryTaules As New TableLogOnInfos
        Dim mCryTaula As New TableLogOnInfo
        Dim mCryConnexió As New ConnectionInfo

        Try
            Dim mPGCTriat As String
            If xPGC <> "" Then
                mPGCTriat = xPGC
            Else
                mPGCTriat = TriaPGC(LaActual.PGC)
            End If
            If mPGCTriat = "" Then Exit Sub

            mFrm.mCryRpt.Load(Application.StartupPath & "\BalOficialComptesAssign.rpt")

            'PER DONAR VALOR A LA BASE DE DADES UTILITZADA
            With mCryConnexió
                .DatabaseName = GwMissatges.Camí
            End With

            Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables = mFrm.mCryRpt.Database.Tables

            For Each ReportTable As CrystalDecisions.CrystalReports.Engine.Table In Tables
                mCryTaula = ReportTable.LogOnInfo
                mCryTaula.ConnectionInfo = mCryConnexió
                ReportTable.ApplyLogOnInfo(mCryTaula)
            Next
            PasParamCR(mFrm.mCryRpt, "pPGC", mPGCTriat)
            PasParamCR(mFrm.mCryRpt, "pIdioma", pbIdiomaActual)
            PasParamCR(mFrm.mCryRpt, "pCompte", xCompte)

            With mFrm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mFrm.mCryRpt
                .Refresh()
            End With
            mFrm.Show()
        Catch ex As Exception
            MsgBox("modGemWinComu-> " & GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Function DemanarPassword(xQuin As String, xComptabilitat As clsGwComptabilitat) As Boolean

        Dim mPass As String = ""
        Dim mPass2 As String = ""
        Dim mQuin = ""

        Select Case xQuin
            Case "EC" ' Entrada & Consulta
                If xComptabilitat.PasswordEEntrat Then
                    mPass = ""
                    mPass2 = ""
                Else
                    mPass = xComptabilitat.PasswordE
                    mPass2 = xComptabilitat.PasswordC
                    mQuin = Trad(1052.002, "Entrada")
                End If
            Case "E" ' Entrada
                mPass2 = ""
                If xComptabilitat.PasswordEEntrat Then
                    mPass = ""
                Else
                    mPass = xComptabilitat.PasswordE
                    mQuin = Trad(1052.002, "Entrada")
                End If
            Case "C" ' Consulta
                mPass2 = ""
                If xComptabilitat.PasswordCEntrat Then
                    mPass = ""
                Else
                    mPass = xComptabilitat.PasswordC
                    mQuin = Trad(1052.008, "Consulta")
                End If
            Case "I" ' Intervenció
                mPass2 = ""
                If xComptabilitat.PasswordIEntrat Then
                    mPass = ""
                Else
                    mPass = xComptabilitat.PasswordI
                    mQuin = Trad(1052.003, "Intervenció")
                End If
            Case "B" ' Balanços
                mPass2 = ""
                If xComptabilitat.PasswordBEntrat Then
                    mPass = ""
                Else
                    mPass = xComptabilitat.PasswordB
                    mQuin = Trad(1052.004, "Balanços")
                End If
        End Select

        If Len(mPass) = 0 Then
            pbPasswordEntratEC = ""
            DemanarPassword = True
            Exit Function
        End If

        pbPasswordEntratEC = ""
        Dim mFrm As New frmPassword
        With mFrm
            .txtPassword.Text = ""
            .chkRecordar.Checked = False

            .lblTipus.Text = xQuin
            .lblNom.Text = xComptabilitat.Nom
            .lblExercici.Text = Year(xComptabilitat.DataInici)
            If Year(xComptabilitat.DataInici) <> Year(xComptabilitat.DataFi) Then
                .lblExercici.Text = .lblExercici.Text & " - " & Year(xComptabilitat.DataFi)
            End If
            .Text = .Text & " - " & mQuin
            .lblPassword.Text = PassDecodifica(mPass)
            .lblPassword2.Text = PassDecodifica(mPass2)

            .chkRecordar.Visible = (xQuin = "I" Or xQuin = "B")

            .ShowDialog()
            mFrm.Dispose()
        End With

        DemanarPassword = pbTriat

        If pbPasswordEntrat Then
            Select Case xQuin
                Case "EC" ' Entrada & Consulta
                    If pbPasswordEntratEC = "E" Then
                        xComptabilitat.PasswordEEntrat = True
                    Else
                        xComptabilitat.PasswordCEntrat = True
                    End If
                Case "E" ' Entrada
                    xComptabilitat.PasswordEEntrat = True
                Case "C" ' Consulta
                    xComptabilitat.PasswordCEntrat = True
                Case "I" ' Intervenció
                    xComptabilitat.PasswordIEntrat = True
                Case "B" ' Balanços
                    xComptabilitat.PasswordBEntrat = True
            End Select
        End If

    End Function
    Function PassCodifica(xDecodificat) As String

        PassCodifica = ""
        Dim i As Byte
        If Len(xDecodificat) = 0 Then Exit Function
        If Len(xDecodificat) < 8 Then xDecodificat = Left(xDecodificat & Space(8), 8)

        For i = 1 To Len(xDecodificat)
            PassCodifica = PassCodifica & Chr(Asc(Mid(xDecodificat, i, 1)) + i)
        Next

    End Function
    Function PassDecodifica(xCodificat) As String

        PassDecodifica = ""
        Dim i As Byte

        For i = 1 To Len(xCodificat)
            PassDecodifica = PassDecodifica & Chr(Asc(Mid(xCodificat, i, 1)) - i)
        Next

    End Function


End Module
