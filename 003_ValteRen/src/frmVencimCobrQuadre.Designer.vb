<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimCobrQuadre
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optTotsAmbSaldo = New System.Windows.Forms.RadioButton()
        Me.optNomésDesquadrats = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optDetallarEfectes = New System.Windows.Forms.RadioButton()
        Me.optMostrarNomésSaldo = New System.Windows.Forms.RadioButton()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.lblSubtotals = New System.Windows.Forms.Label()
        Me.lblDígits = New System.Windows.Forms.Label()
        Me.comboLongGrup = New System.Windows.Forms.ComboBox()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.lblSituacions = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.optTotsAmbSaldo)
        Me.GroupBox1.Controls.Add(Me.optNomésDesquadrats)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'optTotsAmbSaldo
        '
        Me.optTotsAmbSaldo.AutoSize = True
        Me.optTotsAmbSaldo.Location = New System.Drawing.Point(6, 42)
        Me.optTotsAmbSaldo.Name = "optTotsAmbSaldo"
        Me.optTotsAmbSaldo.Size = New System.Drawing.Size(246, 17)
        Me.optTotsAmbSaldo.TabIndex = 1
        Me.optTotsAmbSaldo.Text = "Mostrar TOTS els comptes de Client amb saldo"
        Me.optTotsAmbSaldo.UseVisualStyleBackColor = True
        '
        'optNomésDesquadrats
        '
        Me.optNomésDesquadrats.AutoSize = True
        Me.optNomésDesquadrats.Checked = True
        Me.optNomésDesquadrats.Location = New System.Drawing.Point(6, 19)
        Me.optNomésDesquadrats.Name = "optNomésDesquadrats"
        Me.optNomésDesquadrats.Size = New System.Drawing.Size(214, 17)
        Me.optNomésDesquadrats.TabIndex = 0
        Me.optNomésDesquadrats.TabStop = True
        Me.optNomésDesquadrats.Text = "Mostrar només els comptes desquadrats"
        Me.optNomésDesquadrats.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.optDetallarEfectes)
        Me.GroupBox2.Controls.Add(Me.optMostrarNomésSaldo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(332, 70)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'optDetallarEfectes
        '
        Me.optDetallarEfectes.AutoSize = True
        Me.optDetallarEfectes.Location = New System.Drawing.Point(6, 42)
        Me.optDetallarEfectes.Name = "optDetallarEfectes"
        Me.optDetallarEfectes.Size = New System.Drawing.Size(282, 17)
        Me.optDetallarEfectes.TabIndex = 1
        Me.optDetallarEfectes.Text = "Detallar els efectes que composen el saldo del compte"
        Me.optDetallarEfectes.UseVisualStyleBackColor = True
        '
        'optMostrarNomésSaldo
        '
        Me.optMostrarNomésSaldo.AutoSize = True
        Me.optMostrarNomésSaldo.Checked = True
        Me.optMostrarNomésSaldo.Location = New System.Drawing.Point(6, 19)
        Me.optMostrarNomésSaldo.Name = "optMostrarNomésSaldo"
        Me.optMostrarNomésSaldo.Size = New System.Drawing.Size(234, 17)
        Me.optMostrarNomésSaldo.TabIndex = 0
        Me.optMostrarNomésSaldo.TabStop = True
        Me.optMostrarNomésSaldo.Text = "Mostrar només el saldo acumulat del compte"
        Me.optMostrarNomésSaldo.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(405, 196)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 4
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'lblSubtotals
        '
        Me.lblSubtotals.Location = New System.Drawing.Point(9, 169)
        Me.lblSubtotals.Name = "lblSubtotals"
        Me.lblSubtotals.Size = New System.Drawing.Size(123, 18)
        Me.lblSubtotals.TabIndex = 5
        Me.lblSubtotals.Text = "Subtotals de grup a"
        Me.lblSubtotals.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDígits
        '
        Me.lblDígits.AutoSize = True
        Me.lblDígits.Location = New System.Drawing.Point(193, 172)
        Me.lblDígits.Name = "lblDígits"
        Me.lblDígits.Size = New System.Drawing.Size(33, 13)
        Me.lblDígits.TabIndex = 6
        Me.lblDígits.Text = "dígits"
        '
        'comboLongGrup
        '
        Me.comboLongGrup.FormattingEnabled = True
        Me.comboLongGrup.Location = New System.Drawing.Point(138, 169)
        Me.comboLongGrup.Name = "comboLongGrup"
        Me.comboLongGrup.Size = New System.Drawing.Size(49, 21)
        Me.comboLongGrup.TabIndex = 7
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(15, 205)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 8
        Me.lblProcésEnCurs.Text = "-"
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(350, 20)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(130, 167)
        Me.dgv1.TabIndex = 9
        '
        'lblSituacions
        '
        Me.lblSituacions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSituacions.BackColor = System.Drawing.Color.LightGray
        Me.lblSituacions.Location = New System.Drawing.Point(350, 2)
        Me.lblSituacions.Name = "lblSituacions"
        Me.lblSituacions.Size = New System.Drawing.Size(131, 18)
        Me.lblSituacions.TabIndex = 10
        Me.lblSituacions.Text = "Situació dels efectes"
        Me.lblSituacions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmVencimCobrQuadre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 232)
        Me.Controls.Add(Me.lblSituacions)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.comboLongGrup)
        Me.Controls.Add(Me.lblDígits)
        Me.Controls.Add(Me.lblSubtotals)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVencimCobrQuadre"
        Me.Text = "frmVencimCobrQuadre"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optTotsAmbSaldo As System.Windows.Forms.RadioButton
    Friend WithEvents optNomésDesquadrats As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optDetallarEfectes As System.Windows.Forms.RadioButton
    Friend WithEvents optMostrarNomésSaldo As System.Windows.Forms.RadioButton
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents lblSubtotals As System.Windows.Forms.Label
    Friend WithEvents lblDígits As System.Windows.Forms.Label
    Friend WithEvents comboLongGrup As System.Windows.Forms.ComboBox
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblSituacions As System.Windows.Forms.Label
End Class
