<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCXec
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCXec))
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.lblTipPalId = New System.Windows.Forms.Label()
        Me.txtXecId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCompteDescripció = New System.Windows.Forms.Label()
        Me.btnTriaClient = New System.Windows.Forms.Button()
        Me.txtXecClient = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtXecNúmero = New System.Windows.Forms.TextBox()
        Me.txtXecBanc = New System.Windows.Forms.TextBox()
        Me.dtpXecDataValor = New System.Windows.Forms.DateTimePicker()
        Me.txtXecImport = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtXecSituació = New System.Windows.Forms.TextBox()
        Me.dtpXecDataSituació = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtXecCaixa = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCobrCapId = New System.Windows.Forms.TextBox()
        Me.txtIngrDetIngrés = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtXecObservacions = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(374, 214)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 26
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(2, 9)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 0
        Me.lblTipPalId.Tag = ""
        Me.lblTipPalId.Text = "Id"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtXecId
        '
        Me.txtXecId.Location = New System.Drawing.Point(80, 6)
        Me.txtXecId.Name = "txtXecId"
        Me.txtXecId.ReadOnly = True
        Me.txtXecId.Size = New System.Drawing.Size(55, 20)
        Me.txtXecId.TabIndex = 1
        Me.txtXecId.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(2, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "42"
        Me.Label1.Text = "Client"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCompteDescripció
        '
        Me.lblCompteDescripció.AutoSize = True
        Me.lblCompteDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteDescripció.Location = New System.Drawing.Point(179, 35)
        Me.lblCompteDescripció.Name = "lblCompteDescripció"
        Me.lblCompteDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblCompteDescripció.TabIndex = 5
        Me.lblCompteDescripció.Tag = ""
        Me.lblCompteDescripció.Text = "-"
        '
        'btnTriaClient
        '
        Me.btnTriaClient.AutoSize = True
        Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
        Me.btnTriaClient.Location = New System.Drawing.Point(155, 30)
        Me.btnTriaClient.Name = "btnTriaClient"
        Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClient.TabIndex = 4
        Me.btnTriaClient.TabStop = False
        Me.btnTriaClient.UseVisualStyleBackColor = True
        '
        'txtXecClient
        '
        Me.txtXecClient.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecClient.Location = New System.Drawing.Point(80, 32)
        Me.txtXecClient.MaxLength = 9
        Me.txtXecClient.Name = "txtXecClient"
        Me.txtXecClient.Size = New System.Drawing.Size(70, 20)
        Me.txtXecClient.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(21, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "7"
        Me.Label2.Text = "Número"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(90, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "81"
        Me.Label3.Text = "Banc"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(216, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Tag = "Data valor{ES}Fecha valor"
        Me.Label4.Text = "Data valor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(332, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Tag = "11"
        Me.Label5.Text = "Import"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtXecNúmero
        '
        Me.txtXecNúmero.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecNúmero.Location = New System.Drawing.Point(21, 84)
        Me.txtXecNúmero.MaxLength = 8
        Me.txtXecNúmero.Name = "txtXecNúmero"
        Me.txtXecNúmero.Size = New System.Drawing.Size(63, 20)
        Me.txtXecNúmero.TabIndex = 7
        '
        'txtXecBanc
        '
        Me.txtXecBanc.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecBanc.Location = New System.Drawing.Point(90, 84)
        Me.txtXecBanc.MaxLength = 10
        Me.txtXecBanc.Name = "txtXecBanc"
        Me.txtXecBanc.Size = New System.Drawing.Size(84, 20)
        Me.txtXecBanc.TabIndex = 9
        '
        'dtpXecDataValor
        '
        Me.dtpXecDataValor.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpXecDataValor.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpXecDataValor.Location = New System.Drawing.Point(208, 84)
        Me.dtpXecDataValor.Name = "dtpXecDataValor"
        Me.dtpXecDataValor.Size = New System.Drawing.Size(95, 20)
        Me.dtpXecDataValor.TabIndex = 11
        '
        'txtXecImport
        '
        Me.txtXecImport.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecImport.Location = New System.Drawing.Point(321, 84)
        Me.txtXecImport.MaxLength = 12
        Me.txtXecImport.Name = "txtXecImport"
        Me.txtXecImport.Size = New System.Drawing.Size(83, 20)
        Me.txtXecImport.TabIndex = 13
        Me.txtXecImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(21, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Tag = "83"
        Me.Label6.Text = "Situació"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtXecSituació
        '
        Me.txtXecSituació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecSituació.Location = New System.Drawing.Point(34, 149)
        Me.txtXecSituació.MaxLength = 1
        Me.txtXecSituació.Name = "txtXecSituació"
        Me.txtXecSituació.Size = New System.Drawing.Size(22, 20)
        Me.txtXecSituació.TabIndex = 15
        '
        'dtpXecDataSituació
        '
        Me.dtpXecDataSituació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpXecDataSituació.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpXecDataSituació.Location = New System.Drawing.Point(79, 149)
        Me.dtpXecDataSituació.Name = "dtpXecDataSituació"
        Me.dtpXecDataSituació.Size = New System.Drawing.Size(95, 20)
        Me.dtpXecDataSituació.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(87, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Tag = "Data situació{ES}Fecha situación"
        Me.Label7.Text = "Data situació"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtXecCaixa
        '
        Me.txtXecCaixa.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecCaixa.Location = New System.Drawing.Point(190, 149)
        Me.txtXecCaixa.MaxLength = 9
        Me.txtXecCaixa.Name = "txtXecCaixa"
        Me.txtXecCaixa.Size = New System.Drawing.Size(70, 20)
        Me.txtXecCaixa.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(190, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Tag = "Compte caixa{ES}Cuenta caja"
        Me.Label8.Text = "Compte caixa"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCobrCapId
        '
        Me.txtCobrCapId.Location = New System.Drawing.Point(286, 149)
        Me.txtCobrCapId.Name = "txtCobrCapId"
        Me.txtCobrCapId.ReadOnly = True
        Me.txtCobrCapId.Size = New System.Drawing.Size(55, 20)
        Me.txtCobrCapId.TabIndex = 21
        Me.txtCobrCapId.TabStop = False
        '
        'txtIngrDetIngrés
        '
        Me.txtIngrDetIngrés.Location = New System.Drawing.Point(374, 149)
        Me.txtIngrDetIngrés.Name = "txtIngrDetIngrés"
        Me.txtIngrDetIngrés.ReadOnly = True
        Me.txtIngrDetIngrés.Size = New System.Drawing.Size(55, 20)
        Me.txtIngrDetIngrés.TabIndex = 23
        Me.txtIngrDetIngrés.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(283, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Tag = ""
        Me.Label9.Text = "Cobr. núm."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(371, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Tag = "Ingrés núm.{ES}Ingreso núm."
        Me.Label10.Text = "Ingrés núm."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXecObservacions
        '
        Me.txtXecObservacions.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXecObservacions.Location = New System.Drawing.Point(21, 214)
        Me.txtXecObservacions.MaxLength = 25
        Me.txtXecObservacions.Name = "txtXecObservacions"
        Me.txtXecObservacions.Size = New System.Drawing.Size(222, 20)
        Me.txtXecObservacions.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(21, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Tag = "82"
        Me.Label11.Text = "Observacions"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmXec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 262)
        Me.Controls.Add(Me.txtXecObservacions)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtIngrDetIngrés)
        Me.Controls.Add(Me.txtCobrCapId)
        Me.Controls.Add(Me.txtXecCaixa)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dtpXecDataSituació)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtXecSituació)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtXecImport)
        Me.Controls.Add(Me.dtpXecDataValor)
        Me.Controls.Add(Me.txtXecBanc)
        Me.Controls.Add(Me.txtXecNúmero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtXecClient)
        Me.Controls.Add(Me.lblCompteDescripció)
        Me.Controls.Add(Me.btnTriaClient)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtXecId)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.lblTipPalId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "frmXec"
        Me.Tag = "Xec{ES}Cheque"
        Me.Text = "Xec"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents txtXecId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaClient As System.Windows.Forms.Button
    Friend WithEvents txtXecClient As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtXecNúmero As System.Windows.Forms.TextBox
    Friend WithEvents txtXecBanc As System.Windows.Forms.TextBox
    Friend WithEvents dtpXecDataValor As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtXecImport As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtXecSituació As System.Windows.Forms.TextBox
    Friend WithEvents dtpXecDataSituació As Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents txtXecCaixa As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents txtCobrCapId As Windows.Forms.TextBox
    Friend WithEvents txtIngrDetIngrés As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents txtXecObservacions As Windows.Forms.TextBox
    Friend WithEvents Label11 As Windows.Forms.Label
End Class
