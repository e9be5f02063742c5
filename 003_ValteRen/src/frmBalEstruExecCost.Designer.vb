<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruExecCost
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblColorNeg = New System.Windows.Forms.Label()
        Me.chkColorSigne = New System.Windows.Forms.CheckBox()
        Me.lblColorSigne = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkInactius = New System.Windows.Forms.CheckBox()
        Me.lblPeriode = New System.Windows.Forms.Label()
        Me.ListPeriodes = New System.Windows.Forms.ListBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvCentres = New System.Windows.Forms.DataGridView()
        Me.btnTots = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCentres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Tag = "3400"
        Me.Label1.Text = "Balanços estructurats"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(331, 306)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker1.TabIndex = 128
        Me.DateTimePicker1.Visible = False
        '
        'btnLlistar
        '
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(334, 332)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 127
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(316, 290)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 126
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(386, 266)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 16)
        Me.Label9.TabIndex = 125
        Me.Label9.Text = "1,23"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(354, 266)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 16)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "0,00"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorNeg
        '
        Me.lblColorNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorNeg.ForeColor = System.Drawing.Color.Red
        Me.lblColorNeg.Location = New System.Drawing.Point(317, 266)
        Me.lblColorNeg.Name = "lblColorNeg"
        Me.lblColorNeg.Size = New System.Drawing.Size(37, 16)
        Me.lblColorNeg.TabIndex = 123
        Me.lblColorNeg.Text = "-1,23"
        Me.lblColorNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkColorSigne
        '
        Me.chkColorSigne.AutoSize = True
        Me.chkColorSigne.Location = New System.Drawing.Point(422, 241)
        Me.chkColorSigne.Name = "chkColorSigne"
        Me.chkColorSigne.Size = New System.Drawing.Size(15, 14)
        Me.chkColorSigne.TabIndex = 122
        Me.chkColorSigne.Tag = ""
        Me.chkColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkColorSigne.UseVisualStyleBackColor = True
        '
        'lblColorSigne
        '
        Me.lblColorSigne.Location = New System.Drawing.Point(299, 240)
        Me.lblColorSigne.Name = "lblColorSigne"
        Me.lblColorSigne.Size = New System.Drawing.Size(123, 14)
        Me.lblColorSigne.TabIndex = 121
        Me.lblColorSigne.Tag = "3400.411"
        Me.lblColorSigne.Text = "Acolorir segons signe"
        Me.lblColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(299, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 14)
        Me.Label7.TabIndex = 120
        Me.Label7.Tag = "3400.401"
        Me.Label7.Text = "Llistar comptes inactius"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkInactius
        '
        Me.chkInactius.AutoSize = True
        Me.chkInactius.Location = New System.Drawing.Point(422, 223)
        Me.chkInactius.Name = "chkInactius"
        Me.chkInactius.Size = New System.Drawing.Size(15, 14)
        Me.chkInactius.TabIndex = 119
        Me.chkInactius.Tag = ""
        Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInactius.UseVisualStyleBackColor = True
        '
        'lblPeriode
        '
        Me.lblPeriode.AutoSize = True
        Me.lblPeriode.Location = New System.Drawing.Point(289, 6)
        Me.lblPeriode.Name = "lblPeriode"
        Me.lblPeriode.Size = New System.Drawing.Size(45, 13)
        Me.lblPeriode.TabIndex = 118
        Me.lblPeriode.Tag = "36.001"
        Me.lblPeriode.Text = "Període"
        '
        'ListPeriodes
        '
        Me.ListPeriodes.FormattingEnabled = True
        Me.ListPeriodes.Location = New System.Drawing.Point(292, 22)
        Me.ListPeriodes.Name = "ListPeriodes"
        Me.ListPeriodes.Size = New System.Drawing.Size(160, 186)
        Me.ListPeriodes.TabIndex = 117
        '
        'dgv
        '
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(2, 22)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(275, 341)
        Me.dgv.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(467, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Tag = "3400.403"
        Me.Label2.Text = "Seleccio dels centres de cost"
        '
        'dgvCentres
        '
        Me.dgvCentres.Location = New System.Drawing.Point(467, 22)
        Me.dgvCentres.Name = "dgvCentres"
        Me.dgvCentres.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCentres.Size = New System.Drawing.Size(275, 341)
        Me.dgvCentres.TabIndex = 130
        '
        'btnTots
        '
        Me.btnTots.BackColor = System.Drawing.Color.LightSalmon
        Me.btnTots.Location = New System.Drawing.Point(667, 1)
        Me.btnTots.Name = "btnTots"
        Me.btnTots.Size = New System.Drawing.Size(75, 20)
        Me.btnTots.TabIndex = 132
        Me.btnTots.Tag = "Tots{ES}Todos"
        Me.btnTots.Text = "Tots"
        Me.btnTots.UseVisualStyleBackColor = False
        '
        'frmBalEstruExecCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 372)
        Me.Controls.Add(Me.btnTots)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgvCentres)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblColorNeg)
        Me.Controls.Add(Me.chkColorSigne)
        Me.Controls.Add(Me.lblColorSigne)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkInactius)
        Me.Controls.Add(Me.lblPeriode)
        Me.Controls.Add(Me.ListPeriodes)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimumSize = New System.Drawing.Size(770, 410)
        Me.Name = "frmBalEstruExecCost"
        Me.Tag = "Execució de balanços estructurats de centres de cost{ES}Ejecución de balance" & _
            "s estructurados de centros de coste"
        Me.Text = "Execució de balanços estructurats de centres de cost"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCentres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblColorNeg As System.Windows.Forms.Label
    Friend WithEvents chkColorSigne As System.Windows.Forms.CheckBox
    Friend WithEvents lblColorSigne As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkInactius As System.Windows.Forms.CheckBox
    Friend WithEvents lblPeriode As System.Windows.Forms.Label
    Friend WithEvents ListPeriodes As System.Windows.Forms.ListBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvCentres As System.Windows.Forms.DataGridView
    Friend WithEvents btnTots As System.Windows.Forms.Button
End Class
