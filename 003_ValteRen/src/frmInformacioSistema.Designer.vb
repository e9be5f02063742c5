<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformacioSistema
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
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.lblNomEquip = New System.Windows.Forms.Label()
        Me.txtEquip = New System.Windows.Forms.TextBox()
        Me.txtUsuari = New System.Windows.Forms.TextBox()
        Me.lblNomUsuari = New System.Windows.Forms.Label()
        Me.txtCarpetaActual = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCamíPrograma = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDirTmp = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDbsTmp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCrystal = New System.Windows.Forms.Label()
        Me.chkCrystal = New System.Windows.Forms.CheckBox()
        Me.chkMySql = New System.Windows.Forms.CheckBox()
        Me.lblMySql = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.Location = New System.Drawing.Point(617, 175)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(75, 34)
        Me.btnSortir.TabIndex = 19
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "Sortir"
        Me.btnSortir.UseVisualStyleBackColor = True
        '
        'lblNomEquip
        '
        Me.lblNomEquip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomEquip.ForeColor = System.Drawing.Color.Navy
        Me.lblNomEquip.Location = New System.Drawing.Point(19, 22)
        Me.lblNomEquip.Name = "lblNomEquip"
        Me.lblNomEquip.Size = New System.Drawing.Size(136, 19)
        Me.lblNomEquip.TabIndex = 18
        Me.lblNomEquip.Tag = "7100.001"
        Me.lblNomEquip.Text = "Nom de l'equip"
        Me.lblNomEquip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEquip
        '
        Me.txtEquip.Location = New System.Drawing.Point(161, 22)
        Me.txtEquip.Name = "txtEquip"
        Me.txtEquip.ReadOnly = True
        Me.txtEquip.Size = New System.Drawing.Size(222, 20)
        Me.txtEquip.TabIndex = 22
        '
        'txtUsuari
        '
        Me.txtUsuari.Location = New System.Drawing.Point(161, 48)
        Me.txtUsuari.Name = "txtUsuari"
        Me.txtUsuari.ReadOnly = True
        Me.txtUsuari.Size = New System.Drawing.Size(222, 20)
        Me.txtUsuari.TabIndex = 24
        '
        'lblNomUsuari
        '
        Me.lblNomUsuari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomUsuari.ForeColor = System.Drawing.Color.Navy
        Me.lblNomUsuari.Location = New System.Drawing.Point(19, 48)
        Me.lblNomUsuari.Name = "lblNomUsuari"
        Me.lblNomUsuari.Size = New System.Drawing.Size(136, 19)
        Me.lblNomUsuari.TabIndex = 23
        Me.lblNomUsuari.Tag = "7100.002"
        Me.lblNomUsuari.Text = "Nom d'usuari"
        Me.lblNomUsuari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCarpetaActual
        '
        Me.txtCarpetaActual.Location = New System.Drawing.Point(161, 74)
        Me.txtCarpetaActual.Name = "txtCarpetaActual"
        Me.txtCarpetaActual.ReadOnly = True
        Me.txtCarpetaActual.Size = New System.Drawing.Size(427, 20)
        Me.txtCarpetaActual.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(19, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 19)
        Me.Label2.TabIndex = 25
        Me.Label2.Tag = "7100.006"
        Me.Label2.Text = "Carpeta actual"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCamíPrograma
        '
        Me.txtCamíPrograma.Location = New System.Drawing.Point(161, 100)
        Me.txtCamíPrograma.Name = "txtCamíPrograma"
        Me.txtCamíPrograma.ReadOnly = True
        Me.txtCamíPrograma.Size = New System.Drawing.Size(427, 20)
        Me.txtCamíPrograma.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(19, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 19)
        Me.Label3.TabIndex = 27
        Me.Label3.Tag = "7100.007"
        Me.Label3.Text = "Camí del programa"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirTmp
        '
        Me.txtDirTmp.Location = New System.Drawing.Point(161, 126)
        Me.txtDirTmp.Name = "txtDirTmp"
        Me.txtDirTmp.ReadOnly = True
        Me.txtDirTmp.Size = New System.Drawing.Size(427, 20)
        Me.txtDirTmp.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(19, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 19)
        Me.Label4.TabIndex = 29
        Me.Label4.Tag = "7100.003"
        Me.Label4.Text = "Carpeta temporal"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDbsTmp
        '
        Me.txtDbsTmp.Location = New System.Drawing.Point(161, 152)
        Me.txtDbsTmp.Name = "txtDbsTmp"
        Me.txtDbsTmp.ReadOnly = True
        Me.txtDbsTmp.Size = New System.Drawing.Size(427, 20)
        Me.txtDbsTmp.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(19, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 19)
        Me.Label5.TabIndex = 31
        Me.Label5.Tag = "7100.004"
        Me.Label5.Text = "Arxiu tmp en us"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCrystal
        '
        Me.lblCrystal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrystal.ForeColor = System.Drawing.Color.Navy
        Me.lblCrystal.Location = New System.Drawing.Point(187, 183)
        Me.lblCrystal.Name = "lblCrystal"
        Me.lblCrystal.Size = New System.Drawing.Size(136, 19)
        Me.lblCrystal.TabIndex = 33
        Me.lblCrystal.Tag = ""
        Me.lblCrystal.Text = "Crystal Reports for .NET Framework"
        Me.lblCrystal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCrystal
        '
        Me.chkCrystal.AutoSize = True
        Me.chkCrystal.Enabled = False
        Me.chkCrystal.Location = New System.Drawing.Point(329, 183)
        Me.chkCrystal.Name = "chkCrystal"
        Me.chkCrystal.Size = New System.Drawing.Size(15, 14)
        Me.chkCrystal.TabIndex = 34
        Me.chkCrystal.UseVisualStyleBackColor = True
        '
        'chkMySql
        '
        Me.chkMySql.AutoSize = True
        Me.chkMySql.Enabled = False
        Me.chkMySql.Location = New System.Drawing.Point(526, 183)
        Me.chkMySql.Name = "chkMySql"
        Me.chkMySql.Size = New System.Drawing.Size(15, 14)
        Me.chkMySql.TabIndex = 36
        Me.chkMySql.UseVisualStyleBackColor = True
        '
        'lblMySql
        '
        Me.lblMySql.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySql.ForeColor = System.Drawing.Color.Navy
        Me.lblMySql.Location = New System.Drawing.Point(384, 183)
        Me.lblMySql.Name = "lblMySql"
        Me.lblMySql.Size = New System.Drawing.Size(136, 19)
        Me.lblMySql.TabIndex = 35
        Me.lblMySql.Tag = ""
        Me.lblMySql.Text = "Conector MySQL"
        Me.lblMySql.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmInformacioSistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 221)
        Me.Controls.Add(Me.chkMySql)
        Me.Controls.Add(Me.lblMySql)
        Me.Controls.Add(Me.chkCrystal)
        Me.Controls.Add(Me.lblCrystal)
        Me.Controls.Add(Me.txtDbsTmp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDirTmp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCamíPrograma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCarpetaActual)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUsuari)
        Me.Controls.Add(Me.lblNomUsuari)
        Me.Controls.Add(Me.txtEquip)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.lblNomEquip)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(720, 260)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(720, 260)
        Me.Name = "frmInformacioSistema"
        Me.Tag = "Informació del Sistema{ES}Información del Sistema"
        Me.Text = "Informació del Sistema"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents lblNomEquip As System.Windows.Forms.Label
    Friend WithEvents txtEquip As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuari As System.Windows.Forms.TextBox
    Friend WithEvents lblNomUsuari As System.Windows.Forms.Label
    Friend WithEvents txtCarpetaActual As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCamíPrograma As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDirTmp As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDbsTmp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCrystal As System.Windows.Forms.Label
    Friend WithEvents chkCrystal As System.Windows.Forms.CheckBox
    Friend WithEvents chkMySql As System.Windows.Forms.CheckBox
    Friend WithEvents lblMySql As System.Windows.Forms.Label
End Class
