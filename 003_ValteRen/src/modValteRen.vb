' Holds the program-wide state shared by the accounting screens, along with helpers that act on
' it. The module fields carry the open accounting sets, Windows user identity, formats and
' database settings. Most helpers read LaActual for connection strings, FTP settings and code
' level lengths, so it must be loaded before they run. The Tria functions pass values to picker
' dialogs through shared pbTriat globals and read the choice back after the dialog closes.
' NouCompte chains code entry, validation in NouCodiésBo, account creation and an optional move of
' posting lines from the parent to the new account.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Module modValteRen

    ''' <summary>
    ''' Current accounting set. The helpers below take its FTP settings, file name, connection
    ''' string and code level tables from here, even when another set is passed in.
    ''' </summary>
    Public LaActual As clsGwComptabilitat
    Public LaNova As clsGwComptabilitat
    Public LaComparada As clsGwComptabilitat 'A la reorganització d'assentaments (Pàg. 4).
    Public LaAnexa As clsGwComptabilitat 'Per a les comparacions
    Public LaTemporal As clsGwWork 'La de treball
    Public GwMissatges As clsGwMissatges

    'Els Codis D'Idioma:"CA", "CA1", "ES"
    Public pbIdiomaActual As String
    Public pbIdiomaInicial As String

    Public pbCarta347Salutació_CA As String
    Public pbCarta347Text_CA As String
    Public pbCarta347Comiat_CA As String
    Public pbCarta347Salutació_ES As String
    Public pbCarta347Text_ES As String
    Public pbCarta347Comiat_ES As String

    Public pbDadVersió As String = "25.0"

    Public pbPWgenèric As String = "<generic-password>"
    Public pbLlicEmpresa As String = ""
    Public pbLlicUsuari As String = ""

    ''' <summary>
    ''' Resolved once at module initialization to a file beside the executable.
    ''' </summary>
    Public pbFtpFile As String = System.IO.Path.Combine(Application.StartupPath, "FtpComptab.mdb")

    Public pbUsuariWindows As String
    Public pbWinIdent As System.Security.Principal.WindowsIdentity
    Public PbUsuariGemWin As String
    Public PbCodiEmpresa As String
    Public pbClsRecentsMenú As clsRecentsMenú
    Public pbClsEntradaBox As New clsEntradaBox
    Public pbXmax As Integer
    Public pbYmax As Integer
    ''' <summary>
    ''' Both forms are created as soon as the module is first touched, before any code shows them.
    ''' </summary>
    Public pbfrmlogo As New frmValteRenLogoInicial
    Public pbfrmMenúGeneral As New frmValteRenMenúGeneral


    'Bloc de les constants Generals (Però iniciem en "Inici")
    'Dates
    Public pbDataBuida As Date = #1/1/0100#
    ''' <summary>
    ''' Captured once when the module is first initialized, so it does not change during a long
    ''' session that passes midnight.
    ''' </summary>
    Public pbDataImpressió As Date = Today

    'Formats numèrics
    Public pbSeparadorDecimal As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
    Public pbSeparadorMilers As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator
    Public pbFormatPt As String = "#,##0"
    Public pbFormatEu As String = "standard"

    'DADES FISCALS
    Public pbResolucióAltaFiscal As Byte = 0
    Public pbResolucióModiFiscal As Byte = 0
    Public pbResolucióDiferència As Byte = 0
    '---
    Public pbResoldreNomNif As Boolean = False
    Public pbResoldreNomNifCancelar As Boolean = False

    Public pbMySqlServer As String = "db.example"
    Public pbMySqlDatabase As String = "appdb"
    Public pbMySqlUsuari As String = "dbuser"
    Public pbMySqlParaulaDePas As String = "<mysql-password>"
    ''' <summary>
    ''' Built once at initialization from the four fields above, because module fields initialize in
    ''' declaration order. Assigning those fields later leaves this string unchanged.
    ''' </summary>
    Public pbMySqlConnectionString As String = "server=" & pbMySqlServer & ";database=" & pbMySqlDatabase & ";user id=" & pbMySqlUsuari & ";password=" & pbMySqlParaulaDePas & ";Convert Zero Datetime=True"


    ' Descarrega a xFtpFile la còpia de la comptabilitat actual que hi ha a la seva carpeta FTP
    ' (DadFtpServidor/User/Password) i la carrega a xClsComptab. Retorna True si l'ha carregada.
    Function DescarregarAuxiliarFTP(xClsComptab As clsGwComptabilitat, xFtpFile As String) As Boolean
        Try
            Dim lpCliente As Net.FtpWebRequest = Net.WebRequest.Create(New Uri(LaActual.FtpServidor & "/" & LaActual.NomArxiu))
            lpCliente.Credentials = New Net.NetworkCredential(LaActual.FtpUser, LaActual.FtpPassword)
            lpCliente.KeepAlive = False
            ' Timeout is in milliseconds, so the request gives up after 20 seconds. Binary mode
            ' keeps the file bytes unaltered, and KeepAlive False drops the control connection
            ' afterwards.
            lpCliente.Timeout = 20000
            lpCliente.UseBinary = True
            lpCliente.Method = Net.WebRequestMethods.Ftp.DownloadFile
            ' File.Create overwrites any earlier download. Both streams are closed before loading,
            ' so the file is complete and its handle is released.
            Using lpResposta = lpCliente.GetResponse(), lpFs = File.Create(xFtpFile)
                lpResposta.GetResponseStream().CopyTo(lpFs)
            End Using
            ' The set is cleared before loading so it reflects only the downloaded file. The
            ' result is whatever Carregar reports.
            xClsComptab.Buidar()
            Return xClsComptab.Carregar(xFtpFile, False, False, True, "")
        Catch ex As Exception
            MsgBox("DescarregarAuxiliarFTP" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            ' Any failure, whether network or load, is shown to the user and returned as False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Extracts every entry of a zip archive into one folder. If zipFic does not end in .zip (case
    ''' ignored), it is treated as a folder and the first .zip file returned by GetFiles is used. If
    ''' there is no match, the resulting error is shown by the outer Catch. An empty destination
    ''' means the current directory.
    ''' </summary>
    Public Sub Descomprimir(directorio As String, Optional zipFic As String = "", Optional eliminar As Boolean = False, Optional renombrar As Boolean = False)
        Try
            Dim files() As String
            '
            If Not zipFic.ToLower().EndsWith(".zip") Then
                files = Directory.GetFiles(zipFic, "*.zip")
                zipFic = files(0)
            End If
            '
            If directorio = "" Then directorio = "."
            Using s As New ZipInputStream(File.OpenRead(zipFic))
                Dim theEntry As ZipEntry
                Do While True
                    theEntry = s.GetNextEntry()
                    If theEntry Is Nothing Then
                        Exit Do
                    Else
                        ' Only the file-name part is kept, so the archive's folder structure is
                        ' flattened. Entries with the same name in different folders overwrite
                        ' each other in directorio.
                        Dim fileName As String = Path.GetFileName(theEntry.Name)
                        Dim numBytes As Integer
                        ' VB array bounds are inclusive, so this buffer holds 2049 bytes. Read
                        ' reports how many of them were filled.
                        Dim data(2048) As Byte
                        Dim strmWriter As FileStream
                        Dim sFileDestí As String = directorio & "\" & fileName
                        Try
                            strmWriter = File.Create(sFileDestí)
                        Catch ex As DirectoryNotFoundException
                            ' A missing destination folder is created once and the create is
                            ' retried. Any other error goes to the outer Catch.
                            Directory.CreateDirectory(Path.GetDirectoryName(sFileDestí))
                            strmWriter = File.Create(sFileDestí)
                        End Try
                        Try
                            Do While True
                                ' Read returns 0 at the end of the current entry, which ends the
                                ' copy for this file.
                                numBytes = s.Read(data, 0, data.Length)
                                If numBytes > 0 Then
                                    strmWriter.Write(data, 0, numBytes)
                                Else
                                    Exit Do
                                End If
                            Loop
                        Finally
                            ' Closed in Finally so a read or write failure does not leave the
                            ' output file open.
                            strmWriter.Close()
                        End Try
                    End If
                Loop
            End Using
            ' The archive is copied first, then deleted. With both flags set, the archive ends up
            ' renamed with the .descomprimido suffix; with only renombrar, the original stays too.
            ' If that copy already exists, File.Copy raises and the delete is skipped.
            If renombrar Then File.Copy(zipFic, zipFic & ".descomprimido")
            If eliminar Then File.Delete(zipFic)
        Catch ex As Exception
            ' Every error is reported by a message only; the caller receives no result.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the active journal when the set has additional journals, then stores the
    ''' chosen id and pbTriatDescripció on the set. Whatever TriaDiari returns is stored as the id,
    ''' including an empty string. Both branches return True; only an exception leaves the result
    ''' False.
    ''' </summary>
    Function EscollirDiariActiu(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim xReturn As Boolean = False
        Try
            If xClsComptabilitat.DiarisAddicionalsQuants() > 0 Then
                Dim x As String = TriaDiari(xClsComptabilitat, xClsComptabilitat.DiariActiuId)
                xClsComptabilitat.DiariActiuId = x
                xClsComptabilitat.DiariActiuDescripció = pbTriatDescripció
                xReturn = True
            Else
                xReturn = True
            End If

        Catch ex As Exception
            MsgBox("EscollirDiariActiu" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        '
        Return xReturn
    End Function

    ''' <summary>
    ''' Expands a shorthand code in which a dot stands for a run of zeros, padding it to xLong
    ''' characters. The zero count is xLong - Len + 1 because the dot itself is replaced. Example:
    ''' '43.1' with xLong 8 gives 8-4+1=5 zeros, so '43000001'. A code without a dot is returned
    ''' unchanged, and an empty code gives an empty string.
    ''' </summary>
    Public Function ExpandirPunt(xCodi As String, xLong As Byte) As String
        If Len(xCodi) = 0 Then Return ""
        '
        Dim x As Integer = InStr(xCodi, ".")
        If x > 0 Then
            Dim xZeroMax As Integer = xLong - Len(xCodi) + 1
            Return Replace(xCodi, ".", StrDup(xZeroMax, "0"))
        Else
            Return xCodi
        End If
    End Function

    'Inici del nou sistema d'obtenció de nous comptes
    Public Function NouCompte() As Boolean
        'La primera que se'm pregunta és el codi del compte, després el Nom.
        Dim xCodi As String, x As Long
        Dim xRetorn As Boolean
        Dim nComptePare As New clsGwCompte
        Try
            xRetorn = False
            ' EntrarNouCompte asks for the code. An empty answer leaves the function with its
            ' default result of False.
            xCodi = EntrarNouCompte("", "", "")
            If xCodi = "" Then Exit Function
            '
            Dim xTraspassarPrimerSubcompte As Boolean = True
            If NouCodiésBo(LaActual, xCodi, xTraspassarPrimerSubcompte) Then
                With nComptePare
                    .Buidar()
                    .ComCodi = xCodi
                    ' The description and tax id come from the shared pbTriat globals rather than
                    ' from parameters.
                    .ComDescripció = pbTriatCompteDescripció
                    .ComNif = pbTriatNif
                    .ClsComptabilitat = LaActual
                    .Crear(Nothing)
                    .Carregar(LaActual, xCodi, Nothing) 'Perquè em tregui el ComPare
                End With

                'Una vegada enregistrat, vaig a veure si s'ha de traspassar el primer o el nou subcompte
                If xTraspassarPrimerSubcompte Then
                    'i ara traspàs els assentaments des del primer subcompte.
                    Dim xSQL As String = "UPDATE AssentDet " _
                                         & "Set AsdCompte = ?" _
                                         & " WHERE AsdCompte = ?"
                    ' OleDb binds ? placeholders by position, not by name. The new code must
                    ' therefore be added before the old one; the parameter names are only labels.
                    Dim conn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                    Try
                        conn.Open()
                        Dim SQLcmd As New OleDb.OleDbCommand(xSQL, conn)
                        SQLcmd.Parameters.AddWithValue("@AsdCompteNou", xCodi)
                        ' If ComPare is Nothing, the old code becomes an empty string, which
                        ' matches only lines whose account is an empty string.
                        SQLcmd.Parameters.AddWithValue("@AsdCompte", If(nComptePare.ComPare, ""))
                        ' x holds the number of posting lines moved. Accumulated balances are not
                        ' recalculated here, hence the message asking the user to run the
                        ' re-accumulation process.
                        x = SQLcmd.ExecuteNonQuery()
                        If x > 0 Then
                            'És quan es posen els assentaments inicials de nou al seu pare. 
                            'En els altres casos no costa de traspassar-los al nou compte.
                            Dim mMissatge As String = Replace(Trad(9.043, "S'han modificat # línies d'assentament.", False), "#", x) & fCR(2)
                            mMissatge &= Trad(3501.002, "Caldrà que efectueu el procés -Reacumular els assentaments-", False) & fCR(1)
                            mMissatge &= Trad(3501.003, "Menú Gral. / Utilitats / Comptabilitat actual", False)
                            MsgBox(mMissatge)
                        End If
                    Finally
                        ' Closed in Finally so a failed UPDATE does not keep the connection open.
                        conn.Close()
                    End Try
                End If
                '---
                pbTriatCompteCodi = xCodi
                xRetorn = True
            End If

        Catch ex As Exception
            ' Any error is shown with the method name, and the result stays False.
            MsgBox("modValteRen - " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xRetorn
    End Function

    'Esbrinen si el codi és bo, i proposar el pare. Amb un MsgBox comunicarà el motiu de que no es bo.
    Public Function NouCodiésBo(xClsComptabilitat As clsGwComptabilitat, xCodi As String, ByRef xTraspassarPrimerSubcompte As Boolean) As Boolean
        Dim xNouCodiÉsBo As Boolean = True
        Dim xCodiPare As String, classe As Byte
        Dim xMissatge As String
        Dim clsPare As New clsGwCompte
        Dim clsCompte As New clsGwCompte

        'Els errors de meava responsabilitat.
        Dim xTitol As String = Trad(9.023, "Altes de comptes", False) & ": " & xCodi
        'Veure el nombre de dígits de la partida, ha de correspondre a una opció possible.
        For i As Integer = 1 To Len(xCodi)
            ' Any character outside 0-9 rejects the code.
            If InStr("0123456789", Mid$(xCodi, i, 1)) = 0 Then
                xMissatge = Trad(9.036, "En el codi, només s'admeten números.", False)
                MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                xNouCodiÉsBo = False
                Exit For
            End If
        Next
        ' Exit Function returns the function's default False, not xNouCodiÉsBo.
        If Not xNouCodiÉsBo Then Exit Function
        '
        xNouCodiÉsBo = False
        'Que el nombre de digits existeixi en nivells vàlids

        For iii As Integer = 0 To LaActual.NivellsQuants - 1
            ' The code length must equal one of LaActual's level lengths. classe keeps the index
            ' of the matching level; if two levels share a length, the last match wins. Level
            ' lengths come from LaActual, while the lookups below use xClsComptabilitat.
            If Len(xCodi) = LaActual.Nivells(iii) Then
                xNouCodiÉsBo = True
                classe = iii
            End If
        Next
        If Not xNouCodiÉsBo Then
            xMissatge = Trad(9.034, "El nombre de dígits del codi de compte, ha de ser de:", False) & fCR(2) & LaActual.NivellsText
            MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
        Else
            'i que no existeixi.
            clsCompte.Carregar(xClsComptabilitat, xCodi, Nothing)
            ' Existence is judged by whether the loaded ComCodi equals the requested code.
            If clsCompte.ComCodi = xCodi Then
                xMissatge = Trad(9.037, "Aquest codi ja existeix.", False)
                MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                xNouCodiÉsBo = False
            Else
                'El seu pare codi ha d'existir i no ha d'estar informat més del màxim
                If classe > 0 Then
                    'Vull que a partir d'aquest detectat em trobi el CodiPare
                    xCodiPare = Left(xCodi, LaActual.Nivells(classe - 1))
                    ' The parent is the prefix whose length equals the previous level. Example:
                    ' with levels of 3 and 8 digits, code 43000001 has classe 1 and parent 430,
                    ' which must already exist.
                    clsPare.Carregar(xClsComptabilitat, xCodiPare, Nothing)
                    If clsPare.ComCodi <> xCodiPare Then
                        xMissatge = Replace(Trad(9.038, "Abans cal que existeixi el compte #", False), "#", xCodiPare)
                        MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                        xNouCodiÉsBo = False
                    Else
                        'Veure si pen el subcompte ja s'ha utilitzat. 
                        'Només podré afegir un subcompte a un comte que no contingui assentaments directes.
                        If clsPare.ComÉsOperatiu Then
                            ' Postings are counted only when ComÉsOperatiu is True. A parent with
                            ' postings gets a subaccount only if the caller allowed a transfer and
                            ' the user confirms; Cancel is the default button.
                            Dim xs As Long = clsPare.ComptarAssentaments(True)
                            If xs > 0 Then
                                If xTraspassarPrimerSubcompte Then
                                    xMissatge = Replace(Trad(9.039, "El compte # ja té assentaments.", False), "#", xCodiPare) & fCR(1)
                                    xMissatge &= Trad(9.04, "Si decidiu obrir el subcompte, es transferiran automàticament", False) & fCR(1)
                                    xMissatge &= Replace(Replace(Trad(9.041, "els assentaments del compte # al compte @.", False), "#", xCodiPare), "@", xCodi)
                                    If MsgBox(xMissatge, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, xTitol) = MsgBoxResult.Ok Then
                                        xNouCodiÉsBo = True
                                        xTraspassarPrimerSubcompte = True
                                    Else
                                        xNouCodiÉsBo = False
                                    End If
                                Else
                                    ' Reached when the caller passed False. The code is refused,
                                    ' and the user is sent to the chart-of-accounts maintenance
                                    ' instead.
                                    xMissatge = Replace(Trad(9.039, "El compte # ja té assentaments.", False), "#", xCodiPare) & fCR(1)
                                    xMissatge &= Trad(9.042, "Per obrir un subcompte, feu-ho des del manteniment del Pla de Comptes.", False)
                                    MsgBox(xMissatge, MsgBoxStyle.OkOnly)
                                    xTraspassarPrimerSubcompte = False
                                    xNouCodiÉsBo = False
                                End If
                            Else
                                ' The parent has no postings, so nothing needs moving.
                                xTraspassarPrimerSubcompte = False
                            End If
                        Else
                            ' When ComÉsOperatiu is False, no posting count is taken and no
                            ' transfer is requested.
                            xTraspassarPrimerSubcompte = False
                        End If
                    End If

                Else
                    ' A first-level code has no parent, so there is nothing to transfer.
                    xTraspassarPrimerSubcompte = False
                End If
            End If
        End If
        ' On every refusal path, the flag is left as passed in or set False. Callers should act on
        ' it only when the result is True.
        Return xNouCodiÉsBo
    End Function

    ''' <summary>
    ''' Applies the same checks as NouCodiésBo to codes of the clsGwCentreCost kind, using
    ''' LaActual's NivellsCostosCentres table. It checks allowed characters, a length matching a
    ''' level, that the code does not exist yet, and that a parent exists above the first level.
    ''' There is no posting check or transfer.
    ''' </summary>
    Public Function NouCodiCentreCostÉsBo(xClsComptabilitat As clsGwComptabilitat, xCodi As String) As Boolean
        Dim xNouCodiÉsBo As Boolean = True
        Dim xCodiPare As String, classe As Byte
        Dim xMissatge As String
        Dim clsPare As New clsGwCentreCost
        Dim clsCompte As New clsGwCentreCost

        'Els errors de meava responsabilitat.
        Dim xTitol As String = Trad("Altes de Centres de Cost{ES}Altas de Centros de Coste", "", False) & ": " & xCodi
        'Veure el nombre de dígits de la partida, ha de correspondre a una opció possible.
        For i As Integer = 1 To Len(xCodi)
            ' Letters are accepted only as listed, in uppercase and including Ç and Ñ. Anything
            ' else rejects the code, and the exit returns the default False.
            If InStr("0123456789ABCÇDEFGHIJKLMNÑOPQRSTUVWXYZ", Mid$(xCodi, i, 1)) = 0 Then
                xMissatge = Trad(9.136, "En el codi, només s'admeten números i lletres entre A-Z.", False)
                MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                xNouCodiÉsBo = False
                Exit For
            End If
        Next
        If Not xNouCodiÉsBo Then Exit Function
        '
        xNouCodiÉsBo = False
        'Que el nombre de digits existeixi en nivells vàlids

        For iii As Integer = 0 To LaActual.NivellsCostosCentresQuants - 1
            ' classe keeps the index of the matching level length, used to find the parent prefix.
            If Len(xCodi) = LaActual.NivellsCostosCentres(iii) Then
                xNouCodiÉsBo = True
                classe = iii
            End If
        Next
        If Not xNouCodiÉsBo Then
            xMissatge = Trad(9.034, "El nombre de dígits del codi de compte, ha de ser de:", False) & fCR(2) & LaActual.NivellsCostosCentresText
            MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
        Else
            'i que no existeixi.
            clsCompte.Carregar(xClsComptabilitat, xCodi, Nothing)
            If clsCompte.CenCodi = xCodi Then
                xMissatge = Trad(9.037, "Aquest codi ja existeix.", False)
                MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                xNouCodiÉsBo = False
            Else
                'El seu pare codi ha d'existir (si no es nivell 0) i no ha d'estar informat més del màxim
                If classe > 0 Then
                    'Vull que a partir d'aquest detectat em trobi el CodiPare
                    xCodiPare = Left(xCodi, LaActual.NivellsCostosCentres(classe - 1))
                    ' Parent prefix example: with levels of 2 and 4 characters, code A1B2 has
                    ' classe 1 and parent A1.
                    clsPare.Carregar(xClsComptabilitat, xCodiPare, Nothing)
                    If clsPare.CenCodi <> xCodiPare Then
                        xMissatge = Replace(Trad(9.038, "Abans cal que existeixi el compte #", False), "#", xCodiPare)
                        MsgBox(xMissatge, MsgBoxStyle.Exclamation, xTitol)
                        xNouCodiÉsBo = False
                    Else
                        'Els altres nivells: En principi, el pare pot ser sense estar informat, a diferència dels comptes.
                        '...De moment...
                    End If

                Else
                    '...Encara que sigui el primer (Nivell 0), pot ser sense estar informat.
                    'Això tal com va, sempre serà true
                End If
            End If
        End If
        ' Once the parent exists, or the code is first level, the result stays True.
        Return xNouCodiÉsBo
    End Function


    ''' <summary>
    ''' Seeds pbTriat with the current code, shows the picker modally and returns pbTriat
    ''' afterwards. Appending an empty string turns Nothing into an empty result.
    ''' </summary>
    Function TriaAgent(xCodi As String) As String
        pbTriat = xCodi
        Dim f As New frmccAgentsTria
        f.ShowDialog()
        f.Dispose()
        Return pbTriat & ""
    End Function
    ''' <summary>
    ''' Uses the same hand-off through pbTriatCentreCodi, with the name-filter global reset before
    ''' the dialog opens.
    ''' </summary>
    Public Function TriaCentre(xCen As String) As String
        Dim xReturn As String = ""
        pbTriatCentreCodi = Trim(xCen)
        pbTriatCentreFiltreNom = ""
        Dim F As New frmCentresTria
        F.ShowDialog()
        F.Dispose()
        xReturn = pbTriatCentreCodi & ""
        Return xReturn
    End Function

    ''' <summary>
    ''' Passes the code through pbTriatPartidaCodi, but resets pbTriatCentreFiltreNom before showing
    ''' the dialog.
    ''' </summary>
    Public Function TriaPartida(xPar As String) As String
        Dim xRetorn As String = ""
        pbTriatPartidaCodi = Trim(xPar)
        pbTriatCentreFiltreNom = ""
        Dim F As New frmSeleccionaPartida
        F.ShowDialog()
        F.Dispose()
        xRetorn = pbTriatPartidaCodi & ""
        Return xRetorn
    End Function

    ''' <summary>
    ''' Trimmed input made only of digits is passed as a starting code; any other character switches
    ''' to name-filter mode with the code cleared. Example: '430' sets pbTriatCompteCodi, while
    ''' 'bank' sets pbTriatCompteFiltreNom. The chosen code is read back from pbTriatCompteCodi.
    ''' </summary>
    Public Function TriaCompte(xCom As String) As String
        Dim i As Byte, xChar As String
        Dim xFiltree As Boolean = False

        xCom = Trim(xCom)
        For i = 1 To Len(xCom)
            xChar = Mid$(xCom, i, 1)
            ' String comparison against '0' and '9' picks out any non-digit character.
            If xChar < "0" Or xChar > "9" Then
                'Vol dir que vaig a filtrar
                xFiltree = True
                Exit For
            End If
        Next

        '
        Dim xReturn As String = ""
        If xFiltree Then
            pbTriatCompteCodi = ""
            pbTriatCompteFiltreNom = xCom
        Else
            pbTriatCompteCodi = xCom
            pbTriatCompteFiltreNom = ""
        End If
        Dim F As New frmComptesTria
        F.ShowDialog()
        F.Dispose()
        xReturn = pbTriatCompteCodi & ""
        Return xReturn
    End Function

    ''' <summary>
    ''' Handles input the same way as TriaCompte, but shows frmComptesTriaAdj.
    ''' </summary>
    Public Function TriaCompte6(xCom As String) As String
        Dim i As Byte, xChar As String
        Dim xFiltree As Boolean = False

        xCom = Trim(xCom)
        For i = 1 To Len(xCom)
            xChar = Mid$(xCom, i, 1)
            If xChar < "0" Or xChar > "9" Then
                'Vol dir que vaig a filtrar
                xFiltree = True
                Exit For
            End If
        Next

        '
        Dim xReturn As String = ""
        If xFiltree Then
            pbTriatCompteCodi = ""
            pbTriatCompteFiltreNom = xCom
        Else
            pbTriatCompteCodi = xCom
            pbTriatCompteFiltreNom = ""
        End If
        Dim F As New frmComptesTriaAdj
        F.ShowDialog()
        F.Dispose()
        xReturn = pbTriatCompteCodi & ""
        Return xReturn
    End Function

    ''' <summary>
    ''' Handles input the same way as TriaCompte, but shows frmComptesTriaTaula.
    ''' </summary>
    Public Function TriaCompteClassic(xCom As String) As String
        Dim i As Byte, xChar As String
        Dim xFiltree As Boolean = False

        xCom = Trim(xCom)
        For i = 1 To Len(xCom)
            xChar = Mid$(xCom, i, 1)
            If xChar < "0" Or xChar > "9" Then
                'Vol dir que vaig a filtrar
                xFiltree = True
                Exit For
            End If
        Next

        '
        Dim xReturn As String = ""
        If xFiltree Then
            pbTriatCompteCodi = ""
            pbTriatCompteFiltreNom = xCom
        Else
            pbTriatCompteCodi = xCom
            pbTriatCompteFiltreNom = ""
        End If
        Dim F As New frmComptesTriaTaula
        F.ShowDialog()
        F.Dispose()
        xReturn = pbTriatCompteCodi & ""
        Return xReturn
    End Function

    ''' <summary>
    ''' Runs frmDadesFiscals in pick mode, passing the tax id in and reading it back through
    ''' pbTriatNif.
    ''' </summary>
    Public Function TriaDadesFiscals(xDadFisNif As String) As String
        pbTriatNif = xDadFisNif
        Dim f As New frmDadesFiscals
        f.mModeTria = True
        f.ShowDialog()
        f.Dispose()
        Return pbTriatNif & ""
    End Function
    ''' <summary>
    ''' pbTriat is reset to empty first, so the result is empty unless the dialog sets it. The
    ''' starting journal is passed in through mDiari.
    ''' </summary>
    Public Function TriaDiari(xComptabilitat As clsGwComptabilitat, Optional xDiari As String = "") As String
        pbTriat = ""
        Dim xRetorn As String = ""
        Dim F As New frmDiarisTria
        With F
            .mDiari = xDiari
            .ShowDialog()
            .Dispose()
        End With
        xRetorn = pbTriat
        Return xRetorn
    End Function
    ''' <summary>
    ''' Seeds pbTriat and reads it back the same way as TriaAgent.
    ''' </summary>
    Function TriaSiiTaula(xTaula As String, xCodi As String) As String
        pbTriat = xCodi
        Dim fSiiTDades As New frmSiiTaulesTria
        fSiiTDades.ShowDialog()
        fSiiTDades.Dispose()
        Return pbTriat & ""
    End Function

    ''' <summary>
    ''' Collects the captions of open forms, excluding xExcepció and the three named start-up and
    ''' menu forms. True means windows are still open and the caller should not go on. False means
    ''' nothing relevant is open, the user confirmed closing, or an error occurred.
    ''' </summary>
    Public Function zAvísFormularisOberts(Optional xTancarPrograma As Boolean = True, Optional xExcepció As String = "") As Boolean
        Const xFuncio As String = "zAvísFormularisOberts"
        Dim xRetorn As Boolean = False
        Try
            Dim f As Form
            Dim xMissatge As String = ""
            Dim xMissatge2 As String = ""
            For Each f In Application.OpenForms
                ' Form names are compared exactly, so xExcepció must match a form's Name, not its
                ' caption.
                If f.Name <> xExcepció And f.Name <> "frmValteRenLogoInicial" And f.Name <> "frmValteRenMenúGeneral" And f.Name <> "frmStarter" Then
                    xMissatge = xMissatge & f.Text & fCR(1)
                End If
            Next
            If xMissatge <> "" Then
                If xTancarPrograma Then
                    xMissatge2 = Trad("Hi ha algunes finestres de GemWin obertes." & fCR(1) & "Segur que voleu tancar el programa ?{ES}Hay algunas ventanas de GemWin abiertas." & fCR(1) & "Seguro que desea cerrar el programa ?", "", False)
                    ' No is the default button. Answering Yes returns False so the caller can
                    ' proceed to close.
                    If MsgBox(xMissatge2 & fCR(2) & xMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        xRetorn = False
                    Else
                        ' On No, every open form, excluded ones included, is restored from
                        ' minimized and focused so the user can find them.
                        For Each f In Application.OpenForms
                            If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
                            f.Focus()
                        Next
                        xRetorn = True
                    End If
                Else
                    ' When the program is not being closed, the user is only told to close the
                    ' listed windows first.
                    xMissatge2 = Trad(1085.002, "Tanqueu primer totes les finestres obertes:", False)
                    MsgBox(xMissatge2 & fCR(2) & xMissatge, MsgBoxStyle.Exclamation)
                    For Each f In Application.OpenForms
                        If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
                        f.Focus()
                    Next
                    xRetorn = True
                End If
            End If

        Catch ex As Exception
            ' Errors are shown with the function name, and the result stays False.
            MsgBox(xFuncio & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xRetorn
    End Function


    ''' <summary>
    ''' Returns the whole response body of a GET to a fixed HTTPS address, unparsed and untrimmed.
    ''' Any failure yields an empty string.
    ''' </summary>
    Public Function zIpPublica() As String
        Dim xRetorn As String = ""
        Try
            Dim xUrlToCheck As String = "https://ifconfig.me/"
            ' Prepare web request...
            Dim myRequest As Net.HttpWebRequest = Net.HttpWebRequest.Create(xUrlToCheck)
            Using myResponse As Net.HttpWebResponse = myRequest.GetResponse()
                Dim newStream As System.IO.Stream = myResponse.GetResponseStream()
                Dim sr As New System.IO.StreamReader(newStream)
                Dim myString As String = String.Empty
                ' Read the contents.
                myString = sr.ReadToEnd()
                ' The reader is disposed here, and the response by the Using block.
                sr.Dispose()
                xRetorn = myString
            End Using
        Catch ex As Exception
        End Try
        Return xRetorn
    End Function

End Module
