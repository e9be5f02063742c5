<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValteRenRegistre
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
        Me.btnEnviar = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblUsuariWindows = New System.Windows.Forms.Label()
        Me.lblNomPC = New System.Windows.Forms.Label()
        Me.txtEmpresa = New System.Windows.Forms.TextBox()
        Me.txtObservacions = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnEliminarRegistre = New System.Windows.Forms.Button()
        Me.lblClauProducte = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnEnviar
        '
        Me.btnEnviar.Location = New System.Drawing.Point(52, 207)
        Me.btnEnviar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(82, 46)
        Me.btnEnviar.TabIndex = 3
        Me.btnEnviar.Text = "Enviar"
        Me.btnEnviar.UseVisualStyleBackColor = True
        '
        'btnSortir
        '
        Me.btnSortir.Location = New System.Drawing.Point(304, 207)
        Me.btnSortir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(82, 46)
        Me.btnSortir.TabIndex = 4
        Me.btnSortir.Tag = "Sortir{ES}Salir"
        Me.btnSortir.Text = "Sortir"
        Me.btnSortir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Empresa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 140)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "Usuari Windows{ES}Usuario Windows"
        Me.Label3.Text = "Usuari Windows"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 163)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Tag = "Nom PC{ES}Nombre PC"
        Me.Label4.Text = "Nom PC"
        '
        'lblUsuariWindows
        '
        Me.lblUsuariWindows.AutoSize = True
        Me.lblUsuariWindows.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblUsuariWindows.Location = New System.Drawing.Point(176, 140)
        Me.lblUsuariWindows.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUsuariWindows.Name = "lblUsuariWindows"
        Me.lblUsuariWindows.Size = New System.Drawing.Size(39, 13)
        Me.lblUsuariWindows.TabIndex = 6
        Me.lblUsuariWindows.Text = "Label5"
        '
        'lblNomPC
        '
        Me.lblNomPC.AutoSize = True
        Me.lblNomPC.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblNomPC.Location = New System.Drawing.Point(176, 163)
        Me.lblNomPC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNomPC.Name = "lblNomPC"
        Me.lblNomPC.Size = New System.Drawing.Size(39, 13)
        Me.lblNomPC.TabIndex = 7
        Me.lblNomPC.Text = "Label6"
        '
        'txtEmpresa
        '
        Me.txtEmpresa.Location = New System.Drawing.Point(178, 24)
        Me.txtEmpresa.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEmpresa.MaxLength = 20
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(210, 20)
        Me.txtEmpresa.TabIndex = 0
        '
        'txtObservacions
        '
        Me.txtObservacions.Location = New System.Drawing.Point(179, 58)
        Me.txtObservacions.Margin = New System.Windows.Forms.Padding(2)
        Me.txtObservacions.MaxLength = 249
        Me.txtObservacions.Name = "txtObservacions"
        Me.txtObservacions.Size = New System.Drawing.Size(210, 20)
        Me.txtObservacions.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 58)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Tag = "Observacions{ES}Observaciones"
        Me.Label5.Text = "Observacions"
        '
        'btnEliminarRegistre
        '
        Me.btnEliminarRegistre.BackColor = System.Drawing.Color.Red
        Me.btnEliminarRegistre.Location = New System.Drawing.Point(178, 207)
        Me.btnEliminarRegistre.Margin = New System.Windows.Forms.Padding(2)
        Me.btnEliminarRegistre.Name = "btnEliminarRegistre"
        Me.btnEliminarRegistre.Size = New System.Drawing.Size(82, 46)
        Me.btnEliminarRegistre.TabIndex = 11
        Me.btnEliminarRegistre.Tag = "Eliminar Registre{ES}Eliminar Registro"
        Me.btnEliminarRegistre.Text = "Eliminar Registre"
        Me.btnEliminarRegistre.UseVisualStyleBackColor = False
        Me.btnEliminarRegistre.Visible = False
        '
        'lblClauProducte
        '
        Me.lblClauProducte.AutoSize = True
        Me.lblClauProducte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauProducte.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblClauProducte.Location = New System.Drawing.Point(176, 105)
        Me.lblClauProducte.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblClauProducte.Name = "lblClauProducte"
        Me.lblClauProducte.Size = New System.Drawing.Size(11, 13)
        Me.lblClauProducte.TabIndex = 13
        Me.lblClauProducte.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(55, 105)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Tag = "Clau producte{ES}Clave producto"
        Me.Label6.Text = "Clau producte"
        '
        'frmValteRenRegistre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 279)
        Me.Controls.Add(Me.lblClauProducte)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnEliminarRegistre)
        Me.Controls.Add(Me.txtObservacions)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtEmpresa)
        Me.Controls.Add(Me.lblNomPC)
        Me.Controls.Add(Me.lblUsuariWindows)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.btnEnviar)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximumSize = New System.Drawing.Size(448, 318)
        Me.MinimumSize = New System.Drawing.Size(448, 318)
        Me.Name = "frmValteRenRegistre"
        Me.Tag = "Registre{ES}Registro"
        Me.Text = "Registre"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnEnviar As Button
    Friend WithEvents btnSortir As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblUsuariWindows As Label
    Friend WithEvents lblNomPC As Label
    Friend WithEvents txtEmpresa As TextBox
    Friend WithEvents txtObservacions As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnEliminarRegistre As Button
    Friend WithEvents lblClauProducte As Label
    Friend WithEvents Label6 As Label
End Class
