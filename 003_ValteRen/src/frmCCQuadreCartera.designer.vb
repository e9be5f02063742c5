<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCQuadreCartera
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkNomésDesquadrats = New System.Windows.Forms.CheckBox
        Me.chkDetallarComposicióDelSaldo = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.comboLongGrup = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chkNomésDesquadrats
        '
        Me.chkNomésDesquadrats.AutoSize = True
        Me.chkNomésDesquadrats.Checked = True
        Me.chkNomésDesquadrats.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNomésDesquadrats.Location = New System.Drawing.Point(12, 12)
        Me.chkNomésDesquadrats.Name = "chkNomésDesquadrats"
        Me.chkNomésDesquadrats.Size = New System.Drawing.Size(215, 17)
        Me.chkNomésDesquadrats.TabIndex = 1
        Me.chkNomésDesquadrats.Tag = "Mostrar només els comptes desquadrats{ES}Mostrar solo las cuentas descuadradas"
        Me.chkNomésDesquadrats.Text = "Mostrar només els comptes desquadrats"
        Me.chkNomésDesquadrats.UseVisualStyleBackColor = True
        '
        'chkDetallarComposicióDelSaldo
        '
        Me.chkDetallarComposicióDelSaldo.AutoSize = True
        Me.chkDetallarComposicióDelSaldo.Location = New System.Drawing.Point(12, 35)
        Me.chkDetallarComposicióDelSaldo.Name = "chkDetallarComposicióDelSaldo"
        Me.chkDetallarComposicióDelSaldo.Size = New System.Drawing.Size(228, 17)
        Me.chkDetallarComposicióDelSaldo.TabIndex = 2
        Me.chkDetallarComposicióDelSaldo.Tag = "Detallar els efectes que composen el saldo{ES}Detallar los efectos que componen e" & _
            "l saldo"
        Me.chkDetallarComposicióDelSaldo.Text = "Detallar els efectes que composen el saldo"
        Me.chkDetallarComposicióDelSaldo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 22)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "Subtotals de grup a{ES}Subtotales de grupo a "
        Me.Label1.Text = "Subtotals de grup a "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboLongGrup
        '
        Me.comboLongGrup.FormattingEnabled = True
        Me.comboLongGrup.Location = New System.Drawing.Point(124, 68)
        Me.comboLongGrup.Name = "comboLongGrup"
        Me.comboLongGrup.Size = New System.Drawing.Size(45, 21)
        Me.comboLongGrup.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(175, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Tag = "dígits{ES}dígitos"
        Me.Label2.Text = "dígits"
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(271, 80)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(65, 31)
        Me.btnLlistar.TabIndex = 17
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 101)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 18
        Me.lblProcésEnCurs.Text = "-"
        '
        'frmCCQuadreCartera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 123)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.comboLongGrup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkDetallarComposicióDelSaldo)
        Me.Controls.Add(Me.chkNomésDesquadrats)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(364, 162)
        Me.Name = "frmCCQuadreCartera"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Llistat de comprovació de saldos{ES}Listado de comprobación de saldos"
        Me.Text = "Llistat de comprovació de saldos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkNomésDesquadrats As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetallarComposicióDelSaldo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboLongGrup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
