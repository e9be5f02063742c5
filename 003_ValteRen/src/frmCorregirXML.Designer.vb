<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCorregirXML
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
        Me.btnCorregirXML = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCorregirXML
        '
        Me.btnCorregirXML.BackColor = System.Drawing.Color.Gold
        Me.btnCorregirXML.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCorregirXML.Location = New System.Drawing.Point(351, 215)
        Me.btnCorregirXML.Name = "btnCorregirXML"
        Me.btnCorregirXML.Size = New System.Drawing.Size(75, 23)
        Me.btnCorregirXML.TabIndex = 0
        Me.btnCorregirXML.Text = "Corregir"
        Me.btnCorregirXML.UseVisualStyleBackColor = False
        '
        'frmCorregirXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnCorregirXML)
        Me.Name = "frmCorregirXML"
        Me.Text = "frmCorregirXML"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCorregirXML As Windows.Forms.Button
End Class
