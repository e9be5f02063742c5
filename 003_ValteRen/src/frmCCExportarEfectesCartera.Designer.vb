<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCExportarEfectesCartera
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCExportarEfectesCartera))
        Me.grpSelecció = New System.Windows.Forms.GroupBox()
        Me.txtDataSituacióZ = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCalendariDataSituacióZ = New System.Windows.Forms.Button()
        Me.txtDataSituacióA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCalendariDataSituacióA = New System.Windows.Forms.Button()
        Me.txtDataVencimentZ = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCalendariDataVencimentZ = New System.Windows.Forms.Button()
        Me.txtDataVencimentA = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCalendariDataVencimentA = New System.Windows.Forms.Button()
        Me.txtDataFacturaZ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCalendariDataFacturaZ = New System.Windows.Forms.Button()
        Me.txtDataFacturaA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCalendariDataFacturaA = New System.Windows.Forms.Button()
        Me.lblFiltre2 = New System.Windows.Forms.Label()
        Me.comboSituació = New System.Windows.Forms.ComboBox()
        Me.btnGenerarExcel = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.grpSelecció.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSelecció
        '
        Me.grpSelecció.Controls.Add(Me.txtDataSituacióZ)
        Me.grpSelecció.Controls.Add(Me.Label5)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataSituacióZ)
        Me.grpSelecció.Controls.Add(Me.txtDataSituacióA)
        Me.grpSelecció.Controls.Add(Me.Label6)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataSituacióA)
        Me.grpSelecció.Controls.Add(Me.txtDataVencimentZ)
        Me.grpSelecció.Controls.Add(Me.Label3)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataVencimentZ)
        Me.grpSelecció.Controls.Add(Me.txtDataVencimentA)
        Me.grpSelecció.Controls.Add(Me.Label4)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataVencimentA)
        Me.grpSelecció.Controls.Add(Me.txtDataFacturaZ)
        Me.grpSelecció.Controls.Add(Me.Label1)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataFacturaZ)
        Me.grpSelecció.Controls.Add(Me.txtDataFacturaA)
        Me.grpSelecció.Controls.Add(Me.Label2)
        Me.grpSelecció.Controls.Add(Me.btnCalendariDataFacturaA)
        Me.grpSelecció.Controls.Add(Me.lblFiltre2)
        Me.grpSelecció.Controls.Add(Me.comboSituació)
        Me.grpSelecció.Location = New System.Drawing.Point(3, 9)
        Me.grpSelecció.Name = "grpSelecció"
        Me.grpSelecció.Size = New System.Drawing.Size(429, 140)
        Me.grpSelecció.TabIndex = 0
        Me.grpSelecció.TabStop = False
        Me.grpSelecció.Tag = "Selecció dels efectes{ES}Selección de los efectos"
        Me.grpSelecció.Text = "Selecció dels efectes"
        '
        'txtDataSituacióZ
        '
        Me.txtDataSituacióZ.Location = New System.Drawing.Point(295, 102)
        Me.txtDataSituacióZ.MaxLength = 10
        Me.txtDataSituacióZ.Name = "txtDataSituacióZ"
        Me.txtDataSituacióZ.Size = New System.Drawing.Size(70, 20)
        Me.txtDataSituacióZ.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(262, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Tag = ""
        Me.Label5.Text = "al"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalendariDataSituacióZ
        '
        Me.btnCalendariDataSituacióZ.Image = CType(resources.GetObject("btnCalendariDataSituacióZ.Image"), System.Drawing.Image)
        Me.btnCalendariDataSituacióZ.Location = New System.Drawing.Point(367, 102)
        Me.btnCalendariDataSituacióZ.Name = "btnCalendariDataSituacióZ"
        Me.btnCalendariDataSituacióZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataSituacióZ.TabIndex = 19
        Me.btnCalendariDataSituacióZ.TabStop = False
        Me.btnCalendariDataSituacióZ.UseVisualStyleBackColor = True
        '
        'txtDataSituacióA
        '
        Me.txtDataSituacióA.Location = New System.Drawing.Point(162, 99)
        Me.txtDataSituacióA.MaxLength = 10
        Me.txtDataSituacióA.Name = "txtDataSituacióA"
        Me.txtDataSituacióA.Size = New System.Drawing.Size(70, 20)
        Me.txtDataSituacióA.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(22, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Tag = "Data situació:   del{ES}Fecha situación:   del"
        Me.Label6.Text = "Data situació:   del"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataSituacióA
        '
        Me.btnCalendariDataSituacióA.Image = CType(resources.GetObject("btnCalendariDataSituacióA.Image"), System.Drawing.Image)
        Me.btnCalendariDataSituacióA.Location = New System.Drawing.Point(234, 99)
        Me.btnCalendariDataSituacióA.Name = "btnCalendariDataSituacióA"
        Me.btnCalendariDataSituacióA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataSituacióA.TabIndex = 16
        Me.btnCalendariDataSituacióA.TabStop = False
        Me.btnCalendariDataSituacióA.UseVisualStyleBackColor = True
        '
        'txtDataVencimentZ
        '
        Me.txtDataVencimentZ.Location = New System.Drawing.Point(295, 76)
        Me.txtDataVencimentZ.MaxLength = 10
        Me.txtDataVencimentZ.Name = "txtDataVencimentZ"
        Me.txtDataVencimentZ.Size = New System.Drawing.Size(70, 20)
        Me.txtDataVencimentZ.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(262, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = ""
        Me.Label3.Text = "al"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalendariDataVencimentZ
        '
        Me.btnCalendariDataVencimentZ.Image = CType(resources.GetObject("btnCalendariDataVencimentZ.Image"), System.Drawing.Image)
        Me.btnCalendariDataVencimentZ.Location = New System.Drawing.Point(367, 76)
        Me.btnCalendariDataVencimentZ.Name = "btnCalendariDataVencimentZ"
        Me.btnCalendariDataVencimentZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataVencimentZ.TabIndex = 13
        Me.btnCalendariDataVencimentZ.TabStop = False
        Me.btnCalendariDataVencimentZ.UseVisualStyleBackColor = True
        '
        'txtDataVencimentA
        '
        Me.txtDataVencimentA.Location = New System.Drawing.Point(162, 73)
        Me.txtDataVencimentA.MaxLength = 10
        Me.txtDataVencimentA.Name = "txtDataVencimentA"
        Me.txtDataVencimentA.Size = New System.Drawing.Size(70, 20)
        Me.txtDataVencimentA.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(22, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Tag = "Data venciment:   del{ES}Fecha vencimiento:   del"
        Me.Label4.Text = "Data venciment:   del"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataVencimentA
        '
        Me.btnCalendariDataVencimentA.Image = CType(resources.GetObject("btnCalendariDataVencimentA.Image"), System.Drawing.Image)
        Me.btnCalendariDataVencimentA.Location = New System.Drawing.Point(234, 73)
        Me.btnCalendariDataVencimentA.Name = "btnCalendariDataVencimentA"
        Me.btnCalendariDataVencimentA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataVencimentA.TabIndex = 10
        Me.btnCalendariDataVencimentA.TabStop = False
        Me.btnCalendariDataVencimentA.UseVisualStyleBackColor = True
        '
        'txtDataFacturaZ
        '
        Me.txtDataFacturaZ.Location = New System.Drawing.Point(295, 50)
        Me.txtDataFacturaZ.MaxLength = 10
        Me.txtDataFacturaZ.Name = "txtDataFacturaZ"
        Me.txtDataFacturaZ.Size = New System.Drawing.Size(70, 20)
        Me.txtDataFacturaZ.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(262, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = ""
        Me.Label1.Text = "al"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCalendariDataFacturaZ
        '
        Me.btnCalendariDataFacturaZ.Image = CType(resources.GetObject("btnCalendariDataFacturaZ.Image"), System.Drawing.Image)
        Me.btnCalendariDataFacturaZ.Location = New System.Drawing.Point(367, 50)
        Me.btnCalendariDataFacturaZ.Name = "btnCalendariDataFacturaZ"
        Me.btnCalendariDataFacturaZ.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataFacturaZ.TabIndex = 7
        Me.btnCalendariDataFacturaZ.TabStop = False
        Me.btnCalendariDataFacturaZ.UseVisualStyleBackColor = True
        '
        'txtDataFacturaA
        '
        Me.txtDataFacturaA.Location = New System.Drawing.Point(162, 47)
        Me.txtDataFacturaA.MaxLength = 10
        Me.txtDataFacturaA.Name = "txtDataFacturaA"
        Me.txtDataFacturaA.Size = New System.Drawing.Size(70, 20)
        Me.txtDataFacturaA.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(22, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "Data factura:   del{ES}Fecha factura:   del"
        Me.Label2.Text = "Data factura:   del"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendariDataFacturaA
        '
        Me.btnCalendariDataFacturaA.Image = CType(resources.GetObject("btnCalendariDataFacturaA.Image"), System.Drawing.Image)
        Me.btnCalendariDataFacturaA.Location = New System.Drawing.Point(234, 47)
        Me.btnCalendariDataFacturaA.Name = "btnCalendariDataFacturaA"
        Me.btnCalendariDataFacturaA.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariDataFacturaA.TabIndex = 4
        Me.btnCalendariDataFacturaA.TabStop = False
        Me.btnCalendariDataFacturaA.UseVisualStyleBackColor = True
        '
        'lblFiltre2
        '
        Me.lblFiltre2.AutoSize = True
        Me.lblFiltre2.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre2.Location = New System.Drawing.Point(111, 22)
        Me.lblFiltre2.Name = "lblFiltre2"
        Me.lblFiltre2.Size = New System.Drawing.Size(45, 13)
        Me.lblFiltre2.TabIndex = 0
        Me.lblFiltre2.Tag = "83"
        Me.lblFiltre2.Text = "Situació"
        Me.lblFiltre2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboSituació
        '
        Me.comboSituació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSituació.FormattingEnabled = True
        Me.comboSituació.Location = New System.Drawing.Point(162, 19)
        Me.comboSituació.Name = "comboSituació"
        Me.comboSituació.Size = New System.Drawing.Size(203, 22)
        Me.comboSituació.TabIndex = 1
        Me.comboSituació.TabStop = False
        '
        'btnGenerarExcel
        '
        Me.btnGenerarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGenerarExcel.Image = CType(resources.GetObject("btnGenerarExcel.Image"), System.Drawing.Image)
        Me.btnGenerarExcel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnGenerarExcel.Location = New System.Drawing.Point(350, 165)
        Me.btnGenerarExcel.Name = "btnGenerarExcel"
        Me.btnGenerarExcel.Size = New System.Drawing.Size(81, 35)
        Me.btnGenerarExcel.TabIndex = 113
        Me.btnGenerarExcel.Text = "generar Excel"
        Me.btnGenerarExcel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnGenerarExcel.UseVisualStyleBackColor = True
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 152)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 117
        Me.lblProcésEnCurs.Text = "-"
        '
        'frmCCExportarEfectesCartera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 212)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnGenerarExcel)
        Me.Controls.Add(Me.grpSelecció)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 250)
        Me.Name = "frmCCExportarEfectesCartera"
        Me.Tag = "Exportació d'efectes de cartera{ES}Exportación de efectos de cartera"
        Me.Text = "Exportació d'efectes de cartera"
        Me.grpSelecció.ResumeLayout(False)
        Me.grpSelecció.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpSelecció As System.Windows.Forms.GroupBox
    Friend WithEvents lblFiltre2 As System.Windows.Forms.Label
    Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
    Friend WithEvents txtDataSituacióZ As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataSituacióZ As System.Windows.Forms.Button
    Friend WithEvents txtDataSituacióA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataSituacióA As System.Windows.Forms.Button
    Friend WithEvents txtDataVencimentZ As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataVencimentZ As System.Windows.Forms.Button
    Friend WithEvents txtDataVencimentA As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataVencimentA As System.Windows.Forms.Button
    Friend WithEvents txtDataFacturaZ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataFacturaZ As System.Windows.Forms.Button
    Friend WithEvents txtDataFacturaA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCalendariDataFacturaA As System.Windows.Forms.Button
    Friend WithEvents btnGenerarExcel As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
