' Manages the side records attached to one detail line of an entry and decides whether an edited
' line must be re-accumulated or just updated. wAuxiliars takes an action code. For "M" and "B" it
' works from the line's stored AsdTipus, either opening the linked record's editor or deleting the
' row in RetenIRPF, Donacions182, IvaRep or IvaSup. For "A" it asks wTipAuxLin which kind of side
' record the account and debit/credit side call for, then opens the matching entry form with the
' shared mClsAssentCap and mClsAssentDet objects. wCalAcumular and wCalUpdatar compare
' mClsAssentDet with the form's controls, and the second also folds in the mAcumular field; the
' remaining routines fill the cost-centre, Pressupost and Partides labels through LaActual's
' connection string.
Imports System.Data.OleDb

Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form
    ' declaracio del objecte que es passar des del pare

#Region "Funcions Privades"
    
    ''' <summary>
    ''' Each call opens at most one modal form or runs at most one delete. An xQue other than "A",
    ''' "B" or "M" matches no outer case and does nothing. For "A", xCompte, xDH and xControl are
    ''' only passed on to wTipAuxLin, so the caller must supply the account code and the "D"/"H"
    ''' side for any form to open.
    ''' </summary>
    Private Sub wAuxiliars(ByVal xQue As String, Optional ByVal xCompte As String = "", Optional ByVal xDH As String = "", Optional ByVal xControl As String = "")
        '########################################################################
        'Aquest procediment dona accés als diferents complements de l'assentament
        'Si es tracta d'una edició xQue = "M"
        'Si es tracta d'un alta xQue = "A"
        '########################################################################
        Try
            Select Case xQue
                ' "B" and "M" share one database connection and are told apart inside each
                ' AsdTipus case: "M" looks up and edits the linked record, while any other code
                ' reaching here (that is, "B") deletes it.
                Case "B", "M" 'Si edito 

                    ' The connection stays open while any modal editor is shown, and End Using
                    ' closes it even when a dialog or a query throws.
                    Using cnx9 As New OleDbConnection(LaActual.CadenaConnexió)
                    cnx9.Open()

                    Dim cmd As OleDbCommand
                    Dim sSQL As String
                    Dim Actualitzats As Integer = 0
                    Dim Descripció As String = ""
                    Dim Id As Long

                    ' The line's stored AsdTipus chooses the table here, unlike the "A" branch,
                    ' which works out the kind from the account on screen.
                    Select Case mClsAssentDet.AsdTipus
                        Case "I"
                            If xQue = "M" Then
                                sSQL = "Select RetId From RetenIRPF Where RetAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                ' ExecuteScalar returns Nothing when no row is linked, which
                                ' converts to 0 in the Long Id; when several rows match, only the
                                ' first row's key is used.
                                Id = cmd.ExecuteScalar
                                ' An If on a Long tests for nonzero, so an Id of 0 (no linked row)
                                ' leads to the not-found message.
                                If Id Then
                                    Dim x As New frmRetenIRPFEdit
                                    With x
                                        .mAlta = False
                                        .mRetId = Id
                                        .ShowDialog()
                                        ' A form shown with ShowDialog is not disposed when it
                                        ' closes, so it is disposed here once the user has
                                        ' finished with it.
                                        .Dispose()
                                    End With
                                Else
                                    MsgBox(Trad(1360.004, "No s'ha pogut localitzar el registre de retencions d'IRPF", False))
                                End If
                            Else
                                sSQL = "Delete From RetenIRPF Where RetAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                ' ExecuteNonQuery gives the number of rows removed; when the line
                                ' had no linked record the count is 0 and the delete passes
                                ' without a message.
                                Actualitzats = cmd.ExecuteNonQuery
                                If Actualitzats > 0 Then
                                    MsgBox(Trad(1360.023, "S'ha eliminat el registre de Retencions d'IRPF vinculat a aquesta línia.", False), MsgBoxStyle.Exclamation)
                                End If
                            End If
                        Case "D"
                            If xQue = "M" Then
                                sSQL = "Select D182Id From Donacions182 Where D182AsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Id = cmd.ExecuteScalar
                                If Id Then
                                    Dim x As New frmDonacióEdit
                                    With x
                                        .mAlta = False
                                        .mD182Id = Id
                                        .ShowDialog()
                                        .Dispose()
                                    End With
                                Else
                                    MsgBox(Trad(1360.005, "No s'ha pogut localitzar el registre de donacions (model 182)", False))
                                End If
                            Else
                                sSQL = "Delete From Donacions182 Where D182AsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Actualitzats = cmd.ExecuteNonQuery
                                If Actualitzats > 0 Then
                                    MsgBox(Trad(1360.024, "S'ha eliminat el registre de donacions (mod.182) vinculat a aquesta línia.", False), MsgBoxStyle.Exclamation)
                                End If
                            End If
                        Case "R"
                            If xQue = "M" Then
                                sSQL = "Select IvRId From IvaRep Where IvRAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Id = cmd.ExecuteScalar
                                If Id Then
                                    Dim x As New frmIvaRepEdit
                                    With x
                                        .mAlta = False
                                        .mIvRId = Id
                                        .ShowDialog()
                                        .Dispose()
                                    End With
                                Else
                                    MsgBox(Trad(1360.001, "No s'ha pogut localitzar el registre d'Iva", False))
                                End If
                            Else
                                sSQL = "Delete From IvaRep Where IvRAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Actualitzats = cmd.ExecuteNonQuery
                                If Actualitzats > 0 Then
                                    MsgBox(Trad(1360.021, "S'ha eliminat el registre d'IVA Repercutit vinculat a aquesta línia.", False), MsgBoxStyle.Exclamation)
                                End If
                            End If
                        Case "S"
                            If xQue = "M" Then
                                sSQL = "Select IvSId From IvaSup Where IvSAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Id = cmd.ExecuteScalar
                                If Id Then
                                    Dim x As New frmIvaSupEdit
                                    With x
                                        .mAlta = False
                                        .mIvSId = Id
                                        .ShowDialog()
                                        .Dispose()
                                    End With
                                Else
                                    MsgBox(Trad(1360.001, "No s'ha pogut localitzar el registre d'Iva", False))
                                End If
                            Else
                                sSQL = "Delete From IvaSup Where IvSAsdIdDet=" & mClsAssentDet.AsdIdDet
                                cmd = New OleDbCommand(sSQL, cnx9)
                                Actualitzats = cmd.ExecuteNonQuery
                                If Actualitzats > 0 Then
                                    MsgBox(Trad(1360.022, "S'ha eliminat el registre d'IVA Suportat vinculat a aquesta línia.", False), MsgBoxStyle.Exclamation)
                                End If
                            End If
                        Case "V"
                            ' Types "V" and "W" do not check xQue, so the due-date form for the
                            ' line's id opens for "B" as well as "M", and nothing is deleted from
                            ' here.
                            Dim x As New frmVencimCobr
                            With x
                                .mVenCobAsdIdDet = mClsAssentDet.AsdIdDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "W"
                            Dim x As New frmVencimPaga
                            With x
                                .mVenPagAsdIdDet = mClsAssentDet.AsdIdDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "C"
                            ' Type "C" acts only when OpcióCarCli is on: it shows the reminder and
                            ' then opens frmCCFacturaFitxa without passing it any line data.
                            If LaActual.OpcióCarCli Then
                                MsgBox(Trad(1360.002, "Penseu a corregir, si cal, l'arxiu d'Efectes a Cobrar", False))
                                Dim x As New frmCCFacturaFitxa
                                x.ShowDialog()
                                x.Dispose()
                            End If
                    End Select
                    End Using

                Case "A" 'Alta
                    '### En funció del tipus de compte que estem 
                    '### Introduint , ens falta saber quins tipus d'auxiliars
                    '### Son els que procedeixen.

                    'primer, determinem quin tipus d'auxiliar es vincula amb la subconta
                    Dim xTipAuxLin As String = wTipAuxLin(xCompte, xDH, xControl)
                    ' The kind comes from the account and side on screen, not from AsdTipus. An
                    ' empty result, or the "X" and "Y" codes that wTipAuxLin can return, matches
                    ' no case here, and nothing opens.
                    Select Case xTipAuxLin
                        Case "I" 'Comptes Retenció IRPF
                            Dim x As New frmRetenIRPFEdit
                            With x
                                ' In add mode the editor receives the shared header and detail
                                ' objects instead of a record key, as opposed to the "M" branch.
                                .mAlta = True
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "D"
                            Dim x As New frmDonacióEdit
                            With x
                                .mAlta = True
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "R"
                            Dim x As New frmIvaRepEdit
                            With x
                                .mAlta = True
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "S"
                            Dim x As New frmIvaSupEdit
                            With x
                                .mAlta = True
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "V"
                            ' Accounts with code "V" split by side: "V" (debit) opens
                            ' frmVencimCobrEntr, while "P" (credit) opens frmVencimCobrCobr and
                            ' also passes the account name shown in lblNomCompte.
                            Dim x As New frmVencimCobrEntr
                            With x
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "P"
                            Dim x As New frmVencimCobrCobr
                            With x
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .mClientNom = lblNomCompte.Text
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "W"
                            ' Accounts with code "W" mirror this: "W" (credit) opens
                            ' frmVencimPagaEntr, and "Q" (debit) opens frmVencimPagaPaga with the
                            ' account name as mProveïdorNom.
                            Dim x As New frmVencimPagaEntr
                            With x
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "Q"
                            Dim x As New frmVencimPagaPaga
                            With x
                                .mClsAssentCap = mClsAssentCap
                                .mClsAssentDet = mClsAssentDet
                                .mProveïdorNom = lblNomCompte.Text
                                .ShowDialog()
                                .Dispose()
                            End With
                        Case "C"
                            ' On add, a "C" account only triggers the reminder about the Efectes a
                            ' Cobrar file; no form is opened.
                            If LaActual.OpcióCarCli Then
                                MsgBox(Trad(1360.002, "Penseu a corregir si cal l'arxiu d'Efectes a Cobrar", False))
                            End If
                    End Select

            End Select

        Catch ex As Exception
            ' The handler reports the form name, the method name and the exception message, then
            ' swallows the exception, so the caller carries on as if the step had finished.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        
    End Sub

    ''' <summary>
    ''' Returns True when an amount-related field differs from the stored line (account, side,
    ''' amount and, in currency mode, the currency amount and currency id) or when AsdTipus is "0".
    ''' Codes are compared as trimmed text, but amounts are compared against the untrimmed box text
    ''' through implicit conversion.
    ''' </summary>
    Private Function wCalAcumular() As Boolean
        '#####################################################
        'funció que retorna si cal acumular les noves linies
        '#####################################################
        Dim result As Boolean = False
        Try
            With mClsAssentDet
                ' optDivisa chooses which amount box counts: when checked, txtImportEuros plus the
                ' currency fields; otherwise txtAsdImport.
                If optDivisa.Checked Then
                    '### Controlorm si els camps de l'import han variat
                    result = (.AsdCompte <> Trim(txtAsdCompte.Text)) Or _
                             (.AsdDH <> Trim(txtAsdDH.Text)) Or _
                             (.AsdImport <> txtImportEuros.Text) Or _
                             (.AsdImportDivisa <> txtAsdImportDivisa.Text) Or _
                             (.AsdIdDivisa <> Trim(txtAsdIdDivisa.Text)) Or _
                             (.AsdTipus = "0")
                Else
                    '### Caso no seran importes en divisa
                    result = (.AsdCompte <> Trim(txtAsdCompte.Text)) Or _
                            (.AsdDH <> Trim(txtAsdDH.Text)) Or _
                            (.AsdImport <> txtAsdImport.Text) Or _
                            (.AsdTipus = "0")
                End If

                ' With OpcióCostos on, a changed centre code or any entry in pbCCDistribCentres
                ' also forces True, so a line with pending distribution entries always needs
                ' accumulating.
                If LaActual.OpcióCostos Then
                    result = result Or _
                             (.AsdCentreCost <> Trim(txtAsdCentreCost.Text)) Or _
                             (pbCCDistribCentres.Count <> 0)
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' If a comparison throws, the message is shown and the value assigned so far is returned.
        ' That is False when the failure came before the first assignment, or the amount result
        ' when it came in the cost-centre part.
        Return result
    End Function

    ''' <summary>
    ''' Returns True when the line must be rewritten. That happens whenever mAcumular is set, when
    ''' the description, control, document reference, currency id, verified flag or note label
    ''' differs from the form, or when the stored AsdImport is 0.
    ''' </summary>
    Private Function wCalUpdatar() As Boolean
        '#####################################################
        'funció que retorna si cal actualitzar la linia
        '#####################################################
        Dim result As Boolean = False
        Try
            With mClsAssentDet
                result = mAcumular Or _
                        (.AsdDescripció <> Trim(txtAsdDescripció.Text)) Or _
                        (.AsdControl <> Trim(txtAsdControl.Text)) Or _
                        (.AsdRefDocument <> Trim(txtAsdRefDocument.Text)) Or _
                        (.AsdIdDivisa <> Trim(txtAsdIdDivisa.Text)) Or _
                        (.AsdVerificat <> chkAsdVerificat.Checked) Or _
                        (.AsdnNota <> lblAsdnNota.Text) Or _
                        (.AsdImport = 0)

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' The checks run one after another with no early exit, so when several apply the last one
    ''' wins. For example, an account that is excepcional for both "R" and "X" with side "H" returns
    ''' "X", and any account starting with "430" returns "C" when OpcióCarCli is on, whatever was
    ''' found before. Nothing matching leaves "", and an exception returns whatever had been set by
    ''' then.
    ''' </summary>
    Private Function wTipAuxLin(ByVal xCompte As String, ByVal xDH As String, Optional ByVal xControl As String = "") As String
        '###############################################################################
        'Retorna el tipus d'auxiliar que vincula la Linea de detall amb la subconta
        '###############################################################################
        Dim Result As String = ""
        Try

            '#### Mirem si el compte es algun dels que cridara el tipus d'auxiliar
            If LaActual.OpcióIva Then 'comptes d'iva
                ' Codes "R" and "X" apply only on the credit side "H", while "S" and "Y" apply
                ' only on the debit side "D".
                If LaActual.ÉsExcepcional(xCompte, "R") And xDH = "H" Then Result = "R"
                If LaActual.ÉsExcepcional(xCompte, "X") And xDH = "H" Then Result = "X"

                If LaActual.ÉsExcepcional(xCompte, "S") And xDH = "D" Then Result = "S"
                If LaActual.ÉsExcepcional(xCompte, "Y") And xDH = "D" Then Result = "Y"
            End If
            If LaActual.OpcióIrpf Then 'comptes d'irpf
                If LaActual.ÉsExcepcional(xCompte, "I") And xDH = "H" Then Result = "I"
            End If
            If LaActual.OpcióDona182 Then 'comptes de donacion182
                If LaActual.ÉsExcepcional(xCompte, "D") And xDH = "H" Then Result = "D"
            End If
            If LaActual.OpcióVencimCobr Then 'comptes de vencimients/efectes 
                ' One "V" account yields two kinds by side: "V" on debit and "P" on credit.
                ' Likewise a "W" account gives "W" on credit and "Q" on debit.
                If LaActual.ÉsExcepcional(xCompte, "V") And xDH = "D" Then Result = "V"
                If LaActual.ÉsExcepcional(xCompte, "V") And xDH = "H" Then Result = "P"
            End If
            If LaActual.OpcióVencimPaga Then 'comptes de pagaments
                If LaActual.ÉsExcepcional(xCompte, "W") And xDH = "H" Then Result = "W"
                If LaActual.ÉsExcepcional(xCompte, "W") And xDH = "D" Then Result = "Q"
            End If
            If LaActual.OpcióCarCli Then
                ' Strings.Left returns the whole string when it is shorter than three characters,
                ' so a code such as "43" never matches, while "4300012" does.
                If Strings.Left(xCompte, 3) = "430" Then Result = "C"
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Does nothing unless OpcióCostos is on. When the account loaded through clsGwCompte requires
    ''' a cost centre, the group is shown and lblNomCentre gets the centre's name or an error;
    ''' otherwise the group is hidden and txtAsdCentreCost is cleared.
    ''' </summary>
    Private Sub wVisualitzarCentre(ByVal xAsdCompte As String, ByVal xAsdCentreCost As String)
        'Procediment que visualitza els camps de centre de cost
        '#################################################################
        Try
            If LaActual.OpcióCostos Then

                'declaro els objectes que s'haan d'utilitzar
                Dim objCompte As New clsGwCompte
                Dim objCentre As New clsGwCentreCost

                'cerquem si el compte demana centre de cost
                objCompte.Carregar(LaActual, xAsdCompte, Nothing)

                If objCompte.ComCalCentreCost Then

                    grpCentreCost.Visible = True

                    'Carreguem el centre que tenim en pantalla
                    'Si es un este cas en blanc es que s'ha deixat sense centre
                    'i com demana utilitzem el de defecte
                    If xAsdCentreCost = "" Then
                        ' A blank centre is replaced by CentreCostPredeterminat in both the local
                        ' value and the text box, so the lookup below and the screen use the same
                        ' code.
                        xAsdCentreCost = LaActual.CentreCostPredeterminat
                        txtAsdCentreCost.Text = LaActual.CentreCostPredeterminat
                    End If
                    objCentre.Carregar(LaActual, xAsdCentreCost, Nothing)

                    ' An empty CenCodi after Carregar is taken as not found. The red label then
                    ' says the centre does not exist, or shows "-" when the code is still blank
                    ' because the default was blank too.
                    If objCentre.CenCodi = "" Then                          'Si no existeix
                        lblNomCentre.ForeColor = Color.Red
                        If xAsdCentreCost <> "" Then
                            lblNomCentre.Text = Trad(12.031, "El centre de cost no existeix", False)
                        Else
                            lblNomCentre.Text = "-"
                        End If
                    Else
                        ' Copying the account label's colour undoes any red left by an earlier
                        ' failed lookup.
                        lblNomCentre.ForeColor = lblNomCompte.ForeColor
                        lblNomCentre.Text = objCentre.CenDescripció         'Visualitzem el nom a la pantalla
                    End If
                Else
                    grpCentreCost.Visible = False
                    txtAsdCentreCost.Text = ""
                End If

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Puts into lblPreDesc the PreDesc of the first Pressupost row whose PreCodi matches
    ''' txtPressupost under LIKE, so wildcard characters typed in the box act as patterns. When no
    ''' row matches, ExecuteScalar yields Nothing, and that is what the label receives.
    ''' </summary>
    Private Sub wVisualitzarPressupost()
        '#####################################################################
        'Vien a rellenar l'etiqueta amb el valor associat al Pressupost
        '#####################################################################

        Dim NomPresupost As String
        Dim strConsulta2 As String
        Dim cmdConsulta As OleDbCommand

        Dim cnx As New OleDbConnection(LaActual.CadenaConnexió)
        ' The connection is opened before the Try, so a failure to open is not caught here and
        ' reaches the caller.
        cnx.Open()

        Try

            strConsulta2 = "Select PreDesc from Pressupost where PreCodi like ?"

            cmdConsulta = New OleDbCommand(strConsulta2, cnx)
            ' OLE DB binds ? placeholders by position, so the name "@PreCodi" has no effect and
            ' parameters must be added in placeholder order.
            cmdConsulta.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
            NomPresupost = cmdConsulta.ExecuteScalar
            lblPreDesc.Text = NomPresupost
            cnx.Close()
            cnx.Dispose()


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Finally disposes the connection when the query throws as well; on success it has
            ' already been closed and disposed above.
            cnx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as wVisualitzarPressupost, but for Partides: lblParDesc gets the
    ''' ParDesc of the first row whose ParCodi is LIKE txtPartida. Here too the connection is opened
    ''' outside the Try, and a missing row sends Nothing to the label.
    ''' </summary>
    Private Sub wVisualitzarPartida()
        '#####################################################################
        'Vien a rellenar l'etiqueta amb el valor associat a la partida
        '#####################################################################

        Dim NomPartida As String
        Dim strConsulta2 As String
        Dim cmdConsulta As OleDbCommand

        Dim cnx As New OleDbConnection(LaActual.CadenaConnexió)
        cnx.Open()

        Try

            strConsulta2 = "Select ParDesc from Partides where ParCodi Like ?"

            cmdConsulta = New OleDbCommand(strConsulta2, cnx)
            cmdConsulta.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
            NomPartida = cmdConsulta.ExecuteScalar
            lblParDesc.Text = NomPartida
            cnx.Close()
            cnx.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            cnx.Dispose()
        End Try
    End Sub

#End Region

End Class
