<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCLlistatEfectesClient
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCLlistatEfectesClient))
		Me.lblComDescripció = New System.Windows.Forms.Label()
		Me.txtCompte = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblAgNom = New System.Windows.Forms.Label()
		Me.txtAgent = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.lblDataFacturaVenciment = New System.Windows.Forms.Label()
		Me.txtVencimentZ = New System.Windows.Forms.TextBox()
		Me.txtVencimentA = New System.Windows.Forms.TextBox()
		Me.grpFP = New System.Windows.Forms.GroupBox()
		Me.chkGI = New System.Windows.Forms.CheckBox()
		Me.chkXE = New System.Windows.Forms.CheckBox()
		Me.chkRF = New System.Windows.Forms.CheckBox()
		Me.chk__ = New System.Windows.Forms.CheckBox()
		Me.grpSit = New System.Windows.Forms.GroupBox()
		Me.chkAnulat = New System.Windows.Forms.CheckBox()
		Me.chkAgrupat = New System.Windows.Forms.CheckBox()
		Me.chkCobratTotal = New System.Windows.Forms.CheckBox()
		Me.chkCobratRisc = New System.Windows.Forms.CheckBox()
		Me.chkDescomptat = New System.Windows.Forms.CheckBox()
		Me.chkGestióCobr = New System.Windows.Forms.CheckBox()
		Me.chkPendent = New System.Windows.Forms.CheckBox()
		Me.grpMargeSeguretat = New System.Windows.Forms.GroupBox()
		Me.txtMargeRemeses = New System.Windows.Forms.TextBox()
		Me.txtMargeXecs = New System.Windows.Forms.TextBox()
		Me.lblMargeRemesesB = New System.Windows.Forms.Label()
		Me.lblMargeXecsB = New System.Windows.Forms.Label()
		Me.lblMargeRemesesA = New System.Windows.Forms.Label()
		Me.lblMargeXecsA = New System.Windows.Forms.Label()
		Me.btnLlistar = New System.Windows.Forms.Button()
		Me.btnCalendarZ = New System.Windows.Forms.Button()
		Me.btnCalendarA = New System.Windows.Forms.Button()
		Me.btnTriaAgent = New System.Windows.Forms.Button()
		Me.btnTriaCompte = New System.Windows.Forms.Button()
		Me.grpFP.SuspendLayout()
		Me.grpSit.SuspendLayout()
		Me.grpMargeSeguretat.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblComDescripció
		'
		Me.lblComDescripció.AutoSize = True
		Me.lblComDescripció.Location = New System.Drawing.Point(203, 15)
		Me.lblComDescripció.Name = "lblComDescripció"
		Me.lblComDescripció.Size = New System.Drawing.Size(10, 13)
		Me.lblComDescripció.TabIndex = 3
		Me.lblComDescripció.Text = "-"
		'
		'txtCompte
		'
		Me.txtCompte.Location = New System.Drawing.Point(106, 12)
		Me.txtCompte.MaxLength = 9
		Me.txtCompte.Name = "txtCompte"
		Me.txtCompte.Size = New System.Drawing.Size(63, 20)
		Me.txtCompte.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.ForeColor = System.Drawing.Color.Navy
		Me.Label2.Location = New System.Drawing.Point(42, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(58, 13)
		Me.Label2.TabIndex = 0
		Me.Label2.Tag = "Client{ES}Cliente"
		Me.Label2.Text = "Client"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblAgNom
		'
		Me.lblAgNom.AutoSize = True
		Me.lblAgNom.Location = New System.Drawing.Point(203, 43)
		Me.lblAgNom.Name = "lblAgNom"
		Me.lblAgNom.Size = New System.Drawing.Size(10, 13)
		Me.lblAgNom.TabIndex = 7
		Me.lblAgNom.Text = "-"
		'
		'txtAgent
		'
		Me.txtAgent.BackColor = System.Drawing.SystemColors.Window
		Me.txtAgent.Location = New System.Drawing.Point(106, 40)
		Me.txtAgent.Name = "txtAgent"
		Me.txtAgent.ReadOnly = True
		Me.txtAgent.Size = New System.Drawing.Size(63, 20)
		Me.txtAgent.TabIndex = 5
		'
		'Label3
		'
		Me.Label3.ForeColor = System.Drawing.Color.Navy
		Me.Label3.Location = New System.Drawing.Point(42, 43)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(58, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Tag = "Agent{ES}Agente"
		Me.Label3.Text = "Agent"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label6
		'
		Me.Label6.ForeColor = System.Drawing.Color.Navy
		Me.Label6.Location = New System.Drawing.Point(222, 74)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(15, 13)
		Me.Label6.TabIndex = 12
		Me.Label6.Tag = "100.001"
		Me.Label6.Text = "al"
		'
		'Label7
		'
		Me.Label7.ForeColor = System.Drawing.Color.Navy
		Me.Label7.Location = New System.Drawing.Point(104, 73)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(21, 13)
		Me.Label7.TabIndex = 9
		Me.Label7.Tag = "101.001"
		Me.Label7.Text = "del"
		'
		'lblDataFacturaVenciment
		'
		Me.lblDataFacturaVenciment.ForeColor = System.Drawing.Color.Navy
		Me.lblDataFacturaVenciment.Location = New System.Drawing.Point(4, 73)
		Me.lblDataFacturaVenciment.Name = "lblDataFacturaVenciment"
		Me.lblDataFacturaVenciment.Size = New System.Drawing.Size(96, 13)
		Me.lblDataFacturaVenciment.TabIndex = 8
		Me.lblDataFacturaVenciment.Tag = "80"
		Me.lblDataFacturaVenciment.Text = "Venciment"
		Me.lblDataFacturaVenciment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVencimentZ
		'
		Me.txtVencimentZ.Location = New System.Drawing.Point(243, 71)
		Me.txtVencimentZ.Name = "txtVencimentZ"
		Me.txtVencimentZ.Size = New System.Drawing.Size(65, 20)
		Me.txtVencimentZ.TabIndex = 13
		'
		'txtVencimentA
		'
		Me.txtVencimentA.Location = New System.Drawing.Point(131, 70)
		Me.txtVencimentA.Name = "txtVencimentA"
		Me.txtVencimentA.Size = New System.Drawing.Size(65, 20)
		Me.txtVencimentA.TabIndex = 10
		'
		'grpFP
		'
		Me.grpFP.Controls.Add(Me.chkGI)
		Me.grpFP.Controls.Add(Me.chkXE)
		Me.grpFP.Controls.Add(Me.chkRF)
		Me.grpFP.Controls.Add(Me.chk__)
		Me.grpFP.ForeColor = System.Drawing.Color.Navy
		Me.grpFP.Location = New System.Drawing.Point(6, 111)
		Me.grpFP.Name = "grpFP"
		Me.grpFP.Size = New System.Drawing.Size(207, 90)
		Me.grpFP.TabIndex = 15
		Me.grpFP.TabStop = False
		Me.grpFP.Tag = " "
		Me.grpFP.Text = "Forma de Pag. : "
		'
		'chkGI
		'
		Me.chkGI.Location = New System.Drawing.Point(6, 67)
		Me.chkGI.Name = "chkGI"
		Me.chkGI.Size = New System.Drawing.Size(194, 18)
		Me.chkGI.TabIndex = 3
		Me.chkGI.Tag = "GI - Gir / Rebut negociable{ES}GI - Giro / Recibo negociable"
		Me.chkGI.Text = "GI - Gir / Rebut negociable"
		Me.chkGI.UseVisualStyleBackColor = True
		'
		'chkXE
		'
		Me.chkXE.Location = New System.Drawing.Point(6, 51)
		Me.chkXE.Name = "chkXE"
		Me.chkXE.Size = New System.Drawing.Size(194, 18)
		Me.chkXE.TabIndex = 2
		Me.chkXE.Tag = "XE - Xec bancari{ES}XE - Cheque bancario"
		Me.chkXE.Text = "XE - Xec bancari"
		Me.chkXE.UseVisualStyleBackColor = True
		'
		'chkRF
		'
		Me.chkRF.Location = New System.Drawing.Point(6, 35)
		Me.chkRF.Name = "chkRF"
		Me.chkRF.Size = New System.Drawing.Size(194, 18)
		Me.chkRF.TabIndex = 1
		Me.chkRF.Tag = "RF - Reposició de fons{ES}RF - Reposición de fondos"
		Me.chkRF.Text = "RF - Reposició de fons"
		Me.chkRF.UseVisualStyleBackColor = True
		'
		'chk__
		'
		Me.chk__.Location = New System.Drawing.Point(6, 19)
		Me.chk__.Name = "chk__"
		Me.chk__.Size = New System.Drawing.Size(194, 18)
		Me.chk__.TabIndex = 0
		Me.chk__.Text = "  - indefinida"
		Me.chk__.UseVisualStyleBackColor = True
		'
		'grpSit
		'
		Me.grpSit.Controls.Add(Me.chkAnulat)
		Me.grpSit.Controls.Add(Me.chkAgrupat)
		Me.grpSit.Controls.Add(Me.chkCobratTotal)
		Me.grpSit.Controls.Add(Me.chkCobratRisc)
		Me.grpSit.Controls.Add(Me.chkDescomptat)
		Me.grpSit.Controls.Add(Me.chkGestióCobr)
		Me.grpSit.Controls.Add(Me.chkPendent)
		Me.grpSit.ForeColor = System.Drawing.Color.Navy
		Me.grpSit.Location = New System.Drawing.Point(219, 111)
		Me.grpSit.Name = "grpSit"
		Me.grpSit.Size = New System.Drawing.Size(207, 143)
		Me.grpSit.TabIndex = 16
		Me.grpSit.TabStop = False
		Me.grpSit.Tag = " Situació dels efectes : {ES}Situación de los efectos : "
		Me.grpSit.Text = "Situació dels efectes : "
		'
		'chkAnulat
		'
		Me.chkAnulat.Location = New System.Drawing.Point(6, 115)
		Me.chkAnulat.Name = "chkAnulat"
		Me.chkAnulat.Size = New System.Drawing.Size(194, 18)
		Me.chkAnulat.TabIndex = 6
		Me.chkAnulat.Tag = "Z - Anul·lat{ES}Z - Anulado"
		Me.chkAnulat.Text = "Z - Anul·lat"
		Me.chkAnulat.UseVisualStyleBackColor = True
		'
		'chkAgrupat
		'
		Me.chkAgrupat.Location = New System.Drawing.Point(6, 99)
		Me.chkAgrupat.Name = "chkAgrupat"
		Me.chkAgrupat.Size = New System.Drawing.Size(194, 18)
		Me.chkAgrupat.TabIndex = 5
		Me.chkAgrupat.Tag = "@ - Agrupat{ES}@ - Agrupado"
		Me.chkAgrupat.Text = "@ - Agrupat"
		Me.chkAgrupat.UseVisualStyleBackColor = True
		'
		'chkCobratTotal
		'
		Me.chkCobratTotal.Location = New System.Drawing.Point(6, 83)
		Me.chkCobratTotal.Name = "chkCobratTotal"
		Me.chkCobratTotal.Size = New System.Drawing.Size(194, 18)
		Me.chkCobratTotal.TabIndex = 4
		Me.chkCobratTotal.Tag = "C - Cobrat totalment{ES}C - Cobrado totalmente"
		Me.chkCobratTotal.Text = "C - Cobrat totalment"
		Me.chkCobratTotal.UseVisualStyleBackColor = True
		'
		'chkCobratRisc
		'
		Me.chkCobratRisc.Location = New System.Drawing.Point(6, 67)
		Me.chkCobratRisc.Name = "chkCobratRisc"
		Me.chkCobratRisc.Size = New System.Drawing.Size(194, 18)
		Me.chkCobratRisc.TabIndex = 3
		Me.chkCobratRisc.Tag = "C - Cobrat en risc{ES}C - Cobrado en riesgo"
		Me.chkCobratRisc.Text = "C - Cobrat en risc"
		Me.chkCobratRisc.UseVisualStyleBackColor = True
		'
		'chkDescomptat
		'
		Me.chkDescomptat.Location = New System.Drawing.Point(6, 51)
		Me.chkDescomptat.Name = "chkDescomptat"
		Me.chkDescomptat.Size = New System.Drawing.Size(194, 18)
		Me.chkDescomptat.TabIndex = 2
		Me.chkDescomptat.Tag = "D - Descomptat{ES}D - Descontado"
		Me.chkDescomptat.Text = "D - Descomptat"
		Me.chkDescomptat.UseVisualStyleBackColor = True
		'
		'chkGestióCobr
		'
		Me.chkGestióCobr.Location = New System.Drawing.Point(6, 35)
		Me.chkGestióCobr.Name = "chkGestióCobr"
		Me.chkGestióCobr.Size = New System.Drawing.Size(194, 18)
		Me.chkGestióCobr.TabIndex = 1
		Me.chkGestióCobr.Tag = "G - En gestió de cobrament{ES}G - En gestión de cobro"
		Me.chkGestióCobr.Text = "G - En gestió de cobrament"
		Me.chkGestióCobr.UseVisualStyleBackColor = True
		'
		'chkPendent
		'
		Me.chkPendent.Location = New System.Drawing.Point(6, 19)
		Me.chkPendent.Name = "chkPendent"
		Me.chkPendent.Size = New System.Drawing.Size(194, 18)
		Me.chkPendent.TabIndex = 0
		Me.chkPendent.Tag = "  - Pendent{ES}  - Pendiente"
		Me.chkPendent.Text = "  - Pendent"
		Me.chkPendent.UseVisualStyleBackColor = True
		'
		'grpMargeSeguretat
		'
		Me.grpMargeSeguretat.Controls.Add(Me.txtMargeRemeses)
		Me.grpMargeSeguretat.Controls.Add(Me.txtMargeXecs)
		Me.grpMargeSeguretat.Controls.Add(Me.lblMargeRemesesB)
		Me.grpMargeSeguretat.Controls.Add(Me.lblMargeXecsB)
		Me.grpMargeSeguretat.Controls.Add(Me.lblMargeRemesesA)
		Me.grpMargeSeguretat.Controls.Add(Me.lblMargeXecsA)
		Me.grpMargeSeguretat.ForeColor = System.Drawing.Color.Navy
		Me.grpMargeSeguretat.Location = New System.Drawing.Point(10, 261)
		Me.grpMargeSeguretat.Name = "grpMargeSeguretat"
		Me.grpMargeSeguretat.Size = New System.Drawing.Size(350, 66)
		Me.grpMargeSeguretat.TabIndex = 17
		Me.grpMargeSeguretat.TabStop = False
		Me.grpMargeSeguretat.Tag = "Marge de seguretat per el càlcul del Risc d'efectes cobrats{ES}Margen de segurida" &
    "d para el cálculo del Riesgo de efectos cobrados"
		Me.grpMargeSeguretat.Text = "Marge de seguretat per el càlcul del Risc d'efectes cobrats"
		'
		'txtMargeRemeses
		'
		Me.txtMargeRemeses.Location = New System.Drawing.Point(97, 42)
		Me.txtMargeRemeses.MaxLength = 3
		Me.txtMargeRemeses.Name = "txtMargeRemeses"
		Me.txtMargeRemeses.Size = New System.Drawing.Size(34, 20)
		Me.txtMargeRemeses.TabIndex = 5
		'
		'txtMargeXecs
		'
		Me.txtMargeXecs.Location = New System.Drawing.Point(97, 22)
		Me.txtMargeXecs.MaxLength = 3
		Me.txtMargeXecs.Name = "txtMargeXecs"
		Me.txtMargeXecs.Size = New System.Drawing.Size(34, 20)
		Me.txtMargeXecs.TabIndex = 4
		'
		'lblMargeRemesesB
		'
		Me.lblMargeRemesesB.Location = New System.Drawing.Point(137, 42)
		Me.lblMargeRemesesB.Name = "lblMargeRemesesB"
		Me.lblMargeRemesesB.Size = New System.Drawing.Size(208, 17)
		Me.lblMargeRemesesB.TabIndex = 3
		Me.lblMargeRemesesB.Tag = "dies després del vencimen{ES}dias después del vencimiento"
		Me.lblMargeRemesesB.Text = "dies després del venciment"
		'
		'lblMargeXecsB
		'
		Me.lblMargeXecsB.Location = New System.Drawing.Point(137, 25)
		Me.lblMargeXecsB.Name = "lblMargeXecsB"
		Me.lblMargeXecsB.Size = New System.Drawing.Size(208, 17)
		Me.lblMargeXecsB.TabIndex = 2
		Me.lblMargeXecsB.Tag = "dies després de la data de valor{ES}días después de la fecha de valor"
		Me.lblMargeXecsB.Text = "dies després de la data de valor"
		'
		'lblMargeRemesesA
		'
		Me.lblMargeRemesesA.Location = New System.Drawing.Point(5, 42)
		Me.lblMargeRemesesA.Name = "lblMargeRemesesA"
		Me.lblMargeRemesesA.Size = New System.Drawing.Size(90, 17)
		Me.lblMargeRemesesA.TabIndex = 1
		Me.lblMargeRemesesA.Tag = "remeses{ES}remesas"
		Me.lblMargeRemesesA.Text = "remeses"
		Me.lblMargeRemesesA.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblMargeXecsA
		'
		Me.lblMargeXecsA.Location = New System.Drawing.Point(4, 25)
		Me.lblMargeXecsA.Name = "lblMargeXecsA"
		Me.lblMargeXecsA.Size = New System.Drawing.Size(91, 17)
		Me.lblMargeXecsA.TabIndex = 0
		Me.lblMargeXecsA.Tag = "xecs/pagarés{ES}cheques/pagarés"
		Me.lblMargeXecsA.Text = "xecs/pagarés"
		Me.lblMargeXecsA.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'btnLlistar
		'
		Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnLlistar.Location = New System.Drawing.Point(361, 294)
		Me.btnLlistar.Name = "btnLlistar"
		Me.btnLlistar.Size = New System.Drawing.Size(65, 31)
		Me.btnLlistar.TabIndex = 18
		Me.btnLlistar.Tag = "91.001"
		Me.btnLlistar.Text = "&Llistar"
		Me.btnLlistar.UseVisualStyleBackColor = False
		'
		'btnCalendarZ
		'
		Me.btnCalendarZ.Image = CType(resources.GetObject("btnCalendarZ.Image"), System.Drawing.Image)
		Me.btnCalendarZ.Location = New System.Drawing.Point(308, 68)
		Me.btnCalendarZ.Name = "btnCalendarZ"
		Me.btnCalendarZ.Size = New System.Drawing.Size(22, 22)
		Me.btnCalendarZ.TabIndex = 14
		Me.btnCalendarZ.TabStop = False
		Me.btnCalendarZ.UseVisualStyleBackColor = True
		'
		'btnCalendarA
		'
		Me.btnCalendarA.Image = CType(resources.GetObject("btnCalendarA.Image"), System.Drawing.Image)
		Me.btnCalendarA.Location = New System.Drawing.Point(196, 68)
		Me.btnCalendarA.Name = "btnCalendarA"
		Me.btnCalendarA.Size = New System.Drawing.Size(22, 22)
		Me.btnCalendarA.TabIndex = 11
		Me.btnCalendarA.TabStop = False
		Me.btnCalendarA.UseVisualStyleBackColor = True
		'
		'btnTriaAgent
		'
		Me.btnTriaAgent.AutoSize = True
		Me.btnTriaAgent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.btnTriaAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTriaAgent.Image = CType(resources.GetObject("btnTriaAgent.Image"), System.Drawing.Image)
		Me.btnTriaAgent.Location = New System.Drawing.Point(172, 38)
		Me.btnTriaAgent.Name = "btnTriaAgent"
		Me.btnTriaAgent.Size = New System.Drawing.Size(22, 22)
		Me.btnTriaAgent.TabIndex = 6
		Me.btnTriaAgent.TabStop = False
		Me.btnTriaAgent.UseVisualStyleBackColor = True
		'
		'btnTriaCompte
		'
		Me.btnTriaCompte.AutoSize = True
		Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
		Me.btnTriaCompte.Location = New System.Drawing.Point(172, 10)
		Me.btnTriaCompte.Name = "btnTriaCompte"
		Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
		Me.btnTriaCompte.TabIndex = 2
		Me.btnTriaCompte.TabStop = False
		Me.btnTriaCompte.UseVisualStyleBackColor = True
		'
		'frmCCLlistatEfectesClient
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(434, 336)
		Me.Controls.Add(Me.btnLlistar)
		Me.Controls.Add(Me.grpMargeSeguretat)
		Me.Controls.Add(Me.grpSit)
		Me.Controls.Add(Me.grpFP)
		Me.Controls.Add(Me.btnCalendarZ)
		Me.Controls.Add(Me.btnCalendarA)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblDataFacturaVenciment)
		Me.Controls.Add(Me.txtVencimentZ)
		Me.Controls.Add(Me.txtVencimentA)
		Me.Controls.Add(Me.lblAgNom)
		Me.Controls.Add(Me.btnTriaAgent)
		Me.Controls.Add(Me.txtAgent)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.lblComDescripció)
		Me.Controls.Add(Me.btnTriaCompte)
		Me.Controls.Add(Me.txtCompte)
		Me.Controls.Add(Me.Label2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(450, 375)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(450, 375)
		Me.Name = "frmCCLlistatEfectesClient"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Tag = "Llistat d'efectes per client{ES}Listado de efectos por cliente"
		Me.Text = "Llistat d'efectes per client"
		Me.grpFP.ResumeLayout(False)
		Me.grpSit.ResumeLayout(False)
		Me.grpMargeSeguretat.ResumeLayout(False)
		Me.grpMargeSeguretat.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAgNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaAgent As System.Windows.Forms.Button
    Friend WithEvents txtAgent As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalendarZ As System.Windows.Forms.Button
    Friend WithEvents btnCalendarA As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDataFacturaVenciment As System.Windows.Forms.Label
    Friend WithEvents txtVencimentZ As System.Windows.Forms.TextBox
    Friend WithEvents txtVencimentA As System.Windows.Forms.TextBox
    Friend WithEvents grpFP As System.Windows.Forms.GroupBox
    Friend WithEvents chkGI As System.Windows.Forms.CheckBox
    Friend WithEvents chkXE As System.Windows.Forms.CheckBox
    Friend WithEvents chkRF As System.Windows.Forms.CheckBox
    Friend WithEvents chk__ As System.Windows.Forms.CheckBox
    Friend WithEvents grpSit As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnulat As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgrupat As System.Windows.Forms.CheckBox
    Friend WithEvents chkCobratTotal As System.Windows.Forms.CheckBox
    Friend WithEvents chkCobratRisc As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescomptat As System.Windows.Forms.CheckBox
    Friend WithEvents chkGestióCobr As System.Windows.Forms.CheckBox
    Friend WithEvents chkPendent As System.Windows.Forms.CheckBox
    Friend WithEvents grpMargeSeguretat As System.Windows.Forms.GroupBox
    Friend WithEvents txtMargeRemeses As System.Windows.Forms.TextBox
    Friend WithEvents txtMargeXecs As System.Windows.Forms.TextBox
    Friend WithEvents lblMargeRemesesB As System.Windows.Forms.Label
    Friend WithEvents lblMargeXecsB As System.Windows.Forms.Label
    Friend WithEvents lblMargeRemesesA As System.Windows.Forms.Label
    Friend WithEvents lblMargeXecsA As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
End Class
