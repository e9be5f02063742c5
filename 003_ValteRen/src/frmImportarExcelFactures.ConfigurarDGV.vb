Imports MySql.Data.MySqlClient


Imports System.Security.Cryptography

Imports VB = Microsoft.VisualBasic


Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the 65 columns of the import preview grid, with the headers and visibility that match
    ''' the current issued/received option and company settings. Each column is addressed by a
    ''' running index, so the blocks below fix the column positions.
    ''' </summary>
    Private Sub zConfigurarDGV1()

        ' Rows from an earlier preview are dropped before the columns are redefined, so no old row
        ' is left with cells under changed columns.
        DGV1.Rows.Clear()

        With DGV1
            ' The index sequence below ends at 64, so this count must grow with every block added.
            ' Columns(I) past the count throws. When the grid already has 65 columns they are
            ' reused, not recreated. Any property this method does not set keeps the value from
            ' the previous call.
            .ColumnCount = 65

            ' Theme visual styles are turned off so the header cell styles set here are not
            ' overridden by the system look.
            .EnableHeadersVisualStyles = False
            ' The header row gets a fixed 30 pixels. This only holds while the grid's header
            ' height size mode allows manual sizing, because the AutoSize mode works out the
            ' height itself and overrides this value.
            .ColumnHeadersHeight = 30
            ' Headers are switched on here, so the column titles built below show even if they
            ' were turned off before this call.
            .ColumnHeadersVisible = True

            ' The row template only affects rows added after it is set. Rows are cleared above, so
            ' every preview row gets this height.
            .RowTemplate.Height = 18
        End With

        Dim I As Integer = 0

        ' Column 0 holds the invoice number. Its header is a fixed literal that does not go
        ' through Trad, so it reads the same in either language. It is right-aligned like the
        ' amount columns.
        With DGV1.Columns(I)
            .Name = "NúmFra"
            .HeaderText = "Número Factura"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Width = 85
            ' ReadOnly only stops the user from editing cells in the grid. Code can still assign
            ' Value to these cells, even though every column set up here is read-only.
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "Sèrie"
            ' The {ES} marker in the first argument separates the Catalan text from the Spanish
            ' text. The header gets whatever Trad returns for that pair.
            .HeaderText = Trad("Sèrie{ES}Serie", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Width = 50
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "DataFra"
            .HeaderText = Trad("Data expedició factura{ES}Fecha expedición factura", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' This date format only applies when the cell holds a DateTime. A string value is
            ' shown as it is.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "DataAss"
            .HeaderText = Trad("Data assentament{ES}Fecha asiento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' DataAss uses the same centred dd/MM/yyyy layout as DataFra, so day and month always
            ' show as two digits and the year as four. Each "/" in a .NET custom format stands for
            ' the current culture's date separator, so another culture's separator takes its
            ' place.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The column name stays CliProCompte under both options and only the header text
            ' changes, so code that reads this column by name works the same for issued and
            ' received invoices.
            .Name = "CliProCompte"
            ' The option is read only when this method runs. If optEmeses changes afterwards, this
            ' header and the other sale/purchase headers keep the old wording until the grid is
            ' set up again.
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Client{ES}Cuenta Cliente", "Compte Proveïdor{ES}Cuenta Proveedor"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CliProNom"
            ' Unlike the account header just above, this header does not depend on optEmeses and
            ' is the same whichever option is chosen.
            .HeaderText = Trad("Nom{ES}Nombre", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CliProNif"
            ' "Nif" is a fixed literal and is not passed through Trad.
            .HeaderText = "Nif"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' This column name contains a dot, so any lookup by name must use "Ref.Document"
            ' exactly. The same care applies to accented names such as "NúmFra", "Sèrie" and
            ' "Població".
            .Name = "Ref.Document"
            .HeaderText = Trad("Ref.Document{ES}Ref.Documento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "Comentari"
            .HeaderText = Trad("Comentari{ES}Comentario", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "PreCodi"
            ' PreCodi's header goes through Trad, while the next column, ParCodi, uses the literal
            ' "Partida".
            .HeaderText = Trad("Pressupost{ES}Presupuesto", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "ParCodi"
            .HeaderText = "Partida"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "Carrer"
            ' From here some headers call Trad with a number as the first argument and Catalan
            ' text as the second, instead of the {ES} pair form. The header is still whatever Trad
            ' returns.
            .HeaderText = Trad(3020.113, "Carrer", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "Població"
            .HeaderText = Trad(3020.114, "Població", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CodiPostal"
            ' CodiPostal uses the fixed literal "C.P." and a narrow 43-pixel width.
            .HeaderText = "C.P."
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 43
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "País"
            .HeaderText = Trad(9505, "País", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' At 28 pixels País is the narrowest visible column. Text wider than the column is cut
            ' off on screen, but the cell value itself is not changed.
            .Width = 28
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "Descripció"
            .HeaderText = Trad(10, "Descripció", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' TotalFra is column 16. It and most amount columns below are right-aligned with the
            ' grouped two-decimal format.
            .Name = "TotalFra"
            .HeaderText = "Total Factura"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' This pattern groups thousands and keeps two decimals, using the current culture's
            ' separators. For example, 1234.5 shows as 1,234.50, or 1.234,50 under a Spanish or
            ' Catalan culture. It only formats numeric values, not strings.
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' DataVencim is column 17, the last of the invoice header columns. The sale or
            ' purchase lines start right after it.
            .Name = "DataVencim"
            .HeaderText = Trad("Venciment{ES}Vencimiento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            ' As a worked case, with optEmeses checked, OpcióVencimCobr off and OpcióCarCli on,
            ' the expression below is True And (False Or True), which gives True, so the column
            ' shows. With optRebudes checked and OpcióVencimPaga off, it is hidden. VB's And and
            ' Or evaluate every operand, so all the settings are read each time.
            .ReadOnly = True
            ' Shown for issued invoices when either OpcióVencimCobr or OpcióCarCli is on, and for
            ' received invoices when OpcióVencimPaga is on. The RecData column uses the same
            ' condition, so a change here should be made there too.
            .Visible = (optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli)) Or (optRebudes.Checked And LaActual.OpcióVencimPaga)
        End With
        I = I + 1


        ' There are three sale/purchase lines (suffixes 0 to 2). Each line is an account, a cost
        ' centre and an amount, and the header numbers run 1 to 3.
        With DGV1.Columns(I)
            ' IIf evaluates both strings and returns the chosen one as an Object before Trad
            ' receives it. With optEmeses checked the header is built from the sales text,
            ' otherwise from the purchases text.
            .Name = "VenComCompte0"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Vendes (1){ES}Cuenta Ventas (1)", "Compte Compres (1){ES}Cuenta Compras (1)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CCost0"
            ' The cost-centre header adds the line number after Trad returns, as " (1)". The
            ' account and amount headers instead carry the number inside the text given to Trad.
            .HeaderText = Trad(12, "Centre de Cost", False) & " (1)"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' All three cost-centre columns follow LaActual.OpcióCostos. They stay in the grid and
            ' only their display is switched.
            .Visible = LaActual.OpcióCostos
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' Each line's amount is right-aligned with two decimals, and its header follows
            ' optEmeses, switching between sale and purchase wording.
            .Name = "VenComImport0"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Import Venda (1){ES}Importe Venta (1)", "Import Compra (1){ES}Importe Compra (1)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The second line repeats the first, with suffix 1 in every name and "(2)" in every
            ' header, at indexes 21, 22 and 23. Code that builds names from a zero-based line
            ' index n therefore matches header number n + 1.
            .Name = "VenComCompte1"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Vendes (2){ES}Cuenta Ventas (2)", "Compte Compres (2){ES}Cuenta Compras (2)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CCost1"
            .HeaderText = Trad(12, "Centre de Cost", False) & " (2)"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' Same rule as CCost0: with OpcióCostos off this column is hidden but stays in the
            ' grid at index 22.
            .Visible = LaActual.OpcióCostos
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "VenComImport1"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Import Venda (2){ES}Importe Venta (2)", "Import Compra (2){ES}Importe Compra (2)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The third line closes the sale or purchase block at index 26. No fourth line of
            ' columns is defined.
            .Name = "VenComCompte2"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Vendes (3){ES}Cuenta Ventas (3)", "Compte Compres (3){ES}Cuenta Compras (3)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CCost2"
            .HeaderText = Trad(12, "Centre de Cost", False) & " (3)"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' With OpcióCostos on, the cost-centre columns at 19, 22 and 25 all show. With it off,
            ' all three hide together, since they read the same setting.
            .Visible = LaActual.OpcióCostos
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "VenComImport2"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Import Venda (3){ES}Importe Venta (3)", "Import Compra (3){ES}Importe Compra (3)"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1


        ' The disbursement (Suplerts) columns only show when chkSuplerts is ticked. Their
        ' visibility is fixed when this runs, so a later change to the checkbox needs the grid set
        ' up again.
        With DGV1.Columns(I)
            ' There is a single disbursement line, so only suffix 0 exists for SuplertsCompte,
            ' SuplertsCCost and SuplertsImport, at indexes 27 to 29.
            .Name = "SuplertsCompte0"
            .HeaderText = Trad("Compte Suplerts{ES}Cuenta Suplidos", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            ' As a worked case, with chkSuplerts ticked and OpcióCostos off, this account column
            ' and the amount column show while the disbursement cost-centre column is hidden.
            .Visible = chkSuplerts.Checked
        End With
        I = I + 1


        With DGV1.Columns(I)
            .Name = "SuplertsCCost0"
            .HeaderText = Trad("Suplerts Centre de Cost{ES}Suplidos Centro de Coste", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' The disbursement cost centre needs both the cost option and the checkbox. Either one
            ' off hides it.
            .Visible = LaActual.OpcióCostos And chkSuplerts.Checked
        End With
        I = I + 1


        With DGV1.Columns(I)
            .Name = "SuplertsImport0"
            ' This header uses the same wording for issued and received invoices. Unlike the
            ' VenComImport headers, it does not depend on optEmeses.
            .HeaderText = Trad("Suplerts import de venda{ES}Suplidos importe de venda", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            ' The amount follows only the checkbox, like the account column, so OpcióCostos has no
            ' effect on it.
            .Visible = chkSuplerts.Checked
        End With
        I = I + 1

        ' There are three VAT lines (suffixes 0 to 2), each made of account, base, percentage and
        ' amount, and all shown only when LaActual.OpcióIva is on. With VAT off the columns still
        ' exist and can still hold values.
        With DGV1.Columns(I)
            .Name = "IvaCompte0"
            ' Each VAT header starts with the literal "Iva (n)" and two spaces, then the
            ' translated word. Only the word after the prefix goes through Trad.
            .HeaderText = "Iva (1)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            ' With OpcióIva on, all twelve VAT columns from index 30 to 41 show. With it off, all
            ' twelve hide together.
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaBase0"
            .HeaderText = "Iva (1)  " & Trad("Base imposable{ES}Base Imponible", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaPerc0"
            ' The percentage header is a literal string with extra spaces and no Trad call, so it
            ' reads the same in both languages.
            .HeaderText = "Iva(1)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The percentage is shown with two decimals and no grouping, so 21 shows as 21.00.
            .DefaultCellStyle.Format = "0.00"
            ' At 45 pixels the percentage column is narrower than the base and amount columns on
            ' either side of it.
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaQuota0"
            .HeaderText = "Iva (1)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The second VAT line repeats the first four columns with suffix 1 and the header
            ' prefix "Iva (2)", at indexes 34 to 37.
            .Name = "IvaCompte1"
            .HeaderText = "Iva (2)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaBase1"
            .HeaderText = "Iva (2)  " & Trad("Base imposable{ES}Base Imponible", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaPerc1"
            .HeaderText = "Iva(2)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaQuota1"
            .HeaderText = "Iva (2)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The third VAT line sits at indexes 38 to 41, the last columns tied to OpcióIva.
            .Name = "IvaCompte2"
            .HeaderText = "Iva (3)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaBase2"
            .HeaderText = "Iva (3)  " & Trad("Base imposable{ES}Base Imponible", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaPerc2"
            .HeaderText = "Iva(3)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaQuota2"
            .HeaderText = "Iva (3)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        I = I + 1

        ' IvaClave and the columns from IBAN onward have no visibility rule, so they always show
        ' whatever the settings are.
        With DGV1.Columns(I)
            ' IvaClave is index 42. Its header "Clave" is a fixed literal and is not translated.
            .Name = "IvaClave"
            .HeaderText = "Clave"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 45
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' At 150 pixels IBAN is the widest column set up here.
            .Name = "IBAN"
            .HeaderText = "IBAN"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 150
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecTipus"
            ' Columns 44 to 50 hold the rectifying-invoice fields. Among them, only RecData has a
            ' visibility rule.
            .HeaderText = Trad("RectTipus{ES}RectTipo", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecData"
            .HeaderText = Trad("RectData{ES}RectFecha", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 85
            .ReadOnly = True
            ' This uses the same condition as DataVencim.
            .Visible = (optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli)) Or (optRebudes.Checked And LaActual.OpcióVencimPaga)
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecSerie"
            ' RecSerie, RecNumFac, RecBase and RecImpRecEq use literal headers, while RecTipus,
            ' RecData and RecImportIVA go through Trad.
            .HeaderText = "RectSerie"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecNumFac"
            .HeaderText = "RectNumFac"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecBase"
            .HeaderText = "RectBase"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' RecBase, RecImportIVA and RecImpRecEq use the same grouped two-decimal format as the
            ' other amounts but are left-aligned. Their figures therefore start at the left edge
            ' of the cell instead of ending at the right edge as in TotalFra.
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecImportIVA"
            .HeaderText = Trad("RectImportIVA{ES}RectImporteIVA", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "RecImpRecEq"
            .HeaderText = "RectImpRecEq"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' DivisaMoneda is index 51, with a fixed literal header.
            .Name = "DivisaMoneda"
            .HeaderText = "DivisaMoneda"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 75
            .ReadOnly = True
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "DivisaCanvi"
            ' DivisaCanvi is index 52, the last column given a header text and a width here.
            .HeaderText = Trad("DivisaCanvi{ES}DivisaCambio", "", False)

            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The exchange rate keeps seven decimals, so 1.0856 shows as 1.0856000. This only
            ' applies when the value is numeric.
            .DefaultCellStyle.Format = "#,0.0000000"
            .Width = 85
            .ReadOnly = True
        End With
        I = I + 1

        ' ERROR gets no header text or width here, so it keeps the grid defaults, or whatever it
        ' had from an earlier call when the columns were reused.
        With DGV1.Columns(I)
            ' ERROR is index 53. It comes after all the data columns and before the hidden ones,
            ' and it is the last column not hidden here.
            .Name = "ERROR"
            .ReadOnly = True
        End With
        I = I + 1


        ' The hidden columns from here on hold the codes as they came from the spreadsheet. They
        ' sit beside the visible columns without being shown. Visible = False only hides them, so
        ' their cells can still be read and written like any other.
        With DGV1.Columns(I)
            ' The hidden columns are named after the visible account and cost-centre columns, in
            ' the same order: VenComCompte0XLS at 54 matches VenComCompte0 at 18, CCost0XLS at 57
            ' matches CCost0 at 19, and so on. Amount, base and percentage columns have no such
            ' counterpart.
            .Name = "VenComCompte0XLS"
            .ReadOnly = True
            ' The hidden columns get no header text, width or format here, since they are not
            ' drawn while Visible stays False.
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "VenComCompte1XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "VenComCompte2XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The cost-centre counterparts at 57 to 59 are hidden whatever OpcióCostos says,
            ' unlike the visible cost-centre columns.
            .Name = "CCost0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CCost1XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "CCost2XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' SuplertsCompte0XLS and SuplertsCCost0XLS stay hidden even when chkSuplerts is
            ' ticked.
            .Name = "SuplertsCompte0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1


        With DGV1.Columns(I)
            .Name = "SuplertsCCost0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            ' The VAT account counterparts at 62 to 64 are the only VAT columns with an XLS copy,
            ' and they are hidden whatever OpcióIva says.
            .Name = "IvaCompte0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1

        With DGV1.Columns(I)
            .Name = "IvaCompte1XLS"
            .ReadOnly = True
            .Visible = False
        End With
        I = I + 1
        With DGV1.Columns(I)
            .Name = "IvaCompte2XLS"
            .ReadOnly = True
            .Visible = False
        End With


    End Sub


End Class
