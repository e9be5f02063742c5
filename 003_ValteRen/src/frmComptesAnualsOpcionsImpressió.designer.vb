<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesAnualsOpcionsImpressió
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptesAnualsOpcionsImpressió))
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.optZerosNo = New System.Windows.Forms.RadioButton
        Me.optZerosSí = New System.Windows.Forms.RadioButton
        Me.lbl1 = New System.Windows.Forms.Label
        Me.grp2 = New System.Windows.Forms.GroupBox
        Me.optComptesDepèn = New System.Windows.Forms.RadioButton
        Me.optComptesTots = New System.Windows.Forms.RadioButton
        Me.optComptesCap = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.grpComparatiu = New System.Windows.Forms.GroupBox
        Me.btnExplorar = New System.Windows.Forms.Button
        Me.lblComparadaNom = New System.Windows.Forms.Label
        Me.lblActualNom = New System.Windows.Forms.Label
        Me.txtComparada = New System.Windows.Forms.TextBox
        Me.lblActual = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkAnterior = New System.Windows.Forms.CheckBox
        Me.grp1.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.grpComparatiu.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.optZerosNo)
        Me.grp1.Controls.Add(Me.optZerosSí)
        Me.grp1.Controls.Add(Me.lbl1)
        Me.grp1.Location = New System.Drawing.Point(8, 10)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(362, 40)
        Me.grp1.TabIndex = 0
        Me.grp1.TabStop = False
        Me.grp1.Tag = "114"
        '
        'optZerosNo
        '
        Me.optZerosNo.AutoSize = True
        Me.optZerosNo.ForeColor = System.Drawing.Color.Navy
        Me.optZerosNo.Location = New System.Drawing.Point(309, 14)
        Me.optZerosNo.Name = "optZerosNo"
        Me.optZerosNo.Size = New System.Drawing.Size(39, 17)
        Me.optZerosNo.TabIndex = 2
        Me.optZerosNo.TabStop = True
        Me.optZerosNo.Tag = "115"
        Me.optZerosNo.Text = "No"
        Me.optZerosNo.UseVisualStyleBackColor = True
        '
        'optZerosSí
        '
        Me.optZerosSí.AutoSize = True
        Me.optZerosSí.ForeColor = System.Drawing.Color.Navy
        Me.optZerosSí.Location = New System.Drawing.Point(254, 14)
        Me.optZerosSí.Name = "optZerosSí"
        Me.optZerosSí.Size = New System.Drawing.Size(36, 17)
        Me.optZerosSí.TabIndex = 1
        Me.optZerosSí.TabStop = True
        Me.optZerosSí.Text = "Sí"
        Me.optZerosSí.UseVisualStyleBackColor = True
        '
        'lbl1
        '
        Me.lbl1.ForeColor = System.Drawing.Color.Navy
        Me.lbl1.Location = New System.Drawing.Point(6, 16)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(242, 13)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Tag = "1038.132"
        Me.lbl1.Text = "Mostrar també les partides amb valor zero ? :"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.optComptesDepèn)
        Me.grp2.Controls.Add(Me.optComptesTots)
        Me.grp2.Controls.Add(Me.optComptesCap)
        Me.grp2.Controls.Add(Me.Label1)
        Me.grp2.Location = New System.Drawing.Point(8, 56)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(395, 72)
        Me.grp2.TabIndex = 1
        Me.grp2.TabStop = False
        '
        'optComptesDepèn
        '
        Me.optComptesDepèn.AutoSize = True
        Me.optComptesDepèn.ForeColor = System.Drawing.Color.Navy
        Me.optComptesDepèn.Location = New System.Drawing.Point(251, 49)
        Me.optComptesDepèn.Name = "optComptesDepèn"
        Me.optComptesDepèn.Size = New System.Drawing.Size(126, 17)
        Me.optComptesDepèn.TabIndex = 4
        Me.optComptesDepèn.TabStop = True
        Me.optComptesDepèn.Tag = "1038.136"
        Me.optComptesDepèn.Text = "Només si tenen saldo"
        Me.optComptesDepèn.UseVisualStyleBackColor = True
        '
        'optComptesTots
        '
        Me.optComptesTots.AutoSize = True
        Me.optComptesTots.ForeColor = System.Drawing.Color.Navy
        Me.optComptesTots.Location = New System.Drawing.Point(251, 31)
        Me.optComptesTots.Name = "optComptesTots"
        Me.optComptesTots.Size = New System.Drawing.Size(63, 17)
        Me.optComptesTots.TabIndex = 3
        Me.optComptesTots.TabStop = True
        Me.optComptesTots.Tag = "1038.135"
        Me.optComptesTots.Text = "Sí, Tots"
        Me.optComptesTots.UseVisualStyleBackColor = True
        '
        'optComptesCap
        '
        Me.optComptesCap.AutoSize = True
        Me.optComptesCap.ForeColor = System.Drawing.Color.Navy
        Me.optComptesCap.Location = New System.Drawing.Point(251, 12)
        Me.optComptesCap.Name = "optComptesCap"
        Me.optComptesCap.Size = New System.Drawing.Size(64, 17)
        Me.optComptesCap.TabIndex = 2
        Me.optComptesCap.TabStop = True
        Me.optComptesCap.Tag = "1038.134"
        Me.optComptesCap.Text = "No, Cap"
        Me.optComptesCap.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(16, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "1038.133"
        Me.Label1.Text = "Mostrar la relació dels comptes que intervenen a les partides ? :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnLlistar
        '
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(482, 105)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 23
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'grpComparatiu
        '
        Me.grpComparatiu.Controls.Add(Me.btnExplorar)
        Me.grpComparatiu.Controls.Add(Me.lblComparadaNom)
        Me.grpComparatiu.Controls.Add(Me.lblActualNom)
        Me.grpComparatiu.Controls.Add(Me.txtComparada)
        Me.grpComparatiu.Controls.Add(Me.lblActual)
        Me.grpComparatiu.Controls.Add(Me.Label13)
        Me.grpComparatiu.Controls.Add(Me.Label18)
        Me.grpComparatiu.Enabled = False
        Me.grpComparatiu.Location = New System.Drawing.Point(8, 152)
        Me.grpComparatiu.Name = "grpComparatiu"
        Me.grpComparatiu.Size = New System.Drawing.Size(549, 119)
        Me.grpComparatiu.TabIndex = 120
        Me.grpComparatiu.TabStop = False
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
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(7, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 13)
        Me.Label13.TabIndex = 119
        Me.Label13.Tag = "1034.001"
        Me.Label13.Text = "Comptabilitat a comparar:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(7, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(183, 13)
        Me.Label18.TabIndex = 118
        Me.Label18.Tag = "5601"
        Me.Label18.Text = "Comptabilitat actual:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAnterior
        '
        Me.chkAnterior.AutoSize = True
        Me.chkAnterior.ForeColor = System.Drawing.Color.Navy
        Me.chkAnterior.Location = New System.Drawing.Point(10, 139)
        Me.chkAnterior.Name = "chkAnterior"
        Me.chkAnterior.Size = New System.Drawing.Size(333, 17)
        Me.chkAnterior.TabIndex = 121
        Me.chkAnterior.TabStop = False
        Me.chkAnterior.Tag = "1038.141"
        Me.chkAnterior.Text = "Incloure les dades de l'Exercici Anterior o d'una altra comptabilitat"
        Me.chkAnterior.UseVisualStyleBackColor = True
        '
        'frmComptesAnualsOpcionsImpressió
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 275)
        Me.Controls.Add(Me.chkAnterior)
        Me.Controls.Add(Me.grpComparatiu)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.grp2)
        Me.Controls.Add(Me.grp1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComptesAnualsOpcionsImpressió"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1038.131"
        Me.Text = "Opcions d'impressió dels comptes anuals"
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.grpComparatiu.ResumeLayout(False)
        Me.grpComparatiu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents optZerosNo As System.Windows.Forms.RadioButton
    Friend WithEvents optZerosSí As System.Windows.Forms.RadioButton
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optComptesDepèn As System.Windows.Forms.RadioButton
    Friend WithEvents optComptesTots As System.Windows.Forms.RadioButton
    Friend WithEvents optComptesCap As System.Windows.Forms.RadioButton
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents grpComparatiu As System.Windows.Forms.GroupBox
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents lblComparadaNom As System.Windows.Forms.Label
    Friend WithEvents lblActualNom As System.Windows.Forms.Label
    Friend WithEvents txtComparada As System.Windows.Forms.TextBox
    Friend WithEvents lblActual As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkAnterior As System.Windows.Forms.CheckBox
End Class
