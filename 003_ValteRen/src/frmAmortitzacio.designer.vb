<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmortitzacio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAmortitzacio))
        Me.grpAmortAcum = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCompteImmob = New System.Windows.Forms.Label()
        Me.btnTriaCompteImmob = New System.Windows.Forms.Button()
        Me.txtACCompteImmob = New System.Windows.Forms.TextBox()
        Me.lblCompteDespesa = New System.Windows.Forms.Label()
        Me.btnTriaCompteDespesa = New System.Windows.Forms.Button()
        Me.txtACCompteDespesa = New System.Windows.Forms.TextBox()
        Me.PCostos = New System.Windows.Forms.Panel()
        Me.lblCentreCost2 = New System.Windows.Forms.Label()
        Me.lblCentreCost = New System.Windows.Forms.Label()
        Me.btnTriaCentreCost = New System.Windows.Forms.Button()
        Me.txtACCentreCost = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompteAmortAcum = New System.Windows.Forms.Label()
        Me.btnTriaCompteAmortAcum = New System.Windows.Forms.Button()
        Me.txtACCompteAmortAcum = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkACFinalitzada = New System.Windows.Forms.CheckBox()
        Me.txtFinalPrevit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtACPercentAnual = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtACMesos = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtACIniciAmortitzacio = New System.Windows.Forms.TextBox()
        Me.btnCalendariACIniciAmortitzacio = New System.Windows.Forms.Button()
        Me.txtACData = New System.Windows.Forms.TextBox()
        Me.btnCalendariACData = New System.Windows.Forms.Button()
        Me.lbACPendent = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbACTotalAmort = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboTipusDespesa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.comboTipusAmort = New System.Windows.Forms.ComboBox()
        Me.txtACValorAdquisicio = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.txtACDocument = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmortCapId = New System.Windows.Forms.TextBox()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtACDescripcioBe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblProveidor = New System.Windows.Forms.Label()
        Me.btnTriaProveidor = New System.Windows.Forms.Button()
        Me.txtACProveidorNif = New System.Windows.Forms.TextBox()
        Me.chkBaixa = New System.Windows.Forms.CheckBox()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.GrpBaixa = New System.Windows.Forms.GroupBox()
        Me.txtACDataBaixa = New System.Windows.Forms.TextBox()
        Me.btnCalendariACDataBaixa = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtACImportBaixa = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grpAmortAcum.SuspendLayout()
        Me.PCostos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GrpBaixa.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAmortAcum
        '
        Me.grpAmortAcum.Controls.Add(Me.Label17)
        Me.grpAmortAcum.Controls.Add(Me.lblCompteImmob)
        Me.grpAmortAcum.Controls.Add(Me.btnTriaCompteImmob)
        Me.grpAmortAcum.Controls.Add(Me.txtACCompteImmob)
        Me.grpAmortAcum.Controls.Add(Me.lblCompteDespesa)
        Me.grpAmortAcum.Controls.Add(Me.btnTriaCompteDespesa)
        Me.grpAmortAcum.Controls.Add(Me.txtACCompteDespesa)
        Me.grpAmortAcum.Controls.Add(Me.PCostos)
        Me.grpAmortAcum.Controls.Add(Me.Label10)
        Me.grpAmortAcum.Controls.Add(Me.Label1)
        Me.grpAmortAcum.Controls.Add(Me.lblCompteAmortAcum)
        Me.grpAmortAcum.Controls.Add(Me.btnTriaCompteAmortAcum)
        Me.grpAmortAcum.Controls.Add(Me.txtACCompteAmortAcum)
        Me.grpAmortAcum.ForeColor = System.Drawing.Color.Navy
        Me.grpAmortAcum.Location = New System.Drawing.Point(12, 328)
        Me.grpAmortAcum.Name = "grpAmortAcum"
        Me.grpAmortAcum.Size = New System.Drawing.Size(556, 183)
        Me.grpAmortAcum.TabIndex = 1
        Me.grpAmortAcum.TabStop = False
        Me.grpAmortAcum.Tag = ""
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(14, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(241, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Tag = "Compte d'immobilitzat{ES}Cuenta de inmovilizado"
        Me.Label17.Text = "Compte d'immobilitzat"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompteImmob
        '
        Me.lblCompteImmob.AutoSize = True
        Me.lblCompteImmob.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompteImmob.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteImmob.Location = New System.Drawing.Point(105, 23)
        Me.lblCompteImmob.Name = "lblCompteImmob"
        Me.lblCompteImmob.Size = New System.Drawing.Size(13, 13)
        Me.lblCompteImmob.TabIndex = 3
        Me.lblCompteImmob.Tag = ""
        Me.lblCompteImmob.Text = "_"
        '
        'btnTriaCompteImmob
        '
        Me.btnTriaCompteImmob.AutoSize = True
        Me.btnTriaCompteImmob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteImmob.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteImmob.Image = CType(resources.GetObject("btnTriaCompteImmob.Image"), System.Drawing.Image)
        Me.btnTriaCompteImmob.Location = New System.Drawing.Point(80, 19)
        Me.btnTriaCompteImmob.Name = "btnTriaCompteImmob"
        Me.btnTriaCompteImmob.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteImmob.TabIndex = 2
        Me.btnTriaCompteImmob.TabStop = False
        Me.btnTriaCompteImmob.UseVisualStyleBackColor = True
        '
        'txtACCompteImmob
        '
        Me.txtACCompteImmob.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACCompteImmob.Location = New System.Drawing.Point(16, 20)
        Me.txtACCompteImmob.MaxLength = 9
        Me.txtACCompteImmob.Name = "txtACCompteImmob"
        Me.txtACCompteImmob.Size = New System.Drawing.Size(63, 20)
        Me.txtACCompteImmob.TabIndex = 1
        '
        'lblCompteDespesa
        '
        Me.lblCompteDespesa.AutoSize = True
        Me.lblCompteDespesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompteDespesa.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteDespesa.Location = New System.Drawing.Point(103, 115)
        Me.lblCompteDespesa.Name = "lblCompteDespesa"
        Me.lblCompteDespesa.Size = New System.Drawing.Size(13, 13)
        Me.lblCompteDespesa.TabIndex = 11
        Me.lblCompteDespesa.Tag = ""
        Me.lblCompteDespesa.Text = "_"
        '
        'btnTriaCompteDespesa
        '
        Me.btnTriaCompteDespesa.AutoSize = True
        Me.btnTriaCompteDespesa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteDespesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteDespesa.Image = CType(resources.GetObject("btnTriaCompteDespesa.Image"), System.Drawing.Image)
        Me.btnTriaCompteDespesa.Location = New System.Drawing.Point(80, 111)
        Me.btnTriaCompteDespesa.Name = "btnTriaCompteDespesa"
        Me.btnTriaCompteDespesa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteDespesa.TabIndex = 10
        Me.btnTriaCompteDespesa.TabStop = False
        Me.btnTriaCompteDespesa.UseVisualStyleBackColor = True
        '
        'txtACCompteDespesa
        '
        Me.txtACCompteDespesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACCompteDespesa.Location = New System.Drawing.Point(16, 112)
        Me.txtACCompteDespesa.MaxLength = 9
        Me.txtACCompteDespesa.Name = "txtACCompteDespesa"
        Me.txtACCompteDespesa.Size = New System.Drawing.Size(63, 20)
        Me.txtACCompteDespesa.TabIndex = 9
        '
        'PCostos
        '
        Me.PCostos.Controls.Add(Me.lblCentreCost2)
        Me.PCostos.Controls.Add(Me.lblCentreCost)
        Me.PCostos.Controls.Add(Me.btnTriaCentreCost)
        Me.PCostos.Controls.Add(Me.txtACCentreCost)
        Me.PCostos.Location = New System.Drawing.Point(11, 133)
        Me.PCostos.Name = "PCostos"
        Me.PCostos.Size = New System.Drawing.Size(535, 42)
        Me.PCostos.TabIndex = 12
        '
        'lblCentreCost2
        '
        Me.lblCentreCost2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentreCost2.ForeColor = System.Drawing.Color.Navy
        Me.lblCentreCost2.Location = New System.Drawing.Point(4, 4)
        Me.lblCentreCost2.Name = "lblCentreCost2"
        Me.lblCentreCost2.Size = New System.Drawing.Size(128, 13)
        Me.lblCentreCost2.TabIndex = 0
        Me.lblCentreCost2.Tag = "Centre de cost{ES}Centro de coste"
        Me.lblCentreCost2.Text = "Centre de cost"
        Me.lblCentreCost2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCentreCost
        '
        Me.lblCentreCost.AutoSize = True
        Me.lblCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentreCost.ForeColor = System.Drawing.Color.Navy
        Me.lblCentreCost.Location = New System.Drawing.Point(92, 22)
        Me.lblCentreCost.Name = "lblCentreCost"
        Me.lblCentreCost.Size = New System.Drawing.Size(13, 13)
        Me.lblCentreCost.TabIndex = 3
        Me.lblCentreCost.Tag = ""
        Me.lblCentreCost.Text = "_"
        '
        'btnTriaCentreCost
        '
        Me.btnTriaCentreCost.AutoSize = True
        Me.btnTriaCentreCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost.Image = CType(resources.GetObject("btnTriaCentreCost.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost.Location = New System.Drawing.Point(70, 18)
        Me.btnTriaCentreCost.Name = "btnTriaCentreCost"
        Me.btnTriaCentreCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost.TabIndex = 2
        Me.btnTriaCentreCost.TabStop = False
        Me.btnTriaCentreCost.UseVisualStyleBackColor = True
        '
        'txtACCentreCost
        '
        Me.txtACCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACCentreCost.Location = New System.Drawing.Point(6, 19)
        Me.txtACCentreCost.MaxLength = 9
        Me.txtACCentreCost.Name = "txtACCentreCost"
        Me.txtACCentreCost.Size = New System.Drawing.Size(63, 20)
        Me.txtACCentreCost.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(13, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(241, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Tag = "Compte amortització acumulada{ES}Cuenta de amortización acumulada"
        Me.Label10.Text = "Compte amortització acumulada"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(15, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "Compte de despesa{ES}Cuenta de gasto"
        Me.Label1.Text = "Compte de despesa"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompteAmortAcum
        '
        Me.lblCompteAmortAcum.AutoSize = True
        Me.lblCompteAmortAcum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompteAmortAcum.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteAmortAcum.Location = New System.Drawing.Point(103, 69)
        Me.lblCompteAmortAcum.Name = "lblCompteAmortAcum"
        Me.lblCompteAmortAcum.Size = New System.Drawing.Size(13, 13)
        Me.lblCompteAmortAcum.TabIndex = 7
        Me.lblCompteAmortAcum.Tag = ""
        Me.lblCompteAmortAcum.Text = "_"
        '
        'btnTriaCompteAmortAcum
        '
        Me.btnTriaCompteAmortAcum.AutoSize = True
        Me.btnTriaCompteAmortAcum.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAmortAcum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAmortAcum.Image = CType(resources.GetObject("btnTriaCompteAmortAcum.Image"), System.Drawing.Image)
        Me.btnTriaCompteAmortAcum.Location = New System.Drawing.Point(80, 65)
        Me.btnTriaCompteAmortAcum.Name = "btnTriaCompteAmortAcum"
        Me.btnTriaCompteAmortAcum.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAmortAcum.TabIndex = 6
        Me.btnTriaCompteAmortAcum.TabStop = False
        Me.btnTriaCompteAmortAcum.UseVisualStyleBackColor = True
        '
        'txtACCompteAmortAcum
        '
        Me.txtACCompteAmortAcum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACCompteAmortAcum.Location = New System.Drawing.Point(16, 66)
        Me.txtACCompteAmortAcum.MaxLength = 9
        Me.txtACCompteAmortAcum.Name = "txtACCompteAmortAcum"
        Me.txtACCompteAmortAcum.Size = New System.Drawing.Size(63, 20)
        Me.txtACCompteAmortAcum.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkACFinalitzada)
        Me.GroupBox1.Controls.Add(Me.txtFinalPrevit)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtACPercentAnual)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtACMesos)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtACIniciAmortitzacio)
        Me.GroupBox1.Controls.Add(Me.btnCalendariACIniciAmortitzacio)
        Me.GroupBox1.Controls.Add(Me.txtACData)
        Me.GroupBox1.Controls.Add(Me.btnCalendariACData)
        Me.GroupBox1.Controls.Add(Me.lbACPendent)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lbACTotalAmort)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ComboTipusDespesa)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.comboTipusAmort)
        Me.GroupBox1.Controls.Add(Me.txtACValorAdquisicio)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblData)
        Me.GroupBox1.Controls.Add(Me.txtACDocument)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtAmortCapId)
        Me.GroupBox1.Controls.Add(Me.lblNúmero)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtACDescripcioBe)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblProveidor)
        Me.GroupBox1.Controls.Add(Me.btnTriaProveidor)
        Me.GroupBox1.Controls.Add(Me.txtACProveidorNif)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(715, 310)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "42"
        Me.GroupBox1.Text = "Dades Amortització"
        '
        'chkACFinalitzada
        '
        Me.chkACFinalitzada.Location = New System.Drawing.Point(611, 30)
        Me.chkACFinalitzada.Name = "chkACFinalitzada"
        Me.chkACFinalitzada.Size = New System.Drawing.Size(83, 18)
        Me.chkACFinalitzada.TabIndex = 3
        Me.chkACFinalitzada.Tag = "Finalitzada{ES} Finalizada"
        Me.chkACFinalitzada.Text = "Finalitzada"
        Me.chkACFinalitzada.UseVisualStyleBackColor = True
        '
        'txtFinalPrevit
        '
        Me.txtFinalPrevit.Location = New System.Drawing.Point(579, 268)
        Me.txtFinalPrevit.MaxLength = 50
        Me.txtFinalPrevit.Name = "txtFinalPrevit"
        Me.txtFinalPrevit.ReadOnly = True
        Me.txtFinalPrevit.Size = New System.Drawing.Size(75, 20)
        Me.txtFinalPrevit.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(469, 271)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Tag = "Final previstl{ES}Final previsto"
        Me.Label14.Text = "Final previst"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtACPercentAnual
        '
        Me.txtACPercentAnual.Location = New System.Drawing.Point(366, 268)
        Me.txtACPercentAnual.MaxLength = 10
        Me.txtACPercentAnual.Name = "txtACPercentAnual"
        Me.txtACPercentAnual.Size = New System.Drawing.Size(75, 20)
        Me.txtACPercentAnual.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(256, 271)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Tag = "% Amortització anual{ES}% Amortización anual"
        Me.Label13.Text = "% Amortització anual"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtACMesos
        '
        Me.txtACMesos.Location = New System.Drawing.Point(127, 268)
        Me.txtACMesos.MaxLength = 5
        Me.txtACMesos.Name = "txtACMesos"
        Me.txtACMesos.Size = New System.Drawing.Size(70, 20)
        Me.txtACMesos.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(30, 271)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Tag = "Vida útil (Mesos){ES}Vida útil (Meses)"
        Me.Label11.Text = "Vida útil (Mesos)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtACIniciAmortitzacio
        '
        Me.txtACIniciAmortitzacio.Location = New System.Drawing.Point(127, 134)
        Me.txtACIniciAmortitzacio.MaxLength = 10
        Me.txtACIniciAmortitzacio.Name = "txtACIniciAmortitzacio"
        Me.txtACIniciAmortitzacio.Size = New System.Drawing.Size(70, 20)
        Me.txtACIniciAmortitzacio.TabIndex = 14
        Me.txtACIniciAmortitzacio.Text = "01/01/0001"
        '
        'btnCalendariACIniciAmortitzacio
        '
        Me.btnCalendariACIniciAmortitzacio.Image = CType(resources.GetObject("btnCalendariACIniciAmortitzacio.Image"), System.Drawing.Image)
        Me.btnCalendariACIniciAmortitzacio.Location = New System.Drawing.Point(199, 134)
        Me.btnCalendariACIniciAmortitzacio.Name = "btnCalendariACIniciAmortitzacio"
        Me.btnCalendariACIniciAmortitzacio.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariACIniciAmortitzacio.TabIndex = 15
        Me.btnCalendariACIniciAmortitzacio.TabStop = False
        Me.btnCalendariACIniciAmortitzacio.UseVisualStyleBackColor = True
        '
        'txtACData
        '
        Me.txtACData.Location = New System.Drawing.Point(127, 82)
        Me.txtACData.MaxLength = 10
        Me.txtACData.Name = "txtACData"
        Me.txtACData.Size = New System.Drawing.Size(70, 20)
        Me.txtACData.TabIndex = 7
        Me.txtACData.Text = "01/01/0001"
        '
        'btnCalendariACData
        '
        Me.btnCalendariACData.Image = CType(resources.GetObject("btnCalendariACData.Image"), System.Drawing.Image)
        Me.btnCalendariACData.Location = New System.Drawing.Point(199, 82)
        Me.btnCalendariACData.Name = "btnCalendariACData"
        Me.btnCalendariACData.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariACData.TabIndex = 8
        Me.btnCalendariACData.TabStop = False
        Me.btnCalendariACData.UseVisualStyleBackColor = True
        '
        'lbACPendent
        '
        Me.lbACPendent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbACPendent.ForeColor = System.Drawing.Color.Red
        Me.lbACPendent.Location = New System.Drawing.Point(529, 189)
        Me.lbACPendent.Name = "lbACPendent"
        Me.lbACPendent.Size = New System.Drawing.Size(93, 16)
        Me.lbACPendent.TabIndex = 23
        Me.lbACPendent.Text = "0,00"
        Me.lbACPendent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(454, 189)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Tag = "Pendent{ES}Pendiente"
        Me.Label12.Text = "Pendent"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbACTotalAmort
        '
        Me.lbACTotalAmort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbACTotalAmort.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbACTotalAmort.Location = New System.Drawing.Point(363, 189)
        Me.lbACTotalAmort.Name = "lbACTotalAmort"
        Me.lbACTotalAmort.Size = New System.Drawing.Size(93, 16)
        Me.lbACTotalAmort.TabIndex = 21
        Me.lbACTotalAmort.Text = "0,00"
        Me.lbACTotalAmort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(250, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Tag = "Total Amortitzat{ES}Total Amortitzado"
        Me.Label9.Text = "Total Amortitzat"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(8, 243)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Tag = "Tipus de despesa{ES}Tipo de gasto"
        Me.Label8.Text = "Tipus de despesa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboTipusDespesa
        '
        Me.ComboTipusDespesa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipusDespesa.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTipusDespesa.FormattingEnabled = True
        Me.ComboTipusDespesa.Location = New System.Drawing.Point(127, 240)
        Me.ComboTipusDespesa.Name = "ComboTipusDespesa"
        Me.ComboTipusDespesa.Size = New System.Drawing.Size(567, 22)
        Me.ComboTipusDespesa.TabIndex = 27
        Me.ComboTipusDespesa.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(8, 215)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Tag = "Tipus d'amortització{ES}Tipo de amortización"
        Me.Label7.Text = "Tipus d'amortització"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboTipusAmort
        '
        Me.comboTipusAmort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTipusAmort.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTipusAmort.FormattingEnabled = True
        Me.comboTipusAmort.Location = New System.Drawing.Point(127, 212)
        Me.comboTipusAmort.Name = "comboTipusAmort"
        Me.comboTipusAmort.Size = New System.Drawing.Size(567, 22)
        Me.comboTipusAmort.TabIndex = 25
        Me.comboTipusAmort.TabStop = False
        '
        'txtACValorAdquisicio
        '
        Me.txtACValorAdquisicio.Location = New System.Drawing.Point(127, 186)
        Me.txtACValorAdquisicio.MaxLength = 15
        Me.txtACValorAdquisicio.Name = "txtACValorAdquisicio"
        Me.txtACValorAdquisicio.Size = New System.Drawing.Size(91, 20)
        Me.txtACValorAdquisicio.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(17, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Tag = "Valor adquisició{ES}Valor adquisición"
        Me.Label6.Text = "Valor adquisició"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(24, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Tag = "Inici Amortització{ES}Inicio Amortización"
        Me.Label5.Text = "Inici Amortització"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(81, 82)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 6
        Me.lblData.Tag = "8"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtACDocument
        '
        Me.txtACDocument.Location = New System.Drawing.Point(127, 56)
        Me.txtACDocument.MaxLength = 60
        Me.txtACDocument.Name = "txtACDocument"
        Me.txtACDocument.Size = New System.Drawing.Size(567, 20)
        Me.txtACDocument.TabIndex = 5
        Me.txtACDocument.Text = "111111111345678901234567890345678901234567890345678901234567890"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(24, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "70"
        Me.Label3.Text = "Document"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmortCapId
        '
        Me.txtAmortCapId.BackColor = System.Drawing.SystemColors.Info
        Me.txtAmortCapId.Enabled = False
        Me.txtAmortCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortCapId.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtAmortCapId.Location = New System.Drawing.Point(127, 30)
        Me.txtAmortCapId.Name = "txtAmortCapId"
        Me.txtAmortCapId.ReadOnly = True
        Me.txtAmortCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtAmortCapId.TabIndex = 2
        Me.txtAmortCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(91, 30)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(33, 18)
        Me.lblNúmero.TabIndex = 1
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Núm."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(27, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Tag = "NIF Proveïdor{ES}NIF Proveedor"
        Me.Label4.Text = "NIF Proveïdor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtACDescripcioBe
        '
        Me.txtACDescripcioBe.Location = New System.Drawing.Point(127, 160)
        Me.txtACDescripcioBe.MaxLength = 50
        Me.txtACDescripcioBe.Name = "txtACDescripcioBe"
        Me.txtACDescripcioBe.Size = New System.Drawing.Size(567, 20)
        Me.txtACDescripcioBe.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(21, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Tag = "Descripció del bé{ES}Descripción del bién"
        Me.Label2.Text = "Descripció del bé"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProveidor
        '
        Me.lblProveidor.AutoSize = True
        Me.lblProveidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProveidor.ForeColor = System.Drawing.Color.Navy
        Me.lblProveidor.Location = New System.Drawing.Point(299, 111)
        Me.lblProveidor.Name = "lblProveidor"
        Me.lblProveidor.Size = New System.Drawing.Size(13, 13)
        Me.lblProveidor.TabIndex = 12
        Me.lblProveidor.Tag = ""
        Me.lblProveidor.Text = "_"
        '
        'btnTriaProveidor
        '
        Me.btnTriaProveidor.AutoSize = True
        Me.btnTriaProveidor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaProveidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaProveidor.Image = CType(resources.GetObject("btnTriaProveidor.Image"), System.Drawing.Image)
        Me.btnTriaProveidor.Location = New System.Drawing.Point(269, 107)
        Me.btnTriaProveidor.Name = "btnTriaProveidor"
        Me.btnTriaProveidor.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaProveidor.TabIndex = 11
        Me.btnTriaProveidor.TabStop = False
        Me.btnTriaProveidor.UseVisualStyleBackColor = True
        '
        'txtACProveidorNif
        '
        Me.txtACProveidorNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACProveidorNif.Location = New System.Drawing.Point(127, 108)
        Me.txtACProveidorNif.MaxLength = 20
        Me.txtACProveidorNif.Name = "txtACProveidorNif"
        Me.txtACProveidorNif.Size = New System.Drawing.Size(138, 20)
        Me.txtACProveidorNif.TabIndex = 10
        Me.txtACProveidorNif.Text = "12345678901234567890"
        '
        'chkBaixa
        '
        Me.chkBaixa.Location = New System.Drawing.Point(591, 328)
        Me.chkBaixa.Name = "chkBaixa"
        Me.chkBaixa.Size = New System.Drawing.Size(62, 18)
        Me.chkBaixa.TabIndex = 2
        Me.chkBaixa.Tag = "Baixa{ES}Baja"
        Me.chkBaixa.Text = "Baixa"
        Me.chkBaixa.UseVisualStyleBackColor = True
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(629, 464)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 4
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'GrpBaixa
        '
        Me.GrpBaixa.Controls.Add(Me.txtACDataBaixa)
        Me.GrpBaixa.Controls.Add(Me.btnCalendariACDataBaixa)
        Me.GrpBaixa.Controls.Add(Me.Label16)
        Me.GrpBaixa.Controls.Add(Me.txtACImportBaixa)
        Me.GrpBaixa.Controls.Add(Me.Label15)
        Me.GrpBaixa.Location = New System.Drawing.Point(591, 345)
        Me.GrpBaixa.Name = "GrpBaixa"
        Me.GrpBaixa.Size = New System.Drawing.Size(136, 105)
        Me.GrpBaixa.TabIndex = 3
        Me.GrpBaixa.TabStop = False
        Me.GrpBaixa.Visible = False
        '
        'txtACDataBaixa
        '
        Me.txtACDataBaixa.Location = New System.Drawing.Point(9, 79)
        Me.txtACDataBaixa.MaxLength = 10
        Me.txtACDataBaixa.Name = "txtACDataBaixa"
        Me.txtACDataBaixa.Size = New System.Drawing.Size(70, 20)
        Me.txtACDataBaixa.TabIndex = 3
        Me.txtACDataBaixa.Text = "01/01/0001"
        '
        'btnCalendariACDataBaixa
        '
        Me.btnCalendariACDataBaixa.Image = CType(resources.GetObject("btnCalendariACDataBaixa.Image"), System.Drawing.Image)
        Me.btnCalendariACDataBaixa.Location = New System.Drawing.Point(93, 77)
        Me.btnCalendariACDataBaixa.Name = "btnCalendariACDataBaixa"
        Me.btnCalendariACDataBaixa.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariACDataBaixa.TabIndex = 4
        Me.btnCalendariACDataBaixa.TabStop = False
        Me.btnCalendariACDataBaixa.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(6, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 18)
        Me.Label16.TabIndex = 2
        Me.Label16.Tag = "Data baixa{ES}Fecha baja"
        Me.Label16.Text = "Data baixa"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtACImportBaixa
        '
        Me.txtACImportBaixa.Location = New System.Drawing.Point(6, 32)
        Me.txtACImportBaixa.MaxLength = 15
        Me.txtACImportBaixa.Name = "txtACImportBaixa"
        Me.txtACImportBaixa.Size = New System.Drawing.Size(91, 20)
        Me.txtACImportBaixa.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(6, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(91, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Tag = "Import baixa{ES}Importe baja"
        Me.Label15.Text = "Import baixa"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAmortitzacio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 512)
        Me.Controls.Add(Me.GrpBaixa)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpAmortAcum)
        Me.Controls.Add(Me.chkBaixa)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(750, 550)
        Me.Name = "frmAmortitzacio"
        Me.Tag = "6600.002"
        Me.Text = "Fitxa d'immobilitzat"
        Me.grpAmortAcum.ResumeLayout(False)
        Me.grpAmortAcum.PerformLayout()
        Me.PCostos.ResumeLayout(False)
        Me.PCostos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GrpBaixa.ResumeLayout(False)
        Me.GrpBaixa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAmortAcum As System.Windows.Forms.GroupBox
    Friend WithEvents lblCompteAmortAcum As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteAmortAcum As System.Windows.Forms.Button
    Friend WithEvents txtACCompteAmortAcum As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtACDescripcioBe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblProveidor As System.Windows.Forms.Label
    Friend WithEvents btnTriaProveidor As System.Windows.Forms.Button
    Friend WithEvents txtACProveidorNif As System.Windows.Forms.TextBox
    Friend WithEvents txtAmortCapId As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents txtACDocument As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtACValorAdquisicio As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboTipusDespesa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents comboTipusAmort As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbACPendent As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbACTotalAmort As System.Windows.Forms.Label
    Friend WithEvents chkBaixa As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompteDespesa As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteDespesa As System.Windows.Forms.Button
    Friend WithEvents txtACCompteDespesa As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtACIniciAmortitzacio As System.Windows.Forms.TextBox
    Friend WithEvents btnCalendariACIniciAmortitzacio As System.Windows.Forms.Button
    Friend WithEvents txtACData As System.Windows.Forms.TextBox
    Friend WithEvents btnCalendariACData As System.Windows.Forms.Button
    Friend WithEvents txtACPercentAnual As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtACMesos As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtFinalPrevit As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkACFinalitzada As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBaixa As System.Windows.Forms.GroupBox
    Friend WithEvents txtACImportBaixa As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PCostos As System.Windows.Forms.Panel
    Friend WithEvents lblCentreCost2 As System.Windows.Forms.Label
    Friend WithEvents lblCentreCost As System.Windows.Forms.Label
    Friend WithEvents btnTriaCentreCost As System.Windows.Forms.Button
    Friend WithEvents txtACCentreCost As System.Windows.Forms.TextBox
    Friend WithEvents txtACDataBaixa As System.Windows.Forms.TextBox
    Friend WithEvents btnCalendariACDataBaixa As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblCompteImmob As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteImmob As System.Windows.Forms.Button
    Friend WithEvents txtACCompteImmob As System.Windows.Forms.TextBox
End Class
