Imports System.Data.OleDb

Public Class frmCCTraspassarCarteraExercici
    Dim LaNova As New clsGwComptabilitat                    ' La nova comptabilitat


    ' Conexió  amb la nova comptabilitat 
    Dim mConnNova As New OleDbConnection

    Dim mPrimeraActivació As Boolean = True     ' Per a detectar la primera activació del formulari

    Private Sub btnExplorar_Click(sender As Object, e As EventArgs) Handles btnExplorar.Click
        Dim LaBase As String = ""
        Dim LaPregunta As String = ""
        Dim LaResposta As Boolean = False

        Try
            LaBase = LaNova.Explorar(LaActual.Camí)
            ' Si no hi ha base no caldrà fer res
            If LaBase = "" Then
                Exit Try
            End If

            ' La base de destinació no pot ser la mateixa que la actual
            If UCase(LaBase) = UCase(LaActual.Camí) Then
                LaPregunta = Trad("La comptabilitat de destinació no pot ser la mateixa que la actual{ES}La contabilidad de destino, no puede ser la misma que la actual")
                MsgBox(LaPregunta, MsgBoxStyle.Exclamation)
                Exit Try
            End If

            ' Nous valors per a la nova comptabilitat : els comparteixen totes dues
            With LaNova
                ' When loading fails this returns with no message of its own.
                If .Carregar(LaBase, False, False, True) Then
                    LaResposta = True
                    ' Comprovar si tenen  utilitzar la Cartera de clients 
                    If Not .OpcióCarCli Then
                        LaResposta = False
                        LaPregunta = Trad("La comptabilitat de destinació no té activada l'opció de cartera.{ES}La contabilidad de destino no tiene activada la opción de cartera.")
                        MsgBox(LaPregunta, MsgBoxStyle.Exclamation)
                    End If
                    ' Comprovar que es pugui traspassar
                    If .CarCliSituació <> "P" Then
                        LaResposta = False
                        LaPregunta = Trad("La comptabilitat de destinació no té pendent cap traspàs de cartera.{ES}La contabilidad de destino no tiene pendiente ningún traspaso de cartera.")
                        MsgBox(LaPregunta, MsgBoxStyle.Exclamation)
                    End If
                    If LaResposta = True Then
                        txtNovaCamí.Text = LaBase
                        txtNovaCamí.Refresh()
                        LaPregunta = Trad("Traspàs de la cartera actual a la comptabilitat:{ES}Traspaso de la cartera actual a la contabilidad:")
                        LaPregunta = LaPregunta & fCR(2) & .Nom & fCR(2) & Trad("Voleu iniciar el traspàs ?{ES}Desea iniciar el traspaso ?")
                        ' No is the default button, so pressing Enter does not start the transfer.
                        LaResposta = (MsgBox(LaPregunta, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes)
                    End If

                    If LaResposta = True Then
                        zTraspàs()
                    Else
                        ' Buidar la comptabilitat carregada
                        LaBase = ""
                        txtNovaCamí.Text = ""
                        ' The loaded destination is emptied so a later search starts from nothing.
                        .Buidar()
                    End If

                Else
                    Exit Sub
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & "_btnExplorar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmCCTraspassarCarteraExercici_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If

    End Sub


    Private Sub frmCCTraspassarCarteraExercici_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Desa la mida i posició del formulari
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub


    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            mPrimeraActivació = True

            ' Obtenir la seva posició
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmlogo.Width)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmlogo.Height)

            ' Idioma
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then
                    Me.Text = Trad(Me.Tag, Me.Text)
                End If

                ' Each control's Tag holds the Catalan text, then "{ES}" and the Spanish text.
                ' Untagged controls keep their designer text.
                For Each ctl In Me.Controls
                    If ctl.tag <> "" Then
                        ctl.text = Trad(ctl.tag, ctl.text)
                    End If
                Next
            End If

            txtActualCamí.Text = LaActual.Camí

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Tables are copied in this fixed order, each header table before its detail table. An
    ''' exception from any table skips the remaining tables and the state keys below, while rows
    ''' already copied stay in the destination.
    ''' </summary>
    Private Sub zTraspàs()
        Try
            ' ----- Declaracions
            Dim iTotal As Integer = 0               ' Número de registres d'una taula a trapassar


            lblNom.Text = LaNova.Nom
            lblNom.Visible = True
            lblExercici.Text = Trad(19, "Exercici") & ": " & LaNova.AnyInici
            ' A year that does not start in January spans two calendar years. For example,
            ' AnyInici 2023 with MesInici 7 shows "2023 - 2024".
            If LaNova.MesInici <> 1 Then
                lblExercici.Text &= " - " & (LaNova.AnyInici + 1)
            End If
            lblExercici.Visible = True

            ' Hidden so a second transfer cannot be started from this form.
            btnExplorar.Visible = False

            lblTaula.Visible = True


            ' Taula ccAgents
            zTraspassarTaula("ccAgents", Trad("Agents{ES}Agentes"))

            ' Taula ccBancs
            zTraspassarTaula("ccBancs", Trad("Bancs{ES}Bancos"))

            ' Taula ccFactures
            zTraspassarTaula("ccFactures", Trad("Factures{ES}Facturas"))

            ' Taula ccCartera
            zTraspassarTaula("ccCartera", Trad("Efectes de cartera{ES}Efectos de cartera"))

            ' Taula ccCarteraConceptes
            zTraspassarTaula("ccCarteraConceptes", Trad("Efectes de C. (Conceptes){ES}Efectos de C. (Conceptos)"))

            ' Taula ccXecs
            zTraspassarTaula("ccXecs", Trad("Xecs{ES}Cheques"))

            ' Taula ccCobrCap
            iTotal = zTraspassarTaula("ccCobrCap", Trad("Cobraments (Capçal.){ES}Cobros (Cabec.)"))
            ' Normalization only runs when the header copy inserted rows; a zero count skips the
            ' UPDATE.
            If iTotal > 0 Then
                ' Desmarcar el camp CobrCapAscIdCap de tots els registres {CTD322.002}
                zDesmarcarAscIdCap("ccCobrCap", "CobrCapAscIdCap")
            End If

            ' Taula ccCobrDet
            zTraspassarTaula("ccCobrDet", Trad("Cobraments (Detall){ES}Cobros (Detalle.)"))

            ' Taula ccDescCap
            iTotal = zTraspassarTaula("ccDescCap", Trad("Remeses al Dte. (Capçal.){ES}Remesas al Dto. (Cabec.)"))
            If iTotal > 0 Then
                ' Desmarcar el camp DescCapAscIdCap de tots els registres {CTD322.002}
                zDesmarcarAscIdCap("ccDescCap", "DescCapAscIdCap")
            End If

            ' Taula ccDescDet
            zTraspassarTaula("ccDescDet", Trad("Remeses al Dte. (Detall){ES}Remesas al Dto. (Detalle.)"))

            ' Taula ccIngrCap
            iTotal = zTraspassarTaula("ccIngrCap", Trad("Ingressos (Capçal.){ES}Ingresos (Cabec.)"))
            If iTotal > 0 Then
                ' Desmarcar el camp IngrCapAscIdCap de tots els registres {CTD322.002}
                zDesmarcarAscIdCap("ccIngrCap", "IngrCapAscIdCap")
            End If

            ' Taula ccIngrDet
            zTraspassarTaula("ccIngrDet", Trad("Ingressos (Detall){ES}Ingresos (Detalle.)"))

            ' Taula ccRemCap
            iTotal = zTraspassarTaula("ccRemCap", Trad("Remeses al Cobr. (Capçal.){ES}Remesas al Cobro (Cabec.)"))
            If iTotal > 0 Then
                ' Desmarcar el camp RemCapAscIdCap de tots els registres {CTD322.002}
                zDesmarcarAscIdCap("ccRemCap", "RemCapAscIdCap")
            End If

            ' Taula ccRemDet
            zTraspassarTaula("ccRemDet", Trad("Remeses al Cobr. (Detall){ES}Remesas al Cobro (Detalle.)"))


            ' Taula ccGesCobCap
            iTotal = zTraspassarTaula("ccGesCobCap", Trad("Rememes Gest.Cobr. (Capçal.){ES}Rememas Gest.Cobro (Cabec.)"))

            ' Taula ccGesCobDet
            zTraspassarTaula("ccGesCobDet", Trad("Rememes Gest.Cobr. (Detall){ES}Rememas GesCobro (Detalle.)"))

            ' Efectuar el traspàs anterior de la cartera de clients {CTD359.005}
            LaNova.DesarClau("DadCarCliSituació", "")
            ' The state keys change only after every table has been copied. The destination loses
            ' its "P", so loading it again is refused by the check in btnExplorar. The current one
            ' is stored as "T" and kept in memory too.
            LaActual.DesarClau("DadCarCliSituació", "T")
            LaActual.CarCliSituació = "T"

            MsgBox(Trad(201, "Procés finalitzat"))

            Me.Close()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Public Function zTraspassarTaula(xTaula As String, xDescripció As String) As Integer
        '---------------------------------------------------------------------------------------
        ' Traspassa els registres d'una taula a la nova comptabilitat
        '---------------------------------------------------------------------------------------
        ' 22-07-2013 Carrego el nombre de registres traspassats a: iTotal
        '---------------------------------------------------------------------------------------
        Dim iTotal As Integer = 0               ' Número de registres d'una taula a trapassar

        Dim CadenaConexió As String             ' La cadena de conexió es composa de diferents parametres


        ' Descriptions are padded to 30 and counts to 6 so the columns line up in the fixed-width
        ' Courier New label.
        lblTaula.Text &= fCR(1) & xDescripció.PadRight(30)

        ' Agafo la cadena de conexió de l'estructura LaNova
        CadenaConexió = LaNova.Camí & ";PWD=" & aSqlString(LaNova.PasswordMDB)

        ' Utilitzo el mètode ExportarDatosAccess per a passar les dades
        iTotal = ExportarDatosAccess(xTaula, CadenaConexió, xTaula, False)

        lblTaula.Text &= Format(iTotal, "0").PadLeft(6)

        Return iTotal

    End Function

    ''' <summary>
    ''' Rewrites the field in every row of the table, since the UPDATE has no WHERE. A zero or Null
    ''' becomes 0 and any other value becomes -1. It opens its own connection to the new database. Errors are
    ''' only shown, and 0 is returned, so the transfer carries on.
    ''' </summary>
    Public Function zDesmarcarAscIdCap(xTaula, xCamp) As Integer
        '---------------------------------------------------------------------------------------
        ' Desmarca el camp AscIdCap de tots els registres del capçal  {CTD322.002}
        '---------------------------------------------------------------------------------------
        ' 22-07-2103 Retorno el nombre de registres
        ' 02-04-2012 Afegir command amb els canvis 
        '---------------------------------------------------------------------------------------
        Dim iTotal As Integer = 0

        Try
            Dim SqlStr As String                ' Sentència SQL
            Dim db As OleDbConnection           ' Connexió amb la nova comptabilitat
            Dim Sql As OleDbCommand             ' Per a executar la sentència sql

            ' Sentència sobre la taula i el camp indicats
            SqlStr = "UPDATE [" & xTaula & "] Set [" & xCamp & "] = IIF([" & xCamp & "]=0 Or [" & xCamp & "] Is Null, 0, -1)"
            db = New OleDbConnection(LaNova.CadenaConnexió)
            Try
                db.Open()

                Sql = New OleDbCommand(SqlStr, db)

                ' Retorno el nombre de registres
                iTotal = Sql.ExecuteNonQuery
            Finally
                db.Close() : db.Dispose()
            End Try
        Catch ex As Exception
            ' Advertiment per pantalla del error ocasionat
            MsgBox(Me.Name & "zDesmarcarAscIdCap   " & xTaula & " / " & xCamp & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)

        End Try

        Return iTotal

    End Function


    ''' <summary>
    ''' Copies every row of one table from the current database into the same-named table of the
    ''' destination file, through an IN clause, so only the current database's connection is opened.
    ''' With crearTabla False the destination table must already exist and rows are appended. With
    ''' True, SELECT INTO creates it. Returns the rows affected by the copy.
    ''' </summary>
    Public Function ExportarDatosAccess(nombreTablaOrigen As String, _
                                        rutaBaseDestino As String, _
                                        nombreTablaDestino As String, _
                                        crearTabla As Boolean) As Integer

        If String.IsNullOrEmpty(rutaBaseDestino) Then _
            Throw New ArgumentException("No se ha especifidado la ruta de la " + _
                                        "base de datos de destino.")
        Using cmd As New OleDb.OleDbCommand

            ' Si es la taula de bancs
            If nombreTablaOrigen = "ccBancs" Then
                ' Only the bank table is emptied in the destination first, so it is replaced.
                ' Every other table is appended to whatever rows it already holds.
                cmd.CommandText = String.Format("delete * FROM [{0}] IN ''[MS Access;DATABASE={1}]", nombreTablaDestino, rutaBaseDestino)
                ExecuteAction(cmd)
            End If

            If crearTabla Then
                cmd.CommandText =
                    String.Format("SELECT * INTO [{0}] IN ''[MS Access;DATABASE={1}] FROM [{2}]",
                    nombreTablaDestino, rutaBaseDestino, nombreTablaOrigen)
            Else
                cmd.CommandText =
                    String.Format("INSERT INTO [{0}] IN ''[MS Access;DATABASE={1}] SELECT * FROM [{2}]",
                    nombreTablaDestino, rutaBaseDestino, nombreTablaOrigen)
            End If
            Return ExecuteAction(cmd)

        End Using
    End Function

    ''' <summary>
    ''' Runs the command on a fresh connection to the current database, which is closed when the
    ''' Using ends. The destination is reached only through the command's IN clause.
    ''' </summary>
    Friend Function ExecuteAction(cmd As System.Data.OleDb.OleDbCommand) As Integer

        If cmd Is Nothing Then Throw New ArgumentNullException("cmd")
        'El CommandText hace referencia al comando SQL a ejecutar.

        Using conn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            cmd.Connection = conn
            conn.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

End Class
