<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSignarXML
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
        Me.btnSignarXML = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnSignarXML
        '
        Me.btnSignarXML.BackColor = System.Drawing.Color.Red
        Me.btnSignarXML.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSignarXML.Location = New System.Drawing.Point(372, 203)
        Me.btnSignarXML.Name = "btnSignarXML"
        Me.btnSignarXML.Size = New System.Drawing.Size(75, 23)
        Me.btnSignarXML.TabIndex = 0
        Me.btnSignarXML.Text = "Signar"
        Me.btnSignarXML.UseVisualStyleBackColor = False
        '
        'frmSignarXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnSignarXML)
        Me.Name = "frmSignarXML"
        Me.Text = "frmSignarXML"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSignarXML As Button
End Class
