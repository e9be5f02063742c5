<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImportarTxtModiFiscal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtDadFisClave = New System.Windows.Forms.TextBox()
        Me.txtDadFisPaísCodi = New System.Windows.Forms.TextBox()
        Me.txtDadFisCodiPostal = New System.Windows.Forms.TextBox()
        Me.txtDadFisPoblació = New System.Windows.Forms.TextBox()
        Me.txtDadFisCarrer = New System.Windows.Forms.TextBox()
        Me.txtDadFisNom = New System.Windows.Forms.TextBox()
        Me.txtNIF = New System.Windows.Forms.TextBox()
        Me.txtDadFisObservacions = New System.Windows.Forms.TextBox()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt0 = New System.Windows.Forms.RadioButton()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.grpOpcions = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpActual = New System.Windows.Forms.GroupBox()
        Me.grpNoves = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDadFisClave1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDadFisPaísCodi1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDadFisCodiPostal1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDadFisPoblació1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDadFisCarrer1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDadFisNom1 = New System.Windows.Forms.TextBox()
        Me.txtDadFisObservacions1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpOpcions.SuspendLayout()
        Me.grpActual.SuspendLayout()
        Me.grpNoves.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDadFisClave
        '
        Me.txtDadFisClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisClave.Location = New System.Drawing.Point(223, 142)
        Me.txtDadFisClave.Name = "txtDadFisClave"
        Me.txtDadFisClave.ReadOnly = True
        Me.txtDadFisClave.Size = New System.Drawing.Size(18, 20)
        Me.txtDadFisClave.TabIndex = 11
        Me.txtDadFisClave.TabStop = False
        '
        'txtDadFisPaísCodi
        '
        Me.txtDadFisPaísCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPaísCodi.Location = New System.Drawing.Point(139, 142)
        Me.txtDadFisPaísCodi.Name = "txtDadFisPaísCodi"
        Me.txtDadFisPaísCodi.ReadOnly = True
        Me.txtDadFisPaísCodi.Size = New System.Drawing.Size(38, 20)
        Me.txtDadFisPaísCodi.TabIndex = 9
        Me.txtDadFisPaísCodi.TabStop = False
        '
        'txtDadFisCodiPostal
        '
        Me.txtDadFisCodiPostal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCodiPostal.Location = New System.Drawing.Point(8, 142)
        Me.txtDadFisCodiPostal.Name = "txtDadFisCodiPostal"
        Me.txtDadFisCodiPostal.ReadOnly = True
        Me.txtDadFisCodiPostal.Size = New System.Drawing.Size(105, 20)
        Me.txtDadFisCodiPostal.TabIndex = 7
        Me.txtDadFisCodiPostal.TabStop = False
        '
        'txtDadFisPoblació
        '
        Me.txtDadFisPoblació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPoblació.Location = New System.Drawing.Point(8, 101)
        Me.txtDadFisPoblació.Name = "txtDadFisPoblació"
        Me.txtDadFisPoblació.ReadOnly = True
        Me.txtDadFisPoblació.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisPoblació.TabIndex = 5
        Me.txtDadFisPoblació.TabStop = False
        '
        'txtDadFisCarrer
        '
        Me.txtDadFisCarrer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCarrer.Location = New System.Drawing.Point(8, 65)
        Me.txtDadFisCarrer.Name = "txtDadFisCarrer"
        Me.txtDadFisCarrer.ReadOnly = True
        Me.txtDadFisCarrer.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisCarrer.TabIndex = 3
        Me.txtDadFisCarrer.TabStop = False
        '
        'txtDadFisNom
        '
        Me.txtDadFisNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisNom.Location = New System.Drawing.Point(8, 29)
        Me.txtDadFisNom.Name = "txtDadFisNom"
        Me.txtDadFisNom.ReadOnly = True
        Me.txtDadFisNom.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisNom.TabIndex = 1
        Me.txtDadFisNom.TabStop = False
        '
        'txtNIF
        '
        Me.txtNIF.Location = New System.Drawing.Point(225, 11)
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.ReadOnly = True
        Me.txtNIF.Size = New System.Drawing.Size(218, 20)
        Me.txtNIF.TabIndex = 1
        Me.txtNIF.TabStop = False
        '
        'txtDadFisObservacions
        '
        Me.txtDadFisObservacions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisObservacions.Location = New System.Drawing.Point(8, 185)
        Me.txtDadFisObservacions.Multiline = True
        Me.txtDadFisObservacions.Name = "txtDadFisObservacions"
        Me.txtDadFisObservacions.ReadOnly = True
        Me.txtDadFisObservacions.Size = New System.Drawing.Size(429, 56)
        Me.txtDadFisObservacions.TabIndex = 13
        Me.txtDadFisObservacions.TabStop = False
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
        Me.opt3.Size = New System.Drawing.Size(374, 17)
        Me.opt3.TabIndex = 3
        Me.opt3.TabStop = True
        Me.opt3.Tag = "1057.414"
        Me.opt3.Text = "Continuar SENSE actualitzar NI aquesta fitxa NI CAP de les que segueixin"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(142, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Tag = "9505"
        Me.Label7.Text = "País"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Tag = "3020.115"
        Me.Label8.Text = "Codi postal"
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2.Location = New System.Drawing.Point(11, 59)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(302, 17)
        Me.opt2.TabIndex = 2
        Me.opt2.TabStop = True
        Me.opt2.Tag = "1057.413"
        Me.opt2.Text = "Continuar SENSE actualitzar aquesta fitxa de dades fiscals"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1.Location = New System.Drawing.Point(11, 38)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(352, 17)
        Me.opt1.TabIndex = 1
        Me.opt1.TabStop = True
        Me.opt1.Tag = "1057.412"
        Me.opt1.Text = "Actualitzar tan aquesta fitxa de dades fiscals com TOTES les sgüents"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt0.Location = New System.Drawing.Point(11, 17)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(319, 17)
        Me.opt0.TabIndex = 0
        Me.opt0.TabStop = True
        Me.opt0.Tag = "1057.411"
        Me.opt0.Text = "Actualitzar aquesta fitxa de dades fiscals amb les noves dades"
        Me.opt0.UseVisualStyleBackColor = True
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(803, 381)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(107, 40)
        Me.btnAcceptar.TabIndex = 5
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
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
        Me.grpOpcions.Location = New System.Drawing.Point(12, 292)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(483, 125)
        Me.grpOpcions.TabIndex = 4
        Me.grpOpcions.TabStop = False
        Me.grpOpcions.Tag = "1057.14"
        Me.grpOpcions.Text = "Resolució "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Tag = "82"
        Me.Label5.Text = "Observacions"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(220, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Tag = "3020.117"
        Me.Label6.Text = "Clave de retenció IRPF per defecte"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "3020.114"
        Me.Label3.Text = "Població"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Tag = "3020.113"
        Me.Label4.Text = "Carrer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "3020.111"
        Me.Label2.Text = "Nom  /  Raó Social "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(125, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "121.001"
        Me.Label1.Text = "NIF :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpActual
        '
        Me.grpActual.Controls.Add(Me.Label2)
        Me.grpActual.Controls.Add(Me.txtDadFisClave)
        Me.grpActual.Controls.Add(Me.Label4)
        Me.grpActual.Controls.Add(Me.txtDadFisPaísCodi)
        Me.grpActual.Controls.Add(Me.Label3)
        Me.grpActual.Controls.Add(Me.txtDadFisCodiPostal)
        Me.grpActual.Controls.Add(Me.Label6)
        Me.grpActual.Controls.Add(Me.txtDadFisPoblació)
        Me.grpActual.Controls.Add(Me.Label5)
        Me.grpActual.Controls.Add(Me.txtDadFisCarrer)
        Me.grpActual.Controls.Add(Me.Label8)
        Me.grpActual.Controls.Add(Me.txtDadFisNom)
        Me.grpActual.Controls.Add(Me.txtDadFisObservacions)
        Me.grpActual.Controls.Add(Me.Label7)
        Me.grpActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpActual.Location = New System.Drawing.Point(12, 37)
        Me.grpActual.Name = "grpActual"
        Me.grpActual.Size = New System.Drawing.Size(448, 252)
        Me.grpActual.TabIndex = 2
        Me.grpActual.TabStop = False
        Me.grpActual.Tag = "1057.402"
        Me.grpActual.Text = "Dades Actuals"
        '
        'grpNoves
        '
        Me.grpNoves.Controls.Add(Me.Label9)
        Me.grpNoves.Controls.Add(Me.txtDadFisClave1)
        Me.grpNoves.Controls.Add(Me.Label10)
        Me.grpNoves.Controls.Add(Me.txtDadFisPaísCodi1)
        Me.grpNoves.Controls.Add(Me.Label11)
        Me.grpNoves.Controls.Add(Me.txtDadFisCodiPostal1)
        Me.grpNoves.Controls.Add(Me.Label12)
        Me.grpNoves.Controls.Add(Me.txtDadFisPoblació1)
        Me.grpNoves.Controls.Add(Me.Label13)
        Me.grpNoves.Controls.Add(Me.txtDadFisCarrer1)
        Me.grpNoves.Controls.Add(Me.Label14)
        Me.grpNoves.Controls.Add(Me.txtDadFisNom1)
        Me.grpNoves.Controls.Add(Me.txtDadFisObservacions1)
        Me.grpNoves.Controls.Add(Me.Label15)
        Me.grpNoves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNoves.Location = New System.Drawing.Point(464, 37)
        Me.grpNoves.Name = "grpNoves"
        Me.grpNoves.Size = New System.Drawing.Size(448, 252)
        Me.grpNoves.TabIndex = 3
        Me.grpNoves.TabStop = False
        Me.grpNoves.Tag = "1057.403"
        Me.grpNoves.Text = "Noves dades a importar"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Tag = "3020.111"
        Me.Label9.Text = "Nom  /  Raó Social"
        '
        'txtDadFisClave1
        '
        Me.txtDadFisClave1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisClave1.Location = New System.Drawing.Point(219, 142)
        Me.txtDadFisClave1.Name = "txtDadFisClave1"
        Me.txtDadFisClave1.ReadOnly = True
        Me.txtDadFisClave1.Size = New System.Drawing.Size(26, 20)
        Me.txtDadFisClave1.TabIndex = 11
        Me.txtDadFisClave1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Tag = "3020.113"
        Me.Label10.Text = "Carrer"
        '
        'txtDadFisPaísCodi1
        '
        Me.txtDadFisPaísCodi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPaísCodi1.Location = New System.Drawing.Point(145, 142)
        Me.txtDadFisPaísCodi1.Name = "txtDadFisPaísCodi1"
        Me.txtDadFisPaísCodi1.ReadOnly = True
        Me.txtDadFisPaísCodi1.Size = New System.Drawing.Size(38, 20)
        Me.txtDadFisPaísCodi1.TabIndex = 9
        Me.txtDadFisPaísCodi1.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Tag = "3020.114"
        Me.Label11.Text = "Població"
        '
        'txtDadFisCodiPostal1
        '
        Me.txtDadFisCodiPostal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCodiPostal1.Location = New System.Drawing.Point(8, 142)
        Me.txtDadFisCodiPostal1.Name = "txtDadFisCodiPostal1"
        Me.txtDadFisCodiPostal1.ReadOnly = True
        Me.txtDadFisCodiPostal1.Size = New System.Drawing.Size(105, 20)
        Me.txtDadFisCodiPostal1.TabIndex = 7
        Me.txtDadFisCodiPostal1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(216, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(174, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Tag = "3020.117"
        Me.Label12.Text = "Clave de retenció IRPF per defecte"
        '
        'txtDadFisPoblació1
        '
        Me.txtDadFisPoblació1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisPoblació1.Location = New System.Drawing.Point(8, 101)
        Me.txtDadFisPoblació1.Name = "txtDadFisPoblació1"
        Me.txtDadFisPoblació1.ReadOnly = True
        Me.txtDadFisPoblació1.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisPoblació1.TabIndex = 5
        Me.txtDadFisPoblació1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 169)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Tag = "82"
        Me.Label13.Text = "Observacions"
        '
        'txtDadFisCarrer1
        '
        Me.txtDadFisCarrer1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisCarrer1.Location = New System.Drawing.Point(8, 65)
        Me.txtDadFisCarrer1.Name = "txtDadFisCarrer1"
        Me.txtDadFisCarrer1.ReadOnly = True
        Me.txtDadFisCarrer1.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisCarrer1.TabIndex = 3
        Me.txtDadFisCarrer1.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 128)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Tag = "3020.115"
        Me.Label14.Text = "Codi postal"
        '
        'txtDadFisNom1
        '
        Me.txtDadFisNom1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisNom1.Location = New System.Drawing.Point(8, 29)
        Me.txtDadFisNom1.Name = "txtDadFisNom1"
        Me.txtDadFisNom1.ReadOnly = True
        Me.txtDadFisNom1.Size = New System.Drawing.Size(383, 20)
        Me.txtDadFisNom1.TabIndex = 1
        Me.txtDadFisNom1.TabStop = False
        '
        'txtDadFisObservacions1
        '
        Me.txtDadFisObservacions1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDadFisObservacions1.Location = New System.Drawing.Point(8, 185)
        Me.txtDadFisObservacions1.Multiline = True
        Me.txtDadFisObservacions1.Name = "txtDadFisObservacions1"
        Me.txtDadFisObservacions1.ReadOnly = True
        Me.txtDadFisObservacions1.Size = New System.Drawing.Size(429, 56)
        Me.txtDadFisObservacions1.TabIndex = 13
        Me.txtDadFisObservacions1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(142, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Tag = "9505"
        Me.Label15.Text = "País"
        '
        'frmImportarTxtModiFiscal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 429)
        Me.Controls.Add(Me.grpNoves)
        Me.Controls.Add(Me.grpActual)
        Me.Controls.Add(Me.txtNIF)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpOpcions)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(931, 467)
        Me.Name = "frmImportarTxtModiFiscal"
        Me.Tag = "1057.401"
        Me.Text = "Modificació d'una fitxa d'Identificació Fiscal"
        Me.grpOpcions.ResumeLayout(False)
        Me.grpOpcions.PerformLayout()
        Me.grpActual.ResumeLayout(False)
        Me.grpActual.PerformLayout()
        Me.grpNoves.ResumeLayout(False)
        Me.grpNoves.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtDadFisClave As TextBox
    Friend WithEvents txtDadFisPaísCodi As TextBox
    Friend WithEvents txtDadFisCodiPostal As TextBox
    Friend WithEvents txtDadFisPoblació As TextBox
    Friend WithEvents txtDadFisCarrer As TextBox
    Friend WithEvents txtDadFisNom As TextBox
    Friend WithEvents txtNIF As TextBox
    Friend WithEvents txtDadFisObservacions As TextBox
    Friend WithEvents opt4 As RadioButton
    Friend WithEvents opt3 As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents opt2 As RadioButton
    Friend WithEvents opt1 As RadioButton
    Friend WithEvents opt0 As RadioButton
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents grpOpcions As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents grpActual As GroupBox
    Friend WithEvents grpNoves As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtDadFisClave1 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtDadFisPaísCodi1 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtDadFisCodiPostal1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtDadFisPoblació1 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtDadFisCarrer1 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtDadFisNom1 As TextBox
    Friend WithEvents txtDadFisObservacions1 As TextBox
    Friend WithEvents Label15 As Label
End Class
