<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGWnetUpdComprova
    Inherits System.Windows.Forms.Form

    'Form esbrina a dispose els components: utilitzeu-lo per netejar
    'la llista de components.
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

    'Requerit pel Disenyador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Procediment següent és necessari
    'pel Disenyador de Windows Forms
    'Pot modificar-se utilitzant el Disenyador de Windows Forms.  
    'No ho modifiqui utilitzant l'editor de codis.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkInstalat = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 10)
        Me.LinkLabel1.Location = New System.Drawing.Point(263, 75)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(26, 17)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "aquí"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Tag = ""
        Me.Label2.Text = "Comprova que:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Tag = "- Tinguis connexió a internet{ES}Tengas conexión a internet"
        Me.Label3.Text = "- Tinguis connexió a internet"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = ""
        Me.Label1.Text = "Falta el connector MySql"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(406, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = " Que el Firewall i/o l'antivirus de l'equip no bloquegin la connexió a la base " &
    "de dades{ES}Que el Firewaññ y/o el antivirus del equipo no bloqueen la conexión " &
    "a la base de datos"
        Me.Label5.Text = "- Que el Firewall i/o l'antivirus de l'equip no bloquegin la connexió a la base " &
    "de dades"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Tag = ""
        Me.Label4.Text = "- Tinguis el runtime Crystal Instal·lat, descarrega"
        '
        'ChkInstalat
        '
        Me.ChkInstalat.AutoSize = True
        Me.ChkInstalat.Location = New System.Drawing.Point(227, 116)
        Me.ChkInstalat.Name = "ChkInstalat"
        Me.ChkInstalat.Size = New System.Drawing.Size(178, 17)
        Me.ChkInstalat.TabIndex = 6
        Me.ChkInstalat.Tag = "Ja està instal·lat, no mostrar mes{ES}Ya esá instalado, no mostrar más"
        Me.ChkInstalat.Text = "Ja està instal·lat, no mostrar mes"
        Me.ChkInstalat.UseVisualStyleBackColor = True
        Me.ChkInstalat.Visible = False
        '
        'frmGWnetUpdComprova
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 134)
        Me.Controls.Add(Me.ChkInstalat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Name = "frmGWnetUpdComprova"
        Me.Text = "Verifica"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ChkInstalat As CheckBox
End Class
