' Reads a Jet OLE DB database file from the application folder and uses its Missatges table to
' translate message numbers into the current language and to fill small code/name lookup tables.
' ConexióObrir opens a read-mode connection and caches the whole Missatges table keyed on MisId.
' The other methods check whether CadenaConnexió is still empty and call it first before they
' touch the connection. Each Llegir method queries a narrow MisId range and adds rows to one of
' the public DataTable fields. Tradueix looks numbers up in the cached table, PGCComDescripció
' queries Comptes on every call, and all of them report errors in message boxes instead of
' throwing them.
Imports ValteRen.modFuncions
Imports ValteRen.modValteRen

Public Class clsGwMissatges

    Public Camí As String
    Public CadenaConnexió As String
    ''' <summary>
    ''' Opened once by ConexióObrir and reused by every later query. None of the shown methods
    ''' closes it.
    ''' </summary>
    Public Conexió As OleDb.OleDbConnection
    Public MissatgesAdapter As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The full Missatges table, held in memory so that Tradueix can use Rows.Find without a
    ''' database round trip. Find works only after ConexióObrir has set the primary key.
    ''' </summary>
    Public MissatgesTable As DataTable
    Public MissatgesPrimaryKeys(0) As DataColumn
    ''' <summary>
    ''' Shared scratch row that each Tradueix lookup overwrites.
    ''' </summary>
    Public MissatgesRow As DataRow
    ''' <summary>
    ''' The lookup tables have no columns until their Llegir method runs. That method adds a code
    ''' column, a name column and a unique key on the code.
    ''' </summary>
    Public TaulaProvíncies As New DataTable("Províncies")
    Public TaulaClavesIVA As New DataTable("ClavesIVA")
    Public TaulaClavesDona182 As New DataTable("ClavesDona182")
    Public TaulaClavesReten As New DataTable("ClavesReten")
    Public TaulaArrendSituacions As New DataTable("ArrendSituacions")

    ''' <summary>
    ''' Any exception leaves the message box as the only trace, and MissatgesTable may then be
    ''' Nothing or unkeyed, so a later Tradueix lookup fails inside its own handler.
    ''' </summary>
    Public Sub ConexióObrir()
        Dim CadenaSelect As String

        ' Obri la connexió i emplena el DataSet i la Taula

        Try

            Camí = IO.Path.Combine(Application.StartupPath, "GwMis.GW")
            ' CadenaConnexió is assigned before Open. The empty-string checks in the other methods
            ' therefore see the connection as attempted even when Open then fails, and they do not
            ' call this method again.
            CadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & Camí & ";Jet OLEDB:Database Password=;"
            Conexió = New OleDb.OleDbConnection(CadenaConnexió)
            Conexió.Open()

            CadenaSelect = "Select * from Missatges"
            MissatgesAdapter = New OleDb.OleDbDataAdapter(CadenaSelect, Conexió)
            MissatgesTable = New DataTable
            MissatgesAdapter.Fill(MissatgesTable)
            ' Setting MisId as the primary key is what lets MissatgesTable.Rows.Find take a
            ' message number in Tradueix.
            MissatgesPrimaryKeys(0) = MissatgesTable.Columns("MisId")
            MissatgesTable.PrimaryKey = MissatgesPrimaryKeys

        Catch ex As Exception

            MessageBox.Show("ERROR Llegint la Taula 'Missatges' de " & fCR(1) & Camí & fCR(2) & ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Columns and the constraint are added to the field table on every call, so a second call on
    ''' the same instance throws when it re-adds the columns and ends in the message box.
    ''' </summary>
    Public Sub LlegirArrendSituacions()

        Dim ColArrendSitCodi As DataColumn
        Dim ColArrendSitNom As DataColumn
        Dim Fila As DataRow
        ' This local adapter has the same name as the field table, so the field is reached only
        ' through Me.
        Dim TaulaArrendSituacions As OleDb.OleDbDataAdapter
        Dim TaulaMissatges As DataTable
        Dim PrimaryKeys2(0) As DataColumn
        Dim FilaMissatge As DataRow
        Dim CadenaATraduir As String

        Try

            If CadenaConnexió = "" Then ConexióObrir()

            ColArrendSitCodi = New DataColumn("ArrendSitCodi", Type.GetType("System.String"))
            ColArrendSitNom = New DataColumn("ArrendSitNom", Type.GetType("System.String"))
            Me.TaulaArrendSituacions.Columns.Add(ColArrendSitCodi)
            Me.TaulaArrendSituacions.Columns.Add(ColArrendSitNom)

            ' The unique key on the code means two messages whose Catalan text starts with the
            ' same character throw a ConstraintException. The loop then stops, keeping the rows it
            ' added before that message.
            Me.TaulaArrendSituacions.Constraints.Add("PrimaryKey", ColArrendSitCodi, True)

            ' MisId is fractional here, and the strict bounds select only the ids between 1650.210
            ' and 1650.220, sorted.
            CadenaATraduir = "Select MisId, MisCA, MisES From Missatges Where MisId > 1650.210 And MisId < 1650.220 Order by MisId"
            TaulaArrendSituacions = New OleDb.OleDbDataAdapter(CadenaATraduir, Me.Conexió)
            TaulaMissatges = New DataTable
            TaulaArrendSituacions.Fill(TaulaMissatges)

            ' Afegeix una fila buida no es const una situacio no definida
            Fila = Me.TaulaArrendSituacions.NewRow
            ' The blank row is added before the loop, even when the query returns nothing. A
            ' message with empty Catalan text would produce a second "" code and break the unique
            ' key.
            Fila.Item("ArrendSitCodi") = ""
            Fila.Item("ArrendSitNom") = ""
            Me.TaulaArrendSituacions.Rows.Add(Fila)

            If TaulaMissatges.Rows.Count > 0 Then

                For Each FilaMissatge In TaulaMissatges.Rows

                    Fila = Me.TaulaArrendSituacions.NewRow
                    ' The code is the first character of the Catalan text. For example, a text "X
                    ' something" gives code "X", whatever the display language.
                    Fila.Item("ArrendSitCodi") = Left(FilaMissatge.Item("MisCA").ToString, 1)
                    ' Only the name follows the current language: Catalan for CA or AN, Spanish
                    ' for every other value.
                    If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
                        Fila.Item("ArrendSitNom") = FilaMissatge.Item("MisCA")
                    Else
                        Fila.Item("ArrendSitNom") = FilaMissatge.Item("MisES")
                    End If
                    Me.TaulaArrendSituacions.Rows.Add(Fila)

                Next

                ' The query table and adapter are disposed only on this branch, where at least one
                ' row came back.
                TaulaMissatges.Clear()
                TaulaMissatges.Dispose()
                TaulaArrendSituacions.Dispose()

            End If

        Catch ex As Exception
            MsgBox("LlegirArrendSituacions" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the other Llegir methods, this one adds no blank row, so the table holds only the
    ''' codes found in the MisId range 9511–9512.
    ''' </summary>
    Public Sub LlegirClavesIVA()

        Dim ColClaveCodi As DataColumn
        Dim ColClaveNom As DataColumn
        Dim Fila As DataRow
        Dim TaulaClavesIVA As OleDb.OleDbDataAdapter
        Dim TaulaMissatges As DataTable
        Dim PrimaryKeys2(0) As DataColumn
        Dim FilaMissatge As DataRow
        Dim CadenaATraduir As String

        Try

            If CadenaConnexió = "" Then ConexióObrir()

            ColClaveCodi = New DataColumn("ClaveCodi", Type.GetType("System.String"))
            ColClaveNom = New DataColumn("ClaveNom", Type.GetType("System.String"))
            Me.TaulaClavesIVA.Columns.Add(ColClaveCodi)
            Me.TaulaClavesIVA.Columns.Add(ColClaveNom)

            Me.TaulaClavesIVA.Constraints.Add("PrimaryKey", ColClaveCodi, True)

            CadenaATraduir = "Select MisId, MisCA From Missatges Where MisId > 9511 And MisId < 9512 Order by MisId"
            TaulaClavesIVA = New OleDb.OleDbDataAdapter(CadenaATraduir, Me.Conexió)
            TaulaMissatges = New DataTable
            TaulaClavesIVA.Fill(TaulaMissatges)

            If TaulaMissatges.Rows.Count > 0 Then

                For Each FilaMissatge In TaulaMissatges.Rows
                    Fila = Me.TaulaClavesIVA.NewRow
                    ' Both code and name come from the Catalan column, so this table does not
                    ' change with pbIdiomaActual.
                    Fila.Item("ClaveCodi") = Left(FilaMissatge.Item("MisCA").ToString, 1)
                    Fila.Item("ClaveNom") = FilaMissatge.Item("MisCA")
                    Me.TaulaClavesIVA.Rows.Add(Fila)
                Next

                TaulaMissatges.Clear()
                TaulaMissatges.Dispose()
                TaulaClavesIVA.Dispose()

            End If

        Catch ex As Exception
            MsgBox("cls.GwMissatges_LlegirClavesIVA" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Sub LlegirClavesDona182()

        Dim ColClaveCodi As DataColumn
        Dim ColClaveNom As DataColumn
        Dim Fila As DataRow
        Dim TaulaClavesDona182 As OleDb.OleDbDataAdapter
        Dim TaulaMissatges As DataTable
        Dim PrimaryKeys2(0) As DataColumn
        Dim FilaMissatge As DataRow
        Dim CadenaATraduir As String

        Try

            If CadenaConnexió = "" Then ConexióObrir()

            ColClaveCodi = New DataColumn("ClaveCodi", Type.GetType("System.String"))
            ColClaveNom = New DataColumn("ClaveNom", Type.GetType("System.String"))
            Me.TaulaClavesDona182.Columns.Add(ColClaveCodi)
            Me.TaulaClavesDona182.Columns.Add(ColClaveNom)

            Me.TaulaClavesDona182.Constraints.Add("PrimaryKey", ColClaveCodi, True)

            ' Ids strictly between 9513 and 9514. As in the other key tables, each code is the
            ' first character of MisCA.
            CadenaATraduir = "Select MisId, MisCA From Missatges Where MisId > 9513 And MisId < 9514 Order by MisId"
            TaulaClavesDona182 = New OleDb.OleDbDataAdapter(CadenaATraduir, Me.Conexió)
            TaulaMissatges = New DataTable
            TaulaClavesDona182.Fill(TaulaMissatges)

            ' Afegeix una fila buida no es const una situacio no definida
            Fila = Me.TaulaClavesDona182.NewRow
            ' An empty code stands for an undefined value. It takes the unique "" key, so no
            ' message may have empty Catalan text.
            Fila.Item("ClaveCodi") = ""
            Fila.Item("ClaveNom") = ""
            Me.TaulaClavesDona182.Rows.Add(Fila)

            If TaulaMissatges.Rows.Count > 0 Then


                For Each FilaMissatge In TaulaMissatges.Rows
                    Fila = Me.TaulaClavesDona182.NewRow
                    Fila.Item("ClaveCodi") = Left(FilaMissatge.Item("MisCA").ToString, 1)
                    Fila.Item("ClaveNom") = FilaMissatge.Item("MisCA")
                    Me.TaulaClavesDona182.Rows.Add(Fila)
                Next

                TaulaMissatges.Clear()
                TaulaMissatges.Dispose()
                TaulaClavesDona182.Dispose()

            End If

        Catch ex As Exception
            MsgBox("LlegirClavesDona182" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Sub LlegirClavesReten()

        Dim ColClaveCodi As DataColumn
        Dim ColClaveNom As DataColumn
        Dim Fila As DataRow
        Dim TaulaClavesReten As OleDb.OleDbDataAdapter
        Dim TaulaMissatges As DataTable
        Dim PrimaryKeys2(0) As DataColumn
        Dim FilaMissatge As DataRow
        Dim CadenaATraduir As String

        Try

            If CadenaConnexió = "" Then ConexióObrir()

            ColClaveCodi = New DataColumn("ClaveCodi", Type.GetType("System.String"))
            ColClaveNom = New DataColumn("ClaveNom", Type.GetType("System.String"))
            Me.TaulaClavesReten.Columns.Add(ColClaveCodi)
            Me.TaulaClavesReten.Columns.Add(ColClaveNom)

            Me.TaulaClavesReten.Constraints.Add("PrimaryKey", ColClaveCodi, True)

            ' Ids strictly between 9510 and 9511. The key is again the first character of MisCA,
            ' so those characters must all differ.
            CadenaATraduir = "Select MisId, MisCA From Missatges Where MisId > 9510 And MisId < 9511 Order by MisId"
            TaulaClavesReten = New OleDb.OleDbDataAdapter(CadenaATraduir, Me.Conexió)
            TaulaMissatges = New DataTable
            TaulaClavesReten.Fill(TaulaMissatges)

            ' Afegeix una fila buida no es const una situacio no definida
            Fila = Me.TaulaClavesReten.NewRow
            Fila.Item("ClaveCodi") = ""
            Fila.Item("ClaveNom") = ""
            Me.TaulaClavesReten.Rows.Add(Fila)

            If TaulaMissatges.Rows.Count > 0 Then


                For Each FilaMissatge In TaulaMissatges.Rows

                    Fila = Me.TaulaClavesReten.NewRow
                    Fila.Item("ClaveCodi") = Left(FilaMissatge.Item("MisCA").ToString, 1)
                    Fila.Item("ClaveNom") = FilaMissatge.Item("MisCA")
                    Me.TaulaClavesReten.Rows.Add(Fila)

                Next

                TaulaMissatges.Clear()
                TaulaMissatges.Dispose()
                TaulaClavesReten.Dispose()

            End If

        Catch ex As Exception
            MsgBox("LlegirClavesReten" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Sub LlegirProvíncies()

        Dim ColProvCodi As DataColumn
        Dim ColProvNom As DataColumn
        Dim Fila As DataRow
        ' The local adapter shadows the field table, which is why the field is always written as
        ' Me.TaulaProvíncies.
        Dim TaulaProvíncies As OleDb.OleDbDataAdapter
        Dim TaulaMissatges As DataTable
        Dim PrimaryKeys2(0) As DataColumn
        Dim FilaMissatge As DataRow
        Dim CadenaATraduir As String

        Try

            ' **** Verificació de la connexió

            If Me.CadenaConnexió = "" Then ConexióObrir()

            ColProvCodi = New DataColumn("ProvCodi", Type.GetType("System.String"))
            ColProvNom = New DataColumn("ProvNom", Type.GetType("System.String"))
            Me.TaulaProvíncies.Columns.Add(ColProvCodi)
            Me.TaulaProvíncies.Columns.Add(ColProvNom)

            Me.TaulaProvíncies.Constraints.Add("PrimaryKey", ColProvCodi, True)

            ' Each province is stored as 9500 plus its two-digit code divided by 100.
            CadenaATraduir = "Select MisId, MisCA From Missatges Where MisId > 9500 And MisId < 9501 Order by MisId"
            TaulaProvíncies = New OleDb.OleDbDataAdapter(CadenaATraduir, Me.Conexió)
            TaulaMissatges = New DataTable
            TaulaProvíncies.Fill(TaulaMissatges)

            ' Afegeix una fila buida no es const una província no definida
            Fila = Me.TaulaProvíncies.NewRow
            Fila.Item("ProvCodi") = ""
            Fila.Item("ProvNom") = ""
            Me.TaulaProvíncies.Rows.Add(Fila)

            If TaulaMissatges.Rows.Count > 0 Then

                ' **** Omplim la Taula

                For Each FilaMissatge In TaulaMissatges.Rows
                    Fila = Me.TaulaProvíncies.NewRow
                    ' The fractional part of MisId becomes a two-digit code. For example, 9500.08
                    ' − 9500 = 0.08, times 100 is 8 after rounding, giving "08". For 9500.46 the
                    ' string "046" is cut to "46". Rounding absorbs the floating-point error left
                    ' by the subtraction.
                    Fila.Item("ProvCodi") = Right("0" & Math.Round((FilaMissatge.Item("MisId") - 9500) * 100, 0), 2)
                    ' The display name repeats the same code in front of the Catalan text, for
                    ' example "08 · " followed by MisCA.
                    Fila.Item("ProvNom") = Right("0" & Math.Round((FilaMissatge.Item("MisId") - 9500) * 100, 0), 2) & " · " & FilaMissatge.Item("MisCA")
                    Me.TaulaProvíncies.Rows.Add(Fila)
                Next

                TaulaMissatges.Clear()
                TaulaMissatges.Dispose()
                TaulaProvíncies.Dispose()

            End If

        Catch ex As Exception
            MsgBox("LlegirProvíncies" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Returns "" when no account matches or when the query fails. Only the first matching row is
    ''' used.
    ''' </summary>
    Public Function PGCComDescripció(ByVal xPGC As String, ByVal xComCodi As String, ByVal xIdioma As String) As String

        ' Retorna la descripció del compte 'xComCodi' segons el PGC 'xPGC' en l'idioma 'xIdioma'

        Dim CadenaSelect As String
        Dim Adaptador As OleDb.OleDbDataAdapter
        Dim Taula As DataTable

        PGCComDescripció = ""

        Try

            If Me.CadenaConnexió = "" Then ConexióObrir()

            ' OLE DB binds the ? placeholders by position, so the parameters must be added in the
            ' order ComPGC, ComCodi. Their names are ignored.
            CadenaSelect = "Select ComDescripcióCA, ComDescripcióES From Comptes Where ComPGC = ? And ComCodi = ?"

            Adaptador = New OleDb.OleDbDataAdapter(CadenaSelect, Me.Conexió)
            ' A Nothing argument is sent as "" instead of a null parameter value.
            Adaptador.SelectCommand.Parameters.AddWithValue("@ComPGC", If(xPGC, ""))
            Adaptador.SelectCommand.Parameters.AddWithValue("@ComCodi", If(xComCodi, ""))
            Taula = New DataTable
            Adaptador.Fill(Taula)

            If Taula.Rows.Count > 0 Then
                If xIdioma = "CA" Or xIdioma = "AN" Then
                    ' CA and AN read the Catalan column and every other language reads the Spanish
                    ' one. Appending "" turns a DBNull column into an empty string before CStr.
                    PGCComDescripció = CStr(Taula.Rows.Item(0).Item("ComDescripcióCA") & "")
                Else
                    PGCComDescripció = CStr(Taula.Rows.Item(0).Item("ComDescripcióES") & "")
                End If
            End If

        Catch ex As Exception
            MsgBox("PGCComDescripció" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return PGCComDescripció

    End Function

    ''' <summary>
    ''' The result goes back through the function-name variable Tradueix, which starts as "". After
    ''' an exception it still holds whatever had been assigned up to that point.
    ''' </summary>
    Public Function Tradueix(ByVal xNum As Object, Optional ByVal xText As Object = "", Optional ByVal xRefrescaCatalà As Boolean = False) As String

        Dim SingleNumber As Single = 0.0
        Dim Resultat As String = ""
        Dim ResultatBilingüe As String = ""
        Dim Posició As Integer
        Dim Resultat1stError As String

        Tradueix = ""

        Try

            ' A non-numeric xNum is treated as literal text, not as a message number, and never
            ' touches the database.
            If Not IsNumeric(xNum) Then

                ' Separador bilingüe
                ResultatBilingüe = CStr(xNum)
                ' "{ES}" splits one string into a Catalan part and a Spanish part. With "Text
                ' A{ES}Text B", CA or AN gets "Text A" and any other language gets "Text B",
                ' because Posició + 4 skips the four-character marker.
                Posició = InStr(ResultatBilingüe, "{ES}")
                If Posició <> 0 Then
                    If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
                        Tradueix = Left(ResultatBilingüe, Posició - 1)
                    Else
                        Tradueix = Mid(ResultatBilingüe, Posició + 4)
                    End If
                Else
                    Tradueix = ResultatBilingüe
                End If

            Else

                ' Verificació de la connexió
                If Me.CadenaConnexió = "" Then ConexióObrir()

                ' Paràmetres
                SingleNumber = CSng(PuntToComa(CStr(xNum), True))

                ' When the language is CA and no refresh is asked for, the lookup is skipped and
                ' xText is returned as is. AN and every other language always go to the table.
                If pbIdiomaActual <> "CA" Or xRefrescaCatalà Then

                    ' A number of zero or less, or an empty language, skips the lookup and returns
                    ' "".
                    If SingleNumber > 0 And Len(pbIdiomaActual) > 0 Then

                        ' The number is converted to Single before Find, so the key is compared
                        ' with that rounded value and not with the original text or Double.
                        MissatgesRow = MissatgesTable.Rows.Find(SingleNumber)

                        If Not MissatgesRow Is Nothing Then

                            Select Case pbIdiomaActual
                                Case "CA" : Resultat = CStr(MissatgesRow.Item("MisCA") & "")
                                Case "AN" : Resultat = CStr(MissatgesRow.Item("MisAN") & "")
                                Case "ES" : Resultat = CStr(MissatgesRow.Item("MisES") & "")
                                Case "FR" : Resultat = CStr(MissatgesRow.Item("MisFR") & "")
                                Case "EN" : Resultat = CStr(MissatgesRow.Item("MisEN") & "")
                            End Select

                            ' Si no ha trobat una traducció per l'idioma demanat fa servir el text extern
                            If Resultat = "" Then
                                ' When the row exists but the column for this language is empty,
                                ' xText is the fallback. AN uses it unchanged and other languages
                                ' wrap it as "(text)". Text that already starts with "(" leaves
                                ' the result empty.
                                If Len(xText) > 0 Then
                                    If Left(CStr(xText), 1) <> "(" Then
                                        If pbIdiomaActual = "AN" Then
                                            Resultat = CStr(xText)
                                        Else
                                            Resultat = "(" & xText & ")"
                                        End If
                                    End If
                                End If
                            End If

                        Else

                            ' Si no troba una traduccio per l'idioma demanat afegeix el text extern com a comentari de l'idioma desconegut
                            If InStr(CStr(xText & ""), "¿" & xNum & "? ") = 0 Then
                                ' An unknown number is marked as "¿n? text". The check stops a
                                ' text that already carries the marker for this number from being
                                ' marked twice.
                                Resultat = "¿" & xNum & "? " & xText
                            End If

                        End If

                    End If

                    Tradueix = Resultat

                Else

                    ' Catala per defecte
                    Tradueix = CStr(xText)

                End If

            End If

            ' Afegeix els dos punts ":" si el text original els te
            If Len(xText) > 1 And Len(Tradueix) > 1 Then
                ' A trailing colon in xText is copied onto the result, in the same style. For
                ' example, xText "Name :" with result "Nom" gives "Nom :", and "Name:" gives
                ' "Nom:". Both strings must be longer than one character.
                If Right(CStr(xText), 1) = ":" And Right(Tradueix, 1) <> ":" Then
                    If Right(CStr(xText), 2) = " :" Then
                        Tradueix = Tradueix & " :"
                    Else
                        Tradueix = Tradueix & ":"
                    End If
                End If
            End If

        Catch ex As Exception
            ' The error text is in Catalan for CA or AN and in Spanish otherwise. The exception is
            ' not rethrown.
            If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
                Resultat1stError = "ERROR traduint el missatge " & xNum & " " & xText
                MsgBox(Resultat1stError, MsgBoxStyle.Exclamation)
            Else
                Resultat1stError = "ERROR traduciendo el mensaje " & xNum & " " & xText
                MsgBox(Resultat1stError, MsgBoxStyle.Exclamation)
            End If
        End Try

    End Function

End Class
