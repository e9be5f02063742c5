' Fills the account detail panel and the movements grid when a row of the accounts grid is
' clicked. The account's fields come from the in-memory table mComTable, and the cost-centre flag
' may come from a clsGwCompte loaded for the same code. Its journal lines are read through mConn,
' and mPGC, LaActual and pbIdiomaActual set the descriptions and header language. The three option
' buttons only send focus back to the search box.
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmComptes
    Inherits System.Windows.Forms.Form

    Private Sub dgv1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellClick
        Dim mDr As DataRow
        Dim xComCodi As String, xComDescripció As String
        Dim oCom As New clsGwCompte

        Try
            ' Code and description come from CurrentRow, not from e.RowIndex. Any exception, from
            ' here down to the grid formatting, is caught at the end and shown as a message.
            xComCodi = CStr(dgv1.CurrentRow.Cells("ComCodi").Value)
            xComDescripció = CStr(dgv1.CurrentRow.Cells("ComDescripció").Value)

            'Cercar registre
            mDr = mComTable.Rows.Find(xComCodi)

            ' Loaded before the With block so that ComCalCentreCost is ready for the cost-centre
            ' checkbox.
            oCom.Carregar(LaActual, xComCodi, Nothing)

            ' If Rows.Find finds no row with this key, mDr is Nothing and this block throws. The
            ' handler then stops before the movements are loaded.
            With mDr
                txtComCodi.Text = .Item("ComCodi") & ""
                txtComDescripció.Text = .Item("ComDescripció") & ""

                'PGC.Compte
                lblPGC.Text = "PGC " & mPGC
                lblDescripcióPGC.Text = GwMissatges.PGCComDescripció(mPGC, CStr(.Item("ComCodi")), LaActual.Idioma)
                ' The PGC description appears only when it differs from the account's own
                ' description. The "PGC" label is also hidden for codes longer than four
                ' characters.
                lblDescripcióPGC.Visible = (lblDescripcióPGC.Text <> txtComDescripció.Text)
                lblPGC.Visible = lblDescripcióPGC.Visible And Len(txtComCodi.Text) <= 4

                txtComNif.Text = .Item("ComNif") & ""
                ' The colour is reset first so that red from a previously shown account does not
                ' carry over. Only a non-empty NIF that fails NifCifBo turns red.
                txtComNif.BackColor = txtComObservacions.BackColor
                If .Item("ComNif") & "" <> "" Then
                    If Not NifCifBo(.Item("ComNif") & "") Then txtComNif.BackColor = Color.Red
                End If
                txtComObservacions.Text = .Item("ComObservacions") & ""

                ' When the code length equals the first level length LaActual.Nivells(0), the
                ' stored ComCostos column is used; otherwise the value from clsGwCompte is used.
                ' With Nivells(0)=3, "430" takes the column and "43000001" takes oCom.
                chkCostos.Checked = IIf(Len(xComCodi) = LaActual.Nivells(0), .Item("ComCostos"), oCom.ComCalCentreCost)
                chkCostos.Checked = IIf(Len(xComCodi) = LaActual.Nivells(0), .Item("ComCostos"), oCom.ComCalCentreCost)

                'DadesFiscals
                txtDadFisNif.Text = .Item("DadFisNif") & ""
                ' The fiscal-data edit button is shown only when a fiscal NIF exists.
                If txtDadFisNif.Text <> "" Then
                    btnModificarDadesFiscals.Visible = True
                Else
                    btnModificarDadesFiscals.Visible = False
                End If
                txtDadFisCarrer.Text = .Item("DadFisCarrer") & ""
                txtDadFisCodiPostal.Text = .Item("DadFisCodiPostal") & ""
                txtDadFisNom.Text = .Item("DadFisNom") & ""
                txtDadFisObservacions.Text = .Item("DadFisObservacions") & ""
                txtDadFisPaís.Text = .Item("DadFisPaís") & ""
                txtDadFisPoblació.Text = .Item("DadFisPoblació") & ""

                ' The balance is debit minus credit, e.g. 1500 − 400 shows as "1,100.00".
                txtSaldo.Text = Format(.Item("ComDeure13") - .Item("ComHaver13"), "#,0.00")
                lblCompte.Text = xComCodi & fCR(1) & xComDescripció
            End With

            'Moviments
            Dim mSQL As String, mDA As OleDb.OleDbDataAdapter, mDT As DataTable
            ' LIKE with code & "%" matches the account and every account starting with it, so
            ' "430" also returns lines of "43000001". Lines with AsdDH='D' fill the debit column;
            ' any other value fills the credit column. xNúm joins the journal, entry number and
            ' line.
            mSQL = "SELECT AscIdCap, " &
                                " AscData, " &
                                " Trim(AscDiari & ' ' & AscNúmero & '·' & AsdLínia) as xNúm, " &
                                " AsdIdDet, " &
                                " AsdDescripció, " &
                                " AsdControl, " &
                                " AsdDH, " &
                                " AsdImport, " &
                                " IIf(AsdDH='D',AsdImport,Null) as xImportDeure, " &
                                " IIf(AsdDH='D',Null,AsdImport) as xImportHaver, " &
                                " AsdCompte " &
                    "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " &
                    "Where AsdCompte like ? " &
                    "Order by AscData, AscDiari, AscNúmero, AsdLínia"
            mDA = New OleDb.OleDbDataAdapter(mSQL, mConn)
            ' OleDb binds parameters by position, so the "?" name does not matter, only the order
            ' does.
            mDA.SelectCommand.Parameters.AddWithValue("?", xComCodi & "%")
            mDT = New DataTable
            mDA.Fill(mDT)
            dgvMoviments.DataSource = mDT

            ' Ids and the raw DH/amount columns are hidden because the split debit/credit columns
            ' show the same data.
            dgvMoviments.Columns("AscIdCap").Visible = False
            dgvMoviments.Columns("AsdIdDet").Visible = False
            dgvMoviments.Columns("AsdDH").Visible = False
            dgvMoviments.Columns("AsdImport").Visible = False

            With dgvMoviments.Columns("AscData")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .DefaultCellStyle.Format = "dd/MM/yy"
                ' Headers are Spanish for any language other than "CA".
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Fecha", "Data")
            End With
            With dgvMoviments.Columns("xNúm")
                .Width = 60
                .HeaderText = "Número"
            End With
            With dgvMoviments.Columns("AsdDescripció")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Descripción", "Descripció")
            End With
            With dgvMoviments.Columns("AsdControl")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = "Control"
            End With
            With dgvMoviments.Columns("xImportDeure")
                .Width = 70
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Debe", "Deure")
            End With
            With dgvMoviments.Columns("xImportHaver")
                .Width = 70
                .DefaultCellStyle.Format = "#,0.00"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Haber", "Haver")
            End With
            With dgvMoviments.Columns("AsdCompte")
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .HeaderText = IIf(pbIdiomaActual <> "CA", "Cuenta", "Compte")
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the three search-mode options returns focus to txtBusca so typing can continue.
    ''' </summary>
    Private Sub optC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optC.CheckedChanged
        txtBusca.Focus()
    End Sub

    Private Sub optD_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optD.CheckedChanged
        txtBusca.Focus()
    End Sub

    Private Sub optN_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optN.CheckedChanged
        txtBusca.Focus()
    End Sub

End Class
