<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarContaPlus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarContaPlus))
        Me.btnTriaArxiuDiari = New System.Windows.Forms.Button()
        Me.txtArxiuDiariCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnTriaArxiuSubComptes = New System.Windows.Forms.Button()
        Me.txtArxiuSubcomptesCamí = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.lblDiari = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnTriaCCost = New System.Windows.Forms.Button()
        Me.txtDefCCost = New System.Windows.Forms.TextBox()
        Me.lblCCost = New System.Windows.Forms.Label()
        Me.lblDefCCostDescripció = New System.Windows.Forms.Label()
        Me.grpDiari = New System.Windows.Forms.GroupBox()
        Me.grpCCost = New System.Windows.Forms.GroupBox()
        Me.comboCampCentreCost = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpNúmerosAssent = New System.Windows.Forms.GroupBox()
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button()
        Me.txtImportarNumAssA = New System.Windows.Forms.TextBox()
        Me.txtImportarNumAssZ = New System.Windows.Forms.TextBox()
        Me.txtFitxerNumAssZ = New System.Windows.Forms.TextBox()
        Me.txtFitxerNumAssA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLlegir = New System.Windows.Forms.Button()
        Me.dgvSubComptes = New System.Windows.Forms.DataGridView()
        Me.dgvDiari = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1.SuspendLayout()
        Me.grpDiari.SuspendLayout()
        Me.grpCCost.SuspendLayout()
        Me.grpNúmerosAssent.SuspendLayout()
        CType(Me.dgvSubComptes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDiari, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnTriaArxiuDiari
        '
        Me.btnTriaArxiuDiari.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiuDiari.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiuDiari.Location = New System.Drawing.Point(134, 12)
        Me.btnTriaArxiuDiari.Name = "btnTriaArxiuDiari"
        Me.btnTriaArxiuDiari.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiuDiari.TabIndex = 1
        Me.btnTriaArxiuDiari.Tag = ""
        Me.btnTriaArxiuDiari.UseVisualStyleBackColor = True
        '
        'txtArxiuDiariCamí
        '
        Me.txtArxiuDiariCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiuDiariCamí.Location = New System.Drawing.Point(162, 12)
        Me.txtArxiuDiariCamí.Name = "txtArxiuDiariCamí"
        Me.txtArxiuDiariCamí.ReadOnly = True
        Me.txtArxiuDiariCamí.Size = New System.Drawing.Size(663, 20)
        Me.txtArxiuDiariCamí.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Fitxer de Diari{ES}Fichero de Diario"
        Me.Label1.Text = "Fitxer de Diari"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaArxiuSubComptes
        '
        Me.btnTriaArxiuSubComptes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiuSubComptes.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiuSubComptes.Location = New System.Drawing.Point(134, 34)
        Me.btnTriaArxiuSubComptes.Name = "btnTriaArxiuSubComptes"
        Me.btnTriaArxiuSubComptes.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiuSubComptes.TabIndex = 4
        Me.btnTriaArxiuSubComptes.Tag = ""
        Me.btnTriaArxiuSubComptes.UseVisualStyleBackColor = True
        '
        'txtArxiuSubcomptesCamí
        '
        Me.txtArxiuSubcomptesCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiuSubcomptesCamí.Location = New System.Drawing.Point(162, 34)
        Me.txtArxiuSubcomptesCamí.Name = "txtArxiuSubcomptesCamí"
        Me.txtArxiuSubcomptesCamí.ReadOnly = True
        Me.txtArxiuSubcomptesCamí.Size = New System.Drawing.Size(663, 20)
        Me.txtArxiuSubcomptesCamí.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(9, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Tag = "Fitxer de Subcomptes{ES}Fichero de Subcuentas"
        Me.Label2.Text = "Fitxer de Subcomptes"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(14, 32)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 1
        '
        'lblDiari
        '
        Me.lblDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiari.ForeColor = System.Drawing.Color.Navy
        Me.lblDiari.Location = New System.Drawing.Point(11, 17)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(84, 13)
        Me.lblDiari.TabIndex = 0
        Me.lblDiari.Tag = "Diari destinació{ES}Diario destino"
        Me.lblDiari.Text = "Diari destinació"
        Me.lblDiari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 446)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(834, 22)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripBarraProgrés
        '
        Me.ToolStripBarraProgrés.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripBarraProgrés.Name = "ToolStripBarraProgrés"
        Me.ToolStripBarraProgrés.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripBarraProgrés.Text = "__________"
        Me.ToolStripBarraProgrés.Visible = False
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnTriaCCost
        '
        Me.btnTriaCCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost.Image = CType(resources.GetObject("btnTriaCCost.Image"), System.Drawing.Image)
        Me.btnTriaCCost.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTriaCCost.Location = New System.Drawing.Point(265, 30)
        Me.btnTriaCCost.Name = "btnTriaCCost"
        Me.btnTriaCCost.Size = New System.Drawing.Size(22, 20)
        Me.btnTriaCCost.TabIndex = 3
        Me.btnTriaCCost.UseVisualStyleBackColor = True
        '
        'txtDefCCost
        '
        Me.txtDefCCost.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefCCost.Location = New System.Drawing.Point(293, 31)
        Me.txtDefCCost.Name = "txtDefCCost"
        Me.txtDefCCost.Size = New System.Drawing.Size(71, 21)
        Me.txtDefCCost.TabIndex = 4
        '
        'lblCCost
        '
        Me.lblCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCost.ForeColor = System.Drawing.Color.Navy
        Me.lblCCost.Location = New System.Drawing.Point(262, 11)
        Me.lblCCost.Name = "lblCCost"
        Me.lblCCost.Size = New System.Drawing.Size(160, 13)
        Me.lblCCost.TabIndex = 2
        Me.lblCCost.Tag = "Centre de Cost per defecte{ES}Centro de Coste por defecto"
        Me.lblCCost.Text = "Centre de Cost per defecte"
        Me.lblCCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDefCCostDescripció
        '
        Me.lblDefCCostDescripció.AutoSize = True
        Me.lblDefCCostDescripció.Location = New System.Drawing.Point(370, 35)
        Me.lblDefCCostDescripció.Name = "lblDefCCostDescripció"
        Me.lblDefCCostDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblDefCCostDescripció.TabIndex = 5
        Me.lblDefCCostDescripció.Text = "-"
        '
        'grpDiari
        '
        Me.grpDiari.Controls.Add(Me.comboDiaris)
        Me.grpDiari.Controls.Add(Me.lblDiari)
        Me.grpDiari.Location = New System.Drawing.Point(12, 116)
        Me.grpDiari.Name = "grpDiari"
        Me.grpDiari.Size = New System.Drawing.Size(212, 60)
        Me.grpDiari.TabIndex = 8
        Me.grpDiari.TabStop = False
        '
        'grpCCost
        '
        Me.grpCCost.Controls.Add(Me.comboCampCentreCost)
        Me.grpCCost.Controls.Add(Me.Label7)
        Me.grpCCost.Controls.Add(Me.txtDefCCost)
        Me.grpCCost.Controls.Add(Me.lblCCost)
        Me.grpCCost.Controls.Add(Me.lblDefCCostDescripció)
        Me.grpCCost.Controls.Add(Me.btnTriaCCost)
        Me.grpCCost.Location = New System.Drawing.Point(12, 55)
        Me.grpCCost.Name = "grpCCost"
        Me.grpCCost.Size = New System.Drawing.Size(610, 58)
        Me.grpCCost.TabIndex = 6
        Me.grpCCost.TabStop = False
        '
        'comboCampCentreCost
        '
        Me.comboCampCentreCost.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCampCentreCost.FormattingEnabled = True
        Me.comboCampCentreCost.Location = New System.Drawing.Point(14, 28)
        Me.comboCampCentreCost.Name = "comboCampCentreCost"
        Me.comboCampCentreCost.Size = New System.Drawing.Size(222, 23)
        Me.comboCampCentreCost.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(13, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "Camp informador del centre de cost{ES}Campo informador del centro de coste"
        Me.Label7.Text = "Camp informador del centre de cost"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpNúmerosAssent
        '
        Me.grpNúmerosAssent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNúmerosAssent.Controls.Add(Me.btnGenerarAssentaments)
        Me.grpNúmerosAssent.Controls.Add(Me.txtImportarNumAssA)
        Me.grpNúmerosAssent.Controls.Add(Me.txtImportarNumAssZ)
        Me.grpNúmerosAssent.Controls.Add(Me.txtFitxerNumAssZ)
        Me.grpNúmerosAssent.Controls.Add(Me.txtFitxerNumAssA)
        Me.grpNúmerosAssent.Controls.Add(Me.Label6)
        Me.grpNúmerosAssent.Controls.Add(Me.Label5)
        Me.grpNúmerosAssent.Controls.Add(Me.Label4)
        Me.grpNúmerosAssent.Controls.Add(Me.Label3)
        Me.grpNúmerosAssent.Location = New System.Drawing.Point(288, 112)
        Me.grpNúmerosAssent.Name = "grpNúmerosAssent"
        Me.grpNúmerosAssent.Size = New System.Drawing.Size(537, 71)
        Me.grpNúmerosAssent.TabIndex = 9
        Me.grpNúmerosAssent.TabStop = False
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.GreenYellow
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(433, 22)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(101, 40)
        Me.btnGenerarAssentaments.TabIndex = 8
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'txtImportarNumAssA
        '
        Me.txtImportarNumAssA.Location = New System.Drawing.Point(265, 43)
        Me.txtImportarNumAssA.Name = "txtImportarNumAssA"
        Me.txtImportarNumAssA.Size = New System.Drawing.Size(69, 20)
        Me.txtImportarNumAssA.TabIndex = 6
        '
        'txtImportarNumAssZ
        '
        Me.txtImportarNumAssZ.Location = New System.Drawing.Point(342, 44)
        Me.txtImportarNumAssZ.Name = "txtImportarNumAssZ"
        Me.txtImportarNumAssZ.Size = New System.Drawing.Size(69, 20)
        Me.txtImportarNumAssZ.TabIndex = 7
        '
        'txtFitxerNumAssZ
        '
        Me.txtFitxerNumAssZ.Location = New System.Drawing.Point(342, 22)
        Me.txtFitxerNumAssZ.Name = "txtFitxerNumAssZ"
        Me.txtFitxerNumAssZ.ReadOnly = True
        Me.txtFitxerNumAssZ.Size = New System.Drawing.Size(69, 20)
        Me.txtFitxerNumAssZ.TabIndex = 4
        '
        'txtFitxerNumAssA
        '
        Me.txtFitxerNumAssA.Location = New System.Drawing.Point(265, 22)
        Me.txtFitxerNumAssA.Name = "txtFitxerNumAssA"
        Me.txtFitxerNumAssA.ReadOnly = True
        Me.txtFitxerNumAssA.Size = New System.Drawing.Size(69, 20)
        Me.txtFitxerNumAssA.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(368, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = ""
        Me.Label6.Text = "al"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(284, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Tag = ""
        Me.Label5.Text = "del"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(11, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(251, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "Números d'assentament presents en el fitxer :{ES}Números de asiento presentes en " & _
            "el fichero :"
        Me.Label4.Text = "Números d'assentament presents en el fitxer :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(11, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(251, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Tag = "Números d'assentament a importar :{ES}Números de asiento a importar :"
        Me.Label3.Text = "Números d'assentament a importar :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlegir
        '
        Me.btnLlegir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(721, 66)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(101, 40)
        Me.btnLlegir.TabIndex = 7
        Me.btnLlegir.Tag = "Llegir dades ContaPlus{ES}Leer datos ContaPlus"
        Me.btnLlegir.Text = "Llegir dades ContaPlus"
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'dgvSubComptes
        '
        Me.dgvSubComptes.AllowUserToAddRows = False
        Me.dgvSubComptes.AllowUserToDeleteRows = False
        Me.dgvSubComptes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvSubComptes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubComptes.Location = New System.Drawing.Point(12, 187)
        Me.dgvSubComptes.Name = "dgvSubComptes"
        Me.dgvSubComptes.RowHeadersWidth = 25
        Me.dgvSubComptes.Size = New System.Drawing.Size(270, 256)
        Me.dgvSubComptes.TabIndex = 10
        '
        'dgvDiari
        '
        Me.dgvDiari.AllowUserToAddRows = False
        Me.dgvDiari.AllowUserToDeleteRows = False
        Me.dgvDiari.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDiari.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDiari.Location = New System.Drawing.Point(288, 187)
        Me.dgvDiari.Name = "dgvDiari"
        Me.dgvDiari.RowHeadersWidth = 25
        Me.dgvDiari.Size = New System.Drawing.Size(537, 256)
        Me.dgvDiari.TabIndex = 11
        '
        'frmImportarContaPlus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 468)
        Me.Controls.Add(Me.dgvDiari)
        Me.Controls.Add(Me.dgvSubComptes)
        Me.Controls.Add(Me.btnLlegir)
        Me.Controls.Add(Me.grpNúmerosAssent)
        Me.Controls.Add(Me.grpCCost)
        Me.Controls.Add(Me.grpDiari)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnTriaArxiuSubComptes)
        Me.Controls.Add(Me.txtArxiuSubcomptesCamí)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTriaArxiuDiari)
        Me.Controls.Add(Me.txtArxiuDiariCamí)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(850, 500)
        Me.Name = "frmImportarContaPlus"
        Me.Tag = "Importació al GemWin de fitxers ContaPlus en format de text{ES}Importación al " & _
            "GemWin de ficheros ContaPlus en formato de texto"
        Me.Text = "Importació al GemWin de fitxers ContaPlus en format de text"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpDiari.ResumeLayout(False)
        Me.grpCCost.ResumeLayout(False)
        Me.grpCCost.PerformLayout()
        Me.grpNúmerosAssent.ResumeLayout(False)
        Me.grpNúmerosAssent.PerformLayout()
        CType(Me.dgvSubComptes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDiari, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaArxiuDiari As System.Windows.Forms.Button
    Friend WithEvents txtArxiuDiariCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnTriaArxiuSubComptes As System.Windows.Forms.Button
    Friend WithEvents txtArxiuSubcomptesCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents lblDiari As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnTriaCCost As System.Windows.Forms.Button
    Friend WithEvents txtDefCCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCCost As System.Windows.Forms.Label
    Friend WithEvents lblDefCCostDescripció As System.Windows.Forms.Label
    Friend WithEvents grpDiari As System.Windows.Forms.GroupBox
    Friend WithEvents grpCCost As System.Windows.Forms.GroupBox
    Friend WithEvents grpNúmerosAssent As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImportarNumAssA As System.Windows.Forms.TextBox
    Friend WithEvents txtImportarNumAssZ As System.Windows.Forms.TextBox
    Friend WithEvents txtFitxerNumAssZ As System.Windows.Forms.TextBox
    Friend WithEvents txtFitxerNumAssA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGenerarAssentaments As System.Windows.Forms.Button
    Friend WithEvents btnLlegir As System.Windows.Forms.Button
    Friend WithEvents dgvSubComptes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDiari As System.Windows.Forms.DataGridView
    Friend WithEvents comboCampCentreCost As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
