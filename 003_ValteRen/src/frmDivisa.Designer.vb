<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDivisa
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
        Me.btnSortir = New System.Windows.Forms.Button
        Me.txtDivDescripció = New System.Windows.Forms.TextBox
        Me.lblDescripcio = New System.Windows.Forms.Label
        Me.txtDivCodi = New System.Windows.Forms.TextBox
        Me.lblTipPalId = New System.Windows.Forms.Label
        Me.txtDivCanvi = New System.Windows.Forms.TextBox
        Me.lblCanvi = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.dtp1 = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(154, 143)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 8
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'txtDivDescripció
        '
        Me.txtDivDescripció.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivDescripció.Location = New System.Drawing.Point(90, 46)
        Me.txtDivDescripció.MaxLength = 20
        Me.txtDivDescripció.Name = "txtDivDescripció"
        Me.txtDivDescripció.Size = New System.Drawing.Size(161, 21)
        Me.txtDivDescripció.TabIndex = 3
        Me.txtDivDescripció.Text = "12345678901234567890"
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(4, 49)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(80, 13)
        Me.lblDescripcio.TabIndex = 2
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDivCodi
        '
        Me.txtDivCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivCodi.Location = New System.Drawing.Point(90, 19)
        Me.txtDivCodi.MaxLength = 3
        Me.txtDivCodi.Name = "txtDivCodi"
        Me.txtDivCodi.ReadOnly = True
        Me.txtDivCodi.Size = New System.Drawing.Size(37, 21)
        Me.txtDivCodi.TabIndex = 1
        Me.txtDivCodi.TabStop = False
        Me.txtDivCodi.Text = "123"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(12, 22)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 0
        Me.lblTipPalId.Tag = "22"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDivCanvi
        '
        Me.txtDivCanvi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDivCanvi.Location = New System.Drawing.Point(90, 73)
        Me.txtDivCanvi.MaxLength = 10
        Me.txtDivCanvi.Name = "txtDivCanvi"
        Me.txtDivCanvi.Size = New System.Drawing.Size(83, 21)
        Me.txtDivCanvi.TabIndex = 5
        Me.txtDivCanvi.Text = "1234567890"
        '
        'lblCanvi
        '
        Me.lblCanvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCanvi.ForeColor = System.Drawing.Color.Navy
        Me.lblCanvi.Location = New System.Drawing.Point(31, 76)
        Me.lblCanvi.Name = "lblCanvi"
        Me.lblCanvi.Size = New System.Drawing.Size(53, 13)
        Me.lblCanvi.TabIndex = 4
        Me.lblCanvi.Tag = "33"
        Me.lblCanvi.Text = "Canvi"
        Me.lblCanvi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(31, 103)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(53, 13)
        Me.lblData.TabIndex = 6
        Me.lblData.Tag = "8"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtp1
        '
        Me.dtp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp1.Location = New System.Drawing.Point(90, 103)
        Me.dtp1.Name = "dtp1"
        Me.dtp1.Size = New System.Drawing.Size(100, 20)
        Me.dtp1.TabIndex = 7
        '
        'frmDivisa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 192)
        Me.Controls.Add(Me.dtp1)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.txtDivCanvi)
        Me.Controls.Add(Me.lblCanvi)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.txtDivDescripció)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.txtDivCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(280, 230)
        Me.Name = "frmDivisa"
        Me.Text = "Divisa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents txtDivDescripció As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents txtDivCodi As System.Windows.Forms.TextBox
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents txtDivCanvi As System.Windows.Forms.TextBox
    Friend WithEvents lblCanvi As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents dtp1 As System.Windows.Forms.DateTimePicker
End Class
