<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPressupostCentreFitxaM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPressupostCentreFitxaM))
        Me.txtAsdCentreCost = New System.Windows.Forms.TextBox()
        Me.grpCentreCost = New System.Windows.Forms.GroupBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.lblNomCentre = New System.Windows.Forms.Label()
        Me.btnTriaCentreCost = New System.Windows.Forms.Button()
        Me.grpCentreCost.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAsdCentreCost
        '
        Me.txtAsdCentreCost.Location = New System.Drawing.Point(12, 19)
        Me.txtAsdCentreCost.MaxLength = 9
        Me.txtAsdCentreCost.Name = "txtAsdCentreCost"
        Me.txtAsdCentreCost.Size = New System.Drawing.Size(71, 20)
        Me.txtAsdCentreCost.TabIndex = 0
        '
        'grpCentreCost
        '
        Me.grpCentreCost.Controls.Add(Me.btnSortir)
        Me.grpCentreCost.Controls.Add(Me.lblNomCentre)
        Me.grpCentreCost.Controls.Add(Me.btnTriaCentreCost)
        Me.grpCentreCost.Controls.Add(Me.txtAsdCentreCost)
        Me.grpCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grpCentreCost.ForeColor = System.Drawing.Color.Navy
        Me.grpCentreCost.Location = New System.Drawing.Point(10, 9)
        Me.grpCentreCost.Name = "grpCentreCost"
        Me.grpCentreCost.Size = New System.Drawing.Size(428, 120)
        Me.grpCentreCost.TabIndex = 38
        Me.grpCentreCost.TabStop = False
        Me.grpCentreCost.Tag = "12.001"
        Me.grpCentreCost.Text = "Centre de cost :"
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(324, 78)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 38
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'lblNomCentre
        '
        Me.lblNomCentre.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCentre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCentre.Location = New System.Drawing.Point(123, 22)
        Me.lblNomCentre.Name = "lblNomCentre"
        Me.lblNomCentre.Size = New System.Drawing.Size(299, 57)
        Me.lblNomCentre.TabIndex = 2
        Me.lblNomCentre.Tag = ""
        Me.lblNomCentre.Text = "lblNomCentre"
        '
        'btnTriaCentreCost
        '
        Me.btnTriaCentreCost.AutoSize = True
        Me.btnTriaCentreCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreCost.Image = CType(resources.GetObject("btnTriaCentreCost.Image"), System.Drawing.Image)
        Me.btnTriaCentreCost.Location = New System.Drawing.Point(95, 17)
        Me.btnTriaCentreCost.Name = "btnTriaCentreCost"
        Me.btnTriaCentreCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreCost.TabIndex = 1
        Me.btnTriaCentreCost.TabStop = False
        Me.btnTriaCentreCost.UseVisualStyleBackColor = True
        '
        'frmPressupostCentreFitxaM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 139)
        Me.Controls.Add(Me.grpCentreCost)
        Me.MinimumSize = New System.Drawing.Size(466, 177)
        Me.Name = "frmPressupostCentreFitxaM"
        Me.Text = "frmPressupostCentreFitxaM"
        Me.grpCentreCost.ResumeLayout(False)
        Me.grpCentreCost.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAsdCentreCost As System.Windows.Forms.TextBox
    Friend WithEvents grpCentreCost As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCentres As System.Windows.Forms.DataGridView
    Friend WithEvents btnTriaCentreCost As System.Windows.Forms.Button
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents lblNomCentre As System.Windows.Forms.Label
End Class
