<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFtpPujarComptabilitat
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
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.txtFtpUser = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFtpPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFtpServidor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.optZip = New System.Windows.Forms.RadioButton()
        Me.optMdb = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.chkDesarCredencials = New System.Windows.Forms.CheckBox()
        Me.btnEliminarCredencials = New System.Windows.Forms.Button()
        Me.grpFormat.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnContinuar
        '
        Me.btnContinuar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinuar.Location = New System.Drawing.Point(361, 153)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(77, 31)
        Me.btnContinuar.TabIndex = 15
        Me.btnContinuar.Text = "Continuar"
        Me.btnContinuar.UseVisualStyleBackColor = True
        '
        'txtFtpUser
        '
        Me.txtFtpUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpUser.Location = New System.Drawing.Point(88, 35)
        Me.txtFtpUser.Name = "txtFtpUser"
        Me.txtFtpUser.Size = New System.Drawing.Size(177, 20)
        Me.txtFtpUser.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(7, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Tag = "Usuari :{ES}Usuario :"
        Me.Label3.Text = "Usuari :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFtpPassword
        '
        Me.txtFtpPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpPassword.Location = New System.Drawing.Point(88, 59)
        Me.txtFtpPassword.Name = "txtFtpPassword"
        Me.txtFtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFtpPassword.Size = New System.Drawing.Size(177, 20)
        Me.txtFtpPassword.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(7, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Tag = "Contrasenya :{ES}Contraseña :"
        Me.Label2.Text = "Contrasenya :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFtpServidor
        '
        Me.txtFtpServidor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFtpServidor.Location = New System.Drawing.Point(88, 12)
        Me.txtFtpServidor.Name = "txtFtpServidor"
        Me.txtFtpServidor.Size = New System.Drawing.Size(352, 20)
        Me.txtFtpServidor.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Servidor FTP :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'grpFormat
        '
        Me.grpFormat.Controls.Add(Me.optZip)
        Me.grpFormat.Controls.Add(Me.optMdb)
        Me.grpFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFormat.ForeColor = System.Drawing.Color.Navy
        Me.grpFormat.Location = New System.Drawing.Point(88, 123)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.Size = New System.Drawing.Size(170, 67)
        Me.grpFormat.TabIndex = 18
        Me.grpFormat.TabStop = False
        Me.grpFormat.Tag = "Format{ES}Formato"
        Me.grpFormat.Text = "Format"
        '
        'optZip
        '
        Me.optZip.AutoSize = True
        Me.optZip.Location = New System.Drawing.Point(16, 37)
        Me.optZip.Name = "optZip"
        Me.optZip.Size = New System.Drawing.Size(132, 17)
        Me.optZip.TabIndex = 1
        Me.optZip.TabStop = True
        Me.optZip.Tag = ".zip ( format comprimit ){ES}.zip ( formato comprimido )"
        Me.optZip.Text = ".zip ( format comprimit )"
        Me.optZip.UseVisualStyleBackColor = True
        '
        'optMdb
        '
        Me.optMdb.AutoSize = True
        Me.optMdb.Location = New System.Drawing.Point(16, 17)
        Me.optMdb.Name = "optMdb"
        Me.optMdb.Size = New System.Drawing.Size(128, 17)
        Me.optMdb.TabIndex = 0
        Me.optMdb.TabStop = True
        Me.optMdb.Tag = ".mdb ( format original ){ES}.mdb ( formato original )"
        Me.optMdb.Text = ".mdb ( format original )"
        Me.optMdb.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 194)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(450, 22)
        Me.StatusStrip1.TabIndex = 32
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'chkDesarCredencials
        '
        Me.chkDesarCredencials.AutoSize = True
        Me.chkDesarCredencials.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesarCredencials.ForeColor = System.Drawing.Color.Navy
        Me.chkDesarCredencials.Location = New System.Drawing.Point(88, 85)
        Me.chkDesarCredencials.Name = "chkDesarCredencials"
        Me.chkDesarCredencials.Size = New System.Drawing.Size(127, 17)
        Me.chkDesarCredencials.TabIndex = 33
        Me.chkDesarCredencials.Tag = "Desar les credencials{ES}Guardar las credenciales"
        Me.chkDesarCredencials.Text = "Desar les credencials"
        Me.chkDesarCredencials.UseVisualStyleBackColor = True
        '
        'btnEliminarCredencials
        '
        Me.btnEliminarCredencials.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarCredencials.Location = New System.Drawing.Point(271, 58)
        Me.btnEliminarCredencials.Name = "btnEliminarCredencials"
        Me.btnEliminarCredencials.Size = New System.Drawing.Size(174, 25)
        Me.btnEliminarCredencials.TabIndex = 34
        Me.btnEliminarCredencials.Tag = "Eliminar credencials existents{ES}Eliminar credenciales existentes"
        Me.btnEliminarCredencials.Text = "Eliminar credencials existents"
        Me.btnEliminarCredencials.UseVisualStyleBackColor = False
        '
        'frmFtpPujarComptabilitat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 216)
        Me.Controls.Add(Me.btnEliminarCredencials)
        Me.Controls.Add(Me.chkDesarCredencials)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpFormat)
        Me.Controls.Add(Me.btnContinuar)
        Me.Controls.Add(Me.txtFtpUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFtpPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFtpServidor)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFtpPujarComptabilitat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Pujar la comptabilitat a una carpeta FTP{ES}Subir la contabilidad a una c" & _
            "arpeta FTP"
        Me.Text = "Pujar la comptabilitat a una carpeta FTP"
        Me.grpFormat.ResumeLayout(False)
        Me.grpFormat.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
    Friend WithEvents txtFtpUser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFtpServidor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents optZip As System.Windows.Forms.RadioButton
    Friend WithEvents optMdb As System.Windows.Forms.RadioButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkDesarCredencials As System.Windows.Forms.CheckBox
    Friend WithEvents btnEliminarCredencials As System.Windows.Forms.Button
End Class
