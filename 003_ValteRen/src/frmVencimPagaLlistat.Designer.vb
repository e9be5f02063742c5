<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimPagaLlistat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimPagaLlistat))
        Me.btnCalendarZ = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.grpFiltre = New System.Windows.Forms.GroupBox()
        Me.btnCalendarA = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDataFacturaVenciment = New System.Windows.Forms.Label()
        Me.txtVencimentZ = New System.Windows.Forms.TextBox()
        Me.txtVencimentA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox()
        Me.txtNúmeroA = New System.Windows.Forms.TextBox()
        Me.lblSituacióPagat = New System.Windows.Forms.Label()
        Me.lblCompteDescripció = New System.Windows.Forms.Label()
        Me.txtCodi = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboSituació = New System.Windows.Forms.ComboBox()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.comboBanc = New System.Windows.Forms.ComboBox()
        Me.chkDetallat = New System.Windows.Forms.CheckBox()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.optCompte = New System.Windows.Forms.RadioButton()
        Me.optVenciment = New System.Windows.Forms.RadioButton()
        Me.optNúmero = New System.Windows.Forms.RadioButton()
        Me.grpOrdre = New System.Windows.Forms.GroupBox()
        Me.optTempsPagament = New System.Windows.Forms.RadioButton()
        Me.optComprovacióSaldos = New System.Windows.Forms.RadioButton()
        Me.optPrevisióCompteSit = New System.Windows.Forms.RadioButton()
        Me.optRelació = New System.Windows.Forms.RadioButton()
        Me.grpTipus = New System.Windows.Forms.GroupBox()
        Me.optPrevisióVencimSit = New System.Windows.Forms.RadioButton()
        Me.grpFiltre.SuspendLayout()
        Me.grpOrdre.SuspendLayout()
        Me.grpTipus.SuspendLayout()
        Me.SuspendLayout()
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
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(201, 67)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 5
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'grpFiltre
        '
        Me.grpFiltre.Controls.Add(Me.btnCalendarZ)
        Me.grpFiltre.Controls.Add(Me.btnCalendarA)
        Me.grpFiltre.Controls.Add(Me.Label6)
        Me.grpFiltre.Controls.Add(Me.Label7)
        Me.grpFiltre.Controls.Add(Me.lblDataFacturaVenciment)
        Me.grpFiltre.Controls.Add(Me.txtVencimentZ)
        Me.grpFiltre.Controls.Add(Me.txtVencimentA)
        Me.grpFiltre.Controls.Add(Me.Label5)
        Me.grpFiltre.Controls.Add(Me.Label4)
        Me.grpFiltre.Controls.Add(Me.Label3)
        Me.grpFiltre.Controls.Add(Me.txtNúmeroZ)
        Me.grpFiltre.Controls.Add(Me.txtNúmeroA)
        Me.grpFiltre.Controls.Add(Me.lblSituacióPagat)
        Me.grpFiltre.Controls.Add(Me.lblCompteDescripció)
        Me.grpFiltre.Controls.Add(Me.btnTriaCompte)
        Me.grpFiltre.Controls.Add(Me.txtCodi)
        Me.grpFiltre.Controls.Add(Me.Label1)
        Me.grpFiltre.Controls.Add(Me.comboSituació)
        Me.grpFiltre.Controls.Add(Me.lblBanc)
        Me.grpFiltre.Controls.Add(Me.comboBanc)
        Me.grpFiltre.Controls.Add(Me.chkDetallat)
        Me.grpFiltre.Location = New System.Drawing.Point(8, 136)
        Me.grpFiltre.Name = "grpFiltre"
        Me.grpFiltre.Size = New System.Drawing.Size(439, 191)
        Me.grpFiltre.TabIndex = 5
        Me.grpFiltre.TabStop = False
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
        'txtVencimentZ
        '
        Me.txtVencimentZ.Location = New System.Drawing.Point(272, 149)
        Me.txtVencimentZ.Name = "txtVencimentZ"
        Me.txtVencimentZ.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentZ.TabIndex = 18
        '
        'txtVencimentA
        '
        Me.txtVencimentA.Location = New System.Drawing.Point(160, 148)
        Me.txtVencimentA.Name = "txtVencimentA"
        Me.txtVencimentA.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentA.TabIndex = 16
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
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(272, 122)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(60, 20)
        Me.txtNúmeroZ.TabIndex = 13
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(160, 122)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(59, 20)
        Me.txtNúmeroA.TabIndex = 11
        '
        'lblSituacióPagat
        '
        Me.lblSituacióPagat.ForeColor = System.Drawing.Color.Navy
        Me.lblSituacióPagat.Location = New System.Drawing.Point(6, 96)
        Me.lblSituacióPagat.Name = "lblSituacióPagat"
        Me.lblSituacióPagat.Size = New System.Drawing.Size(124, 13)
        Me.lblSituacióPagat.TabIndex = 7
        Me.lblSituacióPagat.Tag = "83"
        Me.lblSituacióPagat.Text = "Situació"
        Me.lblSituacióPagat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'txtCodi
        '
        Me.txtCodi.Location = New System.Drawing.Point(136, 68)
        Me.txtCodi.Name = "txtCodi"
        Me.txtCodi.Size = New System.Drawing.Size(63, 20)
        Me.txtCodi.TabIndex = 4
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
        'comboSituació
        '
        Me.comboSituació.FormattingEnabled = True
        Me.comboSituació.Location = New System.Drawing.Point(136, 93)
        Me.comboSituació.Name = "comboSituació"
        Me.comboSituació.Size = New System.Drawing.Size(72, 21)
        Me.comboSituació.TabIndex = 8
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
        'comboBanc
        '
        Me.comboBanc.FormattingEnabled = True
        Me.comboBanc.Location = New System.Drawing.Point(136, 41)
        Me.comboBanc.Name = "comboBanc"
        Me.comboBanc.Size = New System.Drawing.Size(72, 21)
        Me.comboBanc.TabIndex = 2
        '
        'chkDetallat
        '
        Me.chkDetallat.AutoSize = True
        Me.chkDetallat.ForeColor = System.Drawing.Color.Navy
        Me.chkDetallat.Location = New System.Drawing.Point(92, 18)
        Me.chkDetallat.Name = "chkDetallat"
        Me.chkDetallat.Size = New System.Drawing.Size(241, 17)
        Me.chkDetallat.TabIndex = 0
        Me.chkDetallat.Tag = "2040.101"
        Me.chkDetallat.Text = "Llistat detallat dels efectes de cada proveïdor"
        Me.chkDetallat.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(490, 296)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 7
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'optCompte
        '
        Me.optCompte.AutoSize = True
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
        Me.optNúmero.Location = New System.Drawing.Point(9, 23)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optNúmero.TabIndex = 0
        Me.optNúmero.TabStop = True
        Me.optNúmero.Tag = "7"
        Me.optNúmero.Text = "Número"
        Me.optNúmero.UseVisualStyleBackColor = True
        '
        'grpOrdre
        '
        Me.grpOrdre.Controls.Add(Me.optCompte)
        Me.grpOrdre.Controls.Add(Me.optVenciment)
        Me.grpOrdre.Controls.Add(Me.optNúmero)
        Me.grpOrdre.ForeColor = System.Drawing.Color.Navy
        Me.grpOrdre.Location = New System.Drawing.Point(453, 10)
        Me.grpOrdre.Name = "grpOrdre"
        Me.grpOrdre.Size = New System.Drawing.Size(118, 98)
        Me.grpOrdre.TabIndex = 6
        Me.grpOrdre.TabStop = False
        Me.grpOrdre.Tag = "23"
        Me.grpOrdre.Text = "Ordenació"
        '
        'optTempsPagament
        '
        Me.optTempsPagament.AutoSize = True
        Me.optTempsPagament.Location = New System.Drawing.Point(17, 98)
        Me.optTempsPagament.Name = "optTempsPagament"
        Me.optTempsPagament.Size = New System.Drawing.Size(251, 17)
        Me.optTempsPagament.TabIndex = 3
        Me.optTempsPagament.TabStop = True
        Me.optTempsPagament.Tag = "2040.005"
        Me.optTempsPagament.Text = "Anàlisi del temps mig de pagament a Proveïdors"
        Me.optTempsPagament.UseVisualStyleBackColor = True
        '
        'optComprovacióSaldos
        '
        Me.optComprovacióSaldos.AutoSize = True
        Me.optComprovacióSaldos.Location = New System.Drawing.Point(17, 78)
        Me.optComprovacióSaldos.Name = "optComprovacióSaldos"
        Me.optComprovacióSaldos.Size = New System.Drawing.Size(380, 17)
        Me.optComprovacióSaldos.TabIndex = 2
        Me.optComprovacióSaldos.TabStop = True
        Me.optComprovacióSaldos.Tag = "2040.003"
        Me.optComprovacióSaldos.Text = "Comprovació saldos entre Efectes a Pagar i Proveïdors del Pla de Comptes"
        Me.optComprovacióSaldos.UseVisualStyleBackColor = True
        '
        'optPrevisióCompteSit
        '
        Me.optPrevisióCompteSit.AutoSize = True
        Me.optPrevisióCompteSit.Location = New System.Drawing.Point(17, 38)
        Me.optPrevisióCompteSit.Name = "optPrevisióCompteSit"
        Me.optPrevisióCompteSit.Size = New System.Drawing.Size(238, 17)
        Me.optPrevisióCompteSit.TabIndex = 1
        Me.optPrevisióCompteSit.TabStop = True
        Me.optPrevisióCompteSit.Tag = "2040.002"
        Me.optPrevisióCompteSit.Text = "Previsió de pagaments (per compte i situació)"
        Me.optPrevisióCompteSit.UseVisualStyleBackColor = True
        '
        'optRelació
        '
        Me.optRelació.AutoSize = True
        Me.optRelació.Location = New System.Drawing.Point(17, 18)
        Me.optRelació.Name = "optRelació"
        Me.optRelació.Size = New System.Drawing.Size(214, 17)
        Me.optRelació.TabIndex = 0
        Me.optRelació.TabStop = True
        Me.optRelació.Tag = "2040.001"
        Me.optRelació.Text = "Relació seqüencial dels efectes a pagar"
        Me.optRelació.UseVisualStyleBackColor = True
        '
        'grpTipus
        '
        Me.grpTipus.Controls.Add(Me.optPrevisióVencimSit)
        Me.grpTipus.Controls.Add(Me.optTempsPagament)
        Me.grpTipus.Controls.Add(Me.optComprovacióSaldos)
        Me.grpTipus.Controls.Add(Me.optPrevisióCompteSit)
        Me.grpTipus.Controls.Add(Me.optRelació)
        Me.grpTipus.ForeColor = System.Drawing.Color.Navy
        Me.grpTipus.Location = New System.Drawing.Point(8, 10)
        Me.grpTipus.Name = "grpTipus"
        Me.grpTipus.Size = New System.Drawing.Size(439, 126)
        Me.grpTipus.TabIndex = 4
        Me.grpTipus.TabStop = False
        Me.grpTipus.Tag = "1940.003"
        Me.grpTipus.Text = "Tipus de Llistat"
        '
        'optPrevisióVencimSit
        '
        Me.optPrevisióVencimSit.AutoSize = True
        Me.optPrevisióVencimSit.Location = New System.Drawing.Point(17, 58)
        Me.optPrevisióVencimSit.Name = "optPrevisióVencimSit"
        Me.optPrevisióVencimSit.Size = New System.Drawing.Size(282, 17)
        Me.optPrevisióVencimSit.TabIndex = 4
        Me.optPrevisióVencimSit.TabStop = True
        Me.optPrevisióVencimSit.Tag = "2040.004"
        Me.optPrevisióVencimSit.Text = "Previsió de pagaments (per venciment, banc i situació)"
        Me.optPrevisióVencimSit.UseVisualStyleBackColor = True
        '
        'frmVencimPagaLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 337)
        Me.Controls.Add(Me.grpFiltre)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.grpOrdre)
        Me.Controls.Add(Me.grpTipus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVencimPagaLlistat"
        Me.Tag = "2040"
        Me.Text = "Llistats dels efectes a cobrar"
        Me.grpFiltre.ResumeLayout(False)
        Me.grpFiltre.PerformLayout()
        Me.grpOrdre.ResumeLayout(False)
        Me.grpOrdre.PerformLayout()
        Me.grpTipus.ResumeLayout(False)
        Me.grpTipus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCalendarZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents grpFiltre As System.Windows.Forms.GroupBox
    Friend WithEvents btnCalendarA As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDataFacturaVenciment As System.Windows.Forms.Label
    Friend WithEvents txtVencimentZ As System.Windows.Forms.TextBox
    Friend WithEvents txtVencimentA As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents lblSituacióPagat As System.Windows.Forms.Label
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents txtCodi As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents comboBanc As System.Windows.Forms.ComboBox
    Friend WithEvents chkDetallat As System.Windows.Forms.CheckBox
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents optCompte As System.Windows.Forms.RadioButton
    Friend WithEvents optVenciment As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents grpOrdre As System.Windows.Forms.GroupBox
    Friend WithEvents optTempsPagament As System.Windows.Forms.RadioButton
    Friend WithEvents optComprovacióSaldos As System.Windows.Forms.RadioButton
    Friend WithEvents optPrevisióCompteSit As System.Windows.Forms.RadioButton
    Friend WithEvents optRelació As System.Windows.Forms.RadioButton
    Friend WithEvents grpTipus As System.Windows.Forms.GroupBox
    Friend WithEvents optPrevisióVencimSit As System.Windows.Forms.RadioButton
End Class
