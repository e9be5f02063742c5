<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCPrevisióGeneralCobraments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCPrevisióGeneralCobraments))
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.grpSit = New System.Windows.Forms.GroupBox()
        Me.chkAnulat = New System.Windows.Forms.CheckBox()
        Me.chkAgrupat = New System.Windows.Forms.CheckBox()
        Me.chkCobrat = New System.Windows.Forms.CheckBox()
        Me.chkDescomptat = New System.Windows.Forms.CheckBox()
        Me.chkGestióCobr = New System.Windows.Forms.CheckBox()
        Me.chkPendent = New System.Windows.Forms.CheckBox()
        Me.btnCalendarZ = New System.Windows.Forms.Button()
        Me.btnCalendarA = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDataFacturaVenciment = New System.Windows.Forms.Label()
        Me.txtVencimentZ = New System.Windows.Forms.TextBox()
        Me.txtVencimentA = New System.Windows.Forms.TextBox()
        Me.lblComDescripcióZ = New System.Windows.Forms.Label()
        Me.btnTriaCompteZ = New System.Windows.Forms.Button()
        Me.txtCompteZ = New System.Windows.Forms.TextBox()
        Me.lblComDescripcióA = New System.Windows.Forms.Label()
        Me.btnTriaCompteA = New System.Windows.Forms.Button()
        Me.txtCompteA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpSit.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(371, 198)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(65, 31)
        Me.btnLlistar.TabIndex = 16
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'grpSit
        '
        Me.grpSit.Controls.Add(Me.chkAnulat)
        Me.grpSit.Controls.Add(Me.chkAgrupat)
        Me.grpSit.Controls.Add(Me.chkCobrat)
        Me.grpSit.Controls.Add(Me.chkDescomptat)
        Me.grpSit.Controls.Add(Me.chkGestióCobr)
        Me.grpSit.Controls.Add(Me.chkPendent)
        Me.grpSit.ForeColor = System.Drawing.Color.Navy
        Me.grpSit.Location = New System.Drawing.Point(64, 111)
        Me.grpSit.Name = "grpSit"
        Me.grpSit.Size = New System.Drawing.Size(207, 122)
        Me.grpSit.TabIndex = 15
        Me.grpSit.TabStop = False
        Me.grpSit.Tag = " Situació dels efectes : {ES}Situación de los efectos : "
        Me.grpSit.Text = "Situació dels efectes : "
        '
        'chkAnulat
        '
        Me.chkAnulat.Location = New System.Drawing.Point(6, 100)
        Me.chkAnulat.Name = "chkAnulat"
        Me.chkAnulat.Size = New System.Drawing.Size(194, 18)
        Me.chkAnulat.TabIndex = 6
        Me.chkAnulat.Tag = "Z - Anul·lat{ES}Z - Anulado"
        Me.chkAnulat.Text = "Z - Anul·lat"
        Me.chkAnulat.UseVisualStyleBackColor = True
        '
        'chkAgrupat
        '
        Me.chkAgrupat.Location = New System.Drawing.Point(6, 84)
        Me.chkAgrupat.Name = "chkAgrupat"
        Me.chkAgrupat.Size = New System.Drawing.Size(194, 18)
        Me.chkAgrupat.TabIndex = 5
        Me.chkAgrupat.Tag = "@ - Agrupat{ES}@ - Agrupado"
        Me.chkAgrupat.Text = "@ - Agrupat"
        Me.chkAgrupat.UseVisualStyleBackColor = True
        '
        'chkCobrat
        '
        Me.chkCobrat.Location = New System.Drawing.Point(6, 68)
        Me.chkCobrat.Name = "chkCobrat"
        Me.chkCobrat.Size = New System.Drawing.Size(194, 18)
        Me.chkCobrat.TabIndex = 4
        Me.chkCobrat.Tag = "C - Cobrat{ES}C - Cobrado"
        Me.chkCobrat.Text = "C - Cobrat"
        Me.chkCobrat.UseVisualStyleBackColor = True
        '
        'chkDescomptat
        '
        Me.chkDescomptat.Checked = True
        Me.chkDescomptat.CheckState = System.Windows.Forms.CheckState.Checked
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
        Me.chkGestióCobr.Checked = True
        Me.chkGestióCobr.CheckState = System.Windows.Forms.CheckState.Checked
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
        Me.chkPendent.Checked = True
        Me.chkPendent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPendent.Location = New System.Drawing.Point(6, 19)
        Me.chkPendent.Name = "chkPendent"
        Me.chkPendent.Size = New System.Drawing.Size(194, 18)
        Me.chkPendent.TabIndex = 0
        Me.chkPendent.Tag = "  - Pendent{ES}  - Pendiente"
        Me.chkPendent.Text = "  - Pendent"
        Me.chkPendent.UseVisualStyleBackColor = True
        '
        'btnCalendarZ
        '
        Me.btnCalendarZ.Image = CType(resources.GetObject("btnCalendarZ.Image"), System.Drawing.Image)
        Me.btnCalendarZ.Location = New System.Drawing.Point(327, 75)
        Me.btnCalendarZ.Name = "btnCalendarZ"
        Me.btnCalendarZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarZ.TabIndex = 14
        Me.btnCalendarZ.TabStop = False
        Me.btnCalendarZ.UseVisualStyleBackColor = True
        '
        'btnCalendarA
        '
        Me.btnCalendarA.Image = CType(resources.GetObject("btnCalendarA.Image"), System.Drawing.Image)
        Me.btnCalendarA.Location = New System.Drawing.Point(215, 75)
        Me.btnCalendarA.Name = "btnCalendarA"
        Me.btnCalendarA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarA.TabIndex = 11
        Me.btnCalendarA.TabStop = False
        Me.btnCalendarA.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(241, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Tag = "100.001"
        Me.Label6.Text = "al"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(123, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Tag = "101.001"
        Me.Label7.Text = "del"
        '
        'lblDataFacturaVenciment
        '
        Me.lblDataFacturaVenciment.ForeColor = System.Drawing.Color.Navy
        Me.lblDataFacturaVenciment.Location = New System.Drawing.Point(23, 80)
        Me.lblDataFacturaVenciment.Name = "lblDataFacturaVenciment"
        Me.lblDataFacturaVenciment.Size = New System.Drawing.Size(96, 13)
        Me.lblDataFacturaVenciment.TabIndex = 8
        Me.lblDataFacturaVenciment.Tag = "80"
        Me.lblDataFacturaVenciment.Text = "Venciment"
        Me.lblDataFacturaVenciment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVencimentZ
        '
        Me.txtVencimentZ.Location = New System.Drawing.Point(262, 78)
        Me.txtVencimentZ.Name = "txtVencimentZ"
        Me.txtVencimentZ.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentZ.TabIndex = 13
        '
        'txtVencimentA
        '
        Me.txtVencimentA.Location = New System.Drawing.Point(150, 77)
        Me.txtVencimentA.Name = "txtVencimentA"
        Me.txtVencimentA.Size = New System.Drawing.Size(65, 20)
        Me.txtVencimentA.TabIndex = 10
        '
        'lblComDescripcióZ
        '
        Me.lblComDescripcióZ.AutoSize = True
        Me.lblComDescripcióZ.Location = New System.Drawing.Point(222, 50)
        Me.lblComDescripcióZ.Name = "lblComDescripcióZ"
        Me.lblComDescripcióZ.Size = New System.Drawing.Size(10, 13)
        Me.lblComDescripcióZ.TabIndex = 7
        Me.lblComDescripcióZ.Text = "-"
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(191, 47)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 6
        Me.btnTriaCompteZ.TabStop = False
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'txtCompteZ
        '
        Me.txtCompteZ.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompteZ.Location = New System.Drawing.Point(125, 47)
        Me.txtCompteZ.MaxLength = 9
        Me.txtCompteZ.Name = "txtCompteZ"
        Me.txtCompteZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCompteZ.TabIndex = 5
        '
        'lblComDescripcióA
        '
        Me.lblComDescripcióA.AutoSize = True
        Me.lblComDescripcióA.Location = New System.Drawing.Point(222, 22)
        Me.lblComDescripcióA.Name = "lblComDescripcióA"
        Me.lblComDescripcióA.Size = New System.Drawing.Size(10, 13)
        Me.lblComDescripcióA.TabIndex = 3
        Me.lblComDescripcióA.Text = "-"
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(191, 19)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 2
        Me.btnTriaCompteA.TabStop = False
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'txtCompteA
        '
        Me.txtCompteA.Location = New System.Drawing.Point(125, 19)
        Me.txtCompteA.MaxLength = 9
        Me.txtCompteA.Name = "txtCompteA"
        Me.txtCompteA.Size = New System.Drawing.Size(63, 20)
        Me.txtCompteA.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(26, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "Des del client{ES}Desde el cliente"
        Me.Label2.Text = "Des del client"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(26, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "Fins al client{ES}Hasta el cliente"
        Me.Label1.Text = "Fins al client"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCCPrevisióGeneralCobraments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 237)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.grpSit)
        Me.Controls.Add(Me.btnCalendarZ)
        Me.Controls.Add(Me.btnCalendarA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblDataFacturaVenciment)
        Me.Controls.Add(Me.txtVencimentZ)
        Me.Controls.Add(Me.txtVencimentA)
        Me.Controls.Add(Me.lblComDescripcióZ)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.txtCompteZ)
        Me.Controls.Add(Me.lblComDescripcióA)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.txtCompteA)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCPrevisióGeneralCobraments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Previsió general de cobraments{ES}Previsión general de cobros"
        Me.Text = "Previsió general de cobraments"
        Me.grpSit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents grpSit As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnulat As System.Windows.Forms.CheckBox
    Friend WithEvents chkAgrupat As System.Windows.Forms.CheckBox
    Friend WithEvents chkCobrat As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescomptat As System.Windows.Forms.CheckBox
    Friend WithEvents chkGestióCobr As System.Windows.Forms.CheckBox
    Friend WithEvents chkPendent As System.Windows.Forms.CheckBox
    Friend WithEvents btnCalendarZ As System.Windows.Forms.Button
    Friend WithEvents btnCalendarA As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDataFacturaVenciment As System.Windows.Forms.Label
    Friend WithEvents txtVencimentZ As System.Windows.Forms.TextBox
    Friend WithEvents txtVencimentA As System.Windows.Forms.TextBox
    Friend WithEvents lblComDescripcióZ As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents txtCompteZ As System.Windows.Forms.TextBox
    Friend WithEvents lblComDescripcióA As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents txtCompteA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
