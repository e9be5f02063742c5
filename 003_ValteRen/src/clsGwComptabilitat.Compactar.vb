' Compacts a Jet accounting database through JRO, optionally adding, removing or changing its
' database password, and moves the data of a current database into a fresh copy of a template
' database. Compactar writes a compacted copy to the temp folder, swaps it in for the original,
' keeps the old file there as .BAK, and reloads the object. ActualitzarVersioGWmod compacts
' LaActual, copies the template at pbGwModCamí beside it as .GWK, and backs up the current file as
' .BAK. It then copies shared tables into the template through LaComparada, renames the filled
' template over the original and reopens it. Each method calls Buidar before a database file is
' moved or deleted and Carregar afterwards.
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO


Partial Public Class clsGwComptabilitat

#Region "Compactar "
    ''' <summary>
    ''' Returns True only when compaction ran to the end; returns False if the user declines or any
    ''' step throws. xPasswordAccessVell opens the source and xPasswordAccessNou goes into the
    ''' compacted file, with empty meaning no password. For example, Vell "" and Nou "x" open the
    ''' source without a password and write "x" into the output, so the compaction adds a password.
    ''' </summary>
    Public Function Compactar(ByVal xPasswordAccessVell As String, ByVal xPasswordAccessNou As String, Optional xMostrarMissConfirmacio As Boolean = True) As Boolean
        Compactar = False

        Dim lPasswordIEntrat As Boolean
        Dim lPasswordBEntrat As Boolean
        Dim lMidaAbans As Long
        Dim lMidaDesprésKb As Long
        ' The path is captured up front so the same path serves the move, the reload and the
        ' reload on error, even after Buidar has run.
        Dim lCamíActual As String = Me.Camí
        Dim lRetorn As Boolean = True

        Dim lCamíBackup As String
        Dim lCamíTemporal As String
        Dim lProvIn As String
        Dim lProvOut As String

        ' Reset here and set True only after a successful reload, so it stays False on cancel or
        ' error.
        pbTriatBoolean = False

        Try

            'COMPACTAR
            If xMostrarMissConfirmacio Then
                Dim MissatgeBox As String = ""
                ' The prompt follows the password pair: only an old one means removing, only a new
                ' one means adding, and both or neither get the generic compact question.
                If xPasswordAccessVell <> "" And xPasswordAccessNou = "" Then
                    MissatgeBox = Trad("Vols desactivar la contrasenya genèrica de la base de dades actual i compactar-la?{ES}Desea desactivar la contraseña genérica de la base de datos actual i compactarla? ", "", False)
                ElseIf xPasswordAccessVell = "" And xPasswordAccessNou <> "" Then
                    MissatgeBox = Trad("Vols activar la contrasenya genèrica a la base de dades actual i compactar-la?{ES}Desea activar la contraseña genérica a la base de datos actual i compactarla? ", "", False)
                Else
                    MissatgeBox = Trad(1053.001, "Voleu COMPACTAR la base de dades ?", False)
                End If
                ' Answering No skips all the work below and returns False with no file touched.
                If MsgBox(MissatgeBox, vbYesNo) = vbNo Then
                    lRetorn = False
                End If
            End If

            If lRetorn = True Then

                Dim JRO As New JRO.JetEngine
                ' Dir yields only the file name, so the backup and temp files land in the system
                ' temp folder. For example, Compta.mdb becomes Compta.mdb.BAK and Compta.mdb.TMP
                ' there.
                Dim lNomArxiuNetejat As String = Dir(Camí, vbNormal)

                lCamíBackup = IO.Path.GetTempPath & lNomArxiuNetejat & ".BAK"
                lCamíTemporal = IO.Path.GetTempPath & lNomArxiuNetejat & ".TMP"

                lPasswordIEntrat = PasswordIEntrat
                lPasswordBEntrat = PasswordBEntrat

                lProvIn = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Mode=Read;" & "Data Source=" & lCamíActual
                lProvOut = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Mode=Read;" & "Data Source=" & lCamíTemporal

                Me.Buidar()

                lMidaAbans = FileSystem.FileLen(lCamíActual)

                ' CompactDatabase fails if the target already exists, so any leftover .TMP is
                ' deleted first.
                If Dir(lCamíTemporal, vbNormal) <> "" Then
                    FileSystem.Kill(lCamíTemporal)
                End If

                ' Exactly one of the four blocks runs for any password pair. The source string
                ' gets the old password only when it is non-empty, and the output string gets the
                ' new one when non-empty.
                If xPasswordAccessVell = "" And xPasswordAccessNou = "" Then
                    JRO.CompactDatabase(lProvIn, lProvOut)
                    Compactar = True
                End If
                If xPasswordAccessVell <> "" And xPasswordAccessNou = "" Then
                    JRO.CompactDatabase(lProvIn & ";Jet OLEDB:Database Password=" & xPasswordAccessVell, lProvOut & ";Jet OLEDB:Database Password=" & xPasswordAccessNou)
                    Compactar = True
                End If
                If xPasswordAccessVell = "" And xPasswordAccessNou <> "" Then
                    JRO.CompactDatabase(lProvIn, lProvOut & ";Jet OLEDB:Database Password=" & xPasswordAccessNou)
                    Compactar = True
                End If


                If xPasswordAccessVell <> "" And xPasswordAccessNou <> "" Then
                    JRO.CompactDatabase(lProvIn & ";Jet OLEDB:Database Password=" & xPasswordAccessVell, lProvOut & ";Jet OLEDB:Database Password=" & xPasswordAccessNou)
                    Compactar = True
                End If

                ' File.Move throws if the destination exists, so an earlier .BAK is removed first.
                If Dir(lCamíBackup, vbNormal) <> "" Then
                    FileSystem.Kill(lCamíBackup)
                End If
                ' The original is moved aside first to free its path, then the compacted .TMP
                ' takes its place.
                IO.File.Move(lCamíActual, lCamíBackup)
                IO.File.Move(lCamíTemporal, lCamíActual)

                ' FileLen returns bytes, and both sizes are divided by 1024 for display; 2,097,152
                ' bytes shows as "2,048 Kb".
                lMidaDesprésKb = FileSystem.FileLen(lCamíActual)

                If xMostrarMissConfirmacio Then
                    MsgBox(Trad(201, "Procés finalitzat", False) & fCR(2) _
                    & Trad(1053.002, "Còpia de seguretat de compactació", False) & fCR(1) & lCamíBackup & fCR(1) & Format(lMidaAbans / 1024, "#,##0") & " Kb" & fCR(2) _
                    & Trad(1053.003, "Comptabilitat actual compactada", False) & fCR(1) & lCamíActual & fCR(1) & Format(lMidaDesprésKb / 1024, "#,##0") & " Kb")
                End If

                ' Reloads with the new password, because the file on disk now carries it.
                Me.Carregar(lCamíActual, False, True, False, xPasswordAccessNou)
                pbTriatBoolean = True
            End If
        Catch ex As Exception
            ' On any failure it returns False, shows the method name and the message, and reloads
            ' the path captured at the start.
            Compactar = False
            MsgBox("clsGwComptabilitat  " + MethodBase.GetCurrentMethod().Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
            Me.Carregar(lCamíActual, False, False, True, "")
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when every table is copied and the renamed file reopens; every early exit
    ''' leaves False. Databases below version 17 are refused with a message.
    ''' </summary>
    Public Function ActualitzarVersioGWmod() As Boolean
        ActualitzarVersioGWmod = False

        Dim lNomTaula As String = ""
        Dim lCamíNovaBD As String
        Dim lArxiuExistent As String
        Dim lCamíBackup As String
        Dim i As Integer
        Dim lVersióBDActual As Single
        Dim lversióBDMod As Single
        Dim lComando As String
        Dim lVersióMDBComparada As String
        Dim lVersióMDBComparadaCarCli As String
        Dim comptaActual As New OleDbConnection
        Dim comptaMod As New OleDbConnection

        Dim lPasswordAccessActual As String

        Try
            ' Val reads the leading numeric part of the version text, so "17.2" gives 17.2.
            lVersióBDActual = Val(LaActual.VersióMDB)
            lPasswordAccessActual = LaActual.PasswordMDB

            If lVersióBDActual < 17 Then
                MsgBox(Trad("Les versions de base de dades anteriors a la 17 no es poden actualitzar des del ValteRen, s'han d'actualitzar des del GemWin{ES}Las versiones de base de datos anteriores a la 17 no se pueden actualizar desde el ValteRen, se tienen que actualizar desde el GemWin ", "", False))
            Else
                Cursor.Current = Cursors.WaitCursor

                ' Compacts with the same password on both sides, which keeps the password, and
                ' aborts if compaction fails.
                If Not LaActual.Compactar(PasswordMDB, PasswordMDB, False) Then Exit Function

                Cursor.Current = Cursors.WaitCursor

                ' Compta.mdb gives Compta.GWK and Compta.BAK in the same folder. A name without
                ' .mdb, such as Compta.acc, gives Compta.acc.GWK and Compta.acc.BAK.
                If UCase(Microsoft.VisualBasic.Right(LaActual.Camí, 4)) = ".MDB" Then
                    lCamíNovaBD = Microsoft.VisualBasic.Left(LaActual.Camí, Microsoft.VisualBasic.Len(LaActual.Camí) - 4) & ".GWK"
                    lCamíBackup = Microsoft.VisualBasic.Left(LaActual.Camí, Microsoft.VisualBasic.Len(LaActual.Camí) - 4) & ".BAK"
                Else
                    lCamíNovaBD = LaActual.Camí & ".GWK"
                    lCamíBackup = LaActual.Camí & ".BAK"
                End If

                lArxiuExistent = Dir(lCamíNovaBD, vbNormal)
                ' File.Copy throws when the destination exists, so an old .GWK is removed before
                ' the template is copied in.
                If Len(lArxiuExistent) > 0 Then Kill(lCamíNovaBD)

                File.Copy(pbGwModCamí, lCamíNovaBD)

                Try
                    ' A failing copy is taken to mean the backup already exists. The user may
                    ' delete it and copy again, and answering No returns False.
                    File.Copy(LaActual.Camí, lCamíBackup)
                Catch ex As Exception
                    If MsgBox(Trad("Un arxiu de còpia de seguretat d'aquesta comptabilitat ja existeix, per continuar s'ha d'eliminar, voleu procedir?{ES}Un archivo de copia de seguridad de esta contabilidad ya existe, para continuar se tiene que eliminar, queres proceder? " + fCR(2) + lCamíBackup, "", False), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Kill(lCamíBackup)
                        File.Copy(LaActual.Camí, lCamíBackup)
                    Else
                        MsgBox(Trad("Procés cancel·lat{ES}Proceso cancelado", "", False))
                        Exit Function
                    End If
                End Try


                Dim dt As DataTable = Nothing
                Dim dtMod As DataTable = Nothing
                ' The OleDb "Tables" schema takes four restrictions: catalog, schema, table name
                ' and table type. Index 3 filters on type, and column 2 of each result row is the
                ' table name.
                Dim Restrictions(3) As String

                'on nomes volem agafar les TABLES
                Restrictions(3) = "Table"

                'aquesta part del codi es per llegir l'estructura de la taula
                'READ DATA SCHEMA DESIGN          
                comptaActual.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LaActual.Camí & ";Jet OLEDB:Database Password=" & lPasswordAccessActual & ";"
                comptaActual.Open()
                dt = comptaActual.GetSchema("Tables", Restrictions)
                Dim TaulesComptaActual(dt.Rows.Count - 1) As String

                For i = 0 To dt.Rows.Count - 1
                    TaulesComptaActual(i) = dt.Rows(i).Item(2).ToString
                Next

                ' The template copy is opened without a password.
                comptaMod.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & lCamíNovaBD
                comptaMod.Open()
                dtMod = comptaMod.GetSchema("Tables", Restrictions)
                Dim TaulesComptaMod(dtMod.Rows.Count - 1) As String

                i = 0
                For i = 0 To dtMod.Rows.Count - 1
                    TaulesComptaMod(i) = dtMod.Rows(i).Item(2).ToString
                Next

                ' A separate object loads the template so its version values can be read before
                ' the copied DadesGenerals data overwrites them.
                LaComparada = New clsGwComptabilitat
                LaComparada.Buidar()
                If LaComparada.Carregar(lCamíNovaBD, False, False, True, "") Then
                    lversióBDMod = Val(LaComparada.VersióMDB)
                    lVersióMDBComparada = LaComparada.VersióMDB
                    lVersióMDBComparadaCarCli = LaComparada.VersióMDBCarCli

                    'TRASPASSAR TOTES LES TAULES PRIMER LES ESPECIALS I DESPRÉS LES GENERALS
                    Dim comptaOri As OleDbDataAdapter
                    Dim taulaOri As DataTable
                    Dim comptaDest As OleDbDataAdapter
                    Dim taulaDest As DataTable

                    Dim provCommandBuilder As New OleDbCommandBuilder
                    Dim lNomTaulaProv As String
                    Dim Recorregut As Integer

                    ' Pass 1 copies only ccFactures, Comptes and DadesFiscals, and pass 2 copies
                    ' every other table. ccSituacions and ccFormaPaga are never copied; for
                    ' example, DadesGenerals is handled in pass 2.
                    For Recorregut = 1 To 2
                        For i = 0 To dt.Rows.Count - 1
                            Dim lFer As Boolean = False

                            lNomTaulaProv = dt.Rows(i).Item(2).ToString

                            If lNomTaulaProv <> "ccSituacions" And _
                               lNomTaulaProv <> "ccFormaPaga" Then
                                If lNomTaulaProv = "ccFactures" Or lNomTaulaProv = "Comptes" Or lNomTaulaProv = "DadesFiscals" Then
                                    If Recorregut = 1 Then lFer = True
                                Else
                                    If Recorregut = 2 Then lFer = True
                                End If
                            End If

                            If lFer Then
                                lNomTaula = lNomTaulaProv
                                ' Only tables that also exist in the template are copied, and
                                ' AScan gives a non-negative index when the name is found.
                                If AScan(TaulesComptaMod, lNomTaulaProv, False) >= 0 Then

                                    lComando = "Select * From " & lNomTaulaProv
                                    comptaOri = New OleDbDataAdapter(lComando, comptaActual)
                                    taulaOri = New DataTable
                                    comptaOri.Fill(taulaOri)

                                    comptaDest = New OleDbDataAdapter(lComando, comptaMod)
                                    comptaDest.AcceptChangesDuringUpdate = False
                                    taulaDest = New DataTable
                                    comptaDest.Fill(taulaDest)

                                    ' Both tables are filled only to compare column counts. A
                                    ' source with more columns than the template aborts with both
                                    ' connections closed.
                                    If taulaOri.Columns.Count > taulaDest.Columns.Count Then
                                        MsgBox(Trad("Error, hi han mes camps a la taula de la BD Actual que en la de la BD Mod: {ES}Error, hay mas campos en la tabla de la BD Actual que en la de la BD Mod: ", "", False) & lNomTaulaProv)
                                        If comptaActual.State = ConnectionState.Open Then comptaActual.Close()
                                        If comptaMod.State = ConnectionState.Open Then comptaMod.Close()
                                        Exit Function
                                    Else
                                        If taulaOri.Rows.Count > 0 Then
                                            ' The data copy is delegated to
                                            ' LaComparada.CopiarTaula, reading from the current
                                            ' file with its password. Empty source tables are
                                            ' skipped.
                                            LaComparada.CopiarTaula(lNomTaulaProv, LaActual.Camí, LaActual.PasswordMDB, Nothing)

                                            'SI ES LA TAULA DADESGENERALS ACTUALITZEM LA VERSIÓ I LA CARREGEM DE NOU PER SI LA ESTRUCTURA DE LA BD HA CANVIAT PER LA CÀRREGA INICIAL
                                            If UCase(lNomTaulaProv) = UCase("DadesGenerals") Then
                                                ' After DadesGenerals is copied it holds the old
                                                ' database's versions, so both version keys are
                                                ' rewritten with the template values captured before
                                                ' the copy.
                                                EscrDadGen(lNomTaulaProv, "DadClau", "DadValor", "DadVersió", lVersióMDBComparada, LaComparada, False)
                                                EscrDadGen(lNomTaulaProv, "DadClau", "DadValor", "DadVersióCarCli", lVersióMDBComparadaCarCli, LaComparada, False)
                                            End If

                                        End If
                                    End If
                                    taulaOri.Dispose()
                                    comptaOri.Dispose()
                                    taulaDest.Dispose()
                                    comptaDest.Dispose()
                                Else
                                    ' A table missing from the template is handled by name:
                                    ' "Dades" is warned about and skipped, and names starting with
                                    ' MSYS are skipped silently. Any other name cancels the whole
                                    ' process.
                                    If lNomTaulaProv = "Dades" Then
                                        MsgBox((IIf(Idioma = "CA", "Taula no soportada, s'ha d'actualitzar la BD amb el programa GemWin: ", "Tabla no soportada, se tiene que actualizar la BD desde el programa GemWin: ")) & lNomTaulaProv)
                                        Continue For
                                    End If
                                    If UCase(Left(lNomTaulaProv, 4)) <> "MSYS" Then
                                        MsgBox(Trad("Taula desconeguda: {ES}Tabla desconocida: ", "", False) & lNomTaulaProv & fCR(2) & Trad("Procés cancel·lat {ES}Proceso cancelado ", "", False), vbExclamation)
                                        If comptaActual.State = ConnectionState.Open Then
                                            comptaActual.Close()
                                            comptaActual.Dispose()
                                        End If
                                        If comptaMod.State = ConnectionState.Open Then
                                            comptaMod.Close()
                                            comptaMod.Dispose()
                                        End If
                                        Exit Function
                                    End If
                                End If
                            End If
                        Next
                    Next

                    If comptaActual.State = ConnectionState.Open Then
                        comptaActual.Close()
                        comptaActual.Dispose()
                    End If

                    If comptaMod.State = ConnectionState.Open Then
                        comptaMod.Close()
                        comptaMod.Dispose()
                    End If

                    ' If the current database had a password, the template is compacted from its
                    ' own password to that one, so the renamed file keeps the same password.
                    If lPasswordAccessActual <> "" Then
                        LaComparada.Compactar(LaComparada.PasswordMDB, lPasswordAccessActual, False)
                    End If

                    'PROCÈS CANVI DE NOMS
                    Dim lNovaBDRen As String = LaActual.Camí
                    ' Both objects are emptied before the original file is deleted and the .GWK is
                    ' renamed onto its path. From then on, the .BAK beside it holds the old data.
                    LaComparada.Buidar()
                    LaActual.Buidar()
                    Kill(lNovaBDRen)
                    Rename(lCamíNovaBD, lNovaBDRen)
                    pbfrmMenúGeneral.zActivarMenú(False)
                    ' The file is reopened under the old password and the menu and logo form are
                    ' refreshed. With MesInici 1 the label shows only AnyInici; otherwise a year Y
                    ' shows as "Y - Y+1".
                    If LaActual.Carregar(lNovaBDRen, False, True, False, lPasswordAccessActual) Then
                        pbIdiomaActual = LaActual.Idioma
                        pbfrmMenúGeneral.ToolStripIdioma.Text = LaActual.Idioma
                        pbfrmMenúGeneral.zActivarMenú(True)
                        pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                        pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
                        If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text & " - " & LaActual.AnyInici + 1
                        If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(LaActual.Camí)
                        ' ColorFons is held as a Win32 color value and is converted for the form
                        ' background.
                        pbfrmlogo.BackColor = System.Drawing.ColorTranslator.FromWin32(LaActual.ColorFons)

                        ' A final compaction with an unchanged password tidies the renamed file.
                        LaActual.Compactar(PasswordMDB, PasswordMDB, False)

                        MsgBox(Trad(201, "Procés finalitzat", False))
                        ActualitzarVersioGWmod = True
                    Else
                        MsgBox(Trad(4420, "No s'ha pogut obrir la nova comptabilitat:", False) & vbNewLine & lCamíNovaBD)
                    End If
                End If

                ' This block is also reached when the template fails to load, so any connection
                ' still open is closed here.
                If comptaActual.State = ConnectionState.Open Then
                    comptaActual.Close()
                    comptaActual.Dispose()
                End If

                If comptaMod.State = ConnectionState.Open Then
                    comptaMod.Close()
                    comptaMod.Dispose()
                End If
                Cursor.Current = Cursors.Default
            End If

        Catch ex As Exception
            ' On any exception it reports the method name and message, closes whichever
            ' connections are open, and returns False.
            MsgBox("clsGwComptabilitat  " + MethodBase.GetCurrentMethod().Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
            If comptaActual.State = ConnectionState.Open Then
                comptaActual.Close()
                comptaActual.Dispose()
            End If
            If comptaMod.State = ConnectionState.Open Then
                comptaMod.Close()
                comptaMod.Dispose()
            End If

        End Try
    End Function

#End Region

End Class
