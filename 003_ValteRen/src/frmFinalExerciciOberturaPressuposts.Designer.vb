<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalExerciciOberturaPressuposts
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
        lblValorActual = New Label()
        lblBarraProgrés = New Label()
        dgv1 = New DataGridView()
        btnAcceptar = New Button()
        Label1 = New Label()
        CType(dgv1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lblValorActual
        ' 
        lblValorActual.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblValorActual.AutoSize = True
        lblValorActual.Location = New Point(3, 552)
        lblValorActual.Name = "lblValorActual"
        lblValorActual.Size = New Size(71, 13)
        lblValorActual.TabIndex = 39
        lblValorActual.Text = "lblValorActual"
        lblValorActual.Visible = False
        ' 
        ' lblBarraProgrés
        ' 
        lblBarraProgrés.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblBarraProgrés.AutoSize = True
        lblBarraProgrés.BorderStyle = BorderStyle.Fixed3D
        lblBarraProgrés.Font = New Font("Courier New", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblBarraProgrés.ForeColor = Color.Navy
        lblBarraProgrés.Location = New Point(83, 552)
        lblBarraProgrés.Name = "lblBarraProgrés"
        lblBarraProgrés.Size = New Size(184, 16)
        lblBarraProgrés.TabIndex = 38
        lblBarraProgrés.Text = "                         "
        lblBarraProgrés.Visible = False
        ' 
        ' dgv1
        ' 
        dgv1.AllowUserToAddRows = False
        dgv1.AllowUserToDeleteRows = False
        dgv1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        dgv1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dgv1.Location = New Point(3, 6)
        dgv1.Name = "dgv1"
        dgv1.RowHeadersWidth = 25
        dgv1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv1.Size = New Size(768, 499)
        dgv1.TabIndex = 37
        ' 
        ' btnAcceptar
        ' 
        btnAcceptar.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnAcceptar.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        btnAcceptar.Location = New Point(690, 533)
        btnAcceptar.Name = "btnAcceptar"
        btnAcceptar.Size = New Size(82, 32)
        btnAcceptar.TabIndex = 36
        btnAcceptar.Tag = "2"
        btnAcceptar.Text = "Acceptar"
        btnAcceptar.UseVisualStyleBackColor = False
        ' 
        ' Label1
        ' 
        Label1.Font = New Font("Microsoft Sans Serif", 8.25F, CType((FontStyle.Bold Or FontStyle.Italic), FontStyle), GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.FromArgb(CByte(255), CByte(128), CByte(0))
        Label1.Location = New Point(3, 524)
        Label1.Name = "Label1"
        Label1.Size = New Size(422, 13)
        Label1.TabIndex = 0
        Label1.Tag = "(Seleccioneu els pressuposts que desitjeu importar){ES}(Seleccione los presupuestos que" & " desa importar)"
        Label1.Text = "(Seleccioneu els pressuposts que desitjeu importar)"
        ' 
        ' frmFinalExerciciOberturaPressuposts
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(784, 573)
        Controls.Add(Label1)
        Controls.Add(lblValorActual)
        Controls.Add(lblBarraProgrés)
        Controls.Add(dgv1)
        Controls.Add(btnAcceptar)
        Name = "frmFinalExerciciOberturaPressuposts"
        Text = "frmFinalExerciciOberturaPressuposts"
        CType(dgv1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents lblValorActual As Label
    Friend WithEvents lblBarraProgrés As Label
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents Label1 As Label
End Class
