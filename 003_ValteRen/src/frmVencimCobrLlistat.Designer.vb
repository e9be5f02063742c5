<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimCobrLlistat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimCobrLlistat))
        Me.GroupBoxTipus = New System.Windows.Forms.GroupBox
        Me.optTempsCobrament = New System.Windows.Forms.RadioButton
        Me.optComprovacióSaldos = New System.Windows.Forms.RadioButton
        Me.optPrevisióCompteSit = New System.Windows.Forms.RadioButton
        Me.optRelació = New System.Windows.Forms.RadioButton
        Me.GroupBoxOrdre = New System.Windows.Forms.GroupBox
        Me.optCompte = New System.Windows.Forms.RadioButton
        Me.optVenciment = New System.Windows.Forms.RadioButton
        Me.optNúmero = New System.Windows.Forms.RadioButton
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.chkDetallat = New System.Windows.Forms.CheckBox
        Me.comboBanc = New System.Windows.Forms.ComboBox
        Me.lblBanc = New System.Windows.Forms.Label
        Me.comboSituació = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCodiA = New System.Windows.Forms.TextBox
        Me.lblCompteDescripció = New System.Windows.Forms.Label
        Me.lblSituacióCobrat = New System.Windows.Forms.Label
        Me.txtNúmeroA = New System.Windows.Forms.TextBox
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVencimentA = New System.Windows.Forms.TextBox
        Me.txtVencimentZ = New System.Windows.Forms.TextBox
        Me.lblDataFacturaVenciment = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBoxFiltre = New System.Windows.Forms.GroupBox
        Me.btnCalendarZ = New System.Windows.Forms.Button
        Me.btnCalendarA = New System.Windows.Forms.Button
        Me.btnTriaCompteA = New System.Windows.Forms.Button
        Me.GroupBoxTipus.SuspendLayout()
        Me.GroupBoxOrdre.SuspendLayout()
        Me.GroupBoxFiltre.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxTipus
        '
        Me.GroupBoxTipus.Controls.Add(Me.optTempsCobrament)
        Me.GroupBoxTipus.Controls.Add(Me.optComprovacióSaldos)
        Me.GroupBoxTipus.Controls.Add(Me.optPrevisióCompteSit)
        Me.GroupBoxTipus.Controls.Add(Me.optRelació)
        Me.GroupBoxTipus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTipus.ForeColor = System.Drawing.Color.Navy
        Me.GroupBoxTipus.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxTipus.Name = "GroupBoxTipus"
        Me.GroupBoxTipus.Size = New System.Drawing.Size(439, 126)
        Me.GroupBoxTipus.TabIndex = 0
        Me.GroupBoxTipus.TabStop = False
        Me.GroupBoxTipus.Tag = "1940.003"
        Me.GroupBoxTipus.Text = "Tipus de Llistat"
        '
        'optTempsCobrament
        '
        Me.optTempsCobrament.AutoSize = True
        Me.optTempsCobrament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTempsCobrament.Location = New System.Drawing.Point(17, 94)
        Me.optTempsCobrament.Name = "optTempsCobrament"
        Me.optTempsCobrament.Size = New System.Drawing.Size(237, 17)
        Me.optTempsCobrament.TabIndex = 3
        Me.optTempsCobrament.TabStop = True
        Me.optTempsCobrament.Tag = "1940.005"
        Me.optTempsCobrament.Text = "Anàlisi del temps mig de cobrament per Client"
        Me.optTempsCobrament.UseVisualStyleBackColor = True
        '
        'optComprovacióSaldos
        '
        Me.optComprovacióSaldos.AutoSize = True
        Me.optComprovacióSaldos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optComprovacióSaldos.Location = New System.Drawing.Point(17, 71)
        Me.optComprovacióSaldos.Name = "optComprovacióSaldos"
        Me.optComprovacióSaldos.Size = New System.Drawing.Size(377, 17)
        Me.optComprovacióSaldos.TabIndex = 2
        Me.optComprovacióSaldos.TabStop = True
        Me.optComprovacióSaldos.Tag = "1940.004"
        Me.optComprovacióSaldos.Text = "Comprovació de saldos entre Efectes a Cobrar i Clients del Pla de Comptes"
        Me.optComprovacióSaldos.UseVisualStyleBackColor = True
        '
        'optPrevisióCompteSit
        '
        Me.optPrevisióCompteSit.AutoSize = True
        Me.optPrevisióCompteSit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPrevisióCompteSit.Location = New System.Drawing.Point(17, 48)
        Me.optPrevisióCompteSit.Name = "optPrevisióCompteSit"
        Me.optPrevisióCompteSit.Size = New System.Drawing.Size(241, 17)
        Me.optPrevisióCompteSit.TabIndex = 1
        Me.optPrevisióCompteSit.TabStop = True
        Me.optPrevisióCompteSit.Tag = "1940.002"
        Me.optPrevisióCompteSit.Text = "Previsió de cobraments (per compte i situació)"
        Me.optPrevisióCompteSit.UseVisualStyleBackColor = True
        '
        'optRelació
        '
        Me.optRelació.AutoSize = True
        Me.optRelació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelació.Location = New System.Drawing.Point(17, 25)
        Me.optRelació.Name = "optRelació"
        Me.optRelació.Size = New System.Drawing.Size(217, 17)
        Me.optRelació.TabIndex = 0
        Me.optRelació.TabStop = True
        Me.optRelació.Tag = "1940.001"
        Me.optRelació.Text = "Relació seqüencial dels efectes a cobrar"
        Me.optRelació.UseVisualStyleBackColor = True
        '
        'GroupBoxOrdre
        '
        Me.GroupBoxOrdre.Controls.Add(Me.optCompte)
        Me.GroupBoxOrdre.Controls.Add(Me.optVenciment)
        Me.GroupBoxOrdre.Controls.Add(Me.optNúmero)
        Me.GroupBoxOrdre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxOrdre.ForeColor = System.Drawing.Color.Navy
        Me.GroupBoxOrdre.Location = New System.Drawing.Point(457, 12)
        Me.GroupBoxOrdre.Name = "GroupBoxOrdre"
        Me.GroupBoxOrdre.Size = New System.Drawing.Size(118, 98)
        Me.GroupBoxOrdre.TabIndex = 2
        Me.GroupBoxOrdre.TabStop = False
        Me.GroupBoxOrdre.Tag = "23"
        Me.GroupBoxOrdre.Text = "Ordenació"
        '
        'optCompte
        '
        Me.optCompte.AutoSize = True
        Me.optCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCompte.Location = New System.Drawing.Point(9, 69)
        Me.optCompte.Name = "optCompte"
        Me.optCompte.Size = New System.Drawing.Size(61, 17)
        Me.optCompte.TabIndex = 2
        Me.optCompte.TabStop = True
        Me.optCompte.Tag = "9"
        Me.optCompte.Text = "Compte"
        Me.optCompte.UseVisualStyleBackColor = True
        '
        'optVenciment
        '
        Me.optVenciment.AutoSize = True
        Me.optVenciment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVenciment.Location = New System.Drawing.Point(9, 46)
        Me.optVenciment.Name = "optVenciment"
        Me.optVenciment.Size = New System.Drawing.Size(75, 17)
        Me.optVenciment.TabIndex = 1
        Me.optVenciment.TabStop = True
        Me.optVenciment.Tag = "80"
        Me.optVenciment.Text = "Venciment"
        Me.optVenciment.UseVisualStyleBackColor = True
        '
        'optNúmero
        '
        Me.optNúmero.AutoSize = True
        Me.optNúmero.Checked = True
        Me.optNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNúmero.Location = New System.Drawing.Point(9, 23)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optNúmero.TabIndex = 0
        Me.optNúmero.TabStop = True
        Me.optNúmero.Tag = "7"
        Me.optNúmero.Text = "Número"
        Me.optNúmero.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(500, 298)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 3
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'chkDetallat
        '
        Me.chkDetallat.AutoSize = True
        Me.chkDetallat.ForeColor = System.Drawing.Color.Navy
        Me.chkDetallat.Location = New System.Drawing.Point(92, 18)
        Me.chkDetallat.Name = "chkDetallat"
        Me.chkDetallat.Size = New System.Drawing.Size(220, 17)
        Me.chkDetallat.TabIndex = 0
        Me.chkDetallat.Tag = "1940.101"
        Me.chkDetallat.Text = "Llistat detallat dels efectes de cada client"
        Me.chkDetallat.UseVisualStyleBackColor = True
        '
        'comboBanc
        '
        Me.comboBanc.FormattingEnabled = True
        Me.comboBanc.Location = New System.Drawing.Point(136, 41)
        Me.comboBanc.Name = "comboBanc"
        Me.comboBanc.Size = New System.Drawing.Size(72, 21)
        Me.comboBanc.TabIndex = 2
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(6, 44)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(124, 13)
        Me.lblBanc.TabIndex = 1
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboSituació
        '
        Me.comboSituació.FormattingEnabled = True
        Me.comboSituació.Location = New System.Drawing.Point(136, 93)
        Me.comboSituació.Name = "comboSituació"
        Me.comboSituació.Size = New System.Drawing.Size(72, 21)
        Me.comboSituació.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "9"
        Me.Label1.Text = "Compte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(136, 68)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 4
        '
        'lblCompteDescripció
        '
        Me.lblCompteDescripció.AutoSize = True
        Me.lblCompteDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteDescripció.Location = New System.Drawing.Point(229, 71)
        Me.lblCompteDescripció.Name = "lblCompteDescripció"
        Me.lblCompteDescripció.Size = New System.Drawing.Size(24, 13)
        Me.lblCompteDescripció.TabIndex = 6
        Me.lblCompteDescripció.Tag = ""
        Me.lblCompteDescripció.Text = "tots"
        '
        'lblSituacióCobrat
        '
        Me.lblSituacióCobrat.ForeColor = System.Drawing.Color.Navy
        Me.lblSituacióCobrat.Location = New System.Drawing.Point(6, 96)
        Me.lblSituacióCobrat.Name = "lblSituacióCobrat"
        Me.lblSituacióCobrat.Size = New System.Drawing.Size(124, 13)
        Me.lblSituacióCobrat.TabIndex = 7
        Me.lblSituacióCobrat.Tag = "83"
        Me.lblSituacióCobrat.Text = "Situació"
        Me.lblSituacióCobrat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(160, 122)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(59, 20)
        Me.txtNúmeroA.TabIndex = 11
        '
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(272, 122)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(60, 20)
        Me.txtNúmeroZ.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Tag = "7"
        Me.Label3.Text = "Número"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(133, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Tag = "101.001"
        Me.Label4.Text = "del"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(251, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Tag = "100.001"
        Me.Label5.Text = "al"
        '
        'txtVencimentA
        '
        Me.txtVencimentA.Location = New System.Drawing.Point(160, 148)
        Me.txtVencimentA.Name = "txtVencimentA"
        Me.txtVencimentA.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentA.TabIndex = 16
        '
        'txtVencimentZ
        '
        Me.txtVencimentZ.Location = New System.Drawing.Point(272, 149)
        Me.txtVencimentZ.Name = "txtVencimentZ"
        Me.txtVencimentZ.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentZ.TabIndex = 18
        '
        'lblDataFacturaVenciment
        '
        Me.lblDataFacturaVenciment.ForeColor = System.Drawing.Color.Navy
        Me.lblDataFacturaVenciment.Location = New System.Drawing.Point(6, 151)
        Me.lblDataFacturaVenciment.Name = "lblDataFacturaVenciment"
        Me.lblDataFacturaVenciment.Size = New System.Drawing.Size(124, 13)
        Me.lblDataFacturaVenciment.TabIndex = 14
        Me.lblDataFacturaVenciment.Tag = "80"
        Me.lblDataFacturaVenciment.Text = "Venciment"
        Me.lblDataFacturaVenciment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(133, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Tag = "101.001"
        Me.Label7.Text = "del"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(251, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Tag = "100.001"
        Me.Label6.Text = "al"
        '
        'GroupBoxFiltre
        '
        Me.GroupBoxFiltre.Controls.Add(Me.btnCalendarZ)
        Me.GroupBoxFiltre.Controls.Add(Me.btnCalendarA)
        Me.GroupBoxFiltre.Controls.Add(Me.Label6)
        Me.GroupBoxFiltre.Controls.Add(Me.Label7)
        Me.GroupBoxFiltre.Controls.Add(Me.lblDataFacturaVenciment)
        Me.GroupBoxFiltre.Controls.Add(Me.txtVencimentZ)
        Me.GroupBoxFiltre.Controls.Add(Me.txtVencimentA)
        Me.GroupBoxFiltre.Controls.Add(Me.Label5)
        Me.GroupBoxFiltre.Controls.Add(Me.Label4)
        Me.GroupBoxFiltre.Controls.Add(Me.Label3)
        Me.GroupBoxFiltre.Controls.Add(Me.txtNúmeroZ)
        Me.GroupBoxFiltre.Controls.Add(Me.txtNúmeroA)
        Me.GroupBoxFiltre.Controls.Add(Me.lblSituacióCobrat)
        Me.GroupBoxFiltre.Controls.Add(Me.lblCompteDescripció)
        Me.GroupBoxFiltre.Controls.Add(Me.btnTriaCompteA)
        Me.GroupBoxFiltre.Controls.Add(Me.txtCodiA)
        Me.GroupBoxFiltre.Controls.Add(Me.Label1)
        Me.GroupBoxFiltre.Controls.Add(Me.comboSituació)
        Me.GroupBoxFiltre.Controls.Add(Me.lblBanc)
        Me.GroupBoxFiltre.Controls.Add(Me.comboBanc)
        Me.GroupBoxFiltre.Controls.Add(Me.chkDetallat)
        Me.GroupBoxFiltre.Location = New System.Drawing.Point(12, 138)
        Me.GroupBoxFiltre.Name = "GroupBoxFiltre"
        Me.GroupBoxFiltre.Size = New System.Drawing.Size(439, 191)
        Me.GroupBoxFiltre.TabIndex = 1
        Me.GroupBoxFiltre.TabStop = False
        '
        'btnCalendarZ
        '
        Me.btnCalendarZ.Image = CType(resources.GetObject("btnCalendarZ.Image"), System.Drawing.Image)
        Me.btnCalendarZ.Location = New System.Drawing.Point(337, 146)
        Me.btnCalendarZ.Name = "btnCalendarZ"
        Me.btnCalendarZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarZ.TabIndex = 22
        Me.btnCalendarZ.UseVisualStyleBackColor = True
        '
        'btnCalendarA
        '
        Me.btnCalendarA.Image = CType(resources.GetObject("btnCalendarA.Image"), System.Drawing.Image)
        Me.btnCalendarA.Location = New System.Drawing.Point(225, 146)
        Me.btnCalendarA.Name = "btnCalendarA"
        Me.btnCalendarA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarA.TabIndex = 21
        Me.btnCalendarA.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(201, 67)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 5
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'frmVencimCobrLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 337)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.GroupBoxOrdre)
        Me.Controls.Add(Me.GroupBoxFiltre)
        Me.Controls.Add(Me.GroupBoxTipus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 375)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 375)
        Me.Name = "frmVencimCobrLlistat"
        Me.Tag = "1940"
        Me.Text = "Llistats dels efectes a cobrar"
        Me.GroupBoxTipus.ResumeLayout(False)
        Me.GroupBoxTipus.PerformLayout()
        Me.GroupBoxOrdre.ResumeLayout(False)
        Me.GroupBoxOrdre.PerformLayout()
        Me.GroupBoxFiltre.ResumeLayout(False)
        Me.GroupBoxFiltre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxTipus As System.Windows.Forms.GroupBox
    Friend WithEvents optTempsCobrament As System.Windows.Forms.RadioButton
    Friend WithEvents optComprovacióSaldos As System.Windows.Forms.RadioButton
    Friend WithEvents optPrevisióCompteSit As System.Windows.Forms.RadioButton
    Friend WithEvents optRelació As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxOrdre As System.Windows.Forms.GroupBox
    Friend WithEvents optCompte As System.Windows.Forms.RadioButton
    Friend WithEvents optVenciment As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents chkDetallat As System.Windows.Forms.CheckBox
    Friend WithEvents comboBanc As System.Windows.Forms.ComboBox
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents lblSituacióCobrat As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVencimentA As System.Windows.Forms.TextBox
    Friend WithEvents txtVencimentZ As System.Windows.Forms.TextBox
    Friend WithEvents lblDataFacturaVenciment As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxFiltre As System.Windows.Forms.GroupBox
    Friend WithEvents btnCalendarZ As System.Windows.Forms.Button
    Friend WithEvents btnCalendarA As System.Windows.Forms.Button
End Class
