<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcionsPrograma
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
        Me.ComboIdioma = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.txtDies = New System.Windows.Forms.TextBox()
        Me.lblNomFiscal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnRestituir = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboEstil = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ComboIdioma
        '
        Me.ComboIdioma.FormattingEnabled = True
        Me.ComboIdioma.Items.AddRange(New Object() {"CA -Català", "ES -Español", "EN -English", "FR -Français", "AN -Català(Andorra)"})
        Me.ComboIdioma.Location = New System.Drawing.Point(358, 40)
        Me.ComboIdioma.Name = "ComboIdioma"
        Me.ComboIdioma.Size = New System.Drawing.Size(128, 21)
        Me.ComboIdioma.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(216, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 32)
        Me.Label8.TabIndex = 11
        Me.Label8.Tag = "7100.005"
        Me.Label8.Text = "Idioma Predeterminat"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.Location = New System.Drawing.Point(519, 173)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(75, 34)
        Me.btnSortir.TabIndex = 13
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "Sortir"
        Me.btnSortir.UseVisualStyleBackColor = True
        '
        'txtDies
        '
        Me.txtDies.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDies.Location = New System.Drawing.Point(362, 125)
        Me.txtDies.MaxLength = 2
        Me.txtDies.Name = "txtDies"
        Me.txtDies.Size = New System.Drawing.Size(29, 21)
        Me.txtDies.TabIndex = 15
        Me.txtDies.Text = "15"
        '
        'lblNomFiscal
        '
        Me.lblNomFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomFiscal.ForeColor = System.Drawing.Color.Navy
        Me.lblNomFiscal.Location = New System.Drawing.Point(16, 127)
        Me.lblNomFiscal.Name = "lblNomFiscal"
        Me.lblNomFiscal.Size = New System.Drawing.Size(340, 17)
        Me.lblNomFiscal.TabIndex = 14
        Me.lblNomFiscal.Tag = "7100.008"
        Me.lblNomFiscal.Text = "Consultar automàticament l'existència de noves versions cada  :"
        Me.lblNomFiscal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(397, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Tag = "7100.009"
        Me.Label1.Text = "dies (0 = mai)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(340, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Tag = "7150.001"
        Me.Label2.Text = "Dimensions i posició dels formularis en pantalla :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnRestituir
        '
        Me.BtnRestituir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRestituir.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.BtnRestituir.Location = New System.Drawing.Point(358, 173)
        Me.BtnRestituir.Name = "BtnRestituir"
        Me.BtnRestituir.Size = New System.Drawing.Size(128, 34)
        Me.BtnRestituir.TabIndex = 18
        Me.BtnRestituir.Tag = "7150.002"
        Me.BtnRestituir.Text = "Restituir valors per defecte"
        Me.BtnRestituir.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(216, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 32)
        Me.Label3.TabIndex = 19
        Me.Label3.Tag = "Estil pla de comptes{ES}Estilo plan de cuentas"
        Me.Label3.Text = "Estil pla de comptes"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboEstil
        '
        Me.ComboEstil.FormattingEnabled = True
        Me.ComboEstil.Location = New System.Drawing.Point(358, 84)
        Me.ComboEstil.Name = "ComboEstil"
        Me.ComboEstil.Size = New System.Drawing.Size(128, 21)
        Me.ComboEstil.TabIndex = 20
        '
        'frmOpcionsPrograma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 219)
        Me.Controls.Add(Me.ComboEstil)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnRestituir)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDies)
        Me.Controls.Add(Me.lblNomFiscal)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.ComboIdioma)
        Me.Controls.Add(Me.Label8)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(622, 258)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(622, 258)
        Me.Name = "frmOpcionsPrograma"
        Me.Tag = "Opcions de programa{ES}Opciones de programa"
        Me.Text = "Opcions de programa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents txtDies As System.Windows.Forms.TextBox
    Friend WithEvents lblNomFiscal As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnRestituir As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboEstil As System.Windows.Forms.ComboBox
End Class
