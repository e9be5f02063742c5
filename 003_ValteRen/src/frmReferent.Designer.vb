<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReferent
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
        Me.lblProducte = New System.Windows.Forms.Label()
        Me.lblVersió = New System.Windows.Forms.Label()
        Me.lblCompanyia = New System.Windows.Forms.Label()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProducte
        '
        Me.lblProducte.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProducte.ForeColor = System.Drawing.Color.Navy
        Me.lblProducte.Location = New System.Drawing.Point(12, 15)
        Me.lblProducte.Name = "lblProducte"
        Me.lblProducte.Size = New System.Drawing.Size(320, 26)
        Me.lblProducte.TabIndex = 0
        Me.lblProducte.Text = "ValteRen"
        Me.lblProducte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersió
        '
        Me.lblVersió.Location = New System.Drawing.Point(12, 50)
        Me.lblVersió.Name = "lblVersió"
        Me.lblVersió.Size = New System.Drawing.Size(320, 18)
        Me.lblVersió.TabIndex = 1
        Me.lblVersió.Text = "ver."
        Me.lblVersió.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompanyia
        '
        Me.lblCompanyia.Location = New System.Drawing.Point(12, 72)
        Me.lblCompanyia.Name = "lblCompanyia"
        Me.lblCompanyia.Size = New System.Drawing.Size(320, 18)
        Me.lblCompanyia.TabIndex = 2
        Me.lblCompanyia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSortir
        '
        Me.btnSortir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSortir.Location = New System.Drawing.Point(123, 104)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 30)
        Me.btnSortir.TabIndex = 3
        Me.btnSortir.Tag = "Sortir{ES}Salir"
        Me.btnSortir.Text = "Sortir"
        '
        'frmReferent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSortir
        Me.ClientSize = New System.Drawing.Size(344, 146)
        Me.Controls.Add(Me.lblProducte)
        Me.Controls.Add(Me.lblVersió)
        Me.Controls.Add(Me.lblCompanyia)
        Me.Controls.Add(Me.btnSortir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReferent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Referent al ValteRen{ES}Acerca de ValteRen"
        Me.Text = "Referent al ValteRen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProducte As System.Windows.Forms.Label
    Friend WithEvents lblVersió As System.Windows.Forms.Label
    Friend WithEvents lblCompanyia As System.Windows.Forms.Label
    Friend WithEvents btnSortir As System.Windows.Forms.Button

End Class
