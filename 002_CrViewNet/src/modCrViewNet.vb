Imports System.IO

''' <summary>L'essencia de CrViewNet és carregar un fitxer Crystal Reports (.rpt) i posar-hi els paràmetres.
''' L'objecte ReportDocument generat s'utilitza després per carregar la informació al visor.</summary>
Module modCrViewNet

    Public pbContinuar As Boolean                       'Si finalment no es carrega cap rpt no despleguem finestra
    Public pbIdioma As String                           'ES-Castellà per defecte
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public pbCryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument            'Variable accessible des de fora, per exemple mostrem les pàgines...
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    'Esquema del fitxer de comanda:
    'IDI:CA
    'MDB:TEST_FINQUES
    'RPT:ZZZ_DEMO.rpt
    'PWD:<contrasenya>
    'PAR:NomPar;Tipus;Valor

	''' <summary>A partir del Sub Main, vas a buscar els paràmetres que et passen i disposes els passos habituals per carregar un rpt. Per exemple,  
    ''' PasParamCR(pbCryRpt, "TraduiDC", "Entesa Desfavorable") o també PasParamCR(pbCryRpt, "MostraDC", False) .</summary>
	Public Sub Main()
		Cursor.Current = Cursors.WaitCursor 'normalment serà un sub main iniciador.
        Dim xParamVal As Object                         'Nom del fitxer de comanda

        'Valors dels possibles paràmetres. Variables locals a aquest entorn:
        Dim pbMDB, pbCR9VP, pbPWD, xLinea As String
        ' These hold 26 elements, but parsing fills only indices 0 to 24.
        Dim xCamp() As String = New String(25) {}
        Dim xTipus() As String = New String(25) {}
        Dim xValor() As String = New String(25) {}
        Dim xPosPunt As Integer, xIdxPar As Byte

        Try
            pbContinuar = False
            xParamVal = Trim(Command())
            pbIdioma = "ES"                                 'ES es el criterio por defecto
            If Len(xParamVal) = 0 Then
                MsgBox("Se precisa especificar un argumento con el nombre del fitchero a procesar." & xParamVal)
                Exit Sub
            End If

            pbMDB = "" : pbCR9VP = "" : pbPWD = "" : xIdxPar = 0
            'Obrim el fitxer de comanda que conté les instruccions - (.txt)
            If xParamVal = "ProvaCR9VP.txt" Then xParamVal = Application.StartupPath & "\" & xParamVal
            If File.Exists(xParamVal) = False Then
                MsgBox("Falta " & xParamVal)
                Exit Sub
            End If

            Dim xFich As Integer
            xFich = FreeFile()
            FileOpen(xFich, xParamVal, OpenMode.Input)
            Try
            'Pasar el contenido de los campos
            Do While Not EOF(xFich)
                xLinea = LineInput(xFich)
                ' Tags are matched on their first four characters, case-insensitively. Other lines
                ' are ignored, and a repeated tag keeps its last value.
                Select Case UCase(Left(xLinea, 4))
                    Case "IDI:"
                        ' Only "CA" selects the Catalan messages below. Any other value, or none,
                        ' gives Spanish.
                        pbIdioma = UCase(Trim(Mid(xLinea, 5)))
                    Case "MDB:"
                        pbMDB = Trim(Mid(xLinea, 5))
                    Case "RPT:"
                        pbCR9VP = Trim(Mid(xLinea, 5))
                    Case "PWD:"
                        pbPWD = Trim(Mid(xLinea, 5))
                    Case "PAR:"
                        xLinea = Mid(xLinea, 5)             'Dades del paràmetre
                        ' The counter keeps rising past 25, but lines after the 25th are not
                        ' stored. It is a Byte, so it overflows after 255 PAR lines.
                        xIdxPar = xIdxPar + 1 'normalmente con un contador
                        If xIdxPar <= 25 Then
                            xPosPunt = InStr(xLinea, ";")   'Busquem la posició del punt i coma
                            ' A PAR line needs two semicolons. If one is missing, InStr returns 0,
                            ' Left gets a length of -1 and throws, and the whole run ends in the
                            ' outer Catch.
                            xCamp(xIdxPar - 1) = Left(xLinea, xPosPunt - 1)
                            xLinea = Mid(xLinea, xPosPunt + 1)
                            xPosPunt = InStr(xLinea, ";")   'Busquem la posició del punt i coma
                            xTipus(xIdxPar - 1) = Left(xLinea, xPosPunt - 1)
                            xLinea = Mid(xLinea, xPosPunt + 1)
                            ' Only the value is trimmed, and anything after the second semicolon,
                            ' further semicolons included, is kept as the value. Spaces around the
                            ' name or type stay and must match the report and the type list
                            ' exactly.
                            xValor(xIdxPar - 1) = Trim(xLinea)
                        End If
                End Select
            Loop
            Finally
            FileClose(xFich)
            End Try
            '''''''''''''''''''''''''''''''''''''''''
            If Len(pbMDB) = 0 Then
                If pbIdioma = "CA" Then
                    MsgBox("No s'especifica el nom de la base de dades.")
                Else
                    MsgBox("No se especifica el nombre de la base de datos.")
                End If
                Exit Sub
            End If
            If Len(pbCR9VP) = 0 Then
                If pbIdioma = "CA" Then
                    MsgBox("No s'especifica el nom del fitxer Crystal Reports .rpt")
                Else
                    MsgBox("No se especifica el nombre del fichero Crystal Reports .rpt")
                End If
                Exit Sub
            End If

            Dim xCRTabLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
            Dim xCRTabLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
            Dim xCRConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
            'Obrim el document de Crystal Reports
            pbCryRpt.Load(pbCR9VP)
            With xCRConnectionInfo
                .DatabaseName = pbMDB
                .Password = pbPWD
            End With
            'Amb el l'objecte ja creat passem la propietat a cada taula del document principal
            For Each xTable As CrystalDecisions.CrystalReports.Engine.Table In pbCryRpt.Database.Tables  'Primer recorreguem totes les taules principals
                xCRTabLogOnInfo = xTable.LogOnInfo
                ' Every table, in the main report and in subreports, shares one ConnectionInfo
                ' that carries only the database name and password.
                xCRTabLogOnInfo.ConnectionInfo = xCRConnectionInfo
                xTable.ApplyLogOnInfo(xCRTabLogOnInfo)
            Next
            'Continuar amb els objectes localitzats als seus llocs corresponents de la definició del report
            For Each xSection As CrystalDecisions.CrystalReports.Engine.Section In pbCryRpt.ReportDefinition.Sections
                For Each xCrReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject In xSection.ReportObjects
                    If xCrReportObject.Name = "PictLogo" Then
                        'En el cas del logo estàndard NO cal fer la connexió amb la base de dades personalitzada, es directament un objecte amb la imatge
                    End If
                    If xCrReportObject.Kind = CrystalDecisions.Shared.ReportObjectKind.SubreportObject Then
                        'Objectes a les diferents seccions del report principal que fan referència a un subreport.
                        Dim xSubreportObject As CrystalDecisions.CrystalReports.Engine.SubreportObject = CType(xCrReportObject, CrystalDecisions.CrystalReports.Engine.SubreportObject)     'CREAR SUBREPORTO OBJETO
                        ' Logging on the main report's tables does not reach subreports, so each
                        ' subreport's tables get the same connection info here.
                        Dim xSubreportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = xSubreportObject.OpenSubreport(xSubreportObject.SubreportName) 'CREAR OBJETO DE REPORTE SUBREPORTE
                        'RECORREMOS LAS TABLAS DEL SUBREPORTE
                        For Each xTable As CrystalDecisions.CrystalReports.Engine.Table In xSubreportDocument.Database.Tables
                            xCRTabLogOnInfo = xTable.LogOnInfo
                            xCRTabLogOnInfo.ConnectionInfo = xCRConnectionInfo
                            xTable.ApplyLogOnInfo(xCRTabLogOnInfo)
                        Next
                    End If
                Next 'xCrReportObject
            Next 'xSection
            '''''''''''''''''''''''''''''''''''''''''
            For i As Integer = 0 To Math.Min(CInt(xIdxPar), 25) - 1 'posición del primer párametro = 0 en el conjunto
                ' Entries with an empty name are skipped.
                If xCamp(i) <> "" Then  'si hay parámetros
                    ' A type other than these six is skipped without any message.
                    Select Case xTipus(i)
                        Case "Boolean"
                            ' CBool, CDate and CDbl parse with the current culture, before
                            ' PasParamCR is called. A bad value therefore ends in Main's Catch
                            ' rather than PasParamCR's, and the report is not shown.
                            PasParamCR(pbCryRpt, xCamp(i), CBool(xValor(i)))
                        Case "Date"
                            PasParamCR(pbCryRpt, xCamp(i), CDate(xValor(i)))
                        Case "DateTime"
                            PasParamCR(pbCryRpt, xCamp(i), CDate(xValor(i)))
                        Case "Number"
                            PasParamCR(pbCryRpt, xCamp(i), CDbl(xValor(i)))
                        Case "String"
                            PasParamCR(pbCryRpt, xCamp(i), xValor(i))
                        Case "Time"
                            PasParamCR(pbCryRpt, xCamp(i), CDate(xValor(i)))
                    End Select
                End If
            Next i       'bucle para recorrer, asignar y marcar los parámetros
            With frmCrViewer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = pbCryRpt
                .Refresh()
            End With
            ' This is reached only when every step succeeded. Each early Exit Sub or exception
            ' leaves it False, so no window is shown.
            pbContinuar = True
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>Assigna un valor discret al paràmetre xNom del report.</summary>
    Public Sub PasParamCR(ByVal xCryRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal xNom As String, ByVal xValor As Object)
        Try
            Dim xDiscreteVal As CrystalDecisions.Shared.ParameterDiscreteValue
            Dim xParamDefs As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions = xCryRpt.DataDefinition.ParameterFields
            Dim xParamDef As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition = xParamDefs(xNom)
            Dim xCurrentValues As CrystalDecisions.Shared.ParameterValues = xParamDef.CurrentValues
            xDiscreteVal = New CrystalDecisions.Shared.ParameterDiscreteValue
            xDiscreteVal.Value = xValor
            ' The value is added to the parameter's current values, so a repeated name adds a
            ' second value instead of replacing the first.
            xCurrentValues.Add(xDiscreteVal)
            xParamDef.ApplyCurrentValues(xCurrentValues)
        Catch ex As Exception
            ' Any failure, such as a name the report lacks, is only reported here. Main goes on
            ' and still shows the report.
            MsgBox("ERROR:" & xNom & ": " & xValor)
        End Try
    End Sub

    ''' <summary>Formata una versió amb dues xifres per cada part (1.2.10 -> 01.02.10).</summary>
    Public Function VersióFormat(ByVal xVersió As String) As String
        Dim xParts() As String
        Dim xPart As String
        Dim xResult As String = ""
        xParts = Split(xVersió, ".")
        xPart = ""
        For Each xPart In xParts
            ' Parts longer than two digits are kept whole, e.g. 1.2.100 -> 01.02.100. Empty parts
            ' become 00, so "" -> 00 and 1..2 -> 01.00.02.
            If Len(xPart) < 2 Then xPart = Right("00" & xPart, 2)
            If xResult <> "" Then xResult &= "."
            xResult &= xPart
        Next
        Return xResult
    End Function

End Module
