<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiariLlistat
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
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNúmeroA = New System.Windows.Forms.TextBox()
        Me.lblNúmeroA = New System.Windows.Forms.Label()
        Me.txtNum1aPag = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkDivises = New System.Windows.Forms.CheckBox()
        Me.lblDivises = New System.Windows.Forms.Label()
        Me.lblCentresDeCost = New System.Windows.Forms.Label()
        Me.chkCentresDeCost = New System.Windows.Forms.CheckBox()
        Me.chkImprimirNotes = New System.Windows.Forms.CheckBox()
        Me.chkSumesAnteriors = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.lblDiari = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkPauta = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(165, 66)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(63, 20)
        Me.txtNúmeroZ.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = "1320.02"
        Me.Label2.Text = "Fins a l'assentament núm."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(165, 44)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(63, 20)
        Me.txtNúmeroA.TabIndex = 3
        '
        'lblNúmeroA
        '
        Me.lblNúmeroA.Location = New System.Drawing.Point(8, 47)
        Me.lblNúmeroA.Name = "lblNúmeroA"
        Me.lblNúmeroA.Size = New System.Drawing.Size(157, 13)
        Me.lblNúmeroA.TabIndex = 2
        Me.lblNúmeroA.Tag = "1320.01"
        Me.lblNúmeroA.Text = "Des de l'assentament núm."
        Me.lblNúmeroA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum1aPag
        '
        Me.txtNum1aPag.Location = New System.Drawing.Point(165, 95)
        Me.txtNum1aPag.Name = "txtNum1aPag"
        Me.txtNum1aPag.Size = New System.Drawing.Size(32, 20)
        Me.txtNum1aPag.TabIndex = 7
        Me.txtNum1aPag.Text = "1"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(149, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Tag = "3200.031"
        Me.Label17.Text = "Primer número de pàgina"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(165, 151)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 11
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(15, 150)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 10
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCentresDeCost
        '
        Me.lblCentresDeCost.Location = New System.Drawing.Point(15, 131)
        Me.lblCentresDeCost.Name = "lblCentresDeCost"
        Me.lblCentresDeCost.Size = New System.Drawing.Size(146, 14)
        Me.lblCentresDeCost.TabIndex = 8
        Me.lblCentresDeCost.Tag = "1320.04"
        Me.lblCentresDeCost.Text = "Llistar Centres de Cost"
        Me.lblCentresDeCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkCentresDeCost
        '
        Me.chkCentresDeCost.AutoSize = True
        Me.chkCentresDeCost.Checked = True
        Me.chkCentresDeCost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCentresDeCost.Location = New System.Drawing.Point(165, 131)
        Me.chkCentresDeCost.Name = "chkCentresDeCost"
        Me.chkCentresDeCost.Size = New System.Drawing.Size(15, 14)
        Me.chkCentresDeCost.TabIndex = 9
        Me.chkCentresDeCost.Tag = ""
        Me.chkCentresDeCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentresDeCost.UseVisualStyleBackColor = True
        '
        'chkImprimirNotes
        '
        Me.chkImprimirNotes.AutoSize = True
        Me.chkImprimirNotes.Location = New System.Drawing.Point(165, 191)
        Me.chkImprimirNotes.Name = "chkImprimirNotes"
        Me.chkImprimirNotes.Size = New System.Drawing.Size(15, 14)
        Me.chkImprimirNotes.TabIndex = 15
        Me.chkImprimirNotes.Tag = ""
        Me.chkImprimirNotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkImprimirNotes.UseVisualStyleBackColor = True
        '
        'chkSumesAnteriors
        '
        Me.chkSumesAnteriors.AutoSize = True
        Me.chkSumesAnteriors.Checked = True
        Me.chkSumesAnteriors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumesAnteriors.Location = New System.Drawing.Point(165, 171)
        Me.chkSumesAnteriors.Name = "chkSumesAnteriors"
        Me.chkSumesAnteriors.Size = New System.Drawing.Size(15, 14)
        Me.chkSumesAnteriors.TabIndex = 13
        Me.chkSumesAnteriors.Tag = ""
        Me.chkSumesAnteriors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSumesAnteriors.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 14)
        Me.Label1.TabIndex = 14
        Me.Label1.Tag = "1320.09"
        Me.Label1.Text = "Imprimir les Notes Informatives"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 14)
        Me.Label3.TabIndex = 12
        Me.Label3.Tag = "1320.08"
        Me.Label3.Text = "Llistar sumes anteriors"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(165, 213)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePicker1.TabIndex = 17
        '
        'btnLlistar
        '
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(267, 227)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 21
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(45, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Enabled = False
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(165, 12)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(177, 21)
        Me.comboDiaris.TabIndex = 1
        '
        'lblDiari
        '
        Me.lblDiari.Location = New System.Drawing.Point(12, 15)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(149, 13)
        Me.lblDiari.TabIndex = 0
        Me.lblDiari.Tag = "51"
        Me.lblDiari.Text = "Diari"
        Me.lblDiari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 238)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(239, 14)
        Me.Label4.TabIndex = 22
        Me.Label4.Tag = "1321.02"
        Me.Label4.Text = "Línies de separació al detall de l'assentament"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPauta
        '
        Me.chkPauta.AutoSize = True
        Me.chkPauta.Location = New System.Drawing.Point(243, 239)
        Me.chkPauta.Name = "chkPauta"
        Me.chkPauta.Size = New System.Drawing.Size(15, 14)
        Me.chkPauta.TabIndex = 23
        Me.chkPauta.Tag = ""
        Me.chkPauta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPauta.UseVisualStyleBackColor = True
        '
        'frmDiariLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 262)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkPauta)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.lblDiari)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkImprimirNotes)
        Me.Controls.Add(Me.chkSumesAnteriors)
        Me.Controls.Add(Me.chkDivises)
        Me.Controls.Add(Me.lblDivises)
        Me.Controls.Add(Me.lblCentresDeCost)
        Me.Controls.Add(Me.chkCentresDeCost)
        Me.Controls.Add(Me.txtNum1aPag)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtNúmeroZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNúmeroA)
        Me.Controls.Add(Me.lblNúmeroA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(370, 300)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(370, 300)
        Me.Name = "frmDiariLlistat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1320"
        Me.Text = "Llistat del Diari"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmeroA As System.Windows.Forms.Label
    Friend WithEvents txtNum1aPag As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkDivises As System.Windows.Forms.CheckBox
    Friend WithEvents lblDivises As System.Windows.Forms.Label
    Friend WithEvents lblCentresDeCost As System.Windows.Forms.Label
    Friend WithEvents chkCentresDeCost As System.Windows.Forms.CheckBox
    Friend WithEvents chkImprimirNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkSumesAnteriors As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents lblDiari As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPauta As System.Windows.Forms.CheckBox
End Class
