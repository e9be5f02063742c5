' Loads, creates, updates and deletes the fiscal record of one NIF, which is stored as one row in
' DadesFiscals plus key/value rows in DadesAuxNif with DAN_Ordre = 0. The public fields hold the
' record in memory: Carregar fills them, while Crear, Desar and Eliminar write them back. Desar
' first reads the stored auxiliary rows, then hands each old/new pair to zDesarDadesAuxNif, which
' inserts, updates, deletes or skips that key. Each database method can take an already open
' connection; when none is given it opens its own and closes it at the end. Errors are shown in
' message boxes and not rethrown.
Imports System.Data.OleDb

Public Class clsGwDadesFiscals
    ''' <summary>
    ''' The DadFis fields map one to one onto the columns of the DadesFiscals row with the same
    ''' names.
    ''' </summary>
    Public DadFisNif As String
    Public DadFisTipusId As String
    Public DadFisNom As String
    Public DadFisCarrer As String
    Public DadFisPoblació As String
    Public DadFisCodiPostal As String
    Public DadFisPaís As String
    Public DadFisObservacions As String
    Public DadFisClave As String
    'DadesAuxNif
    Public DAN_bic As String
    ''' <summary>
    ''' The DAN_ fields are filled from DadesAuxNif rows whose DAN_Clau matches the name after the
    ''' prefix, compared without case.
    ''' </summary>
    Public DAN_contact As String
    Public DAN_email As String
    Public DAN_iban As String
    Public DAN_telef As String
    Public DAN_IvRArrSit As String
    Public DAN_IvRArrRefCad As String
    ''' <summary>
    ''' Boolean DAN_ flags are stored as "X" when set. A missing row, or an empty value, reads back
    ''' as False.
    ''' </summary>
    Public DAN_IvRNoSubjecta As Boolean
    Public DAN_IvRExempta As Boolean
    Public DAN_IvRCausaExempció As String
    Public DAN_IvRNoExemptaTipus As String
    Public DAN_IvRTipusFactura As String
    Public DAN_IvRClauRègimEspecial As String
    Public DAN_IvRTipusOperació As String
    Public DAN_IvRDescripcióOperació As String
    Public DAN_IvRFacturaEmesaPerTercers As Boolean
    Public DAN_IvRFactDispAdic3a6aGas As Boolean
    Public DAN_IvRFactSenseIdDestinArt6_1_d As Boolean
    Public DAN_IvRFactSimplArt7_2i7_3 As Boolean
    Public DAN_IvSInversióSubjectePassiu As Boolean
    Public DAN_IvSTipusFactura As String
    Public DAN_IvSDescripcióOperació As String
    Public DAN_IvSClauRègimEspecial As String
    Public DAN_IvSFactSimplArt7_2i7_3 As Boolean

    ''' <summary>
    ''' Resets every field to "" or False, so no values from an earlier NIF survive a new load.
    ''' </summary>
    Public Sub Buidar()
        DadFisNif = ""
        DadFisTipusId = ""
        DadFisNom = ""
        DadFisCarrer = ""
        DadFisPoblació = ""
        DadFisCodiPostal = ""
        DadFisPaís = ""
        DadFisObservacions = ""
        DadFisClave = ""
        DAN_bic = ""
        DAN_contact = ""
        DAN_email = ""
        DAN_iban = ""
        DAN_telef = ""
        DAN_IvRArrSit = ""
        DAN_IvRArrRefCad = ""
        DAN_IvRNoSubjecta = False
        DAN_IvRExempta = False
        DAN_IvRCausaExempció = ""
        DAN_IvRNoExemptaTipus = ""
        DAN_IvRTipusFactura = ""
        DAN_IvRClauRègimEspecial = ""
        DAN_IvRTipusOperació = ""
        DAN_IvRDescripcióOperació = ""
        DAN_IvRFacturaEmesaPerTercers = False
        DAN_IvRFactDispAdic3a6aGas = False
        DAN_IvRFactSenseIdDestinArt6_1_d = False
        DAN_IvRFactSimplArt7_2i7_3 = False
        DAN_IvSInversióSubjectePassiu = False
        DAN_IvSTipusFactura = ""
        DAN_IvSDescripcióOperació = ""
        DAN_IvSClauRègimEspecial = ""
        DAN_IvSFactSimplArt7_2i7_3 = False
    End Sub

    ''' <summary>
    ''' Fills the fields for NIF xId from DadesFiscals, then from the DAN_Ordre = 0 rows of
    ''' DadesAuxNif. A NIF with no data leaves every field empty, and Crear relies on this to check
    ''' whether a NIF exists.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, ByVal xId As String, Optional xConn As OleDbConnection = Nothing)
        ' Clearing first means a missing row leaves DadFisNif as "" and not the previous value.
        Buidar()
        Dim dRow As DataRow
        Dim Sql, VAlor As String
        Dim ADesarDA As OleDbDataAdapter
        Dim dTableDA As DataTable
        Dim Conn As OleDbConnection
        Dim Quina As String = ""
        Try
            Quina = "DadesFiscals"
            ' A missing connection is replaced by a read-only one owned by this call. A connection
            ' passed in is used as is and left open for the caller.
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If
            Sql = "SELECT * FROM DadesFiscals WHERE DadFisNif = ?"
            ADesarDA = New OleDbDataAdapter(Sql, Conn)
            ' Concatenating "" turns a Nothing xId into an empty string before it is bound to the
            ' ? placeholder.
            ADesarDA.SelectCommand.Parameters.AddWithValue("@DadFisNif", xId & "")
            dTableDA = New DataTable
            ADesarDA.Fill(dTableDA)
            ' Only the first matching row is read. If nothing matches, the fields keep the empty
            ' values set by Buidar.
            If dTableDA.Rows.Count > 0 Then
                dRow = dTableDA.Rows(0)
                With dRow
                    ' Appending "" makes a DBNull column read as an empty string.
                    DadFisCarrer = .Item("DadFisCarrer") & ""
                    DadFisClave = .Item("DadFisClave") & ""
                    DadFisCodiPostal = .Item("DadFisCodiPostal") & ""
                    DadFisNif = .Item("DadFisNif") & ""
                    DadFisNom = .Item("DadFisNom") & ""
                    DadFisObservacions = .Item("DadFisObservacions") & ""
                    DadFisPaís = .Item("DadFisPaís") & ""
                    DadFisPoblació = .Item("DadFisPoblació") & ""
                    DadFisTipusId = .Item("DadFisTipusId") & ""
                End With
            End If
            dTableDA.Dispose()
            ADesarDA.Dispose()
            Quina = "DadesAuxNif"
            ' Auxiliary data is a list of key/value rows, and only the rows with DAN_Ordre = 0 are
            ' loaded here.
            Sql = "SELECT * FROM DadesAuxNif WHERE DAN_Nif = ? And DAN_Ordre = 0"
            ADesarDA = New OleDbDataAdapter(Sql, Conn)
            ADesarDA.SelectCommand.Parameters.AddWithValue("@DAN_Nif", xId & "")
            dTableDA = New DataTable
            ADesarDA.Fill(dTableDA)
            For Each dRow In dTableDA.Rows
                VAlor = Trim(dRow.Item("DAN_Valor") & "")
                ' Keys are trimmed and lowercased on both sides, so "IBAN " matches "iban".
                ' Unknown keys are ignored. If a key appears twice, the later row wins.
                Select Case Trim(LCase(dRow.Item("DAN_Clau") & ""))
                    Case "bic" : DAN_bic = VAlor
                    Case "contact" : DAN_contact = VAlor
                    Case "email" : DAN_email = VAlor
                    Case "iban" : DAN_iban = VAlor
                    Case "telef" : DAN_telef = VAlor
                    ' Code values are cut to a fixed width on load: 1 character here, 25 for the
                    ' next one, and 2 for the two-letter codes below.
                    Case LCase("IvRArrSit") : DAN_IvRArrSit = Left(VAlor, 1)
                    Case LCase("IvRArrRefCad") : DAN_IvRArrRefCad = Left(VAlor, 25)
                    ' A flag is True for any non-empty value, not only "X".
                    Case LCase("IvRNoSubjecta") : DAN_IvRNoSubjecta = VAlor <> ""
                    Case LCase("IvRExempta") : DAN_IvRExempta = VAlor <> ""
                    Case LCase("IvRCausaExempció") : DAN_IvRCausaExempció = Left(VAlor, 2)
                    Case LCase("IvRNoExemptaTipus") : DAN_IvRNoExemptaTipus = Left(VAlor, 2)
                    Case LCase("IvRTipusFactura") : DAN_IvRTipusFactura = Left(VAlor, 2)
                    Case LCase("IvRClauRègimEspecial") : DAN_IvRClauRègimEspecial = Left(VAlor, 2)
                    Case LCase("IvRTipusOperació") : DAN_IvRTipusOperació = Left(VAlor, 2)
                    Case LCase("IvRDescripcióOperació") : DAN_IvRDescripcióOperació = VAlor
                    Case LCase("IvRFacturaEmesaPerTercers") : DAN_IvRFacturaEmesaPerTercers = VAlor <> ""
                    Case LCase("IvRFactDispAdic3a6aGas") : DAN_IvRFactDispAdic3a6aGas = VAlor <> ""
                    Case LCase("IvRFactSenseIdDestinArt6_1_d") : DAN_IvRFactSenseIdDestinArt6_1_d = VAlor <> ""
                    Case LCase("IvRFactSimplArt7_2i7_3") : DAN_IvRFactSimplArt7_2i7_3 = VAlor <> ""
                    Case LCase("IvSInversióSubjectePassiu") : DAN_IvSInversióSubjectePassiu = VAlor <> ""
                    Case LCase("IvSTipusFactura") : DAN_IvSTipusFactura = Left(VAlor, 2)
                    Case LCase("IvSDescripcióOperació") : DAN_IvSDescripcióOperació = VAlor
                    Case LCase("IvSClauRègimEspecial") : DAN_IvSClauRègimEspecial = Left(VAlor, 2)
                    Case LCase("IvSFactSimplArt7_2i7_3") : DAN_IvSFactSimplArt7_2i7_3 = VAlor <> ""
                End Select
            Next
            dTableDA.Dispose()
            ADesarDA.Dispose()
            ' The connection is closed only when this method opened it.
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            ' Quina names the table being read when the failure happened, so the message tells
            ' whether the main or the auxiliary query failed.
            MessageBox.Show("ERROR  clsGwDadesFiscals.Carregar" & fCR(1) & Quina & " del NIF " & xId & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmEntraCodi so the user can type a new NIF, then returns it in upper case without
    ''' spaces or hyphens. It does not check that the NIF exists or has a valid form.
    ''' </summary>
    Public Function EntraNifNou() As String
        Dim Ret As String
        Dim m_frmEnCod As New frmEntraCodi
        Ret = ""
        ' pbTriat is cleared before the dialog, so a value left from an earlier call is not
        ' returned unless the dialog sets it again.
        pbTriat = ""
        With m_frmEnCod
            .txtCodi.Text = ""
            .txtCodi.MaxLength = 15
            ' Widens the box to fit 15 characters and centres it on the form. For example, a width
            ' of 100 becomes 150, and on a form 400 wide it is placed at (400 - 150) / 2 = 125.
            .txtCodi.Width = (.txtCodi.Width / 10) * 15
            .txtCodi.Left = (m_frmEnCod.Width - .txtCodi.Width) / 2
            .lblAvís.Text = Trad("Entreu un nou NIF{ES}Entre un nuevo NIF", , True)
        End With
        m_frmEnCod.ShowDialog()
        ' Example: "b12-345 678" becomes "B12-345 678", then "B12-345678", then "B12345678".
        Ret = Replace(UCase(pbTriat), " ", "")
        Ret = Replace(Ret, "-", "")
        Return Ret
    End Function

    ''' <summary>
    ''' Inserts the DadesFiscals row for the current fields and returns True only if exactly one row
    ''' was inserted. DadesAuxNif is not touched, so the DAN_ fields are written only when Desar
    ''' runs later.
    ''' </summary>
    Public Function Crear(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean
        Crear = False
        Try
            Dim Sql, missatge As String
            Dim Conn As OleDbConnection
            Dim longNif As Byte
            If IsNothing(xConn) Then
                ' Uses the writable connection string, unlike the read-only one Carregar opens for
                ' itself.
                Conn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If
            ' Both NIF and name are required. Every refusal jumps to FinalCrear, so the connection
            ' is still released and the result stays False.
            If DadFisNif = "" Or DadFisNom = "" Then
                missatge = "Entreu al menys un Nif i un Nom per a la nova fitxa."
                MsgBox(missatge, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical)
                GoTo FinalCrear
            End If
            ' longNif is a Byte, so a NIF longer than 255 characters throws on this assignment and
            ' ends in the Catch block, not in the length message.
            longNif = Len(DadFisNif)
            If longNif > 20 Then
                missatge = "La longitud del nou NIF '" & DadFisNif & "' no pot excedir de 20 caracters."
                MsgBox(missatge, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical)
                GoTo FinalCrear
            End If
            ' A separate instance does the existence check on the same connection, so the current
            ' fields are not cleared. A non-empty NIF after loading means the record already
            ' exists.
            Dim c_DadesFiscals As New clsGwDadesFiscals
            c_DadesFiscals.Carregar(xClsComptabilitat, DadFisNif, Conn)
            If c_DadesFiscals.DadFisNif <> "" Then
                missatge = "Aquest NIF ja existeix." & fCR(1) & c_DadesFiscals.DadFisNif & " " & c_DadesFiscals.DadFisNom
                MsgBox(missatge, MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical)
                GoTo FinalCrear
            End If
            ' Each value is cut to its column width before insert, for example 120 characters for
            ' the name and 2 for the country.
            DadFisNom = Left(DadFisNom, 120)
            DadFisNif = Left(DadFisNif, 20)
            DadFisTipusId = Left(DadFisTipusId, 2)
            DadFisCarrer = Left(DadFisCarrer, 50)
            DadFisPoblació = Left(DadFisPoblació, 50)
            DadFisCodiPostal = Left(DadFisCodiPostal, 10)
            DadFisPaís = Left(DadFisPaís, 2)
            DadFisObservacions = Left(DadFisObservacions, 200)
            DadFisClave = Left(DadFisClave, 1)
            DadFisTipusId = Left(DadFisTipusId, 2)
            ' Values are built into the SQL text through aSqlString, not bound as parameters.
            Sql = "INSERT INTO DadesFiscals (DadFisNif, DadFisTipusId, DadFisNom, DadFisCarrer, DadFisPoblació, DadFisCodiPostal, DadFisPaís, DadFisObservacions, DadFisClave) " & "VALUES (" &
                  aSqlString(DadFisNif, False) & ", " & aSqlString(DadFisTipusId, False) & ", " & aSqlString(DadFisNom, False) & ", " & aSqlString(DadFisCarrer, False) & ", " & aSqlString(DadFisPoblació, False) & ", " & aSqlString(DadFisCodiPostal, False) & ", " & aSqlString(DadFisPaís, False) & ", " & aSqlString(DadFisObservacions, False) & ", " & aSqlString(DadFisClave, False) & ")"
            Dim MyCommandDO As New OleDbCommand(Sql, Conn)
            Dim nRegistres As Long = MyCommandDO.ExecuteNonQuery()
            ' Any affected-row count other than 1 is reported, and the method returns False.
            If nRegistres = 1 Then
                Crear = True
            Else
                MsgBox("ATENCIÓ! " & fCR(1) & Trad("No s'ha pogut crear la fitxa de Dades Fiscals{ES}No se ha podido crear la ficha de Datos Fiscales") & fCR(1) & DadFisNif & fCR(1) & DadFisNom & fCR(1) & DadFisPoblació, vbExclamation)
            End If
' All paths, including the validation exits, pass through here so that a connection this method
' opened is closed.
FinalCrear:
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR  clsGwDadesFiscals.Crear" & fCR(1) & "del NIF " & DadFisNif & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the DadesFiscals row for xNIF and all of its DadesAuxNif rows. Returns True whenever
    ''' xNIF is not empty and no exception occurs.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, ByVal xNIF As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Eliminar = False
        Try
            Dim Conn As OleDbConnection
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If
            ' An empty NIF deletes nothing and returns False.
            If xNIF <> "" Then
                Dim xCommand As New OleDbCommand("Delete From DadesFiscals Where DadFisNif = " & aSqlString(xNIF, False), Conn)
                Dim nRegistres As Long = xCommand.ExecuteNonQuery()
                ' This delete has no DAN_Ordre filter, so it removes auxiliary rows of every
                ' order, not only the order-0 rows that this class loads.
                xCommand = New OleDbCommand("Delete From DadesAuxNif Where DAN_Nif = " & aSqlString(xNIF, False), Conn)
                nRegistres = xCommand.ExecuteNonQuery()
                ' The affected-row counts are not checked, so deleting a NIF that does not exist
                ' still returns True.
                Eliminar = True
            End If
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ERROR clsGwDadFiscals.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Updates the DadesFiscals row, then syncs each of the 24 auxiliary keys with DadesAuxNif.
    ''' Returns True when the main update affected exactly one row. The auxiliary writes do not
    ''' change the result.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean
        Desar = False
        Try
            Dim Conn As OleDbConnection
            If IsNothing(xConn) Then
                Conn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If
            Dim xCommand As OleDbCommand
            Dim nRegistres As Long
            Dim Sql As String
            ' The WHERE clause uses the NIF itself, so this cannot rename a NIF. The SET of
            ' DadFisNif writes back the same key.
            Sql = "UPDATE DadesFiscals Set " &
            "DadFisNif = " & aSqlString(Left(DadFisNif & "", 20), False) &
            ", DadFisTipusId = " & aSqlString(Left(DadFisTipusId & "", 2), False) &
            ", DadFisNom = " & aSqlString(Left(DadFisNom & "", 120), False) &
            ", DadFisCarrer = " & aSqlString(Left(DadFisCarrer & "", 50), False) &
            ", DadFisPoblació = " & aSqlString(Left(DadFisPoblació & "", 50), False) &
            ", DadFisCodiPostal = " & aSqlString(Left(DadFisCodiPostal & "", 10), False) &
            ", DadFisPaís = " & aSqlString(Left(DadFisPaís & "", 3), False) &
            ", DadFisClave = " & aSqlString(Left(DadFisClave & "", 1), False) &
            ", DadFisObservacions = " & aSqlString(Left(DadFisObservacions & "", 200), False) &
            " WHERE DadFisNif = " & aSqlString(Left(DadFisNif & "", 20), False)
            xCommand = New OleDbCommand(Sql, Conn)
            nRegistres = xCommand.ExecuteNonQuery()
            ' If the main row is missing, the user is warned, but the auxiliary sync below still
            ' runs.
            If nRegistres = 1 Then
                Desar = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) & Trad("No s'ha pogut desar la fitxa de dades fiscals del nif{ES}No se ha podido guardar la ficha de Datos Fiscales") & fCR(1) & DadFisNif & fCR(1) & DadFisNom, vbExclamation)
            End If
            Dim ADesarDA As OleDbDataAdapter
            Dim dTableDA As DataTable
            ' The stored auxiliary values are read first, so each key can be compared with its new
            ' value and only the changed ones are written.
            Sql = "SELECT * FROM DadesAuxNif WHERE DAN_Nif = ? And DAN_Ordre = 0"
            ADesarDA = New OleDbDataAdapter(Sql, Conn)
            ADesarDA.SelectCommand.Parameters.AddWithValue("@DAN_Nif", DadFisNif & "")
            dTableDA = New DataTable
            ADesarDA.Fill(dTableDA)
            Dim VelBIC, VelContact, VelEmail, VelIBan, VelTelef, VelIvRArrSit, VelIvRArrRefCad, VelIvRNoSubjecta, VelIvRExempta,
                VelIvRCausaExempció, VelIvRNoExemptaTipus, VelIvRTipusFactura, VelIvRClauRègimEspecial, VelIvRTipusOperació, VelIvRDescripcióOperació,
                VelIvRFacturaEmesaPerTercers, VelIvRFactDispAdic3a6aGas, VelIvRFactSenseIdDestinArt6_1_d, VelIvRFactSimplArt7_2i7_3,
                VelIvSInversióSubjectePassiu, VelIvSTipusFactura, VelIvSDescripcióOperació, VelIvSClauRègimEspecial, VelIvSFactSimplArt7_2i7_3 As String
            Dim VelValor As String
            ' "###" marks a key that has no stored row, which tells zDesarDadesAuxNif to insert
            ' instead of update.
            VelBIC = "###"
            VelContact = "###"
            VelEmail = "###"
            VelIBan = "###"
            VelTelef = "###"
            VelIvRArrSit = "###"
            VelIvRArrRefCad = "###"
            VelIvRNoSubjecta = "###"
            VelIvRExempta = "###"
            VelIvRCausaExempció = "###"
            VelIvRNoExemptaTipus = "###"
            VelIvRTipusFactura = "###"
            VelIvRClauRègimEspecial = "###"
            VelIvRTipusOperació = "###"
            VelIvRDescripcióOperació = "###"
            VelIvRFacturaEmesaPerTercers = "###"
            VelIvRFactDispAdic3a6aGas = "###"
            VelIvRFactSenseIdDestinArt6_1_d = "###"
            VelIvRFactSimplArt7_2i7_3 = "###"
            VelIvSInversióSubjectePassiu = "###"
            VelIvSTipusFactura = "###"
            VelIvSDescripcióOperació = "###"
            VelIvSClauRègimEspecial = "###"
            VelIvSFactSimplArt7_2i7_3 = "###"
            For Each dRow In dTableDA.Rows
                ' Old values are trimmed and cut to 255 characters, the same form in which
                ' zDesarDadesAuxNif writes new values.
                VelValor = Left(Trim(dRow.Item("DAN_Valor") & ""), 255)
                Select Case Trim(LCase(dRow.Item("DAN_Clau") & ""))
                    Case "bic" : VelBIC = VelValor
                    Case "contact" : VelContact = VelValor
                    Case "email" : VelEmail = VelValor
                    Case "iban" : VelIBan = VelValor
                    Case "telef" : VelTelef = VelValor
                    Case LCase("IvRArrSit") : VelIvRArrSit = VelValor
                    Case LCase("IvRArrRefCad") : VelIvRArrRefCad = VelValor
                    Case LCase("IvRNoSubjecta") : VelIvRNoSubjecta = VelValor
                    Case LCase("IvRExempta") : VelIvRExempta = VelValor
                    Case LCase("IvRCausaExempció") : VelIvRCausaExempció = VelValor
                    Case LCase("IvRNoExemptaTipus") : VelIvRNoExemptaTipus = VelValor
                    Case LCase("IvRTipusFactura") : VelIvRTipusFactura = VelValor
                    Case LCase("IvRClauRègimEspecial") : VelIvRClauRègimEspecial = VelValor
                    Case LCase("IvRTipusOperació") : VelIvRTipusOperació = VelValor
                    Case LCase("IvRDescripcióOperació") : VelIvRDescripcióOperació = VelValor
                    Case LCase("IvRFacturaEmesaPerTercers") : VelIvRFacturaEmesaPerTercers = VelValor
                    Case LCase("IvRFactDispAdic3a6aGas") : VelIvRFactDispAdic3a6aGas = VelValor
                    Case LCase("IvRFactSenseIdDestinArt6_1_d") : VelIvRFactSenseIdDestinArt6_1_d = VelValor
                    Case LCase("IvRFactSimplArt7_2i7_3") : VelIvRFactSimplArt7_2i7_3 = VelValor
                    Case LCase("IvSInversióSubjectePassiu") : VelIvSInversióSubjectePassiu = VelValor
                    Case LCase("IvSTipusFactura") : VelIvSTipusFactura = VelValor
                    Case LCase("IvSDescripcióOperació") : VelIvSDescripcióOperació = VelValor
                    Case LCase("IvSClauRègimEspecial") : VelIvSClauRègimEspecial = VelValor
                    Case LCase("IvSFactSimplArt7_2i7_3") : VelIvSFactSimplArt7_2i7_3 = VelValor
                End Select
            Next
            ' One call per key, each pairing the stored value (or "###") with the current field.
            zDesarDadesAuxNif(Conn, "bic", VelBIC, DAN_bic)
            zDesarDadesAuxNif(Conn, "contact", VelContact, DAN_contact)
            zDesarDadesAuxNif(Conn, "email", VelEmail, DAN_email)
            zDesarDadesAuxNif(Conn, "iban", VelIBan, DAN_iban)
            zDesarDadesAuxNif(Conn, "telef", VelTelef, DAN_telef)
            zDesarDadesAuxNif(Conn, "IvRArrSit", VelIvRArrSit, DAN_IvRArrSit)
            zDesarDadesAuxNif(Conn, "IvRArrRefCad", VelIvRArrRefCad, DAN_IvRArrRefCad)
            ' Boolean fields are turned into "X" or "". An unset flag is an empty value, so an
            ' existing row for it is deleted.
            zDesarDadesAuxNif(Conn, "IvRNoSubjecta", VelIvRNoSubjecta, IIf(DAN_IvRNoSubjecta, "X", ""))
            zDesarDadesAuxNif(Conn, "IvRExempta", VelIvRExempta, IIf(DAN_IvRExempta, "X", ""))
            zDesarDadesAuxNif(Conn, "IvRCausaExempció", VelIvRCausaExempció, DAN_IvRCausaExempció)
            zDesarDadesAuxNif(Conn, "IvRNoExemptaTipus", VelIvRNoExemptaTipus, DAN_IvRNoExemptaTipus)
            zDesarDadesAuxNif(Conn, "IvRTipusFactura", VelIvRTipusFactura, DAN_IvRTipusFactura)
            zDesarDadesAuxNif(Conn, "IvRClauRègimEspecial", VelIvRClauRègimEspecial, DAN_IvRClauRègimEspecial)
            zDesarDadesAuxNif(Conn, "IvRTipusOperació", VelIvRTipusOperació, DAN_IvRTipusOperació)
            zDesarDadesAuxNif(Conn, "IvRDescripcióOperació", VelIvRDescripcióOperació, DAN_IvRDescripcióOperació)
            zDesarDadesAuxNif(Conn, "IvRFacturaEmesaPerTercers", VelIvRFacturaEmesaPerTercers, IIf(DAN_IvRFacturaEmesaPerTercers, "X", ""))
            zDesarDadesAuxNif(Conn, "IvRFactDispAdic3a6aGas", VelIvRFactDispAdic3a6aGas, IIf(DAN_IvRFactDispAdic3a6aGas, "X", ""))
            zDesarDadesAuxNif(Conn, "IvRFactSenseIdDestinArt6_1_d", VelIvRFactSenseIdDestinArt6_1_d, IIf(DAN_IvRFactSenseIdDestinArt6_1_d, "X", ""))
            zDesarDadesAuxNif(Conn, "IvRFactSimplArt7_2i7_3", VelIvRFactSimplArt7_2i7_3, IIf(DAN_IvRFactSimplArt7_2i7_3, "X", ""))
            zDesarDadesAuxNif(Conn, "IvSInversióSubjectePassiu", VelIvSInversióSubjectePassiu, IIf(DAN_IvSInversióSubjectePassiu, "X", ""))
            zDesarDadesAuxNif(Conn, "IvSTipusFactura", VelIvSTipusFactura, DAN_IvSTipusFactura)
            zDesarDadesAuxNif(Conn, "IvSDescripcióOperació", VelIvSDescripcióOperació, DAN_IvSDescripcióOperació)
            zDesarDadesAuxNif(Conn, "IvSClauRègimEspecial", VelIvSClauRègimEspecial, DAN_IvSClauRègimEspecial)
            zDesarDadesAuxNif(Conn, "IvSFactSimplArt7_2i7_3", VelIvSFactSimplArt7_2i7_3, IIf(DAN_IvSFactSimplArt7_2i7_3, "X", ""))
            dTableDA.Dispose()
            ADesarDA.Dispose()
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR  clsGwDadesFiscals.Desar" & fCR(1) & "del NIF " & DadFisNif & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes one auxiliary key for the current DadFisNif by comparing old and new values. With old
    ''' "###" and new "X" it inserts. With old "X" and new "" it deletes. With old "01" and new "02"
    ''' it updates. With equal values it does nothing and returns True.
    ''' </summary>
    Private Function zDesarDadesAuxNif(xConn As OleDbConnection, xClau As String, ByVal xValorVell As String, ByVal xValorNou As String) As Boolean
        zDesarDadesAuxNif = False
        Try
            Dim Sql As String = ""
            ' The new value is trimmed before any comparison, so padding alone does not count as a
            ' change.
            xValorNou = Trim(xValorNou)
            ' No stored row exists for this key.
            If xValorVell = "###" Then
                If xValorNou <> "" Then
                    Sql = "INSERT INTO DadesAuxNif (DAN_Nif, DAN_Clau, DAN_Ordre, DAN_Valor, DAN_Tipus) " &
                        "VALUES (" & aSqlString(Left(DadFisNif, 20), False) & ", " & aSqlString(xClau, False) & ", 0, " & aSqlString(Left(Trim(xValorNou), 255), False) & ", '')"
                Else
                    ' No row and an empty new value need no write.
                    Return True
                End If
            Else
                ' A row exists, and it is changed only when its value differs. Clearing the value
                ' deletes the row instead of storing an empty string.
                If xValorNou <> xValorVell Then
                    If xValorNou = "" Then
                        Sql = "Delete From DadesAuxNif  " &
                        "WHERE DAN_Nif=" & aSqlString(DadFisNif, False) & " And LCase(Trim(DAN_Clau & '')) = " & aSqlString(xClau, False) & " And DAN_Ordre = 0"
                    Else
                        Sql = "UPDATE DadesAuxNif Set " &
                        "DAN_Clau = " & aSqlString(xClau, False) &
                        ", DAN_Valor = " & aSqlString(Trim(Left(xValorNou & "", 255)), False) &
                        " WHERE DAN_Nif=" & aSqlString(DadFisNif, False) & " And LCase(Trim(DAN_Clau & '')) = " & aSqlString(xClau, False) & " And DAN_Ordre = 0"
                    End If
                Else
                    ' The value is unchanged, so nothing is written.
                    Return True
                End If
            End If
            ' Sql is empty only if no branch built a statement, and every branch above either
            ' builds one or returns.
            If Sql <> "" Then
                Dim xCommand As New OleDbCommand(Sql, xConn)
                Dim nRegistres As Long = xCommand.ExecuteNonQuery()
                ' Success means exactly one row affected. Any other count warns the user with the
                ' key and value, and the result stays False.
                If nRegistres = 1 Then
                    Return True
                Else
                    MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) & Trad("No s'han pogut desar les dades aixiliars{ES}No se han podido guardar los datos auxiliares") & fCR(1) & xClau & ", " & xValorNou & " del nif " & fCR(1) & DadFisNif & fCR(1) & DadFisNom, vbExclamation)
                End If
            End If
        Catch ex As Exception
            ' The message includes the key and the value being written, so the failing entry can
            ' be identified.
            MessageBox.Show("ERROR  clsGwDadesFiscals.DesarDadesAuxNif" & fCR(1) & "del NIF " & DadFisNif & fCR(1) & xClau & ", " & xValorNou & " del nif " & fCR(2) & ex.Message)
        End Try
    End Function

End Class
