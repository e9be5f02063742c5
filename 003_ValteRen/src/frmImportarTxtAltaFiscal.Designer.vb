<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarTxtAltaFiscal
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpOpcions = New System.Windows.Forms.GroupBox()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt0 = New System.Windows.Forms.RadioButton()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.txtDadFisObservacions = New System.Windows.Forms.TextBox()
        Me.txtNIF = New System.Windows.Forms.TextBox()
        Me.txtDadFisNom = New System.Windows.Forms.TextBox()
        Me.txtDadFisCarrer = New System.Windows.Forms.TextBox()
        Me.txtDadFisCodiPostal = New System.Windows.Forms.TextBox()
        Me.txtDadFisPoblació = New System.Windows.Forms.TextBox()
        Me.txtDadFisClave = New System.Windows.Forms.TextBox()
        Me.txtDadFisPaísCodi = New System.Windows.Forms.TextBox()
        Me.grpOpcions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "121.001"
        Me.Label1.Text = "NIF :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "3020.111"
        Me.Label2.Text = "Nom  /  Raó Social :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Tag = "3020.114"
        Me.Label3.Text = "Població :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(1, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Tag = "3020.113"
        Me.Label4.Text = "Carrer :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(1, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.Tag = "82"
        Me.Label5.Text = "Observacions :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(1, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(195, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Tag = "3020.117"
        Me.Label6.Text = "Clave de retenció IRPF per defecte :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(1, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Tag = "9505"
        Me.Label7.Text = "País :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(1, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(195, 20)
        Me.Label8.TabIndex = 8
        Me.Label8.Tag = "3020.115"
        Me.Label8.Text = "Codi postal :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpOpcions
        '
        Me.grpOpcions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpOpcions.Controls.Add(Me.opt4)
        Me.grpOpcions.Controls.Add(Me.opt3)
        Me.grpOpcions.Controls.Add(Me.opt2)
        Me.grpOpcions.Controls.Add(Me.opt1)
        Me.grpOpcions.Controls.Add(Me.opt0)
        Me.grpOpcions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOpcions.Location = New System.Drawing.Point(15, 275)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(510, 125)
        Me.grpOpcions.TabIndex = 16
        Me.grpOpcions.TabStop = False
        Me.grpOpcions.Tag = "1057.14"
        Me.grpOpcions.Text = "Resolució "
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt4.Location = New System.Drawing.Point(11, 101)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(172, 17)
        Me.opt4.TabIndex = 4
        Me.opt4.TabStop = True
        Me.opt4.Tag = "1057.144"
        Me.opt4.Text = "Cancelar el procés d'importació"
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt3.Location = New System.Drawing.Point(11, 80)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(381, 17)
        Me.opt3.TabIndex = 3
        Me.opt3.TabStop = True
        Me.opt3.Tag = "1057.314"
        Me.opt3.Text = "Continuar SENSE donar d'alta NI aquesta fitxa NI CAP de les que segueixin"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2.Location = New System.Drawing.Point(11, 59)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(309, 17)
        Me.opt2.TabIndex = 2
        Me.opt2.TabStop = True
        Me.opt2.Tag = "1057.313"
        Me.opt2.Text = "Continuar SENSE donar d'alta aquesta fitxa de dades fiscals"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1.Location = New System.Drawing.Point(11, 38)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(384, 17)
        Me.opt1.TabIndex = 1
        Me.opt1.TabStop = True
        Me.opt1.Tag = "1057.312"
        Me.opt1.Text = "Donar d'alta aquesta fitxa de dades fiscals i TOTES les noves que segueixin"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt0.Location = New System.Drawing.Point(11, 17)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(224, 17)
        Me.opt0.TabIndex = 0
        Me.opt0.TabStop = True
        Me.opt0.Tag = "1057.311"
        Me.opt0.Text = "Donar d'alta aquesta fitxa de dades fiscals"
        Me.opt0.UseVisualStyleBackColor = True
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(565, 360)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(107, 40)
        Me.btnAcceptar.TabIndex = 17
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'txtDadFisObservacions
        '
        Me.txtDadFisObservacions.Location = New System.Drawing.Point(198, 183)
        Me.txtDadFisObservacions.Multiline = True
        Me.txtDadFisObservacions.Name = "txtDadFisObservacions"
        Me.txtDadFisObservacions.ReadOnly = True
        Me.txtDadFisObservacions.Size = New System.Drawing.Size(429, 73)
        Me.txtDadFisObservacions.TabIndex = 15
        Me.txtDadFisObservacions.TabStop = False
        '
        'txtNIF
        '
        Me.txtNIF.Location = New System.Drawing.Point(198, 6)
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.ReadOnly = True
        Me.txtNIF.Size = New System.Drawing.Size(218, 20)
        Me.txtNIF.TabIndex = 1
        Me.txtNIF.TabStop = False
        '
        'txtDadFisNom
        '
        Me.txtDadFisNom.Location = New System.Drawing.Point(198, 48)
        Me.txtDadFisNom.Name = "txtDadFisNom"
        Me.txtDadFisNom.ReadOnly = True
        Me.txtDadFisNom.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisNom.TabIndex = 3
        Me.txtDadFisNom.TabStop = False
        '
        'txtDadFisCarrer
        '
        Me.txtDadFisCarrer.Location = New System.Drawing.Point(198, 68)
        Me.txtDadFisCarrer.Name = "txtDadFisCarrer"
        Me.txtDadFisCarrer.ReadOnly = True
        Me.txtDadFisCarrer.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisCarrer.TabIndex = 5
        Me.txtDadFisCarrer.TabStop = False
        '
        'txtDadFisCodiPostal
        '
        Me.txtDadFisCodiPostal.Location = New System.Drawing.Point(198, 108)
        Me.txtDadFisCodiPostal.Name = "txtDadFisCodiPostal"
        Me.txtDadFisCodiPostal.ReadOnly = True
        Me.txtDadFisCodiPostal.Size = New System.Drawing.Size(105, 20)
        Me.txtDadFisCodiPostal.TabIndex = 9
        Me.txtDadFisCodiPostal.TabStop = False
        '
        'txtDadFisPoblació
        '
        Me.txtDadFisPoblació.Location = New System.Drawing.Point(198, 88)
        Me.txtDadFisPoblació.Name = "txtDadFisPoblació"
        Me.txtDadFisPoblació.ReadOnly = True
        Me.txtDadFisPoblació.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisPoblació.TabIndex = 7
        Me.txtDadFisPoblació.TabStop = False
        '
        'txtDadFisClave
        '
        Me.txtDadFisClave.Location = New System.Drawing.Point(198, 148)
        Me.txtDadFisClave.Name = "txtDadFisClave"
        Me.txtDadFisClave.ReadOnly = True
        Me.txtDadFisClave.Size = New System.Drawing.Size(26, 20)
        Me.txtDadFisClave.TabIndex = 13
        Me.txtDadFisClave.TabStop = False
        '
        'txtDadFisPaísCodi
        '
        Me.txtDadFisPaísCodi.Location = New System.Drawing.Point(198, 128)
        Me.txtDadFisPaísCodi.Name = "txtDadFisPaísCodi"
        Me.txtDadFisPaísCodi.ReadOnly = True
        Me.txtDadFisPaísCodi.Size = New System.Drawing.Size(38, 20)
        Me.txtDadFisPaísCodi.TabIndex = 11
        Me.txtDadFisPaísCodi.TabStop = False
        '
        'frmImportarTxtAltaFiscal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 412)
        Me.Controls.Add(Me.txtDadFisClave)
        Me.Controls.Add(Me.txtDadFisPaísCodi)
        Me.Controls.Add(Me.txtDadFisCodiPostal)
        Me.Controls.Add(Me.txtDadFisPoblació)
        Me.Controls.Add(Me.txtDadFisCarrer)
        Me.Controls.Add(Me.txtDadFisNom)
        Me.Controls.Add(Me.txtNIF)
        Me.Controls.Add(Me.txtDadFisObservacions)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpOpcions)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 450)
        Me.Name = "frmImportarTxtAltaFiscal"
        Me.Tag = "1057.301"
        Me.Text = "Nova fitxa d'Identificació Fiscal"
        Me.grpOpcions.ResumeLayout(False)
        Me.grpOpcions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpOpcions As System.Windows.Forms.GroupBox
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtDadFisObservacions As System.Windows.Forms.TextBox
    Friend WithEvents txtNIF As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisNom As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisCarrer As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisCodiPostal As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisPoblació As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisClave As System.Windows.Forms.TextBox
    Friend WithEvents txtDadFisPaísCodi As System.Windows.Forms.TextBox
End Class
