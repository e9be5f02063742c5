Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Security.Cryptography.X509Certificates


Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the import review grid from scratch: 87 read-only columns in a fixed order. Header
    ''' texts and column visibility depend on optEmeses/optRebudes, chkSuplerts and the LaActual
    ''' options as they stand at the moment of the call. Nothing here updates later, so the method
    ''' has to run again after any of those change, or the grid keeps the old labels and visibility.
    ''' </summary>
    Private Sub zConfigurarDGV1()

        ' Rows are dropped before the columns are reshaped, so the rebuilt grid always starts
        ' empty. This also means every later row is created from the RowTemplate set below.
        DGV1.Rows.Clear()
        Dim i As Integer

        ' On a second call ColumnCount already equals 88, so no column is added or removed. The
        ' same column objects are renamed and restyled, and any property that no block below sets
        ' keeps whatever value it had before the call.
        With DGV1
            ' Index 87 is the last one addressed below, so 88 is enough. Adding a column block
            ' without raising this count makes DGV1.Columns(i) throw ArgumentOutOfRangeException.
            ' The columns created here are unbound and untyped; each block below only names and
            ' styles one of them.
            .ColumnCount = 88
            ' With theme header painting switched off, the per-column HeaderCell.Style settings
            ' below are honoured instead of being overridden by the visual style.
            .EnableHeadersVisualStyles = False
            ' This fixed height only holds while ColumnHeadersHeightSizeMode is not AutoSize.
            .ColumnHeadersHeight = 30
            ' Header visibility is set explicitly, so the translated and styled header texts below
            ' do not depend on any earlier state of the grid.
            .ColumnHeadersVisible = True
            ' The template affects only rows added after this point, which is why the rows are
            ' cleared first.
            .RowTemplate.Height = 18
        End With

        ' i is the running column index and each block addresses the column at i. Inserting or
        ' moving a block shifts the index of every column after it, while lookups by Name are
        ' unaffected.
        i = 0
        ' Index layout, in block order: 0–12 invoice and party data, 13 DataVencim, 14–19
        ' sale/purchase account, cost centre and Suplerts, 20–61 the seven rate groups, 62
        ' IvaClave, 63–66 discount, 67 IBAN, 68–73 Rec…, 74–75 Divisa…, 76 ERROR and 77–87 the
        ' hidden …XLS columns.
        With DGV1.Columns(i)
            ' The accented character is part of the column name, so any lookup by name needs the
            ' same spelling.
            .Name = "NúmFra"
            ' The header is a plain literal rather than a Trad call, so it reads the same whatever
            ' Trad would return. The same holds for Nif, C.P., Total Factura, Clave, IBAN and the
            ' literal Rect… and Divisa headers further down.
            .HeaderText = "Número Factura"
            ' Headers are centred in every column, while cell alignment varies by content: right
            ' for amounts, percentages and the invoice number, centre for dates and left for
            ' accounts, names and other text.
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Widths are fixed pixel values. They stay as set only while neither the column's
            ' AutoSizeMode nor the grid's AutoSizeColumnsMode resizes the column, and this method
            ' sets neither.
            .Width = 85
            ' Each column is made read-only one by one, and this method never sets the grid-level
            ' ReadOnly. A block added without this line would give an editable column.
            .ReadOnly = True
        End With

        ' Every block after the first starts by advancing i. A block copied without this line
        ' would overwrite the settings of the column before it instead of configuring a new one.
        i = i + 1
        With DGV1.Columns(i)
            .Name = "Sèrie"
            ' This call form passes both wordings in a single string joined by the {ES} marker,
            ' with an empty second argument. The header is whatever Trad returns for that string.
            .HeaderText = Trad("Sèrie{ES}Serie", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Width = 50
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "DataFra"
            .HeaderText = Trad("Data expedició factura{ES}Fecha expedición factura", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Dates are centred, unlike the text and amount columns around them.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The date format applies only when the cell holds a DateTime value; a string value is
            ' shown as stored.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "DataAss"
            .HeaderText = Trad("Data assentament{ES}Fecha asiento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Same display rules as DataFra: centred, with the culture's date separator in place
            ' of "/".
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "CliProCompte"
            ' The header is worded for a customer when optEmeses is checked and for a supplier
            ' otherwise. IIf returns Object and evaluates both branches, which is harmless here
            ' because both are literals.
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Client{ES}Cuenta Cliente", "Compte Proveïdor{ES}Cuenta Proveedor"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Account codes are left-aligned like text, even though the amount columns are
            ' right-aligned.
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "CliProNom"
            .HeaderText = Trad("Nom{ES}Nombre", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Names and descriptions get 100 pixels. Longer values are cut off in the cell
            ' display, but the stored value is unchanged.
            .Width = 100
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "CliProNif"
            .HeaderText = "Nif"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Carrer"
            ' Here Trad takes a numeric first argument with the literal as second argument, unlike
            ' the {ES} form used elsewhere. The header is whatever Trad returns for that pair.
            .HeaderText = Trad(3020.113, "Carrer", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Like NúmFra, this name and País, Descripció and DescompteRaó contain accented
            ' characters, so code reading cells by name must use the exact spelling.
            .Name = "Població"
            .HeaderText = Trad(3020.114, "Població", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "CodiPostal"
            .HeaderText = "C.P."
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' At 43 and 28 pixels, the postal-code and country columns are the narrowest text
            ' columns. They fit short codes, not full names.
            .Width = 43
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "País"
            ' Same numeric-key Trad form as Carrer and Població.
            .HeaderText = Trad(9505, "País", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 28
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Descripció"
            .HeaderText = Trad(10, "Descripció", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 100
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "TotalFra"
            ' The total keeps a literal header, while the sales or purchase amount further on
            ' switches its wording with optEmeses.
            .HeaderText = "Total Factura"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' This format uses a thousands separator and two decimals taken from the current
            ' culture. For example, 1234.5 shows as "1,234.50" under an English culture and
            ' "1.234,50" under a Spanish or Catalan one. The underlying cell value is not rounded.
            .DefaultCellStyle.Format = "#,0.00"
            ' Negative totals keep the leading minus in this format. For example, -1234.5 shows as
            ' "-1,234.50" under an English culture.
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Worked cases for the visibility rule set below. With optEmeses checked,
            ' OpcióVencimCobr False and OpcióCarCli True, the column shows. With optRebudes
            ' checked and OpcióVencimPaga False, it is hidden even when OpcióVencimCobr is True.
            ' With neither option checked, it is hidden.
            .Name = "DataVencim"
            .HeaderText = Trad("Venciment{ES}Vencimiento", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 80
            .ReadOnly = True
            ' The due-date column is shown for issued invoices when either
            ' LaActual.OpcióVencimCobr or LaActual.OpcióCarCli is set, and for received invoices
            ' only when LaActual.OpcióVencimPaga is set. And/Or evaluate every operand, which is
            ' fine here because all of them are Booleans. A hidden column still holds its values.
            .Visible = (optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli)) Or (optRebudes.Checked And LaActual.OpcióVencimPaga)
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Only suffix 0 of the sale or purchase account has a visible column. Suffixes 1 and 2
            ' exist only among the hidden …XLS columns at indices 77 to 79.
            .Name = "VenComCompte0"
            .HeaderText = Trad(IIf(optEmeses.Checked, "Compte Vendes{ES}Cuenta Ventas", "Compte Compres{ES}Cuenta Compras"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' As with the account, only cost centre 0 is shown in the grid. CCost1XLS and
            ' CCost2XLS are kept hidden at indices 81 and 82.
            .Name = "CCost0"
            .HeaderText = Trad(12, "Centre de Cost", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' The cost-centre column appears only when LaActual.OpcióCostos is set.
            .Visible = LaActual.OpcióCostos
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "VenComImport0"
            ' The header is chosen the same way as CliProCompte and VenComCompte0: sale wording
            ' when optEmeses is checked, purchase wording otherwise.
            .HeaderText = Trad(IIf(optEmeses.Checked, "Import Venda{ES}Importe Venta", "Import Compra{ES}Importe Compra"), "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "SuplertsCompte0"
            ' The Suplerts headers do not depend on optEmeses, so they carry the same wording for
            ' issued and received invoices.
            .HeaderText = Trad("Compte Suplerts{ES}Cuenta Suplidos", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            ' The three Suplerts columns follow chkSuplerts. The cost-centre one also requires
            ' LaActual.OpcióCostos, matching CCost0.
            .Visible = chkSuplerts.Checked
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "SuplertsCCost0"
            .HeaderText = Trad("Suplerts Centre de Cost{ES}Suplidos Centro de Coste", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
            ' Worked case: with OpcióCostos True and chkSuplerts unchecked, this column is hidden,
            ' while CCost0 stays visible.
            .Visible = LaActual.OpcióCostos And chkSuplerts.Checked
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "SuplertsImport0"
            ' Unlike VenComImport0, this header does not switch on optEmeses. It shows the same
            ' text when received invoices are selected.
            .HeaderText = Trad("Suplerts import de venda{ES}Suplidos importe de venda", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = chkSuplerts.Checked
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Group 1 starts at index 20. Group n starts at 20 + 6 × (n − 1), so group 4 begins at
            ' 38 and group 7 (Gen.) at 56, ending at 61.
            .Name = "IvaCompte1"
            ' Only the "Compte/Cuenta" part of the header goes through Trad; the "Iva (n)" prefix
            ' is the same in both languages.
            .HeaderText = "Iva (1)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Each of the seven rate groups is six consecutive columns in the same order: account,
            ' base, VAT %, VAT amount, surcharge %, surcharge amount. The group number is the
            ' suffix of every name in it.
            .Name = "Base1"
            ' The group number is written inside the translated text, so each group's Base header
            ' is its own Trad string, not a shared one.
            .HeaderText = Trad("Base imposable (1){ES}Base Imponible (1)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc1"
            ' The percentage headers are literals with padding spaces and are not translated. Only
            ' the account and quota headers go through Trad.
            .HeaderText = "Iva(1)    %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The percentage is displayed as stored, because the format has no % specifier to
            ' scale it. A value of 21 shows as "21.00", while 0.21 would show as "0.21".
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota1"
            ' The Quota text is translated once per call and joined after the fixed "Iva (n)"
            ' prefix. Every IvaQuota and RecEqQuota header is built this way.
            .HeaderText = "Iva (1)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' No Visible line is present here. A new column starts visible and this method never
            ' changes it, so each RecEqPerc column stays shown when LaActual.OpcióIva hides the
            ' other five columns of its group.
            .Name = "RecEqPerc1"
            .HeaderText = "Rec. Eq. (1)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota1"
            .HeaderText = "Rec. Eq. (1)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Group 2 occupies indices 26 to 31, in the same six-column order as group 1.
            .Name = "IvaCompte2"
            .HeaderText = "Iva (2)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base2"
            .HeaderText = Trad("Base imposable (2){ES}Base Imponible (2)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc2"
            .HeaderText = "Iva(2)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota2"
            .HeaderText = "Iva (2)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc2"
            .HeaderText = "Rec. Eq. (2)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota2"
            .HeaderText = "Rec. Eq. (2)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Group 3 occupies indices 32 to 37.
            .Name = "IvaCompte3"
            .HeaderText = "Iva (3)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base3"
            .HeaderText = Trad("Base imposable (3){ES}Base Imponible (3)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc3"
            .HeaderText = "Iva(3)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota3"
            .HeaderText = "Iva (3)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc3"
            .HeaderText = "Rec. Eq. (3)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota3"
            .HeaderText = "Rec. Eq. (3)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        ' After this increment i is 38, the first column of group 4.
        i = i + 1

        With DGV1.Columns(i)
            ' Group 4 occupies indices 38 to 43.
            .Name = "IvaCompte4"
            .HeaderText = "Iva (4)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base4"
            .HeaderText = Trad("Base imposable (4){ES}Base Imponible (4)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc4"
            .HeaderText = "Iva(4)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota4"
            .HeaderText = "Iva (4)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc4"
            .HeaderText = "Rec. Eq. (4)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota4"
            .HeaderText = "Rec. Eq. (4)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Group 5 occupies indices 44 to 49.
            .Name = "IvaCompte5"
            .HeaderText = "Iva (5)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base5"
            .HeaderText = Trad("Base imposable (5){ES}Base Imponible (5)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc5"
            .HeaderText = "Iva(5)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota5"
            .HeaderText = "Iva (5)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc5"
            .HeaderText = "Rec. Eq. (5)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota5"
            .HeaderText = "Rec. Eq. (5)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Group 6 occupies indices 50 to 55. It is the last group whose headers carry a
            ' number.
            .Name = "IvaCompte6"
            .HeaderText = "Iva (6)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base6"
            .HeaderText = Trad("Base imposable (6){ES}Base Imponible (6)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc6"
            .HeaderText = "Iva(6)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota6"
            .HeaderText = "Iva (6)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc6"
            .HeaderText = "Rec. Eq. (6)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota6"
            .HeaderText = "Rec. Eq. (6)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaCompte7"
            ' The seventh group carries "Gen." in its headers but keeps the suffix 7 in its column
            ' names, so code addressing it by name uses 7.
            .HeaderText = "Iva (Gen.)  " & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 80
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "Base7"
            ' "(Gen.)" is part of the translated string, so both wordings passed to Trad carry it.
            .HeaderText = Trad("Base imposable (Gen.){ES}Base Imponible (Gen.)", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaPerc7"
            .HeaderText = "Iva (Gen.)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            ' In groups 1 to 6 the percentage columns are 45 pixels wide. In this group they are
            ' 85, the same as the amount columns.
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaQuota7"
            .HeaderText = "Iva (Gen.)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqPerc7"
            .HeaderText = "Rec. Eq. (Gen.)     %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "0.00"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecEqQuota7"
            .HeaderText = "Rec. Eq. (Gen.)  " & Trad("Quota{ES}Cuota", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
            .Visible = LaActual.OpcióIva
        End With
        ' After the seven groups i reaches 62. IvaClave has no Visible line, so it is shown
        ' whatever LaActual.OpcióIva holds.
        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaClave"
            .HeaderText = "Clave"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 45
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' Indices 63 to 66 hold the four discount columns. None of them has a Visible line, so
            ' they are always shown on a fresh grid.
            .Name = "DescompteCompte"
            ' The trailing space inside "Descompte {ES}Descuento " is what separates the two
            ' translated words in the header.
            .HeaderText = Trad("Descompte {ES}Descuento ", "", False) & Trad("Compte{ES}Cuenta", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "DescompteRaó"
            .HeaderText = Trad("Descompte Raó{ES}Descuento Razón", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "DescomptePerc"
            ' The translated word keeps its trailing space and the literal adds the percent sign,
            ' so the header reads as "Descompte   %" or "Descuento   %".
            .HeaderText = Trad("Descompte {ES}Descuento ", "", False) & "   %  "
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' "0.00" has no thousands separator, so a discount of 12.5 shows as "12.50" and 1234.5
            ' as "1234.50".
            .DefaultCellStyle.Format = "0.00"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "DescompteQuantitat"
            .HeaderText = Trad("Descompte Quantitat{ES}Descuento Cantidad", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With


        i = i + 1
        With DGV1.Columns(i)
            ' IBAN sits at index 67 and, at 150 pixels, is the widest column in the grid.
            .Name = "IBAN"
            .HeaderText = "IBAN"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 150
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecTipus"
            ' RecTipus, RecData and RecImportIVA get translated headers, while RecSerie, RecNumFac
            ' and RecBase keep literal ones.
            .HeaderText = Trad("RectTipus{ES}RectTipo", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' RecData at index 69 is the only Rec… column whose visibility depends on the options.
            .Name = "RecData"
            .HeaderText = Trad("RectData{ES}RectFecha", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .Width = 85
            .ReadOnly = True
            ' The visibility condition is the same as the due-date column's, so changing one
            ' without the other makes them diverge.
            .Visible = (optEmeses.Checked And (LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli)) Or (optRebudes.Checked And LaActual.OpcióVencimPaga)
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecSerie"
            .HeaderText = "RectSerie"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 60
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecNumFac"
            .HeaderText = "RectNumFac"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 85
            .ReadOnly = True
        End With


        i = i + 1
        With DGV1.Columns(i)
            ' RecBase and RecImportIVA use the amount format but stay left-aligned, unlike the
            ' other amount columns, which are right-aligned.
            .Name = "RecBase"
            .HeaderText = "RectBase"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The numeric format only takes effect when the cell holds a number; text values are
            ' shown unchanged.
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            .Name = "RecImportIVA"
            .HeaderText = Trad("RectImportIVA{ES}RectImporteIVA", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Format = "#,0.00"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' DivisaMoneda at index 74 has no format, so its values show as stored.
            .Name = "DivisaMoneda"
            .HeaderText = "DivisaMoneda"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Width = 75
            .ReadOnly = True
        End With


        i = i + 1
        With DGV1.Columns(i)
            ' DivisaCanvi at index 75 is the last visible data column before ERROR at 76.
            .Name = "DivisaCanvi"
            .HeaderText = Trad("DivisaCanvi{ES}DivisaCambio", "", False)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The exchange rate is displayed with seven decimals, so 0.8512 appears as
            ' "0.8512000".
            .DefaultCellStyle.Format = "#,0.0000000"
            .Width = 85
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' No header text or width is set for this column, so it shows the DataGridView
            ' defaults. It stays visible.
            .Name = "ERROR"
            ' ERROR is read-only and visible like the data columns, and it sits right after the
            ' currency columns.
            .ReadOnly = True
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' The columns named …XLS are created hidden. Their values stay in each row and can be
            ' read by column name without being shown to the user.
            .Name = "VenComCompte0XLS"
            ' The eleven hidden columns fill indices 77 to 87. Their order matters only to code
            ' that reads them by index, since lookups by Name find them wherever they sit.
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            ' Suffixes 1 and 2 follow 0 here, whereas the visible grid has only VenComCompte0.
            .Name = "VenComCompte1XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "VenComCompte2XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "CCost0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "CCost1XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "CCost2XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            ' Only suffix 0 exists for the hidden Suplerts account and cost centre, matching their
            ' single visible columns.
            .Name = "SuplertsCompte0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "SuplertsCCost0XLS"
            .ReadOnly = True
            .Visible = False
        End With

        ' Of the hidden IVA account columns, only suffixes 0 to 2 exist. Reading an IvaCompteNXLS
        ' name outside that range by name finds no column.
        i = i + 1
        With DGV1.Columns(i)
            ' The hidden IVA accounts count from 0, while the visible rate groups count from 1 to
            ' 7. IvaCompte1XLS and IvaCompte1 are therefore separate columns.
            .Name = "IvaCompte0XLS"
            .ReadOnly = True
            .Visible = False
        End With
        i = i + 1
        With DGV1.Columns(i)
            .Name = "IvaCompte1XLS"
            .ReadOnly = True
            .Visible = False
        End With

        i = i + 1
        With DGV1.Columns(i)
            ' This is index 87, the last column that ColumnCount = 88 provides. Any block added
            ' after it needs ColumnCount raised to match, and i then ends one higher.
            .Name = "IvaCompte2XLS"
            .ReadOnly = True
            .Visible = False
        End With

    End Sub

End Class
