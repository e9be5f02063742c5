<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimPagaPaga2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimPagaPaga2))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.grpEfectes = New System.Windows.Forms.GroupBox
        Me.txtSituació = New System.Windows.Forms.TextBox
        Me.optSituació = New System.Windows.Forms.RadioButton
        Me.optEsborrar = New System.Windows.Forms.RadioButton
        Me.grpAssentament = New System.Windows.Forms.GroupBox
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.lblDesglossarN = New System.Windows.Forms.Label
        Me.lblDesglossar1 = New System.Windows.Forms.Label
        Me.lblAgrupar = New System.Windows.Forms.Label
        Me.optDesglossarN = New System.Windows.Forms.RadioButton
        Me.optDesglossar1 = New System.Windows.Forms.RadioButton
        Me.optAgrupar = New System.Windows.Forms.RadioButton
        Me.grpDespeses = New System.Windows.Forms.GroupBox
        Me.lblCentreCostDescripció = New System.Windows.Forms.Label
        Me.btnTriaCentreCost = New System.Windows.Forms.Button
        Me.lblCompteDespesesDescripció = New System.Windows.Forms.Label
        Me.btnTriaDespesa = New System.Windows.Forms.Button
        Me.lblCentreCost = New System.Windows.Forms.Label
        Me.txtCentreCost = New System.Windows.Forms.TextBox
        Me.lblCompteDespeses = New System.Windows.Forms.Label
        Me.txtDespesesCompte = New System.Windows.Forms.TextBox
        Me.lblConcepte = New System.Windows.Forms.Label
        Me.txtDespesesConcepte = New System.Windows.Forms.TextBox
        Me.lblDescripció = New System.Windows.Forms.Label
        Me.txtDescripció = New System.Windows.Forms.TextBox
        Me.grpTipusPagament = New System.Windows.Forms.GroupBox
        Me.optAltres = New System.Windows.Forms.RadioButton
        Me.optTransferència = New System.Windows.Forms.RadioButton
        Me.optXec = New System.Windows.Forms.RadioButton
        Me.optRebut = New System.Windows.Forms.RadioButton
        Me.lblBanc = New System.Windows.Forms.Label
        Me.txtBanc = New System.Windows.Forms.TextBox
        Me.txtDiariDescripció = New System.Windows.Forms.TextBox
        Me.lblDiari = New System.Windows.Forms.Label
        Me.txtDiariId = New System.Windows.Forms.TextBox
        Me.btnTriaDiari = New System.Windows.Forms.Button
        Me.lblBancDescripció = New System.Windows.Forms.Label
        Me.btnTriaBanc = New System.Windows.Forms.Button
        Me.lblImportDivisa = New System.Windows.Forms.Label
        Me.txtDivisa = New System.Windows.Forms.TextBox
        Me.txtDespesesImportDivisa = New System.Windows.Forms.TextBox
        Me.txtTotalPagarDivisa = New System.Windows.Forms.TextBox
        Me.txtEfectesImportDivisa = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDespesesImport = New System.Windows.Forms.TextBox
        Me.lblDespeses = New System.Windows.Forms.Label
        Me.txtTotalPagar = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.txtEfectesImport = New System.Windows.Forms.TextBox
        Me.lblImport = New System.Windows.Forms.Label
        Me.btnCalendar = New System.Windows.Forms.Button
        Me.txtData = New System.Windows.Forms.TextBox
        Me.lblData = New System.Windows.Forms.Label
        Me.grpEfectes.SuspendLayout()
        Me.grpAssentament.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDespeses.SuspendLayout()
        Me.grpTipusPagament.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(614, 479)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 40)
        Me.btnCancelar.TabIndex = 95
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(696, 479)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 40)
        Me.btnAcceptar.TabIndex = 96
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'grpEfectes
        '
        Me.grpEfectes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpEfectes.Controls.Add(Me.txtSituació)
        Me.grpEfectes.Controls.Add(Me.optSituació)
        Me.grpEfectes.Controls.Add(Me.optEsborrar)
        Me.grpEfectes.Location = New System.Drawing.Point(12, 465)
        Me.grpEfectes.Name = "grpEfectes"
        Me.grpEfectes.Size = New System.Drawing.Size(338, 54)
        Me.grpEfectes.TabIndex = 94
        Me.grpEfectes.TabStop = False
        '
        'txtSituació
        '
        Me.txtSituació.Location = New System.Drawing.Point(309, 30)
        Me.txtSituació.MaxLength = 2
        Me.txtSituació.Name = "txtSituació"
        Me.txtSituació.Size = New System.Drawing.Size(23, 20)
        Me.txtSituació.TabIndex = 18
        Me.txtSituació.TabStop = False
        Me.txtSituació.Text = "PG"
        '
        'optSituació
        '
        Me.optSituació.AutoSize = True
        Me.optSituació.Checked = True
        Me.optSituació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSituació.Location = New System.Drawing.Point(7, 31)
        Me.optSituació.Name = "optSituació"
        Me.optSituació.Size = New System.Drawing.Size(247, 17)
        Me.optSituació.TabIndex = 3
        Me.optSituació.TabStop = True
        Me.optSituació.Tag = "2010.112"
        Me.optSituació.Text = "Canviar la situació d'aquest efecte a pagar a ..."
        Me.optSituació.UseVisualStyleBackColor = True
        '
        'optEsborrar
        '
        Me.optEsborrar.AutoSize = True
        Me.optEsborrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEsborrar.Location = New System.Drawing.Point(7, 14)
        Me.optEsborrar.Name = "optEsborrar"
        Me.optEsborrar.Size = New System.Drawing.Size(171, 17)
        Me.optEsborrar.TabIndex = 2
        Me.optEsborrar.Tag = "2010.111"
        Me.optEsborrar.Text = "Esborrar aquest efecte a pagar"
        Me.optEsborrar.UseVisualStyleBackColor = True
        '
        'grpAssentament
        '
        Me.grpAssentament.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAssentament.Controls.Add(Me.DGV1)
        Me.grpAssentament.Controls.Add(Me.lblDesglossarN)
        Me.grpAssentament.Controls.Add(Me.lblDesglossar1)
        Me.grpAssentament.Controls.Add(Me.lblAgrupar)
        Me.grpAssentament.Controls.Add(Me.optDesglossarN)
        Me.grpAssentament.Controls.Add(Me.optDesglossar1)
        Me.grpAssentament.Controls.Add(Me.optAgrupar)
        Me.grpAssentament.Location = New System.Drawing.Point(12, 220)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(760, 239)
        Me.grpAssentament.TabIndex = 93
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18"
        Me.grpAssentament.Text = "Assentament :"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(16, 50)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.Size = New System.Drawing.Size(732, 178)
        Me.DGV1.TabIndex = 43
        '
        'lblDesglossarN
        '
        Me.lblDesglossarN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesglossarN.AutoSize = True
        Me.lblDesglossarN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesglossarN.Location = New System.Drawing.Point(450, 33)
        Me.lblDesglossarN.Name = "lblDesglossarN"
        Me.lblDesglossarN.Size = New System.Drawing.Size(134, 13)
        Me.lblDesglossarN.TabIndex = 42
        Me.lblDesglossarN.Tag = ""
        Me.lblDesglossarN.Text = "# assentaments de 2 línies"
        Me.lblDesglossarN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDesglossarN.Visible = False
        '
        'lblDesglossar1
        '
        Me.lblDesglossar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesglossar1.AutoSize = True
        Me.lblDesglossar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesglossar1.Location = New System.Drawing.Point(260, 33)
        Me.lblDesglossar1.Name = "lblDesglossar1"
        Me.lblDesglossar1.Size = New System.Drawing.Size(129, 13)
        Me.lblDesglossar1.TabIndex = 41
        Me.lblDesglossar1.Tag = ""
        Me.lblDesglossar1.Text = "1 assentament de # línies"
        Me.lblDesglossar1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDesglossar1.Visible = False
        '
        'lblAgrupar
        '
        Me.lblAgrupar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAgrupar.AutoSize = True
        Me.lblAgrupar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgrupar.Location = New System.Drawing.Point(70, 33)
        Me.lblAgrupar.Name = "lblAgrupar"
        Me.lblAgrupar.Size = New System.Drawing.Size(129, 13)
        Me.lblAgrupar.TabIndex = 40
        Me.lblAgrupar.Tag = ""
        Me.lblAgrupar.Text = "1 assentament de # línies"
        Me.lblAgrupar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAgrupar.Visible = False
        '
        'optDesglossarN
        '
        Me.optDesglossarN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDesglossarN.AutoSize = True
        Me.optDesglossarN.Checked = True
        Me.optDesglossarN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDesglossarN.Location = New System.Drawing.Point(450, 13)
        Me.optDesglossarN.Name = "optDesglossarN"
        Me.optDesglossarN.Size = New System.Drawing.Size(86, 17)
        Me.optDesglossarN.TabIndex = 7
        Me.optDesglossarN.TabStop = True
        Me.optDesglossarN.Tag = "2010,142"
        Me.optDesglossarN.Text = "Desglossar n"
        Me.optDesglossarN.UseVisualStyleBackColor = True
        Me.optDesglossarN.Visible = False
        '
        'optDesglossar1
        '
        Me.optDesglossar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optDesglossar1.AutoSize = True
        Me.optDesglossar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDesglossar1.Location = New System.Drawing.Point(260, 13)
        Me.optDesglossar1.Name = "optDesglossar1"
        Me.optDesglossar1.Size = New System.Drawing.Size(86, 17)
        Me.optDesglossar1.TabIndex = 6
        Me.optDesglossar1.Tag = "2010,142"
        Me.optDesglossar1.Text = "Desglossar 1"
        Me.optDesglossar1.UseVisualStyleBackColor = True
        Me.optDesglossar1.Visible = False
        '
        'optAgrupar
        '
        Me.optAgrupar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAgrupar.AutoSize = True
        Me.optAgrupar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAgrupar.Location = New System.Drawing.Point(70, 13)
        Me.optAgrupar.Name = "optAgrupar"
        Me.optAgrupar.Size = New System.Drawing.Size(62, 17)
        Me.optAgrupar.TabIndex = 5
        Me.optAgrupar.Tag = "2010.141"
        Me.optAgrupar.Text = "Agrupar"
        Me.optAgrupar.UseVisualStyleBackColor = True
        Me.optAgrupar.Visible = False
        '
        'grpDespeses
        '
        Me.grpDespeses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDespeses.Controls.Add(Me.lblCentreCostDescripció)
        Me.grpDespeses.Controls.Add(Me.btnTriaCentreCost)
        Me.grpDespeses.Controls.Add(Me.lblCompteDespesesDescripció)
        Me.grpDespeses.Controls.Add(Me.btnTriaDespesa)
        Me.grpDespeses.Controls.Add(Me.lblCentreCost)
        Me.grpDespeses.Controls.Add(Me.txtCentreCost)
        Me.grpDespeses.Controls.Add(Me.lblCompteDespeses)
        Me.grpDespeses.Controls.Add(Me.txtDespesesCompte)
        Me.grpDespeses.Controls.Add(Me.lblConcepte)
        Me.grpDespeses.Controls.Add(Me.txtDespesesConcepte)
        Me.grpDespeses.Location = New System.Drawing.Point(12, 132)
        Me.grpDespeses.Name = "grpDespeses"
        Me.grpDespeses.Size = New System.Drawing.Size(760, 86)
        Me.grpDespeses.TabIndex = 92
        Me.grpDespeses.TabStop = False
        Me.grpDespeses.Tag = "2010.160"
        Me.grpDespeses.Text = "Despeses addicionals :"
        '
        'lblCentreCostDescripció
        '
        Me.lblCentreCostDescripció.AutoSize = True
        Me.lblCentreCostDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblCentreCostDescripció.Location = New System.Drawing.Point(268, 64)
        Me.lblCentreCostDescripció.Name = "lblCentreCostDescripció"
        Me.lblCentreCostDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblCentreCostDescripció.TabIndex = 39
        Me.lblCentreCostDescripció.Tag = ""
        Me.lblCentreCostDescripció.Text = "-"
        '
        'btnTriaCentreCost
        '
        Me.btnTriaCentreCost.AutoSize = True
        Me.btnTriaCentreCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost.Image = CType(resources.GetObject("btnTriaCentreCost.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost.Location = New System.Drawing.Point(240, 59)
        Me.btnTriaCentreCost.Name = "btnTriaCentreCost"
        Me.btnTriaCentreCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost.TabIndex = 38
        Me.btnTriaCentreCost.TabStop = False
        Me.btnTriaCentreCost.UseVisualStyleBackColor = True
        '
        'lblCompteDespesesDescripció
        '
        Me.lblCompteDespesesDescripció.AutoSize = True
        Me.lblCompteDespesesDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteDespesesDescripció.Location = New System.Drawing.Point(268, 40)
        Me.lblCompteDespesesDescripció.Name = "lblCompteDespesesDescripció"
        Me.lblCompteDespesesDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblCompteDespesesDescripció.TabIndex = 37
        Me.lblCompteDespesesDescripció.Tag = ""
        Me.lblCompteDespesesDescripció.Text = "-"
        '
        'btnTriaDespesa
        '
        Me.btnTriaDespesa.AutoSize = True
        Me.btnTriaDespesa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDespesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDespesa.Image = CType(resources.GetObject("btnTriaDespesa.Image"), System.Drawing.Image)
        Me.btnTriaDespesa.Location = New System.Drawing.Point(240, 35)
        Me.btnTriaDespesa.Name = "btnTriaDespesa"
        Me.btnTriaDespesa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDespesa.TabIndex = 36
        Me.btnTriaDespesa.TabStop = False
        Me.btnTriaDespesa.UseVisualStyleBackColor = True
        '
        'lblCentreCost
        '
        Me.lblCentreCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCentreCost.Location = New System.Drawing.Point(6, 62)
        Me.lblCentreCost.Name = "lblCentreCost"
        Me.lblCentreCost.Size = New System.Drawing.Size(139, 13)
        Me.lblCentreCost.TabIndex = 35
        Me.lblCentreCost.Tag = "12"
        Me.lblCentreCost.Text = "Centre de Cost :"
        Me.lblCentreCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCentreCost
        '
        Me.txtCentreCost.Location = New System.Drawing.Point(145, 59)
        Me.txtCentreCost.MaxLength = 9
        Me.txtCentreCost.Name = "txtCentreCost"
        Me.txtCentreCost.ReadOnly = True
        Me.txtCentreCost.Size = New System.Drawing.Size(81, 20)
        Me.txtCentreCost.TabIndex = 34
        Me.txtCentreCost.TabStop = False
        '
        'lblCompteDespeses
        '
        Me.lblCompteDespeses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompteDespeses.Location = New System.Drawing.Point(6, 40)
        Me.lblCompteDespeses.Name = "lblCompteDespeses"
        Me.lblCompteDespeses.Size = New System.Drawing.Size(139, 13)
        Me.lblCompteDespeses.TabIndex = 33
        Me.lblCompteDespeses.Tag = "2010.161"
        Me.lblCompteDespeses.Text = "Compte de despeses :"
        Me.lblCompteDespeses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDespesesCompte
        '
        Me.txtDespesesCompte.Location = New System.Drawing.Point(145, 37)
        Me.txtDespesesCompte.MaxLength = 9
        Me.txtDespesesCompte.Name = "txtDespesesCompte"
        Me.txtDespesesCompte.ReadOnly = True
        Me.txtDespesesCompte.Size = New System.Drawing.Size(81, 20)
        Me.txtDespesesCompte.TabIndex = 32
        Me.txtDespesesCompte.TabStop = False
        '
        'lblConcepte
        '
        Me.lblConcepte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConcepte.Location = New System.Drawing.Point(7, 18)
        Me.lblConcepte.Name = "lblConcepte"
        Me.lblConcepte.Size = New System.Drawing.Size(138, 13)
        Me.lblConcepte.TabIndex = 31
        Me.lblConcepte.Tag = "2070.013"
        Me.lblConcepte.Text = "Concepte :"
        Me.lblConcepte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDespesesConcepte
        '
        Me.txtDespesesConcepte.Location = New System.Drawing.Point(145, 15)
        Me.txtDespesesConcepte.MaxLength = 35
        Me.txtDespesesConcepte.Name = "txtDespesesConcepte"
        Me.txtDespesesConcepte.Size = New System.Drawing.Size(414, 20)
        Me.txtDespesesConcepte.TabIndex = 30
        Me.txtDespesesConcepte.TabStop = False
        '
        'lblDescripció
        '
        Me.lblDescripció.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescripció.AutoSize = True
        Me.lblDescripció.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescripció.Location = New System.Drawing.Point(545, 108)
        Me.lblDescripció.Name = "lblDescripció"
        Me.lblDescripció.Size = New System.Drawing.Size(63, 13)
        Me.lblDescripció.TabIndex = 91
        Me.lblDescripció.Tag = "10"
        Me.lblDescripció.Text = "Descripció :"
        Me.lblDescripció.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripció
        '
        Me.txtDescripció.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripció.Location = New System.Drawing.Point(620, 105)
        Me.txtDescripció.MaxLength = 20
        Me.txtDescripció.Name = "txtDescripció"
        Me.txtDescripció.Size = New System.Drawing.Size(152, 20)
        Me.txtDescripció.TabIndex = 90
        Me.txtDescripció.TabStop = False
        '
        'grpTipusPagament
        '
        Me.grpTipusPagament.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipusPagament.Controls.Add(Me.optAltres)
        Me.grpTipusPagament.Controls.Add(Me.optTransferència)
        Me.grpTipusPagament.Controls.Add(Me.optXec)
        Me.grpTipusPagament.Controls.Add(Me.optRebut)
        Me.grpTipusPagament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTipusPagament.Location = New System.Drawing.Point(588, 3)
        Me.grpTipusPagament.Name = "grpTipusPagament"
        Me.grpTipusPagament.Size = New System.Drawing.Size(184, 96)
        Me.grpTipusPagament.TabIndex = 89
        Me.grpTipusPagament.TabStop = False
        Me.grpTipusPagament.Tag = "2010.101"
        Me.grpTipusPagament.Text = "Opcions : "
        '
        'optAltres
        '
        Me.optAltres.AutoSize = True
        Me.optAltres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAltres.Location = New System.Drawing.Point(13, 74)
        Me.optAltres.Name = "optAltres"
        Me.optAltres.Size = New System.Drawing.Size(51, 17)
        Me.optAltres.TabIndex = 4
        Me.optAltres.Tag = "2010.104"
        Me.optAltres.Text = "Altres"
        Me.optAltres.UseVisualStyleBackColor = True
        '
        'optTransferència
        '
        Me.optTransferència.AutoSize = True
        Me.optTransferència.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTransferència.Location = New System.Drawing.Point(13, 55)
        Me.optTransferència.Name = "optTransferència"
        Me.optTransferència.Size = New System.Drawing.Size(90, 17)
        Me.optTransferència.TabIndex = 3
        Me.optTransferència.Tag = "2010.105"
        Me.optTransferència.Text = "Transferència"
        Me.optTransferència.UseVisualStyleBackColor = True
        '
        'optXec
        '
        Me.optXec.AutoSize = True
        Me.optXec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXec.Location = New System.Drawing.Point(13, 36)
        Me.optXec.Name = "optXec"
        Me.optXec.Size = New System.Drawing.Size(44, 17)
        Me.optXec.TabIndex = 1
        Me.optXec.Tag = "2010.103"
        Me.optXec.Text = "Xec"
        Me.optXec.UseVisualStyleBackColor = True
        '
        'optRebut
        '
        Me.optRebut.AutoSize = True
        Me.optRebut.Checked = True
        Me.optRebut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRebut.Location = New System.Drawing.Point(13, 17)
        Me.optRebut.Name = "optRebut"
        Me.optRebut.Size = New System.Drawing.Size(92, 17)
        Me.optRebut.TabIndex = 0
        Me.optRebut.TabStop = True
        Me.optRebut.Tag = "2010.102"
        Me.optRebut.Text = "Rebut bancari"
        Me.optRebut.UseVisualStyleBackColor = True
        '
        'lblBanc
        '
        Me.lblBanc.AutoSize = True
        Me.lblBanc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBanc.Location = New System.Drawing.Point(12, 109)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(38, 13)
        Me.lblBanc.TabIndex = 88
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc :"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBanc
        '
        Me.txtBanc.Location = New System.Drawing.Point(87, 106)
        Me.txtBanc.MaxLength = 0
        Me.txtBanc.Name = "txtBanc"
        Me.txtBanc.ReadOnly = True
        Me.txtBanc.Size = New System.Drawing.Size(70, 20)
        Me.txtBanc.TabIndex = 87
        Me.txtBanc.TabStop = False
        '
        'txtDiariDescripció
        '
        Me.txtDiariDescripció.Location = New System.Drawing.Point(182, 79)
        Me.txtDiariDescripció.MaxLength = 0
        Me.txtDiariDescripció.Name = "txtDiariDescripció"
        Me.txtDiariDescripció.ReadOnly = True
        Me.txtDiariDescripció.Size = New System.Drawing.Size(266, 20)
        Me.txtDiariDescripció.TabIndex = 86
        Me.txtDiariDescripció.TabStop = False
        '
        'lblDiari
        '
        Me.lblDiari.AutoSize = True
        Me.lblDiari.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiari.Location = New System.Drawing.Point(12, 83)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(85, 13)
        Me.lblDiari.TabIndex = 85
        Me.lblDiari.Tag = "51.033"
        Me.lblDiari.Text = "Diari destinació :"
        Me.lblDiari.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDiariId
        '
        Me.txtDiariId.Location = New System.Drawing.Point(116, 79)
        Me.txtDiariId.MaxLength = 0
        Me.txtDiariId.Name = "txtDiariId"
        Me.txtDiariId.ReadOnly = True
        Me.txtDiariId.Size = New System.Drawing.Size(41, 20)
        Me.txtDiariId.TabIndex = 84
        Me.txtDiariId.TabStop = False
        '
        'btnTriaDiari
        '
        Me.btnTriaDiari.AutoSize = True
        Me.btnTriaDiari.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDiari.Image = CType(resources.GetObject("btnTriaDiari.Image"), System.Drawing.Image)
        Me.btnTriaDiari.Location = New System.Drawing.Point(158, 78)
        Me.btnTriaDiari.Name = "btnTriaDiari"
        Me.btnTriaDiari.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDiari.TabIndex = 83
        Me.btnTriaDiari.TabStop = False
        Me.btnTriaDiari.UseVisualStyleBackColor = True
        '
        'lblBancDescripció
        '
        Me.lblBancDescripció.AutoSize = True
        Me.lblBancDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblBancDescripció.Location = New System.Drawing.Point(181, 109)
        Me.lblBancDescripció.Name = "lblBancDescripció"
        Me.lblBancDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblBancDescripció.TabIndex = 82
        Me.lblBancDescripció.Tag = ""
        Me.lblBancDescripció.Text = "-"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(158, 105)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 81
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'lblImportDivisa
        '
        Me.lblImportDivisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImportDivisa.Location = New System.Drawing.Point(72, 54)
        Me.lblImportDivisa.Name = "lblImportDivisa"
        Me.lblImportDivisa.Size = New System.Drawing.Size(99, 13)
        Me.lblImportDivisa.TabIndex = 80
        Me.lblImportDivisa.Tag = "16.001"
        Me.lblImportDivisa.Text = "Divisa :"
        Me.lblImportDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblImportDivisa.Visible = False
        '
        'txtDivisa
        '
        Me.txtDivisa.Location = New System.Drawing.Point(175, 51)
        Me.txtDivisa.MaxLength = 0
        Me.txtDivisa.Name = "txtDivisa"
        Me.txtDivisa.ReadOnly = True
        Me.txtDivisa.Size = New System.Drawing.Size(30, 20)
        Me.txtDivisa.TabIndex = 79
        Me.txtDivisa.TabStop = False
        Me.txtDivisa.Visible = False
        '
        'txtDespesesImportDivisa
        '
        Me.txtDespesesImportDivisa.Location = New System.Drawing.Point(287, 51)
        Me.txtDespesesImportDivisa.MaxLength = 0
        Me.txtDespesesImportDivisa.Name = "txtDespesesImportDivisa"
        Me.txtDespesesImportDivisa.Size = New System.Drawing.Size(80, 20)
        Me.txtDespesesImportDivisa.TabIndex = 78
        Me.txtDespesesImportDivisa.TabStop = False
        Me.txtDespesesImportDivisa.Visible = False
        '
        'txtTotalPagarDivisa
        '
        Me.txtTotalPagarDivisa.Location = New System.Drawing.Point(368, 51)
        Me.txtTotalPagarDivisa.MaxLength = 0
        Me.txtTotalPagarDivisa.Name = "txtTotalPagarDivisa"
        Me.txtTotalPagarDivisa.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalPagarDivisa.TabIndex = 77
        Me.txtTotalPagarDivisa.TabStop = False
        Me.txtTotalPagarDivisa.Visible = False
        '
        'txtEfectesImportDivisa
        '
        Me.txtEfectesImportDivisa.Location = New System.Drawing.Point(206, 51)
        Me.txtEfectesImportDivisa.MaxLength = 0
        Me.txtEfectesImportDivisa.Name = "txtEfectesImportDivisa"
        Me.txtEfectesImportDivisa.ReadOnly = True
        Me.txtEfectesImportDivisa.Size = New System.Drawing.Size(80, 20)
        Me.txtEfectesImportDivisa.TabIndex = 76
        Me.txtEfectesImportDivisa.TabStop = False
        Me.txtEfectesImportDivisa.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(191, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 75
        Me.Label5.Tag = ""
        Me.Label5.Text = "€"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDespesesImport
        '
        Me.txtDespesesImport.Location = New System.Drawing.Point(287, 30)
        Me.txtDespesesImport.MaxLength = 0
        Me.txtDespesesImport.Name = "txtDespesesImport"
        Me.txtDespesesImport.Size = New System.Drawing.Size(80, 20)
        Me.txtDespesesImport.TabIndex = 74
        Me.txtDespesesImport.TabStop = False
        '
        'lblDespeses
        '
        Me.lblDespeses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDespeses.Location = New System.Drawing.Point(287, -2)
        Me.lblDespeses.Name = "lblDespeses"
        Me.lblDespeses.Size = New System.Drawing.Size(80, 36)
        Me.lblDespeses.TabIndex = 73
        Me.lblDespeses.Tag = "2010.160"
        Me.lblDespeses.Text = "Despeses addicionals"
        Me.lblDespeses.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalPagar
        '
        Me.txtTotalPagar.Location = New System.Drawing.Point(368, 30)
        Me.txtTotalPagar.MaxLength = 0
        Me.txtTotalPagar.Name = "txtTotalPagar"
        Me.txtTotalPagar.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalPagar.TabIndex = 72
        Me.txtTotalPagar.TabStop = False
        '
        'lblTotal
        '
        Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal.Location = New System.Drawing.Point(368, -2)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(80, 33)
        Me.lblTotal.TabIndex = 71
        Me.lblTotal.Tag = ""
        Me.lblTotal.Text = "    T O T A L    a pagar"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEfectesImport
        '
        Me.txtEfectesImport.Location = New System.Drawing.Point(206, 30)
        Me.txtEfectesImport.MaxLength = 0
        Me.txtEfectesImport.Name = "txtEfectesImport"
        Me.txtEfectesImport.ReadOnly = True
        Me.txtEfectesImport.Size = New System.Drawing.Size(80, 20)
        Me.txtEfectesImport.TabIndex = 70
        Me.txtEfectesImport.TabStop = False
        '
        'lblImport
        '
        Me.lblImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblImport.Location = New System.Drawing.Point(208, -2)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(78, 33)
        Me.lblImport.TabIndex = 69
        Me.lblImport.Tag = "2010.162"
        Me.lblImport.Text = "Import dels efectes"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalendar
        '
        Me.btnCalendar.Image = CType(resources.GetObject("btnCalendar.Image"), System.Drawing.Image)
        Me.btnCalendar.Location = New System.Drawing.Point(86, 23)
        Me.btnCalendar.Name = "btnCalendar"
        Me.btnCalendar.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendar.TabIndex = 68
        Me.btnCalendar.TabStop = False
        Me.btnCalendar.UseVisualStyleBackColor = True
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(15, 25)
        Me.txtData.MaxLength = 10
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(65, 20)
        Me.txtData.TabIndex = 67
        Me.txtData.TabStop = False
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(12, 8)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(36, 13)
        Me.lblData.TabIndex = 66
        Me.lblData.Tag = "8"
        Me.lblData.Text = "Data :"
        '
        'frmVencimPagaPaga2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 526)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpEfectes)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.grpDespeses)
        Me.Controls.Add(Me.lblDescripció)
        Me.Controls.Add(Me.txtDescripció)
        Me.Controls.Add(Me.grpTipusPagament)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.txtBanc)
        Me.Controls.Add(Me.txtDiariDescripció)
        Me.Controls.Add(Me.lblDiari)
        Me.Controls.Add(Me.txtDiariId)
        Me.Controls.Add(Me.btnTriaDiari)
        Me.Controls.Add(Me.lblBancDescripció)
        Me.Controls.Add(Me.btnTriaBanc)
        Me.Controls.Add(Me.lblImportDivisa)
        Me.Controls.Add(Me.txtDivisa)
        Me.Controls.Add(Me.txtDespesesImportDivisa)
        Me.Controls.Add(Me.txtTotalPagarDivisa)
        Me.Controls.Add(Me.txtEfectesImportDivisa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDespesesImport)
        Me.Controls.Add(Me.lblDespeses)
        Me.Controls.Add(Me.txtTotalPagar)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtEfectesImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.btnCalendar)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.lblData)
        Me.MinimumSize = New System.Drawing.Size(800, 565)
        Me.Name = "frmVencimPagaPaga2"
        Me.Text = "frmVencimPagaPaga2"
        Me.grpEfectes.ResumeLayout(False)
        Me.grpEfectes.PerformLayout()
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDespeses.ResumeLayout(False)
        Me.grpDespeses.PerformLayout()
        Me.grpTipusPagament.ResumeLayout(False)
        Me.grpTipusPagament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents grpEfectes As System.Windows.Forms.GroupBox
    Friend WithEvents txtSituació As System.Windows.Forms.TextBox
    Friend WithEvents optSituació As System.Windows.Forms.RadioButton
    Friend WithEvents optEsborrar As System.Windows.Forms.RadioButton
    Friend WithEvents grpAssentament As System.Windows.Forms.GroupBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblDesglossarN As System.Windows.Forms.Label
    Friend WithEvents lblDesglossar1 As System.Windows.Forms.Label
    Friend WithEvents lblAgrupar As System.Windows.Forms.Label
    Friend WithEvents optDesglossarN As System.Windows.Forms.RadioButton
    Friend WithEvents optDesglossar1 As System.Windows.Forms.RadioButton
    Friend WithEvents optAgrupar As System.Windows.Forms.RadioButton
    Friend WithEvents grpDespeses As System.Windows.Forms.GroupBox
    Friend WithEvents lblCentreCostDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaCentreCost As System.Windows.Forms.Button
    Friend WithEvents lblCompteDespesesDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaDespesa As System.Windows.Forms.Button
    Friend WithEvents lblCentreCost As System.Windows.Forms.Label
    Friend WithEvents txtCentreCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCompteDespeses As System.Windows.Forms.Label
    Friend WithEvents txtDespesesCompte As System.Windows.Forms.TextBox
    Friend WithEvents lblConcepte As System.Windows.Forms.Label
    Friend WithEvents txtDespesesConcepte As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripció As System.Windows.Forms.Label
    Friend WithEvents txtDescripció As System.Windows.Forms.TextBox
    Friend WithEvents grpTipusPagament As System.Windows.Forms.GroupBox
    Friend WithEvents optAltres As System.Windows.Forms.RadioButton
    Friend WithEvents optTransferència As System.Windows.Forms.RadioButton
    Friend WithEvents optXec As System.Windows.Forms.RadioButton
    Friend WithEvents optRebut As System.Windows.Forms.RadioButton
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents txtBanc As System.Windows.Forms.TextBox
    Friend WithEvents txtDiariDescripció As System.Windows.Forms.TextBox
    Friend WithEvents lblDiari As System.Windows.Forms.Label
    Friend WithEvents txtDiariId As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaDiari As System.Windows.Forms.Button
    Friend WithEvents lblBancDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaBanc As System.Windows.Forms.Button
    Friend WithEvents lblImportDivisa As System.Windows.Forms.Label
    Friend WithEvents txtDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtDespesesImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPagarDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtEfectesImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDespesesImport As System.Windows.Forms.TextBox
    Friend WithEvents lblDespeses As System.Windows.Forms.Label
    Friend WithEvents txtTotalPagar As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtEfectesImport As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents btnCalendar As System.Windows.Forms.Button
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
End Class
