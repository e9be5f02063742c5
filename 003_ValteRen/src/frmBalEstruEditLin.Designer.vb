<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruEditLin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBalEstruEditLin))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLínia = New System.Windows.Forms.TextBox()
        Me.txtCompte = New System.Windows.Forms.TextBox()
        Me.txtDescripció = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtFormat = New System.Windows.Forms.TextBox()
        Me.chkOcultar = New System.Windows.Forms.CheckBox()
        Me.chkInvertirSigne = New System.Windows.Forms.CheckBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEstruDetId = New System.Windows.Forms.Label()
        Me.comboTipus = New System.Windows.Forms.ComboBox()
        Me.txtTipus = New System.Windows.Forms.TextBox()
        Me.lblNomCompte = New System.Windows.Forms.Label()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "21"
        Me.Label1.Text = "Línia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = "38"
        Me.Label2.Text = "Tipus"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Tag = "9"
        Me.Label3.Text = "Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(1, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Tag = "10"
        Me.Label4.Text = "Descripció"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLínia
        '
        Me.txtLínia.Location = New System.Drawing.Point(88, 7)
        Me.txtLínia.Name = "txtLínia"
        Me.txtLínia.Size = New System.Drawing.Size(37, 20)
        Me.txtLínia.TabIndex = 1
        '
        'txtCompte
        '
        Me.txtCompte.Location = New System.Drawing.Point(88, 59)
        Me.txtCompte.MaxLength = 9
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.Size = New System.Drawing.Size(66, 20)
        Me.txtCompte.TabIndex = 8
        '
        'txtDescripció
        '
        Me.txtDescripció.Location = New System.Drawing.Point(88, 85)
        Me.txtDescripció.MaxLength = 40
        Me.txtDescripció.Name = "txtDescripció"
        Me.txtDescripció.Size = New System.Drawing.Size(241, 20)
        Me.txtDescripció.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFormat)
        Me.GroupBox1.Controls.Add(Me.chkOcultar)
        Me.GroupBox1.Controls.Add(Me.chkInvertirSigne)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(325, 67)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "3400.341"
        Me.GroupBox1.Text = "Opcions de format de visualització"
        '
        'txtFormat
        '
        Me.txtFormat.Location = New System.Drawing.Point(260, 7)
        Me.txtFormat.MaxLength = 5
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.ReadOnly = True
        Me.txtFormat.Size = New System.Drawing.Size(59, 20)
        Me.txtFormat.TabIndex = 2
        Me.txtFormat.TabStop = False
        '
        'chkOcultar
        '
        Me.chkOcultar.AutoSize = True
        Me.chkOcultar.Location = New System.Drawing.Point(22, 43)
        Me.chkOcultar.Name = "chkOcultar"
        Me.chkOcultar.Size = New System.Drawing.Size(60, 17)
        Me.chkOcultar.TabIndex = 1
        Me.chkOcultar.Text = "Ocultar"
        Me.chkOcultar.UseVisualStyleBackColor = True
        '
        'chkInvertirSigne
        '
        Me.chkInvertirSigne.AutoSize = True
        Me.chkInvertirSigne.Location = New System.Drawing.Point(21, 21)
        Me.chkInvertirSigne.Name = "chkInvertirSigne"
        Me.chkInvertirSigne.Size = New System.Drawing.Size(179, 17)
        Me.chkInvertirSigne.TabIndex = 0
        Me.chkInvertirSigne.Tag = "3400.342"
        Me.chkInvertirSigne.Text = "Invertir el signe (+Haver  -Deure)"
        Me.chkInvertirSigne.UseVisualStyleBackColor = True
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(344, 139)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 14
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(378, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Tag = ""
        Me.Label5.Text = "Id :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEstruDetId
        '
        Me.lblEstruDetId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEstruDetId.AutoSize = True
        Me.lblEstruDetId.Location = New System.Drawing.Point(411, 7)
        Me.lblEstruDetId.Name = "lblEstruDetId"
        Me.lblEstruDetId.Size = New System.Drawing.Size(13, 13)
        Me.lblEstruDetId.TabIndex = 3
        Me.lblEstruDetId.Tag = ""
        Me.lblEstruDetId.Text = "--"
        '
        'comboTipus
        '
        Me.comboTipus.FormattingEnabled = True
        Me.comboTipus.Location = New System.Drawing.Point(131, 32)
        Me.comboTipus.Name = "comboTipus"
        Me.comboTipus.Size = New System.Drawing.Size(319, 21)
        Me.comboTipus.TabIndex = 6
        Me.comboTipus.TabStop = False
        '
        'txtTipus
        '
        Me.txtTipus.Location = New System.Drawing.Point(88, 32)
        Me.txtTipus.MaxLength = 3
        Me.txtTipus.Name = "txtTipus"
        Me.txtTipus.Size = New System.Drawing.Size(39, 20)
        Me.txtTipus.TabIndex = 5
        '
        'lblNomCompte
        '
        Me.lblNomCompte.AutoSize = True
        Me.lblNomCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCompte.Location = New System.Drawing.Point(185, 64)
        Me.lblNomCompte.Name = "lblNomCompte"
        Me.lblNomCompte.Size = New System.Drawing.Size(13, 13)
        Me.lblNomCompte.TabIndex = 10
        Me.lblNomCompte.Tag = ""
        Me.lblNomCompte.Text = "--"
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(157, 59)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 9
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'frmBalEstruEditLin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 187)
        Me.Controls.Add(Me.lblNomCompte)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtTipus)
        Me.Controls.Add(Me.comboTipus)
        Me.Controls.Add(Me.lblEstruDetId)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDescripció)
        Me.Controls.Add(Me.txtCompte)
        Me.Controls.Add(Me.txtLínia)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(470, 225)
        Me.Name = "frmBalEstruEditLin"
        Me.Tag = "3400.300"
        Me.Text = "Edició d'una línia d'estructura"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtLínia As TextBox
    Friend WithEvents txtCompte As TextBox
    Friend WithEvents txtDescripció As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtFormat As TextBox
    Friend WithEvents chkOcultar As CheckBox
    Friend WithEvents chkInvertirSigne As CheckBox
    Friend WithEvents btnSortir As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents lblEstruDetId As Label
    Friend WithEvents comboTipus As ComboBox
    Friend WithEvents txtTipus As TextBox
    Friend WithEvents lblNomCompte As Label
    Friend WithEvents btnTriaCompte As Button
End Class
