<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCDescompte
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.txtDescCapId = New System.Windows.Forms.TextBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.dtpDescCapData = New System.Windows.Forms.DateTimePicker()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.txtDescCapBanc = New System.Windows.Forms.TextBox()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.lblCaixa = New System.Windows.Forms.Label()
        Me.txtDescCapCaixa = New System.Windows.Forms.TextBox()
        Me.lblCaixaNom = New System.Windows.Forms.Label()
        Me.lblDescompte = New System.Windows.Forms.Label()
        Me.txtDescCapDescompte = New System.Windows.Forms.TextBox()
        Me.lblDescompteNom = New System.Windows.Forms.Label()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.txtDescCapDescripció = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.txtDescCapImport = New System.Windows.Forms.TextBox()
        Me.lblQuants = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnNouEfecte = New System.Windows.Forms.Button()
        Me.btnEliminarEfecte = New System.Windows.Forms.Button()
        Me.btnComptabilitzar = New System.Windows.Forms.Button()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNúmero
        '
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(12, 12)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(90, 13)
        Me.lblNúmero.TabIndex = 0
        Me.lblNúmero.Text = "Rem.Nº"
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapId
        '
        Me.txtDescCapId.Location = New System.Drawing.Point(108, 9)
        Me.txtDescCapId.Name = "txtDescCapId"
        Me.txtDescCapId.ReadOnly = True
        Me.txtDescCapId.Size = New System.Drawing.Size(70, 20)
        Me.txtDescCapId.TabIndex = 1
        Me.txtDescCapId.TabStop = False
        '
        'lblData
        '
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(190, 12)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(60, 13)
        Me.lblData.TabIndex = 2
        Me.lblData.Tag = "8"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDescCapData
        '
        Me.dtpDescCapData.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDescCapData.Location = New System.Drawing.Point(256, 9)
        Me.dtpDescCapData.Name = "dtpDescCapData"
        Me.dtpDescCapData.Size = New System.Drawing.Size(100, 20)
        Me.dtpDescCapData.TabIndex = 3
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(12, 38)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(90, 13)
        Me.lblBanc.TabIndex = 4
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapBanc
        '
        Me.txtDescCapBanc.Location = New System.Drawing.Point(108, 35)
        Me.txtDescCapBanc.MaxLength = 4
        Me.txtDescCapBanc.Name = "txtDescCapBanc"
        Me.txtDescCapBanc.Size = New System.Drawing.Size(70, 20)
        Me.txtDescCapBanc.TabIndex = 5
        '
        'lblBanNom
        '
        Me.lblBanNom.Location = New System.Drawing.Point(190, 38)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(300, 13)
        Me.lblBanNom.TabIndex = 6
        '
        'lblCaixa
        '
        Me.lblCaixa.ForeColor = System.Drawing.Color.Navy
        Me.lblCaixa.Location = New System.Drawing.Point(12, 64)
        Me.lblCaixa.Name = "lblCaixa"
        Me.lblCaixa.Size = New System.Drawing.Size(90, 13)
        Me.lblCaixa.TabIndex = 7
        Me.lblCaixa.Tag = "Compte banc{ES}Cuenta banco"
        Me.lblCaixa.Text = "Compte banc"
        Me.lblCaixa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapCaixa
        '
        Me.txtDescCapCaixa.Location = New System.Drawing.Point(108, 61)
        Me.txtDescCapCaixa.MaxLength = 9
        Me.txtDescCapCaixa.Name = "txtDescCapCaixa"
        Me.txtDescCapCaixa.Size = New System.Drawing.Size(90, 20)
        Me.txtDescCapCaixa.TabIndex = 8
        '
        'lblCaixaNom
        '
        Me.lblCaixaNom.Location = New System.Drawing.Point(204, 64)
        Me.lblCaixaNom.Name = "lblCaixaNom"
        Me.lblCaixaNom.Size = New System.Drawing.Size(286, 13)
        Me.lblCaixaNom.TabIndex = 9
        '
        'lblDescompte
        '
        Me.lblDescompte.ForeColor = System.Drawing.Color.Navy
        Me.lblDescompte.Location = New System.Drawing.Point(12, 90)
        Me.lblDescompte.Name = "lblDescompte"
        Me.lblDescompte.Size = New System.Drawing.Size(90, 13)
        Me.lblDescompte.TabIndex = 10
        Me.lblDescompte.Tag = "Compte descompte{ES}Cuenta descuento"
        Me.lblDescompte.Text = "Compte descompte"
        Me.lblDescompte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapDescompte
        '
        Me.txtDescCapDescompte.Location = New System.Drawing.Point(108, 87)
        Me.txtDescCapDescompte.MaxLength = 9
        Me.txtDescCapDescompte.Name = "txtDescCapDescompte"
        Me.txtDescCapDescompte.Size = New System.Drawing.Size(90, 20)
        Me.txtDescCapDescompte.TabIndex = 11
        '
        'lblDescompteNom
        '
        Me.lblDescompteNom.Location = New System.Drawing.Point(204, 90)
        Me.lblDescompteNom.Name = "lblDescompteNom"
        Me.lblDescompteNom.Size = New System.Drawing.Size(286, 13)
        Me.lblDescompteNom.TabIndex = 12
        '
        'lblDescripcio
        '
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(12, 116)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(90, 13)
        Me.lblDescripcio.TabIndex = 13
        Me.lblDescripcio.Tag = "82"
        Me.lblDescripcio.Text = "Observacions"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapDescripció
        '
        Me.txtDescCapDescripció.Location = New System.Drawing.Point(108, 113)
        Me.txtDescCapDescripció.MaxLength = 255
        Me.txtDescCapDescripció.Name = "txtDescCapDescripció"
        Me.txtDescCapDescripció.Size = New System.Drawing.Size(382, 20)
        Me.txtDescCapDescripció.TabIndex = 14
        '
        'lblImport
        '
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(600, 12)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(90, 13)
        Me.lblImport.TabIndex = 15
        Me.lblImport.Tag = "11"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescCapImport
        '
        Me.txtDescCapImport.Location = New System.Drawing.Point(696, 9)
        Me.txtDescCapImport.Name = "txtDescCapImport"
        Me.txtDescCapImport.ReadOnly = True
        Me.txtDescCapImport.Size = New System.Drawing.Size(100, 20)
        Me.txtDescCapImport.TabIndex = 16
        Me.txtDescCapImport.TabStop = False
        Me.txtDescCapImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQuants
        '
        Me.lblQuants.Location = New System.Drawing.Point(802, 12)
        Me.lblQuants.Name = "lblQuants"
        Me.lblQuants.Size = New System.Drawing.Size(86, 13)
        Me.lblQuants.TabIndex = 17
        Me.lblQuants.Text = "0"
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(12, 142)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(876, 320)
        Me.dgv1.TabIndex = 18
        '
        'btnNouEfecte
        '
        Me.btnNouEfecte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNouEfecte.Location = New System.Drawing.Point(12, 472)
        Me.btnNouEfecte.Name = "btnNouEfecte"
        Me.btnNouEfecte.Size = New System.Drawing.Size(98, 36)
        Me.btnNouEfecte.TabIndex = 19
        Me.btnNouEfecte.Tag = "Afegir efectes{ES}Añadir efectos"
        Me.btnNouEfecte.Text = "Afegir efectes"
        '
        'btnEliminarEfecte
        '
        Me.btnEliminarEfecte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminarEfecte.Location = New System.Drawing.Point(116, 472)
        Me.btnEliminarEfecte.Name = "btnEliminarEfecte"
        Me.btnEliminarEfecte.Size = New System.Drawing.Size(98, 36)
        Me.btnEliminarEfecte.TabIndex = 20
        Me.btnEliminarEfecte.Tag = "Treure efecte{ES}Quitar efecto"
        Me.btnEliminarEfecte.Text = "Treure efecte"
        '
        'btnComptabilitzar
        '
        Me.btnComptabilitzar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnComptabilitzar.Location = New System.Drawing.Point(220, 472)
        Me.btnComptabilitzar.Name = "btnComptabilitzar"
        Me.btnComptabilitzar.Size = New System.Drawing.Size(98, 36)
        Me.btnComptabilitzar.TabIndex = 21
        Me.btnComptabilitzar.Tag = "Comptabilitzar{ES}Contabilizar"
        Me.btnComptabilitzar.Text = "Comptabilitzar"
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(686, 472)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 22
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.Location = New System.Drawing.Point(790, 472)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 23
        Me.btnSortir.Tag = "Sortir{ES}Salir"
        Me.btnSortir.Text = "Sortir"
        '
        'frmCCDescompte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.txtDescCapId)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.dtpDescCapData)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.txtDescCapBanc)
        Me.Controls.Add(Me.lblBanNom)
        Me.Controls.Add(Me.lblCaixa)
        Me.Controls.Add(Me.txtDescCapCaixa)
        Me.Controls.Add(Me.lblCaixaNom)
        Me.Controls.Add(Me.lblDescompte)
        Me.Controls.Add(Me.txtDescCapDescompte)
        Me.Controls.Add(Me.lblDescompteNom)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.txtDescCapDescripció)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.txtDescCapImport)
        Me.Controls.Add(Me.lblQuants)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnNouEfecte)
        Me.Controls.Add(Me.btnEliminarEfecte)
        Me.Controls.Add(Me.btnComptabilitzar)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.btnSortir)
        Me.Name = "frmCCDescompte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Remesa de descompte{ES}Remesa de descuento"
        Me.Text = "Remesa de descompte"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents txtDescCapId As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents dtpDescCapData As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents txtDescCapBanc As System.Windows.Forms.TextBox
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents lblCaixa As System.Windows.Forms.Label
    Friend WithEvents txtDescCapCaixa As System.Windows.Forms.TextBox
    Friend WithEvents lblCaixaNom As System.Windows.Forms.Label
    Friend WithEvents lblDescompte As System.Windows.Forms.Label
    Friend WithEvents txtDescCapDescompte As System.Windows.Forms.TextBox
    Friend WithEvents lblDescompteNom As System.Windows.Forms.Label
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents txtDescCapDescripció As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents txtDescCapImport As System.Windows.Forms.TextBox
    Friend WithEvents lblQuants As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnNouEfecte As System.Windows.Forms.Button
    Friend WithEvents btnEliminarEfecte As System.Windows.Forms.Button
    Friend WithEvents btnComptabilitzar As System.Windows.Forms.Button
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents btnSortir As System.Windows.Forms.Button

End Class
