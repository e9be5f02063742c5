<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruExec
    Inherits System.Windows.Forms.Form

    'Form reemplaza el mètode Dispose per netejar la llista de components.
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

    'Requerit per al Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: el següent procediment és necessari per al Windows Form Designer
    'Es pot modificar utilitzant el Windows Form Designer.  
    'No ho modifiqueu utilitzant l'editor de codi.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBalEstruExec))
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblColorNeg = New System.Windows.Forms.Label
        Me.chkColorSigne = New System.Windows.Forms.CheckBox
        Me.lblColorSigne = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkInactius = New System.Windows.Forms.CheckBox
        Me.lblPeríode = New System.Windows.Forms.Label
        Me.ListPeríodes = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkComparatiu = New System.Windows.Forms.CheckBox
        Me.groupboxComparatiu = New System.Windows.Forms.GroupBox
        Me.btnFTP = New System.Windows.Forms.Button
        Me.btnExplorar = New System.Windows.Forms.Button
        Me.comboMesos = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblComparadaNom = New System.Windows.Forms.Label
        Me.lblActualNom = New System.Windows.Forms.Label
        Me.txtComparada = New System.Windows.Forms.TextBox
        Me.lblActual = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupboxComparatiu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(5, 23)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(275, 366)
        Me.dgv.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(395, 300)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePicker1.TabIndex = 114
        Me.DateTimePicker1.Visible = False
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(488, 23)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(84, 38)
        Me.btnLlistar.TabIndex = 113
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(285, 305)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 112
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(505, 263)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 16)
        Me.Label9.TabIndex = 111
        Me.Label9.Text = "1,23"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(473, 263)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 16)
        Me.Label8.TabIndex = 110
        Me.Label8.Text = "0,00"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColorNeg
        '
        Me.lblColorNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorNeg.ForeColor = System.Drawing.Color.Red
        Me.lblColorNeg.Location = New System.Drawing.Point(436, 263)
        Me.lblColorNeg.Name = "lblColorNeg"
        Me.lblColorNeg.Size = New System.Drawing.Size(37, 16)
        Me.lblColorNeg.TabIndex = 109
        Me.lblColorNeg.Text = "-1,23"
        Me.lblColorNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkColorSigne
        '
        Me.chkColorSigne.AutoSize = True
        Me.chkColorSigne.Location = New System.Drawing.Point(415, 265)
        Me.chkColorSigne.Name = "chkColorSigne"
        Me.chkColorSigne.Size = New System.Drawing.Size(15, 14)
        Me.chkColorSigne.TabIndex = 108
        Me.chkColorSigne.Tag = ""
        Me.chkColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkColorSigne.UseVisualStyleBackColor = True
        '
        'lblColorSigne
        '
        Me.lblColorSigne.Location = New System.Drawing.Point(292, 264)
        Me.lblColorSigne.Name = "lblColorSigne"
        Me.lblColorSigne.Size = New System.Drawing.Size(123, 14)
        Me.lblColorSigne.TabIndex = 107
        Me.lblColorSigne.Tag = "3400.411"
        Me.lblColorSigne.Text = "Acolorir segons signe"
        Me.lblColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(292, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 14)
        Me.Label7.TabIndex = 106
        Me.Label7.Tag = "3400.401"
        Me.Label7.Text = "Llistar comptes inactius"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkInactius
        '
        Me.chkInactius.AutoSize = True
        Me.chkInactius.Location = New System.Drawing.Point(415, 247)
        Me.chkInactius.Name = "chkInactius"
        Me.chkInactius.Size = New System.Drawing.Size(15, 14)
        Me.chkInactius.TabIndex = 105
        Me.chkInactius.Tag = ""
        Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInactius.UseVisualStyleBackColor = True
        '
        'lblPeríode
        '
        Me.lblPeríode.AutoSize = True
        Me.lblPeríode.Location = New System.Drawing.Point(292, 7)
        Me.lblPeríode.Name = "lblPeríode"
        Me.lblPeríode.Size = New System.Drawing.Size(45, 13)
        Me.lblPeríode.TabIndex = 104
        Me.lblPeríode.Tag = "36.001"
        Me.lblPeríode.Text = "Període"
        '
        'ListPeríodes
        '
        Me.ListPeríodes.FormattingEnabled = True
        Me.ListPeríodes.Location = New System.Drawing.Point(295, 23)
        Me.ListPeríodes.Name = "ListPeríodes"
        Me.ListPeríodes.Size = New System.Drawing.Size(160, 212)
        Me.ListPeríodes.TabIndex = 103
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 115
        Me.Label1.Tag = "3400"
        Me.Label1.Text = "Balanços estructurats"
        '
        'chkComparatiu
        '
        Me.chkComparatiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkComparatiu.AutoSize = True
        Me.chkComparatiu.Location = New System.Drawing.Point(311, 356)
        Me.chkComparatiu.Name = "chkComparatiu"
        Me.chkComparatiu.Size = New System.Drawing.Size(243, 17)
        Me.chkComparatiu.TabIndex = 116
        Me.chkComparatiu.Tag = "1034"
        Me.chkComparatiu.Text = "Balanç comparatiu amb una altra comptabilitat"
        Me.chkComparatiu.UseVisualStyleBackColor = True
        '
        'groupboxComparatiu
        '
        Me.groupboxComparatiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.groupboxComparatiu.Controls.Add(Me.btnFTP)
        Me.groupboxComparatiu.Controls.Add(Me.btnExplorar)
        Me.groupboxComparatiu.Controls.Add(Me.comboMesos)
        Me.groupboxComparatiu.Controls.Add(Me.Label4)
        Me.groupboxComparatiu.Controls.Add(Me.lblComparadaNom)
        Me.groupboxComparatiu.Controls.Add(Me.lblActualNom)
        Me.groupboxComparatiu.Controls.Add(Me.txtComparada)
        Me.groupboxComparatiu.Controls.Add(Me.lblActual)
        Me.groupboxComparatiu.Controls.Add(Me.Label3)
        Me.groupboxComparatiu.Controls.Add(Me.Label2)
        Me.groupboxComparatiu.Enabled = False
        Me.groupboxComparatiu.Location = New System.Drawing.Point(5, 391)
        Me.groupboxComparatiu.Name = "groupboxComparatiu"
        Me.groupboxComparatiu.Size = New System.Drawing.Size(567, 119)
        Me.groupboxComparatiu.TabIndex = 117
        Me.groupboxComparatiu.TabStop = False
        '
        'btnFTP
        '
        Me.btnFTP.Image = CType(resources.GetObject("btnFTP.Image"), System.Drawing.Image)
        Me.btnFTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFTP.Location = New System.Drawing.Point(95, 90)
        Me.btnFTP.Name = "btnFTP"
        Me.btnFTP.Size = New System.Drawing.Size(95, 28)
        Me.btnFTP.TabIndex = 128
        Me.btnFTP.Text = "Descar.FTP"
        Me.btnFTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFTP.UseVisualStyleBackColor = True
        Me.btnFTP.Visible = False
        '
        'btnExplorar
        '
        Me.btnExplorar.Image = CType(resources.GetObject("btnExplorar.Image"), System.Drawing.Image)
        Me.btnExplorar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExplorar.Location = New System.Drawing.Point(9, 90)
        Me.btnExplorar.Name = "btnExplorar"
        Me.btnExplorar.Size = New System.Drawing.Size(80, 28)
        Me.btnExplorar.TabIndex = 127
        Me.btnExplorar.Text = "Explorar"
        Me.btnExplorar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorar.UseVisualStyleBackColor = True
        '
        'comboMesos
        '
        Me.comboMesos.FormattingEnabled = True
        Me.comboMesos.Location = New System.Drawing.Point(425, 90)
        Me.comboMesos.Name = "comboMesos"
        Me.comboMesos.Size = New System.Drawing.Size(118, 21)
        Me.comboMesos.TabIndex = 126
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(310, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Tag = "36"
        Me.Label4.Text = "Periode"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'lblComparadaNom
        '
        Me.lblComparadaNom.AutoSize = True
        Me.lblComparadaNom.Location = New System.Drawing.Point(164, 51)
        Me.lblComparadaNom.Name = "lblComparadaNom"
        Me.lblComparadaNom.Size = New System.Drawing.Size(93, 13)
        Me.lblComparadaNom.TabIndex = 124
        Me.lblComparadaNom.Text = "lblComparadaNom"
        '
        'lblActualNom
        '
        Me.lblActualNom.AutoSize = True
        Me.lblActualNom.Location = New System.Drawing.Point(164, 16)
        Me.lblActualNom.Name = "lblActualNom"
        Me.lblActualNom.Size = New System.Drawing.Size(69, 13)
        Me.lblActualNom.TabIndex = 123
        Me.lblActualNom.Text = "lblActualNom"
        '
        'txtComparada
        '
        Me.txtComparada.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComparada.Location = New System.Drawing.Point(6, 69)
        Me.txtComparada.Name = "txtComparada"
        Me.txtComparada.Size = New System.Drawing.Size(537, 18)
        Me.txtComparada.TabIndex = 121
        '
        'lblActual
        '
        Me.lblActual.AutoSize = True
        Me.lblActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActual.Location = New System.Drawing.Point(11, 29)
        Me.lblActual.Name = "lblActual"
        Me.lblActual.Size = New System.Drawing.Size(63, 12)
        Me.lblActual.TabIndex = 120
        Me.lblActual.Text = "lblActualCami"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 13)
        Me.Label3.TabIndex = 119
        Me.Label3.Tag = "1034.001"
        Me.Label3.Text = "Comptabilitat a comparar:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 118
        Me.Label2.Tag = "5601"
        Me.Label2.Text = "Comptabilitat actual:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmBalEstruExec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 512)
        Me.Controls.Add(Me.groupboxComparatiu)
        Me.Controls.Add(Me.chkComparatiu)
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
        Me.Controls.Add(Me.lblPeríode)
        Me.Controls.Add(Me.ListPeríodes)
        Me.Controls.Add(Me.dgv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 550)
        Me.Name = "frmBalEstruExec"
        Me.Tag = "3400.4"
        Me.Text = "Impressió de Balanços Estructurats"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupboxComparatiu.ResumeLayout(False)
        Me.groupboxComparatiu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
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
    Friend WithEvents lblPeríode As System.Windows.Forms.Label
    Friend WithEvents ListPeríodes As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkComparatiu As System.Windows.Forms.CheckBox
    Friend WithEvents groupboxComparatiu As System.Windows.Forms.GroupBox
    Friend WithEvents txtComparada As System.Windows.Forms.TextBox
    Friend WithEvents lblActual As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblComparadaNom As System.Windows.Forms.Label
    Friend WithEvents lblActualNom As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents comboMesos As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents btnFTP As System.Windows.Forms.Button
End Class
