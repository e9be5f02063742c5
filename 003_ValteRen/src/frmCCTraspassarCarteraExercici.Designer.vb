<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCTraspassarCarteraExercici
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCTraspassarCarteraExercici))
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.txtActualCamí = New System.Windows.Forms.TextBox()
        Me.txtNovaCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExplorar = New System.Windows.Forms.Button()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.lblExercici = New System.Windows.Forms.Label()
        Me.lblTaula = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(12, 9)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(99, 13)
        Me.lblFiltre3.TabIndex = 9
        Me.lblFiltre3.Tag = "5601"
        Me.lblFiltre3.Text = "Comptabilitat actual"
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtActualCamí
        '
        Me.txtActualCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtActualCamí.Location = New System.Drawing.Point(15, 25)
        Me.txtActualCamí.Name = "txtActualCamí"
        Me.txtActualCamí.ReadOnly = True
        Me.txtActualCamí.Size = New System.Drawing.Size(607, 20)
        Me.txtActualCamí.TabIndex = 10
        '
        'txtNovaCamí
        '
        Me.txtNovaCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNovaCamí.Location = New System.Drawing.Point(15, 85)
        Me.txtNovaCamí.Name = "txtNovaCamí"
        Me.txtNovaCamí.ReadOnly = True
        Me.txtNovaCamí.Size = New System.Drawing.Size(607, 20)
        Me.txtNovaCamí.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Tag = "Comptabilitat destinació{ES}Contabilidad de destino"
        Me.Label1.Text = "Comptabilitat destinació"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExplorar
        '
        Me.btnExplorar.Image = CType(resources.GetObject("btnExplorar.Image"), System.Drawing.Image)
        Me.btnExplorar.Location = New System.Drawing.Point(136, 64)
        Me.btnExplorar.Name = "btnExplorar"
        Me.btnExplorar.Size = New System.Drawing.Size(25, 22)
        Me.btnExplorar.TabIndex = 129
        Me.btnExplorar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorar.UseVisualStyleBackColor = True
        '
        'lblNom
        '
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.ForeColor = System.Drawing.Color.DimGray
        Me.lblNom.Location = New System.Drawing.Point(167, 65)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(453, 19)
        Me.lblNom.TabIndex = 130
        Me.lblNom.Text = "-"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExercici
        '
        Me.lblExercici.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExercici.ForeColor = System.Drawing.Color.DimGray
        Me.lblExercici.Location = New System.Drawing.Point(442, 108)
        Me.lblExercici.Name = "lblExercici"
        Me.lblExercici.Size = New System.Drawing.Size(178, 20)
        Me.lblExercici.TabIndex = 131
        Me.lblExercici.Text = "-"
        Me.lblExercici.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTaula
        '
        Me.lblTaula.BackColor = System.Drawing.Color.Silver
        Me.lblTaula.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaula.Location = New System.Drawing.Point(55, 108)
        Me.lblTaula.Name = "lblTaula"
        Me.lblTaula.Size = New System.Drawing.Size(299, 301)
        Me.lblTaula.TabIndex = 132
        Me.lblTaula.Tag = "Taules:{ES}Tablas:"
        Me.lblTaula.Text = "Taules:"
        '
        'frmCCTraspassarCarteraExercici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 412)
        Me.Controls.Add(Me.lblTaula)
        Me.Controls.Add(Me.lblExercici)
        Me.Controls.Add(Me.lblNom)
        Me.Controls.Add(Me.btnExplorar)
        Me.Controls.Add(Me.txtNovaCamí)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtActualCamí)
        Me.Controls.Add(Me.lblFiltre3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 450)
        Me.Name = "frmCCTraspassarCarteraExercici"
        Me.Tag = "Traspàs de la cartera a un nou exercici{ES}Traspaso de la cartera de client" & _
            "es a un nuevo ejercicio"
        Me.Text = "Traspàs de la cartera a un nou exercici "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFiltre3 As System.Windows.Forms.Label
    Friend WithEvents txtActualCamí As System.Windows.Forms.TextBox
    Friend WithEvents txtNovaCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents lblExercici As System.Windows.Forms.Label
    Friend WithEvents lblTaula As System.Windows.Forms.Label
End Class
