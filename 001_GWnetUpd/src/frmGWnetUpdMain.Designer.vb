<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGWnetUpdMain
    Inherits System.Windows.Forms.Form

    'Form invalida el dispose per a netejar la llista de components.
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

    'Requerit pel Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGWnetUpdMain))
        Me.GrBxIdentificació = New System.Windows.Forms.GroupBox()
        Me.lblLlicenciaNet = New System.Windows.Forms.Label()
        Me.txtLlicenciaNet = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLlicUsuari = New System.Windows.Forms.Label()
        Me.lblLlicVal = New System.Windows.Forms.Label()
        Me.lblEmpActiu_Actualitzable = New System.Windows.Forms.Label()
        Me.txtLlicència = New System.Windows.Forms.TextBox()
        Me.lblLlicencia = New System.Windows.Forms.Label()
        Me.lblEmpNom = New System.Windows.Forms.Label()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.txtLicUsuari = New System.Windows.Forms.TextBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.lblUsuari = New System.Windows.Forms.Label()
        Me.txtLicEmpCodi = New System.Windows.Forms.TextBox()
        Me.lblQuePassa = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnActualitzar = New System.Windows.Forms.Button()
        Me.chkSeleccio = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNomPC = New System.Windows.Forms.Label()
        Me.GrBxIdentificació.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrBxIdentificació
        '
        Me.GrBxIdentificació.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrBxIdentificació.Controls.Add(Me.lblNomPC)
        Me.GrBxIdentificació.Controls.Add(Me.Label1)
        Me.GrBxIdentificació.Controls.Add(Me.lblLlicenciaNet)
        Me.GrBxIdentificació.Controls.Add(Me.txtLlicenciaNet)
        Me.GrBxIdentificació.Controls.Add(Me.PictureBox1)
        Me.GrBxIdentificació.Controls.Add(Me.lblLlicUsuari)
        Me.GrBxIdentificació.Controls.Add(Me.lblLlicVal)
        Me.GrBxIdentificació.Controls.Add(Me.lblEmpActiu_Actualitzable)
        Me.GrBxIdentificació.Controls.Add(Me.txtLlicència)
        Me.GrBxIdentificació.Controls.Add(Me.lblLlicencia)
        Me.GrBxIdentificació.Controls.Add(Me.lblEmpNom)
        Me.GrBxIdentificació.Controls.Add(Me.btnConectar)
        Me.GrBxIdentificació.Controls.Add(Me.txtLicUsuari)
        Me.GrBxIdentificació.Controls.Add(Me.lblEmpresa)
        Me.GrBxIdentificació.Controls.Add(Me.lblUsuari)
        Me.GrBxIdentificació.Controls.Add(Me.txtLicEmpCodi)
        Me.GrBxIdentificació.Location = New System.Drawing.Point(7, 7)
        Me.GrBxIdentificació.Name = "GrBxIdentificació"
        Me.GrBxIdentificació.Size = New System.Drawing.Size(565, 183)
        Me.GrBxIdentificació.TabIndex = 0
        Me.GrBxIdentificació.TabStop = False
        Me.GrBxIdentificació.Text = "Dades d'identificació de GemWin :"
        '
        'lblLlicenciaNet
        '
        Me.lblLlicenciaNet.Location = New System.Drawing.Point(-13, 136)
        Me.lblLlicenciaNet.Name = "lblLlicenciaNet"
        Me.lblLlicenciaNet.Size = New System.Drawing.Size(74, 15)
        Me.lblLlicenciaNet.TabIndex = 13
        Me.lblLlicenciaNet.Text = "Llic: .NET:"
        Me.lblLlicenciaNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLlicenciaNet
        '
        Me.txtLlicenciaNet.Location = New System.Drawing.Point(64, 134)
        Me.txtLlicenciaNet.MaxLength = 20
        Me.txtLlicenciaNet.Name = "txtLlicenciaNet"
        Me.txtLlicenciaNet.ReadOnly = True
        Me.txtLlicenciaNet.Size = New System.Drawing.Size(150, 20)
        Me.txtLlicenciaNet.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(288, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(270, 78)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'lblLlicUsuari
        '
        Me.lblLlicUsuari.AutoSize = True
        Me.lblLlicUsuari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLlicUsuari.ForeColor = System.Drawing.Color.Navy
        Me.lblLlicUsuari.Location = New System.Drawing.Point(5, 92)
        Me.lblLlicUsuari.Name = "lblLlicUsuari"
        Me.lblLlicUsuari.Size = New System.Drawing.Size(10, 13)
        Me.lblLlicUsuari.TabIndex = 10
        Me.lblLlicUsuari.Text = "-"
        Me.lblLlicUsuari.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLlicVal
        '
        Me.lblLlicVal.AutoSize = True
        Me.lblLlicVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLlicVal.ForeColor = System.Drawing.Color.Navy
        Me.lblLlicVal.Location = New System.Drawing.Point(5, 161)
        Me.lblLlicVal.Name = "lblLlicVal"
        Me.lblLlicVal.Size = New System.Drawing.Size(10, 13)
        Me.lblLlicVal.TabIndex = 9
        Me.lblLlicVal.Text = "-"
        Me.lblLlicVal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmpActiu_Actualitzable
        '
        Me.lblEmpActiu_Actualitzable.AutoSize = True
        Me.lblEmpActiu_Actualitzable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpActiu_Actualitzable.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpActiu_Actualitzable.Location = New System.Drawing.Point(5, 48)
        Me.lblEmpActiu_Actualitzable.Name = "lblEmpActiu_Actualitzable"
        Me.lblEmpActiu_Actualitzable.Size = New System.Drawing.Size(10, 13)
        Me.lblEmpActiu_Actualitzable.TabIndex = 8
        Me.lblEmpActiu_Actualitzable.Text = "-"
        Me.lblEmpActiu_Actualitzable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLlicència
        '
        Me.txtLlicència.Location = New System.Drawing.Point(311, 131)
        Me.txtLlicència.MaxLength = 20
        Me.txtLlicència.Name = "txtLlicència"
        Me.txtLlicència.ReadOnly = True
        Me.txtLlicència.Size = New System.Drawing.Size(150, 20)
        Me.txtLlicència.TabIndex = 7
        '
        'lblLlicencia
        '
        Me.lblLlicencia.Location = New System.Drawing.Point(244, 133)
        Me.lblLlicencia.Name = "lblLlicencia"
        Me.lblLlicencia.Size = New System.Drawing.Size(61, 15)
        Me.lblLlicencia.TabIndex = 6
        Me.lblLlicencia.Text = "Llic: .OLD:"
        Me.lblLlicencia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEmpNom
        '
        Me.lblEmpNom.AutoSize = True
        Me.lblEmpNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpNom.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpNom.Location = New System.Drawing.Point(220, 26)
        Me.lblEmpNom.Name = "lblEmpNom"
        Me.lblEmpNom.Size = New System.Drawing.Size(10, 13)
        Me.lblEmpNom.TabIndex = 5
        Me.lblEmpNom.Text = "-"
        Me.lblEmpNom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEmpNom.Visible = False
        '
        'btnConectar
        '
        Me.btnConectar.BackColor = System.Drawing.Color.LightGreen
        Me.btnConectar.Location = New System.Drawing.Point(481, 130)
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Size = New System.Drawing.Size(77, 27)
        Me.btnConectar.TabIndex = 4
        Me.btnConectar.Text = "Connectar"
        Me.btnConectar.UseVisualStyleBackColor = False
        '
        'txtLicUsuari
        '
        Me.txtLicUsuari.Location = New System.Drawing.Point(64, 69)
        Me.txtLicUsuari.MaxLength = 20
        Me.txtLicUsuari.Name = "txtLicUsuari"
        Me.txtLicUsuari.ReadOnly = True
        Me.txtLicUsuari.Size = New System.Drawing.Size(150, 20)
        Me.txtLicUsuari.TabIndex = 3
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Location = New System.Drawing.Point(5, 25)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(53, 15)
        Me.lblEmpresa.TabIndex = 0
        Me.lblEmpresa.Text = "Empresa :"
        Me.lblEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsuari
        '
        Me.lblUsuari.Location = New System.Drawing.Point(8, 72)
        Me.lblUsuari.Name = "lblUsuari"
        Me.lblUsuari.Size = New System.Drawing.Size(50, 13)
        Me.lblUsuari.TabIndex = 2
        Me.lblUsuari.Text = "Usuari :"
        Me.lblUsuari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLicEmpCodi
        '
        Me.txtLicEmpCodi.Location = New System.Drawing.Point(64, 23)
        Me.txtLicEmpCodi.MaxLength = 20
        Me.txtLicEmpCodi.Name = "txtLicEmpCodi"
        Me.txtLicEmpCodi.ReadOnly = True
        Me.txtLicEmpCodi.Size = New System.Drawing.Size(150, 20)
        Me.txtLicEmpCodi.TabIndex = 1
        '
        'lblQuePassa
        '
        Me.lblQuePassa.AutoSize = True
        Me.lblQuePassa.Location = New System.Drawing.Point(12, 198)
        Me.lblQuePassa.Name = "lblQuePassa"
        Me.lblQuePassa.Size = New System.Drawing.Size(10, 13)
        Me.lblQuePassa.TabIndex = 5
        Me.lblQuePassa.Text = "-"
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(7, 233)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 20
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(461, 156)
        Me.dgv1.TabIndex = 6
        '
        'btnActualitzar
        '
        Me.btnActualitzar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActualitzar.BackColor = System.Drawing.Color.GreenYellow
        Me.btnActualitzar.Location = New System.Drawing.Point(488, 362)
        Me.btnActualitzar.Name = "btnActualitzar"
        Me.btnActualitzar.Size = New System.Drawing.Size(77, 27)
        Me.btnActualitzar.TabIndex = 7
        Me.btnActualitzar.Text = "Actualitzar"
        Me.btnActualitzar.UseVisualStyleBackColor = False
        Me.btnActualitzar.Visible = False
        '
        'chkSeleccio
        '
        Me.chkSeleccio.AutoSize = True
        Me.chkSeleccio.Checked = True
        Me.chkSeleccio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeleccio.Location = New System.Drawing.Point(488, 233)
        Me.chkSeleccio.Name = "chkSeleccio"
        Me.chkSeleccio.Size = New System.Drawing.Size(47, 17)
        Me.chkSeleccio.TabIndex = 8
        Me.chkSeleccio.Text = "Tots"
        Me.chkSeleccio.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "PC:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNomPC
        '
        Me.lblNomPC.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNomPC.Location = New System.Drawing.Point(64, 111)
        Me.lblNomPC.Name = "lblNomPC"
        Me.lblNomPC.Size = New System.Drawing.Size(150, 13)
        Me.lblNomPC.TabIndex = 15
        Me.lblNomPC.Text = "-"
        Me.lblNomPC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmGWnetUpdMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 401)
        Me.Controls.Add(Me.chkSeleccio)
        Me.Controls.Add(Me.btnActualitzar)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.lblQuePassa)
        Me.Controls.Add(Me.GrBxIdentificació)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 440)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 260)
        Me.Name = "frmGWnetUpdMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GemWin.net Updater"
        Me.GrBxIdentificació.ResumeLayout(False)
        Me.GrBxIdentificació.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrBxIdentificació As System.Windows.Forms.GroupBox
    Friend WithEvents txtLicUsuari As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents lblUsuari As System.Windows.Forms.Label
    Friend WithEvents txtLicEmpCodi As System.Windows.Forms.TextBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents lblEmpNom As System.Windows.Forms.Label
    Friend WithEvents lblQuePassa As System.Windows.Forms.Label
    Friend WithEvents txtLlicència As System.Windows.Forms.TextBox
    Friend WithEvents lblLlicencia As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnActualitzar As System.Windows.Forms.Button
    Friend WithEvents lblEmpActiu_Actualitzable As System.Windows.Forms.Label
    Friend WithEvents lblLlicVal As System.Windows.Forms.Label
    Friend WithEvents lblLlicUsuari As System.Windows.Forms.Label
    Friend WithEvents chkSeleccio As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLlicenciaNet As System.Windows.Forms.Label
    Friend WithEvents txtLlicenciaNet As System.Windows.Forms.TextBox
    Friend WithEvents lblNomPC As Label
    Friend WithEvents Label1 As Label
End Class
