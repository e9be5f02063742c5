<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReacumulació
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAvís = New System.Windows.Forms.Label()
        Me.lblProgrés = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAvís
        '
        Me.lblAvís.ForeColor = System.Drawing.Color.Navy
        Me.lblAvís.Location = New System.Drawing.Point(12, 12)
        Me.lblAvís.Name = "lblAvís"
        Me.lblAvís.Size = New System.Drawing.Size(400, 48)
        Me.lblAvís.TabIndex = 0
        Me.lblAvís.Tag = "Es tornaran a calcular els saldos del pla de comptes i dels centres de cost a partir dels assentaments.{ES}Se volverán a calcular los saldos del plan de cuentas y de los centros de coste a partir de los asientos."
        Me.lblAvís.Text = "Es tornaran a calcular els saldos del pla de comptes i dels centres de cost a partir dels assentaments."
        '
        'lblProgrés
        '
        Me.lblProgrés.Location = New System.Drawing.Point(12, 70)
        Me.lblProgrés.Name = "lblProgrés"
        Me.lblProgrés.Size = New System.Drawing.Size(400, 20)
        Me.lblProgrés.TabIndex = 1
        Me.lblProgrés.Text = "-"
        '
        'btnAcceptar
        '
        Me.btnAcceptar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(210, 100)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(98, 36)
        Me.btnAcceptar.TabIndex = 2
        Me.btnAcceptar.Tag = "1054"
        Me.btnAcceptar.Text = "Reacumular Assentaments"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnSortir
        '
        Me.btnSortir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSortir.Location = New System.Drawing.Point(314, 100)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 3
        Me.btnSortir.Tag = "Sortir{ES}Salir"
        Me.btnSortir.Text = "Sortir"
        '
        'frmReacumulació
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSortir
        Me.ClientSize = New System.Drawing.Size(424, 148)
        Me.Controls.Add(Me.lblAvís)
        Me.Controls.Add(Me.lblProgrés)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.btnSortir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReacumulació"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1054"
        Me.Text = "Reacumular Assentaments"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAvís As System.Windows.Forms.Label
    Friend WithEvents lblProgrés As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnSortir As System.Windows.Forms.Button

End Class
