Public Class frmComptesAfegirNivell2

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' ============ TRADUCCIONS =============
            Dim Ctl As Object, SubCtl As Object
            ' Only direct controls and those inside containers whose name starts with "grp" are
            ' translated, so the option buttons in grpOpcions get their text; deeper nesting is
            ' not visited.
            For Each Ctl In Me.Controls
                If Ctl.tag <> "" Then Ctl.text = Trad(Ctl.tag, Ctl.text, False)
                If LCase(Microsoft.VisualBasic.Left(Ctl.name, 3)) = "grp" Then
                    For Each SubCtl In Ctl.Controls
                        If SubCtl.tag <> "" Then SubCtl.text = Trad(SubCtl.tag, SubCtl.text, False)
                    Next
                End If
            Next
            ' ============ FI: TRADUCCIONS =========

            '============= LLISTAT DE PLA GENERAL COMPTABLE =========
            Dim Venem As String
            comboPGC.Items.Clear()
            For Each Venem In pbPlaGenCompModels
                comboPGC.Items.Add(Venem)
            Next
            ' Preselects the company's own reference chart. Setting Text rather than SelectedItem
            ' still shows the value when it is not in the list.
            comboPGC.Text = LaActual.PGC
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbOKOnly + vbExclamation)
        End Try
    End Sub


    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try
            Dim Resposta As String
            ' With no reference chart chosen, nothing is asked or changed.
            If Trim(comboPGC.Text) = "" Then comboPGC.Focus() : Exit Sub

            Resposta = Trad(3050.104, "Voleu afegir els comptes de 2 dígits al pla de comptes actual ?", False)
            ' No is the default button, and answering No closes the form without touching the
            ' chart.
            If MsgBox(Resposta, vbYesNo + vbDefaultButton2) = vbYes Then
                zAfegirComptes()
            Else
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbOKOnly + vbExclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub zAfegirComptes()
        Dim missatge As String
        Dim PGC As String = Trim(comboPGC.Text)

        Dim cmdCmd As String
        Dim OleDbDtaPGC As OleDb.OleDbDataAdapter
        Dim TblPGC As DataTable
        Dim FilaPGC As DataRow

        Dim DbConneccio As OleDb.OleDbConnection = Nothing
        Dim OleDbDta As OleDb.OleDbDataAdapter

        Dim TblConsulta As New DataTable
        Dim DataCamp As DataRow
        Dim IniciÀValor As Integer = 0           ' Iniciem el compte a 0 per a controlar els nous que es creen a nivell 2

        Try
            '== BUSCAR A TAULA COMPTES TOTS ELS DE NIVELL 2 EXISTENTS AL PLA DE REFERÈNCIA
            cmdCmd = "SELECT ComCodi, " & IIf(pbIdiomaActual = "CA", "ComDescripcióCA", "ComDescripcióES") & " AS ComDescripció " _
                & "FROM Comptes " _
                & "WHERE Len(ComCodi)=2" _
                & " AND ComPGC=? ORDER BY ComCodi"
            OleDbDtaPGC = New OleDb.OleDbDataAdapter(cmdCmd, GwMissatges.Conexió)
            ' OleDb binds "?" parameters by position, so the parameter name is not matched against
            ' the query.
            OleDbDtaPGC.SelectCommand.Parameters.AddWithValue("@ComPGC", PGC)
            TblPGC = New DataTable
            OleDbDtaPGC.Fill(TblPGC)
            ' Leaving here happens before the level settings are saved, so an empty reference
            ' chart changes nothing in the company.
            If TblPGC.Rows.Count = 0 Then
                missatge = PGC & fCR(1) & Trad(3050.111, "No hi ha cap compte de 2 dígits al Pla General Comptable escollit.", False)
                MsgBox(missatge, vbExclamation)
                TblPGC.Dispose()
                OleDbDtaPGC.Dispose()
                Exit Sub
            End If


            Me.Cursor = Cursors.WaitCursor
            '== PER CADA REGISTRE DE LA TAULA CREAR EL COMPTE SI AIXÒ ÉS PARAMETRITZAT

            Dim Nivell1Valor As String
            Dim Nivell2Comptes As Integer = 0       ' Numero de comptes de nivell 1, escollits per desar-los als parametres
            Dim Nivell2Mascara As Byte
            '== TRACTAMENT DEL NIVELL 1 =====================================================
            If LaActual.Nivells(0) = 1 Then
                '== ÉS NIVELL 1 --> ES INCLOU EL NIVELL 0
                Nivell1Valor = "12"
                ' Builds the new level string. With levels 1,4,8 it gives "12" & "4" & "8" =
                ' "1248"; without a level 1, levels 4,8 give "2" & "4" & "8" = "248".
                Nivell2Comptes = LaActual.Nivells(1)
                For Nivell2Mascara = 1 To LaActual.NivellsQuants - 1
                    Nivell1Valor &= LaActual.Nivells(Nivell2Mascara)
                Next
            Else
                '== NO ÉS NIVELL 1 --> ENS SALTEM EL NIVELL 0
                Nivell1Valor = "2"
                Nivell2Comptes = LaActual.Nivells(0)
                For Nivell2Mascara = 0 To LaActual.NivellsQuants - 1
                    Nivell1Valor &= LaActual.Nivells(Nivell2Mascara)
                Next
            End If

            lblProcésEnCurs.Text = "1) "
            lblProcésEnCurs.Refresh()

            '== OBRIR LA BASE DE DADES ACTUAL I INSTAL·LAR EL DATAADAPTER =============================

            DbConneccio = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            DbConneccio.Open()

            ' Selects the accounts of the first level above two digits. This must run before
            ' DesarClau and Carregar, because afterwards Nivells starts with the new 1 or 2 and
            ' the index would point to another level.
            cmdCmd = "SELECT ComCodi, ComDescripció, ComCostos FROM Comptes " _
                & "WHERE Len(ComCodi) = " & LaActual.Nivells(IIf(LaActual.Nivells(0) = 1, 1, 0)) _
                & " ORDER BY ComCodi"
            OleDbDta = New OleDb.OleDbDataAdapter(cmdCmd, DbConneccio)
            TblConsulta = New DataTable
            OleDbDta.Fill(TblConsulta)

            '== GUARDEM ELS PARAMETRES CORRESPONENTS A AQUEST PGC ACTUAL ==============================

            LaActual.DesarClau("DadNivells", Nivell1Valor, Nothing)
            ' Reloads the company so the account operations below use the new level layout.
            LaActual.Carregar(LaActual.Camí, False, True, True, "")

            '-- CREAR EL PRIMER REGISTRE A NIVELL 2
            Dim clsCTC1 As New clsGwCompte
            Dim CodiNivell2 As String = ""

            For Each DataCamp In TblConsulta.Rows

                lblProcésEnCurs.Text = "1) " & DataCamp("ComCodi")
                lblProcésEnCurs.Refresh()

                With clsCTC1
                    '== EN CAS QUE CONTROLI EL NIVELL 2 DE PGC SENCER, COM QUE ES DONEN DE BAIX TOTS ELS COMPTES
                    '== HAURÀ DE CREAR EL NIVELL 2 A CADA COMPTE DE NIVELL 1 QUE ES TORNIN A REACTIVAR
                    If Microsoft.VisualBasic.Left(DataCamp("ComCodi") & "", 2) <> CodiNivell2 Then
                        '== COMPTE NIVELL 2 DIFERENT AL QUE HAVIA ABANS, EL PROVO DE CREAR, I SI NO PUC ENS
                        '== LIMITAREM A REACTIVAR-LO
                        .Buidar()
                        .ClsComptabilitat = LaActual
                        CodiNivell2 = Microsoft.VisualBasic.Left(DataCamp("ComCodi"), 2)
                        .ComCodi = CodiNivell2      ' Es el PGC actual, no cal el PGC.PgcMostrar(.ComCodi)
                        ' The new account takes the cost flag of the first child account of its
                        ' prefix.
                        If DataCamp("ComCostos") Then .ComCostos = True
                        ' Only a successful Crear is counted, so accounts that are not created do
                        ' not raise the total.
                        If .Crear(Nothing) Then
                            IniciÀValor += 1
                        End If
                    Else
                        '== EL COMPTE NIVELL 1 PODRIA ESTAR DE BAIXA, PER TAL NO CAL CREAR-LO, SOL·LICITO REACTIVACIÓ
                        '== PER COMPROVAR SI ÉS DE BAIXA NO ES POT CRIDAR A CrearShort (ja l'haurà creat), S'HA DE CRIDAR A CARREGAR
                        If LaActual.OpcióCostos Then
                            .Carregar(LaActual, CodiNivell2, Nothing)
                            ' A later child account with the cost flag sets it on the parent, but
                            ' only when cost accounting is enabled.
                            If DataCamp("ComCostos") And .ComCostos = False Then
                                .ComCostos = True
                                .Desar(.ComCodi, Nothing)
                            End If
                        End If
                    End If

                End With
            Next
            ' == LLIBEREM LA CONNEXIÓ READONLY
            DbConneccio.Close()


            '== PER CADA REGISTRE DE LA CONSULTA SQL PREGUNTAR SI EL VOLEM INTEGRAR AL PLA ACTUAL
            For Each FilaPGC In TblPGC.Rows

                lblProcésEnCurs.Text = "2) " & FilaPGC("ComCodi")
                lblProcésEnCurs.Refresh()

                With clsCTC1    ' PGC 2n nivell
                    .ClsComptabilitat = LaActual
                    .Carregar(LaActual, FilaPGC("ComCodi"), Nothing)

                    ' An empty ComCodi after Carregar is treated as "account not found".
                    If .ComCodi = "" Then
                        ' Si no existeix el compte procedim a crear-lo
                        If optTots.Checked = True Then
                            .ComCodi = FilaPGC("ComCodi")
                            .ComDescripció = FilaPGC("ComDescripció") & ""
                            .ComCostos = False
                            If .Crear(Nothing) Then
                                IniciÀValor += 1
                            End If
                        End If
                    Else
                        '== EXISTEIX EL COMPTE
                        .ComDescripció = FilaPGC("ComDescripció") & ""
                        .Desar(.ComCodi, Nothing)
                    End If
                End With

            Next
            OleDbDtaPGC.Dispose()
            TblPGC.Dispose()

            Me.Cursor = Cursors.Default

            ' The reaccumulation prompt appears only when at least one account was created. The
            ' form only sets pbIniciarProcés; it does not run the process itself.
            If IniciÀValor > 0 Then
                missatge = Replace(Trad("S'han creat # nous comptes a 2 dígits.{ES}Se han creado # cuentas a 2 dígitos", "", False), "#", IniciÀValor) _
                    & fCR(2) & Trad("Ara caldria iniciar el procés de reacumulació d'assentaments{ES}Ahora se deberia ejecutar el proceso de reacumulación de asientos", "", False) _
                    & fCR(1) & Trad("Voleu iniciar aquest procés ?{ES}Desea iniciar este proceso ?", "", False)
                If MsgBox(missatge, vbYesNo + vbDefaultButton1) = vbYes Then
                    ' Establim flag
                    pbIniciarProcés = "ReacumularAssentaments"
                End If
            End If

            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If DbConneccio IsNot Nothing Then DbConneccio.Close()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbOKOnly + vbExclamation)
        End Try

    End Sub
End Class
