Option Strict Off
Option Explicit On

Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form
#Region " General"
    ''' <summary>
    ''' Runs entirely on the UI thread and updates lblLíniaActual as it goes. A False result from
    ''' header or detail creation closes the form and leaves at once. That exit skips the settings,
    ''' zzMarcarFitxer and the summary, and nothing here undoes the records already written.
    ''' </summary>
    Private Sub zOmplirmdb()
        'OBSOLET: ara es fa amb la taula temporal _Temp_ImportacióTxt
        'en lloc de la taula del fitxer .mdb obert a classes.clsdades.ConnMdb

        Try

            ' Running counters: cAscNúmero is the last header number used. cNúmVenciment and
            ' cClient are the next numbers given to clsGwIvaRep and clsGwIvaSup records.
            ' iVencimOrigen counts detail lines within the current transaction number and also
            ' tells whether its header exists yet. iNumEfecte counts bills under the current
            ' invoice.
            Dim cMNúm As Long
            Dim cAscNúmero As Long
            Dim cNúmVenciment As Long
            Dim cClient As Long
            Dim iVencimOrigen As Long
            Dim iNumEfecte As Long

            '*** Obtenir el proper número d'assentament ***

            Dim lAssentament As New clsGwAssentCap
            ' The header object is bound to the active accounting context before the number
            ' lookup, and this one instance is reused for every header created in the loop.
            lAssentament.ClsComptabilitat = LaActual
            '29.Mar.2012: en el mode de programació de la versió del 22.Mar.2012 (V2.09), cal inicialitzar 
            'l'últim Número d'Assentament reservat per Plantilla (passar parámetre OK = False)
            'Perquè en el cas d'haver plantilles programades llavonses s'enregistra assentaments
            'i reserva el número d'apunt Ascnúmero de la plantilla 
            lAssentament.BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
            ' Stepped back by one because the loop increments before assigning; e.g. if the lookup
            ' yields 120, cAscNúmero becomes 119, the first header written gets 120 and the next
            ' gets 121.
            cAscNúmero = lAssentament.AscNúmero - 1
            ' lFactura and lEfecte live outside the loop, so a run of C rows can share one invoice
            ' and K rows can reach the last bill created.
            Dim lFactura As New clsGwCCFactura
            Dim lEfecte As New clsGwCCEfecte
            Dim lConcepte As clsGwCCEfecteConcepte
            Dim lIvaRep As clsGwIvaRep
            ' IvRId and IvSId receive the ids returned by CrearNouRegistre, which are then used to
            ' reload the new record with Carregar before it is filled.
            Dim IvRId As Long
            Dim lIvS As clsGwIvaSup
            Dim IvSId As Long
            Dim lDadFis As clsGwDadesFiscals
            ' Counts K concept lines for the current bill. Because it is a Byte, a 256th K row
            ' under one bill overflows, and the exception is reported by the Catch below.
            Dim iCount As Byte
            ' Holds the most recently written detail line. Its AsdIdDet is the link used by the
            ' maturity, invoice, tax and withholding records created from later rows.
            Dim lAssentamentD As New clsGwAssentDet

            lAssentamentD.Buidar()

            ' The starting number is fetched once, before the loop, and only when wHiHaIvaRep is
            ' set; otherwise cNúmVenciment starts at 0 and R rows are numbered from there.
            If wHiHaIvaRep = True Then
                lIvaRep = New clsGwIvaRep
                lIvaRep.clsComptabilitat = LaActual
                lIvaRep.BuscarNouIvRNúmero()
                cNúmVenciment = lIvaRep.IvRNúmero
            End If

            ' Same arrangement for clsGwIvaSup numbering, held in cClient: fetched once when
            ' wHiHaIvaSup is set, otherwise starting at 0.
            If wHiHaIvaSup = True Then
                lIvS = New clsGwIvaSup
                lIvS.clsComptabilitat = LaActual
                lIvS.BuscarNouIvSNúmero()
                cClient = lIvS.IvSNúmero
            End If

            ' The loop runs on the UI thread without yielding, so the cursor is set here and each
            ' label update is followed by Refresh to force a repaint.
            Me.Cursor = Cursors.WaitCursor
            lblLíniaActual.Text = ""
            lblLíniaActual.Refresh()

            Dim RowsActials() As DataRow

            ' The range is inclusive. If mNúmeroA is greater than mNúmeroZ no rows are processed,
            ' yet the settings are still saved and the completion message is shown.
            For cMNúm = mNúmeroA To mNúmeroZ
                lblLíniaActual.Text = cMNúm
                lblLíniaActual.Refresh()

                ' The filter is built by concatenating the number, e.g. "Txt_Número = 37", and the
                ' order of the returned rows is the order in which the line types of that number
                ' are processed.
                RowsActials = LaTemporal.ImportacióTxtTable.Select("Txt_Número = " & cMNúm)

                ' Reset for each number, so the first blank-type row opens a fresh header and the
                ' first C row opens a fresh invoice.
                iVencimOrigen = 0
                iNumEfecte = 0

                ' The loop variable is LaTemporal's ImportacióTxtRow member, so the With block
                ' below reads the row currently being processed.
                For Each LaTemporal.ImportacióTxtRow In RowsActials
                    With LaTemporal.ImportacióTxtRow
                        lblLíniaActual.Text = cMNúm & "   " & .Item("Txt_TipusLin")
                        lblLíniaActual.Refresh()
                        ' Rows whose raw type is exactly "F" are passed over here. A type that
                        ' becomes "F" only after trimming or upper-casing reaches the Select,
                        ' where the F case does nothing either.
                        If .Item("Txt_TipusLin") & "" = "F" Then
                        Else
                            Select Case Trim(UCase(.Item("Txt_TipusLin") & ""))
                                Case "F"
                                Case ""
                                    lblLíniaActual.Text = cMNúm & " /    " & .Item("Txt_TipusLin") & "   " & .Item("Txt_Data")
                                    lblLíniaActual.Refresh()
                                    ' Only the first blank-type row of a transaction number
                                    ' creates the header, which takes its date from that row;
                                    ' later detail rows of the same number share it.
                                    If iVencimOrigen = 0 Then
                                        'Crear nova capçalera
                                        cAscNúmero = cAscNúmero + 1
                                        ' AscIdCap is cleared before creation, and the detail
                                        ' lines below read it back as their link to the header, so
                                        ' the new id has to be on lAssentament once
                                        ' CrearNouAssentCap returns.
                                        lAssentament.AscIdCap = 0
                                        lAssentament.AscDiari = LaActual.DiariActiuId
                                        lAssentament.AscNúmero = cAscNúmero
                                        lAssentament.AscData = .Item("Txt_Data")
                                        lAssentament.AscDescripció = ""
                                        lAssentament.AscTipus = ""
                                        If lAssentament.CrearNouAssentCap() = False Then
                                            Me.Close()
                                            Exit Sub
                                        End If
                                    End If

                                    iVencimOrigen = iVencimOrigen + 1
                                    lAssentamentD.Buidar()
                                    lblLíniaActual.Text = cMNúm & " / " & .Item("Txt_SubNúmero") & "   " & .Item("Txt_Compte")
                                    lblLíniaActual.Refresh()
                                    ' The detail is given both the header object and its id, i.e.
                                    ' the header opened by the first blank-type row of this
                                    ' number.
                                    lAssentamentD.clsAssentCap = lAssentament
                                    lAssentamentD.AsdIdCap = lAssentament.AscIdCap
                                    lAssentamentD.AsdLínia = iVencimOrigen
                                    lAssentamentD.AsdCompte = .Item("Txt_Compte") & ""
                                    lAssentamentD.AsdCentreCost = .Item("Txt_CentreCost") & ""
                                    lAssentamentD.AsdDH = .Item("Txt_DH") & ""
                                    lAssentamentD.AsdDescripció = .Item("Txt_Descripció") & ""
                                    lAssentamentD.AsdControl = .Item("Txt_Control") & ""
                                    ' NullToZero is used for the two amounts. The text fields are
                                    ' guarded instead by concatenating an empty string, which
                                    ' turns a DBNull into "".
                                    lAssentamentD.AsdImport = NullToZero(.Item("Txt_Import"))
                                    lAssentamentD.AsdIdDivisa = .Item("Txt_Divisa") & ""
                                    lAssentamentD.AsdImportDivisa = NullToZero(.Item("Txt_ImportDivisa"))
                                    lAssentamentD.AsdTipus = .Item("Txt_TipusCor") & ""
                                    lAssentamentD.AsdnNota = .Item("Txt_Nota") & ""
                                    ' A False result stops the import with the form closed; the
                                    ' header created for this number stays as written.
                                    If lAssentamentD.CrearNouAssentDet(Nothing) = False Then
                                        Me.Close()
                                        Exit Sub
                                    End If
                                    lAssentamentD.AcumularAssentament(1)
                                    ' _A keeps the first detail id of the run because it is set
                                    ' only while still zero, and _Z is overwritten on each detail.
                                    ' Together they bracket the ids saved at the end; e.g. details
                                    ' 501, 502 and 503 give A = 501 and Z = 503, provided A was
                                    ' zero on entry.
                                    If mImportarTxtResultAsdIdDet_A = 0 Then mImportarTxtResultAsdIdDet_A = CLng(lAssentamentD.AsdIdDet)
                                    mImportarTxtResultAsdIdDet_Z = CLng(lAssentamentD.AsdIdDet)


                                    ' Automatic payable maturities apply only when both the
                                    ' company option and the form's checkbox are on. They also
                                    ' require an account that ÉsExcepcional accepts with "W" and a
                                    ' row with no Txt_TipusCor.
                                    If LaActual.OpcióVencimPaga And chkGenerarCancelarVencimPaga.Checked Then
                                        If LaActual.ÉsExcepcional(.Item("Txt_Compte"), "W") And (.Item("Txt_TipusCor") & "" = "") Then
                                            Dim lVenciment As New clsGwVencimPaga
                                            ' An H-side row creates a new clsGwVencimPaga due on
                                            ' the entry date, links it to this detail, and then
                                            ' re-saves the detail with type W. Any other side
                                            ' looks for an existing record with the same account,
                                            ' control and amount and an empty situation, and marks
                                            ' it PG.
                                            If .Item("Txt_DH") = "H" Then

                                                lVenciment.Buidar()
                                                lVenciment.VenPagId = lVenciment.CrearNouRegistre(LaActual)
                                                lVenciment.VenPagData = .Item("Txt_Data")
                                                lVenciment.VenPagVenciment = .Item("Txt_Data")
                                                lVenciment.VenPagProveidor = .Item("Txt_Compte")
                                                lVenciment.VenPagBanc = ""
                                                lVenciment.VenPagImport = .Item("Txt_Import")
                                                lVenciment.VenPagDivisa = .Item("Txt_Divisa")
                                                lVenciment.VenPagImportDivisa = .Item("Txt_ImportDivisa")
                                                lVenciment.VenPagControl = .Item("Txt_Control")
                                                lVenciment.VenPagSituació = ""
                                                lVenciment.VenPagDataSituació = .Item("Txt_Data")
                                                lVenciment.VenPagObservacions = ""
                                                lVenciment.VenPagAsdIdDet = lAssentamentD.AsdIdDet
                                                lVenciment.Desar(LaActual)
                                                ' Re-saved so that the stored detail carries type W
                                                ' once the new maturity points at it.
                                                lAssentamentD.AsdTipus = "W"
                                                lAssentamentD.Desar(Nothing)
                                                ' These counters feed the summary paragraphs built
                                                ' after the loop.
                                                mVencimPagaCreats += 1
                                            Else
                                                lVenciment.BuscarPerCompteControlImportSit(LaActual, .Item("Txt_Compte"), .Item("Txt_Control"), .Item("Txt_Import"), "")
                                                ' A Long compared with Nothing is compared with 0,
                                                ' so this tests that the lookup left a non-zero id.
                                                If lVenciment.VenPagId <> Nothing Then
                                                    lVenciment.VenPagSituació = "PG"
                                                    lVenciment.Desar(LaActual)
                                                    mVencimentsPagats += 1
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Mirror of the payable block for receivables. It needs the
                                    ' option, the checkbox and an account accepted with "V". The D
                                    ' side creates a clsGwVencimCobr and marks the detail V; the
                                    ' other side marks a matching record CB.
                                    If LaActual.OpcióVencimCobr And chkGenerarCancelarVencimCobr.Checked Then
                                        If LaActual.ÉsExcepcional(.Item("Txt_Compte"), "V") And (.Item("Txt_TipusCor") & "" = "") Then
                                            Dim lVenciment As New clsGwVencimCobr
                                            If .Item("Txt_DH") = "D" Then

                                                lVenciment.Buidar()
                                                lVenciment.VenCobId = lVenciment.CrearNouRegistre(LaActual)
                                                lVenciment.VenCobData = .Item("Txt_Data")
                                                lVenciment.VenCobVenciment = .Item("Txt_Data")
                                                lVenciment.VenCobClient = .Item("Txt_Compte")
                                                lVenciment.VenCobBanc = ""
                                                lVenciment.VenCobImport = .Item("Txt_Import")
                                                lVenciment.VenCobDivisa = .Item("Txt_Divisa")
                                                lVenciment.VenCobImportDivisa = .Item("Txt_ImportDivisa")
                                                lVenciment.VenCobControl = .Item("Txt_Control")
                                                lVenciment.VenCobSituació = ""
                                                lVenciment.VenCobDataSituació = .Item("Txt_Data")
                                                lVenciment.VenCobObservacions = ""
                                                lVenciment.VenCobAsdIdDet = lAssentamentD.AsdIdDet
                                                lVenciment.Desar(LaActual)
                                                lAssentamentD.AsdTipus = "V"
                                                lAssentamentD.Desar(Nothing)
                                                mVencimCobrCreats += 1
                                            Else
                                                lVenciment.BuscarPerCompteControlImportSit(LaActual, .Item("Txt_Compte"), .Item("Txt_Control"), .Item("Txt_Import"), "")
                                                If lVenciment.VenCobId <> Nothing Then
                                                    lVenciment.VenCobSituació = "CB"
                                                    lVenciment.Desar(LaActual)
                                                    mVencimentsCobrats += 1
                                                End If
                                            End If
                                        End If
                                    End If


                                ' Unlike the automatic path above, the due date comes from
                                ' Txt_Venciment rather than the entry date. The record links to
                                ' the last detail written, the detail's type is left unchanged and
                                ' no counter is incremented.
                                Case "V"
                                    Dim lVenciment As New clsGwVencimCobr
                                    lVenciment.Buidar()
                                    lVenciment.VenCobId = lVenciment.CrearNouRegistre(LaActual)
                                    lVenciment.VenCobData = .Item("Txt_Data")
                                    lVenciment.VenCobVenciment = .Item("Txt_Venciment")
                                    lVenciment.VenCobClient = .Item("Txt_Compte")
                                    lVenciment.VenCobBanc = ""
                                    lVenciment.VenCobImport = .Item("Txt_Import")
                                    lVenciment.VenCobDivisa = .Item("Txt_Divisa")
                                    lVenciment.VenCobImportDivisa = .Item("Txt_ImportDivisa")
                                    lVenciment.VenCobControl = .Item("Txt_Control")
                                    lVenciment.VenCobSituació = ""
                                    lVenciment.VenCobDataSituació = .Item("Txt_Data")
                                    lVenciment.VenCobObservacions = ""
                                    lVenciment.VenCobAsdIdDet = lAssentamentD.AsdIdDet
                                    lVenciment.VenCobAsdIdDet = lAssentamentD.AsdIdDet
                                    lVenciment.Desar(LaActual)

                                ' Payable counterpart of the V case, with the account stored as
                                ' VenPagProveidor.
                                Case "W"
                                    Dim lVenciment As New clsGwVencimPaga
                                    lVenciment.Buidar()
                                    lVenciment.VenPagId = lVenciment.CrearNouRegistre(LaActual)
                                    lVenciment.VenPagData = .Item("Txt_Data")
                                    lVenciment.VenPagVenciment = .Item("Txt_Venciment")
                                    lVenciment.VenPagProveidor = .Item("Txt_Compte")
                                    lVenciment.VenPagBanc = ""
                                    lVenciment.VenPagImport = .Item("Txt_Import")
                                    lVenciment.VenPagDivisa = .Item("Txt_Divisa")
                                    lVenciment.VenPagImportDivisa = .Item("Txt_ImportDivisa")
                                    lVenciment.VenPagControl = .Item("Txt_Control")
                                    lVenciment.VenPagSituació = ""
                                    lVenciment.VenPagDataSituació = .Item("Txt_Data")
                                    lVenciment.VenPagObservacions = ""
                                    lVenciment.VenPagAsdIdDet = lAssentamentD.AsdIdDet
                                    lVenciment.Desar(LaActual)

                                ' Consecutive C rows share one invoice. Only the first, with
                                ' iNumEfecte at zero, creates it from that row's fields. E.g. C,
                                ' C, K, K, C gives two bills on one invoice and two concept lines
                                ' on the second bill. The final C then starts a new invoice,
                                ' because the K rows reset iNumEfecte.
                                Case "C"
                                    If iNumEfecte = 0 Then

                                        lFactura = New clsGwCCFactura
                                        lFactura.Buidar()
                                        lFactura.FacSerie = .Item("Txt_SerieFact")
                                        lFactura.FacNúmero = .Item("Txt_Control")
                                        lFactura.FacData = .Item("Txt_Data")
                                        lFactura.FacClient = .Item("Txt_Compte")
                                        lFactura.FacGrup = .Item("Txt_Grup")
                                        lFactura.FacAgent = .Item("Txt_Agent")
                                        lFactura.FacImportTotal = .Item("Txt_Base")
                                        lFactura.FacDivisa = .Item("Txt_Divisa")
                                        lFactura.FacImportTotalDivisa = .Item("Txt_Quota")
                                        lFactura.FacGerent = .Item("Txt_Gerent")
                                        lFactura.FacObservacions = ""
                                        lFactura.FacAsdIdDet = lAssentamentD.AsdIdDet
                                        lFactura.CrearNovaFactura(LaActual)
                                        lFactura.ClsComptabilitat = LaActual
                                    End If

                                    iNumEfecte = iNumEfecte + 1

                                    lEfecte = New clsGwCCEfecte
                                    lEfecte.Buidar()
                                    lEfecte.ClsFactura = lFactura
                                    ' The bill is tied to the invoice through FacId, so it depends
                                    ' on CrearNovaFactura having set that id. CarFacturaEfecte
                                    ' numbers the bills 1, 2, 3 within the invoice.
                                    lEfecte.CarFactura = lFactura.FacId
                                    lEfecte.CarFacturaEfecte = iNumEfecte
                                    lEfecte.CarImport = .Item("Txt_Import")
                                    lEfecte.CarImportDivisa = .Item("Txt_ImportDivisa")
                                    lEfecte.CarVenciment = .Item("Txt_Venciment")
                                    lEfecte.CarFormaPaga = .Item("Txt_FormaPaga")
                                    lEfecte.CarSituació = .Item("Txt_Situació")
                                    lEfecte.CarDataSituació = .Item("Txt_DataSituació")
                                    lEfecte.CarCCBanc = .Item("Txt_CCBanc")
                                    lEfecte.CarObservacions = .Item("Txt_ObservEfecte")
                                    lEfecte.CarObservacions2 = ""
                                    lEfecte.CarIbanPrefix = .Item("Txt_IbanPrefix")
                                    lEfecte.CarBic = .Item("Txt_Bic")
                                    lEfecte.CarMandatReferència = .Item("Txt_MandatReferència")
                                    lEfecte.CarMandatDataSignatura = .Item("Txt_MandatDataSignatura")
                                    lEfecte.CarConcepteDescriptiuRebut = .Item("Txt_ConcepteDescriptiuRebut")
                                    lEfecte.CrearNouEfecte()
                                    ' Restarts concept line numbering for the bill just created.
                                    iCount = 0

                                Case "K"
                                    lConcepte = New clsGwCCEfecteConcepte
                                    iCount = iCount + 1
                                    ' Concept lines attach to the last bill created and are
                                    ' numbered from 1 by iCount.
                                    lConcepte.CarConcEfecte = lEfecte.CarId
                                    lConcepte.CarConcLínia = iCount
                                    lConcepte.CarConcDescripció = .Item("Txt_ObservEfecte")
                                    lConcepte.CrearNouRegistre(LaActual)


                                Case "R"
                                    lIvaRep = New clsGwIvaRep
                                    ' The record is created first, reloaded by its id with
                                    ' Carregar, then filled and stored with Desar at the end of
                                    ' the case. Its number comes from the running cNúmVenciment
                                    ' counter.
                                    IvRId = lIvaRep.CrearNouRegistre(LaActual)
                                    lIvaRep.Carregar(LaActual, IvRId, Nothing)
                                    lIvaRep.IvRAsdIdDet = lAssentamentD.AsdIdDet
                                    lIvaRep.IvRNúmero = cNúmVenciment
                                    lIvaRep.IvRNom = .Item("Txt_NomCli")
                                    lIvaRep.IvRNif = .Item("Txt_NifCli")
                                    lIvaRep.IvRSerieFactura = .Item("Txt_SerieFact")
                                    '20260227, restaurat, que es prengui de Document, no del Control
                                    If .Item("Txt_IdentFact") = "" Then
                                        lIvaRep.IvRDocument = .Item("Txt_Control")
                                    Else
                                        lIvaRep.IvRDocument = .Item("Txt_IdentFact")
                                    End If
                                    lIvaRep.IvRBase = .Item("Txt_Base")
                                    ' In V00.00 mode the percentage is the detail amount over the
                                    ' base, times 100, rounded to one decimal: 10.5 on a base of
                                    ' 50 gives 21.0. Other versions take Txt_Percent as staged.
                                    If wVersió = "V00.00" Then
                                        'versió original del programa, abans de 20171023, que es refiava dels valors Import i Base per saber el percentatge
                                        lIvaRep.IvRPercent = Math.Round(Divideix(lAssentamentD.AsdImport, .Item("Txt_Base")) * 100, 1)
                                    Else
                                        'nova versió a partir de 20171023, que ho pren de la matrícula
                                        lIvaRep.IvRPercent = .Item("Txt_Percent")
                                    End If
                                    lIvaRep.IvRResum = .Item("Txt_Tipus")
                                    lIvaRep.IvRClaveOper = .Item("Txt_ClaveOper")
                                    lIvaRep.IvRDataOper = .Item("Txt_DataOper")
                                    lIvaRep.IvRTiquetsN = .Item("Txt_TiquetsN")
                                    lIvaRep.IvRTiquetsA = .Item("Txt_TiquetsA")
                                    lIvaRep.IvRTiquetsZ = .Item("Txt_TiquetsZ")
                                    lIvaRep.IvRRecEquiv = .Item("Txt_RecEquiv")
                                    If LaActual.OpcióSII Then 'si l'empresa està configurada amb el SII
                                        'recupera els codis fiscals (dades fiscals) del client en cas que es tracti d'una
                                        'linia en que el Tipus Iva sigui 'U' (exempt EU) o 'W' (Inversió subjecte passiu)
                                        '
                                        'Camps txt necessaris
                                        'Txt_DataOper
                                        'Txt_NifCli
                                        '***

                                        If IsDBNull(.Item("Txt_DataOper")) Then
                                            ' A missing operation date falls back to the date of
                                            ' the current header.
                                            lIvaRep.IvRDataExpedicióFactura = lAssentament.AscData
                                        Else
                                            lIvaRep.IvRDataExpedicióFactura = .Item("Txt_DataOper")
                                        End If

                                        'valors per defecte per dades SII que no venen de _Temp_ImportacióTxt.Txt_...
                                        lIvaRep.IvRPaís = ""
                                        lIvaRep.IvRTipusIdentificació = ""
                                        lIvaRep.IvRNoSubjecta = False
                                        lIvaRep.IvRExempta = False
                                        lIvaRep.IvRCausaExempció = ""
                                        lIvaRep.IvRNoExemptaTipus = ""
                                        lIvaRep.IvRTipusFactura = ""
                                        lIvaRep.IvRRectTipus = ""
                                        lIvaRep.IvRRectNumSerieFactura = ""
                                        lIvaRep.IvRRectBaseRectificada = 0
                                        lIvaRep.IvRRectQuotaRectificada = 0
                                        lIvaRep.IvRRectQuotaRecarRectificada = 0   'Dec.2022
                                        lIvaRep.IvRClauRègimEspecial = ""
                                        ' The description starts from the staged row and may be
                                        ' replaced below from the fiscal data when the row left it
                                        ' empty.
                                        lIvaRep.IvRDescripcióOperació = .Item("Txt_SIIDescripcióFra")
                                        lIvaRep.IvRTipusOperació = ""
                                        lIvaRep.IvRSiiTramesa = ""
                                        '***
                                        If .Item("Txt_NifCli") & "" > "" Then
                                            'recupera els camps de la constant fiscal
                                            lDadFis = New clsGwDadesFiscals
                                            ' Fiscal data is looked up by the row's NIF. Its
                                            ' country, identification type and codes are copied
                                            ' only when the loaded record has a non-empty
                                            ' DadFisNif; otherwise the defaults just set remain.
                                            lDadFis.Carregar(LaActual, .Item("Txt_NifCli"), Nothing)
                                            If lDadFis.DadFisNif <> "" Then
                                                ' segueix SII wVersió = V02.10
                                                lIvaRep.IvRPaís = lDadFis.DadFisPaís
                                                lIvaRep.IvRTipusIdentificació = lDadFis.DadFisTipusId
                                                lIvaRep.IvRNoSubjecta = lDadFis.DAN_IvRNoSubjecta
                                                lIvaRep.IvRExempta = lDadFis.DAN_IvRExempta
                                                lIvaRep.IvRCausaExempció = lDadFis.DAN_IvRCausaExempció
                                                lIvaRep.IvRNoExemptaTipus = lDadFis.DAN_IvRNoExemptaTipus
                                                lIvaRep.IvRTipusFactura = lDadFis.DAN_IvRTipusFactura
                                                lIvaRep.IvRClauRègimEspecial = lDadFis.DAN_IvRClauRègimEspecial
                                                lIvaRep.IvRTipusOperació = lDadFis.DAN_IvRTipusOperació
                                                'si la línia del .txt (línia amb txt_tipuslin = "C") no ha portat 
                                                'valor al camp Txt_SIIDescripcióFra, i a la constant fiscal hi ha el
                                                'valor del camp DAN_IvRDescripcióOperació, actualitzar el valor amb
                                                'el de la constant de dades fiscals.
                                                If .Item("Txt_SIIDescripcióFra") = "" Then
                                                    lIvaRep.IvRDescripcióOperació = lDadFis.DAN_IvRDescripcióOperació
                                                End If
                                            End If
                                        End If
                                    End If
                                    lIvaRep.Desar(LaActual, Nothing)
                                    ' Advances after each R row, so successive R rows get
                                    ' consecutive numbers across the whole run: a starting number
                                    ' of 40 gives 40, 41, 42, carrying over from one transaction
                                    ' number to the next.
                                    cNúmVenciment = cNúmVenciment + 1

                                ' Mirrors the R case for clsGwIvaSup, numbered from cClient. It
                                ' adds Txt_BensInver and, under SII, the registration date, the
                                ' supported quota and the IvSInversióSubjectePassiu flag from
                                ' fiscal data.
                                Case "S"
                                    lIvS = New clsGwIvaSup
                                    IvSId = lIvS.CrearNouRegistre(LaActual)
                                    lIvS.Carregar(LaActual, IvSId, Nothing)
                                    lIvS.IvSAsdIdDet = lAssentamentD.AsdIdDet
                                    lIvS.IvSNúmero = cClient
                                    lIvS.IvSNom = .Item("Txt_NomCli")
                                    lIvS.IvSNif = .Item("Txt_NifCli")
                                    '20260227, restaurat, que es prengui de Document, no del Control
                                    If .Item("Txt_IdentFact") = "" Then
                                        lIvS.IvSDocument = .Item("Txt_Control")
                                    Else
                                        lIvS.IvSDocument = .Item("Txt_IdentFact")
                                    End If
                                    lIvS.IvSBase = .Item("Txt_Base")
                                    If wVersió = "V00.00" Then
                                        'versió original del programa
                                        lIvS.IvSPercent = Math.Round(Divideix(lAssentamentD.AsdImport, .Item("Txt_Base")) * 100, 1)
                                    Else
                                        'nova versió a partir de 20171023
                                        lIvS.IvSPercent = .Item("Txt_Percent")
                                    End If
                                    lIvS.IvSResum = .Item("Txt_Tipus")
                                    lIvS.IvSClaveOper = .Item("Txt_ClaveOper")
                                    lIvS.IvSDataOper = .Item("Txt_DataOper")
                                    lIvS.IvSTiquetsN = .Item("Txt_TiquetsN")
                                    lIvS.IvSTiquetsA = .Item("Txt_TiquetsA")
                                    lIvS.IvSTiquetsZ = .Item("Txt_TiquetsZ")
                                    lIvS.IvSBensInver = .Item("Txt_BensInver")
                                    If LaActual.OpcióSII Then 'si l'empresa està configurada amb el SII
                                        'recupera els codis fiscals (dades fiscals) del client en cas que es tracti d'una
                                        'linia en què el Tipus Iva sigui 'W' (Inversió subjecte passiu)
                                        '
                                        'Camps txt necessaris
                                        'Txt_DataOper
                                        'Txt_NifCli
                                        '***

                                        If IsDBNull(.Item("Txt_DataOper")) Then
                                            lIvS.IvSDataExpedicióFactura = lAssentament.AscData
                                        Else
                                            lIvS.IvSDataExpedicióFactura = .Item("Txt_DataOper")
                                        End If
                                        ' The registration date is the header date whatever
                                        ' Txt_DataOper holds.
                                        lIvS.IvSDataRegistreComptable = lAssentament.AscData
                                        'valors per defecte per dades SII que no venen de _Temp_ImportacióTxt.Txt_...
                                        lIvS.IvSPaís = "" 'valora de Dades Fiscals
                                        lIvS.IvSTipusIdentificació = "" 'valora de Dades Fiscals
                                        lIvS.IvSInversióSubjectePassiu = False
                                        lIvS.IvSTipusFactura = ""
                                        lIvS.IvSRectTipus = ""
                                        lIvS.IvSRectNumSerieFactura = ""
                                        lIvS.IvSRectBaseRectificada = 0
                                        lIvS.IvSRectQuotaRectificada = 0
                                        lIvS.IvSRectQuotaRecarRectificada = 0
                                        lIvS.IvSClauRègimEspecial = ""
                                        lIvS.IvSDescripcióOperació = .Item("Txt_SIIDescripcióFra") 'valora de Dades Fiscals
                                        ' The supported quota is the amount of the last detail
                                        ' written, so an S row has to follow the detail that
                                        ' carries its amount.
                                        lIvS.IvSQuotaSuportada = lAssentamentD.AsdImport
                                        If wVersió = "V00.00" Then
                                            'versió original del programa: agafava la base i la quota calculava el %
                                            'quota / base * 100
                                            lIvS.IvSPercent = Math.Round(Divideix(lAssentamentD.AsdImport, .Item("Txt_Base")) * 100, 1)
                                        Else
                                            'a partir del 20171023: agafa el percentatge de la matrícula
                                            lIvS.IvSPercent = .Item("Txt_Percent")
                                        End If
                                        lIvS.IvSSiiTramesa = ""

                                        If .Item("Txt_NifCli") & "" > "" Then
                                            'recupera els camps de la constant fiscal si es tracta d'una
                                            'línia en què el Tipus Iva sigui 'W' (Inversió subjecte passiu)
                                            lDadFis = New clsGwDadesFiscals
                                            lDadFis.Carregar(LaActual, .Item("Txt_NifCli"), Nothing)
                                            If lDadFis.DadFisNif <> "" Then
                                                'segueix SII wVersió = V02.10
                                                lIvS.IvSPaís = lDadFis.DadFisPaís
                                                lIvS.IvSTipusIdentificació = lDadFis.DadFisTipusId
                                                lIvS.IvSTipusFactura = lDadFis.DAN_IvSTipusFactura
                                                lIvS.IvSClauRègimEspecial = lDadFis.DAN_IvSClauRègimEspecial
                                                lIvS.IvSInversióSubjectePassiu = lDadFis.DAN_IvSInversióSubjectePassiu
                                                'si la línea del .txt (línea amb txt_tipuslin = "C") no ha portat
                                                'valor al camp Txt_SIIDescripcióFra, i la constant fiscal hi ha el
                                                'valor al camp DAN_IvSDescripcióOperació, actualitzar el valor amb 
                                                'el valor de la constant de dades fiscals.
                                                If .Item("Txt_SIIDescripcióFra") = "" Then
                                                    lIvS.IvSDescripcióOperació = lDadFis.DAN_IvSDescripcióOperació 'valora de Dades Fiscals
                                                End If
                                            End If
                                        End If
                                    End If
                                    lIvS.Desar(LaActual, Nothing)
                                    ' Advances per S row in the same way cNúmVenciment does for R
                                    ' rows.
                                    cClient = cClient + 1

                                Case "I"
                                    ' The clsGWRetenIRPF record takes its number from a lookup on
                                    ' mConnActual rather than from a running counter. Its RetId
                                    ' comes from CrearNouRegistre, assigned after the fields are
                                    ' filled and before Desar stores them.
                                    Dim lRetenció As New clsGWRetenIRPF
                                    lRetenció.Buidar()
                                    lRetenció.BuscarNouRetNúmero(mConnActual)
                                    lRetenció.RetNom = .Item("Txt_NomCli")
                                    lRetenció.RetNif = .Item("Txt_NifCli")
                                    lRetenció.RetProvíncia = .Item("Txt_Província")
                                    lRetenció.RetClave = .Item("Txt_Clave")
                                    lRetenció.RetBase = .Item("Txt_Base")
                                    lRetenció.RetAsdIdDet = lAssentamentD.AsdIdDet
                                    lRetenció.RetId = lRetenció.CrearNouRegistre(LaActual)
                                    lRetenció.Desar(LaActual, Nothing)

                            End Select
                            ' Any row other than C or F ends the current invoice run, so the next
                            ' C row starts a new invoice. This test uses the raw line type, not
                            ' the trimmed, upper-cased value used by the Select.
                            If .Item("Txt_TipusLin") & "" <> "C" And .Item("Txt_TipusLin") & "" <> "F" Then
                                iNumEfecte = 0
                            End If
                        End If
                    End With
                Next
            Next

            ' Reached only when the whole range was processed with no early exit or exception.
            Me.Cursor = Cursors.Default

            ' Stored with SaveSetting under the product name's Settings section: ImportarTxtResult
            ' "1" marks a completed run, and the two ids bracket the detail lines it wrote.
            SaveSetting(Application.ProductName, "Settings", "ImportarTxtResult", "1")
            SaveSetting(Application.ProductName, "Settings", "ImportarTxtResultAsdIdDet_A", mImportarTxtResultAsdIdDet_A)
            SaveSetting(Application.ProductName, "Settings", "ImportarTxtResultAsdIdDet_Z", mImportarTxtResultAsdIdDet_Z)


            ' zzMarcarFitxer is called only after the settings are stored.
            zzMarcarFitxer()

            'informar del resultat del procès, entre altres
            'si s'han generat efectes pagar o cobrar per als pagaments que no tinguin venciment
            '
            mMsg = Trad(201, "Procés finalitzat", False)
            ' The summary starts with the completion text. Each paragraph below is appended only
            ' when its counter is positive, with the count replacing its #n placeholder.
            If mVencimPagaCreats > 0 Then
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.521, "S'han creat #1 efectes a pagar que no tenien informació de venciment en ", False), "#1", mVencimPagaCreats) & fCR(1) & Trad(1057.522, "el fitxer importat.", False)
            End If
            If mVencimentsPagats > 0 Then
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.524, "S'han marcat com a pagats (PG) #2 efectes de la cartera que coincidien amb", False), "#2", mVencimentsPagats) & fCR(1) & Trad(1057.525, "pagaments del fitxer importat.", False)
            End If
            ' Payments without maturity beyond those matched are reported as unmatched; e.g. 5
            ' such payments with 3 marked PG report 2.
            If mPagamentsProveSenseVenciment > mVencimentsPagats Then
                mVencimentsNoPagats = mPagamentsProveSenseVenciment - mVencimentsPagats
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.527, "Hi ha hagut #3 pagaments del fitxer importat dels quals NO s'ha trobat cap", False), "#3", mVencimentsNoPagats) & fCR(1) & Trad(1057.528, "efecte pendent a la cartera de proveïdors.", False)
            End If

            If mVencimCobrCreats > 0 Then
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.621, "S'han creat #1 efectes a cobrar que no tenien informació de venciment en ", False), "#1", mVencimCobrCreats) & fCR(1) & Trad(1057.622, "el fitxer importat.", False)
            End If
            If mVencimentsCobrats > 0 Then
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.624, "S'han marcat com a cobrats (CB) #2 efectes de la cartera que coincidien amb", False), "#2", mVencimentsCobrats) & fCR(1) & Trad(1057.625, "pagaments del fitxer importat.", False)
            End If
            ' Same arithmetic for receivables: 4 collections without maturity and 4 marked CB add
            ' no paragraph, since 4 is not greater than 4.
            If mCobramentsCliSenseVenciment > mVencimentsCobrats Then
                mVencimentsNoCobrats = mCobramentsCliSenseVenciment - mVencimentsCobrats
                mMsg = mMsg & fCR(2) & Replace(Trad(1057.627, "Hi ha hagut #3 cobraments del fitxer importat dels quals NO s'ha trobat cap", False), "#3", mVencimentsNoCobrats) & fCR(1) & Trad(1057.628, "efecte pendent a la cartera de clients.", False)
            End If

            ' MsgBox is modal, so the cancel handler below runs only after the user closes the
            ' summary.
            MsgBox(mMsg)
            ' The cancel button's click handler is invoked directly, with Nothing for both sender
            ' and event arguments.
            btnCancelar2_Click(Nothing, Nothing)

        Catch ex As Exception

            ' Any exception lands here: the cursor is restored and the form name, method name and
            ' message are shown. The settings, zzMarcarFitxer and the summary are skipped, and
            ' nothing here undoes the records this run already wrote.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

#End Region

End Class
