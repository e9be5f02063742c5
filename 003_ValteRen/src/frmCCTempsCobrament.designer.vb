<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCTempsCobrament
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose per a netejar la llista de components.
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

    'Requerit per al Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: el següent procediment és necessari per al Windows Form Designer
    'Es pot modificar utilitzant el Windows Form Designer.  
    'No ho modifiqui utilitzant l'editor de codis.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCTempsCobrament))
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDataFactura = New System.Windows.Forms.Label
        Me.txtFacDataZ = New System.Windows.Forms.TextBox
        Me.txtFacDataA = New System.Windows.Forms.TextBox
        Me.lblComDescripció = New System.Windows.Forms.Label
        Me.txtCompte = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCalendarZ = New System.Windows.Forms.Button
        Me.btnCalendarA = New System.Windows.Forms.Button
        Me.btnTriaCompte = New System.Windows.Forms.Button
        Me.chkDetallat = New System.Windows.Forms.CheckBox
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(230, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Tag = "100.001"
        Me.Label6.Text = "al"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(112, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Tag = "101.001"
        Me.Label7.Text = "del"
        '
        'lblDataFactura
        '
        Me.lblDataFactura.ForeColor = System.Drawing.Color.Navy
        Me.lblDataFactura.Location = New System.Drawing.Point(12, 51)
        Me.lblDataFactura.Name = "lblDataFactura"
        Me.lblDataFactura.Size = New System.Drawing.Size(96, 13)
        Me.lblDataFactura.TabIndex = 23
        Me.lblDataFactura.Tag = "Data Factura{ES}Fecha Factura"
        Me.lblDataFactura.Text = "Data Factura"
        Me.lblDataFactura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFacDataZ
        '
        Me.txtFacDataZ.Location = New System.Drawing.Point(251, 49)
        Me.txtFacDataZ.Name = "txtFacDataZ"
        Me.txtFacDataZ.Size = New System.Drawing.Size(65, 20)
        Me.txtFacDataZ.TabIndex = 28
        '
        'txtFacDataA
        '
        Me.txtFacDataA.Location = New System.Drawing.Point(139, 48)
        Me.txtFacDataA.Name = "txtFacDataA"
        Me.txtFacDataA.Size = New System.Drawing.Size(65, 20)
        Me.txtFacDataA.TabIndex = 25
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Location = New System.Drawing.Point(170, 15)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblComDescripció.TabIndex = 18
        Me.lblComDescripció.Text = "-"
        '
        'txtCompte
        '
        Me.txtCompte.Location = New System.Drawing.Point(73, 12)
        Me.txtCompte.MaxLength = 9
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.Size = New System.Drawing.Size(63, 20)
        Me.txtCompte.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(9, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Tag = "Client{ES}Cliente"
        Me.Label2.Text = "Client"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendarZ
        '
        Me.btnCalendarZ.Image = CType(resources.GetObject("btnCalendarZ.Image"), System.Drawing.Image)
        Me.btnCalendarZ.Location = New System.Drawing.Point(316, 46)
        Me.btnCalendarZ.Name = "btnCalendarZ"
        Me.btnCalendarZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarZ.TabIndex = 29
        Me.btnCalendarZ.TabStop = False
        Me.btnCalendarZ.UseVisualStyleBackColor = True
        '
        'btnCalendarA
        '
        Me.btnCalendarA.Image = CType(resources.GetObject("btnCalendarA.Image"), System.Drawing.Image)
        Me.btnCalendarA.Location = New System.Drawing.Point(204, 46)
        Me.btnCalendarA.Name = "btnCalendarA"
        Me.btnCalendarA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarA.TabIndex = 26
        Me.btnCalendarA.TabStop = False
        Me.btnCalendarA.UseVisualStyleBackColor = True
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(139, 10)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 17
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'chkDetallat
        '
        Me.chkDetallat.ForeColor = System.Drawing.Color.Navy
        Me.chkDetallat.Location = New System.Drawing.Point(10, 90)
        Me.chkDetallat.Name = "chkDetallat"
        Me.chkDetallat.Size = New System.Drawing.Size(299, 18)
        Me.chkDetallat.TabIndex = 30
        Me.chkDetallat.Tag = "Mostrar la relació completa dels efectes cobrats{ES}Mostrar la relación completa d" & _
            "e los efectos cobrados"
        Me.chkDetallat.Text = "Mostrar la relació completa dels efectes cobrats"
        Me.chkDetallat.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(315, 90)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(65, 31)
        Me.btnLlistar.TabIndex = 31
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'frmCCTempsCobrament
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 127)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.chkDetallat)
        Me.Controls.Add(Me.btnCalendarZ)
        Me.Controls.Add(Me.btnCalendarA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDataFactura)
        Me.Controls.Add(Me.txtFacDataZ)
        Me.Controls.Add(Me.txtFacDataA)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtCompte)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCTempsCobrament"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Anàlisi del temps mig de cobrament per client{ES}Análisis del tiempo medio " & _
            "de cobro por cliente"
        Me.Text = "Anàlisi del temps mig de cobrament per client"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCalendarZ As System.Windows.Forms.Button
    Friend WithEvents btnCalendarA As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDataFactura As System.Windows.Forms.Label
    Friend WithEvents txtFacDataZ As System.Windows.Forms.TextBox
    Friend WithEvents txtFacDataA As System.Windows.Forms.TextBox
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkDetallat As System.Windows.Forms.CheckBox
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
End Class
