<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCTraspassar436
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
        Me.txtEfectes = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.dtpCarData = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.comboDiaris = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtEfectes
        '
        Me.txtEfectes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEfectes.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfectes.Location = New System.Drawing.Point(10, 9)
        Me.txtEfectes.Multiline = True
        Me.txtEfectes.Name = "txtEfectes"
        Me.txtEfectes.Size = New System.Drawing.Size(554, 218)
        Me.txtEfectes.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(406, 252)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 38)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(488, 252)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 38)
        Me.btnAcceptar.TabIndex = 5
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'dtpCarData
        '
        Me.dtpCarData.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpCarData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCarData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCarData.Location = New System.Drawing.Point(192, 250)
        Me.dtpCarData.Name = "dtpCarData"
        Me.dtpCarData.Size = New System.Drawing.Size(101, 20)
        Me.dtpCarData.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(189, 229)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 18)
        Me.Label15.TabIndex = 19
        Me.Label15.Tag = "8"
        Me.Label15.Text = "Data"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(10, 248)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Tag = "Diari destinació{ES}Diario destino"
        Me.Label3.Text = "Diari destinació"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(7, 277)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(13, 13)
        Me.lblProcésEnCurs.TabIndex = 23
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmCCTraspassar436
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 295)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpCarData)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtEfectes)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCTraspassar436"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Traspàs d'efectes a 'Clients de dubtós cobrament' (436...){ES}Traspaso de" & _
            " efectos a 'Clientes de dudoso cobro' (436...)"
        Me.Text = "Traspàs d'efectes a 'Clients de dubtós cobrament' (436...)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEfectes As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents dtpCarData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
