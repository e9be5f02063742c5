<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPressupostFitxa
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
        Me.lblCodi = New System.Windows.Forms.Label()
        Me.txtPreCodi = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.txtPreDesc = New System.Windows.Forms.TextBox()
        Me.lblDataInici = New System.Windows.Forms.Label()
        Me.txtPreDataInici = New System.Windows.Forms.TextBox()
        Me.lblDataFi = New System.Windows.Forms.Label()
        Me.txtPreDataFi = New System.Windows.Forms.TextBox()
        Me.chkPreBaixa = New System.Windows.Forms.CheckBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAvís
        '
        Me.lblAvís.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvís.ForeColor = System.Drawing.Color.Navy
        Me.lblAvís.Location = New System.Drawing.Point(12, 6)
        Me.lblAvís.Name = "lblAvís"
        Me.lblAvís.Size = New System.Drawing.Size(439, 18)
        Me.lblAvís.TabIndex = 0
        Me.lblAvís.Text = "Pressupost"
        '
        'lblCodi
        '
        Me.lblCodi.ForeColor = System.Drawing.Color.Navy
        Me.lblCodi.Location = New System.Drawing.Point(5, 34)
        Me.lblCodi.Name = "lblCodi"
        Me.lblCodi.Size = New System.Drawing.Size(80, 13)
        Me.lblCodi.TabIndex = 1
        Me.lblCodi.Tag = "22"
        Me.lblCodi.Text = "Codi"
        Me.lblCodi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreCodi
        '
        Me.txtPreCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreCodi.Location = New System.Drawing.Point(91, 31)
        Me.txtPreCodi.MaxLength = 50
        Me.txtPreCodi.Name = "txtPreCodi"
        Me.txtPreCodi.Size = New System.Drawing.Size(113, 21)
        Me.txtPreCodi.TabIndex = 2
        '
        'lblDescripcio
        '
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(5, 61)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(80, 13)
        Me.lblDescripcio.TabIndex = 3
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreDesc
        '
        Me.txtPreDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreDesc.Location = New System.Drawing.Point(91, 58)
        Me.txtPreDesc.MaxLength = 255
        Me.txtPreDesc.Multiline = True
        Me.txtPreDesc.Name = "txtPreDesc"
        Me.txtPreDesc.Size = New System.Drawing.Size(360, 50)
        Me.txtPreDesc.TabIndex = 4
        '
        'lblDataInici
        '
        Me.lblDataInici.ForeColor = System.Drawing.Color.Navy
        Me.lblDataInici.Location = New System.Drawing.Point(5, 117)
        Me.lblDataInici.Name = "lblDataInici"
        Me.lblDataInici.Size = New System.Drawing.Size(80, 13)
        Me.lblDataInici.TabIndex = 5
        Me.lblDataInici.Tag = "Data inici{ES}Fecha inicio"
        Me.lblDataInici.Text = "Data inici"
        Me.lblDataInici.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreDataInici
        '
        Me.txtPreDataInici.Location = New System.Drawing.Point(91, 114)
        Me.txtPreDataInici.MaxLength = 10
        Me.txtPreDataInici.Name = "txtPreDataInici"
        Me.txtPreDataInici.Size = New System.Drawing.Size(90, 20)
        Me.txtPreDataInici.TabIndex = 6
        '
        'lblDataFi
        '
        Me.lblDataFi.ForeColor = System.Drawing.Color.Navy
        Me.lblDataFi.Location = New System.Drawing.Point(190, 117)
        Me.lblDataFi.Name = "lblDataFi"
        Me.lblDataFi.Size = New System.Drawing.Size(80, 13)
        Me.lblDataFi.TabIndex = 7
        Me.lblDataFi.Tag = "Data fi{ES}Fecha fin"
        Me.lblDataFi.Text = "Data fi"
        Me.lblDataFi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreDataFi
        '
        Me.txtPreDataFi.Location = New System.Drawing.Point(276, 114)
        Me.txtPreDataFi.MaxLength = 10
        Me.txtPreDataFi.Name = "txtPreDataFi"
        Me.txtPreDataFi.Size = New System.Drawing.Size(90, 20)
        Me.txtPreDataFi.TabIndex = 8
        '
        'chkPreBaixa
        '
        Me.chkPreBaixa.AutoSize = True
        Me.chkPreBaixa.Location = New System.Drawing.Point(91, 144)
        Me.chkPreBaixa.Name = "chkPreBaixa"
        Me.chkPreBaixa.Size = New System.Drawing.Size(150, 17)
        Me.chkPreBaixa.TabIndex = 9
        Me.chkPreBaixa.Tag = "Baixa{ES}Baja"
        Me.chkPreBaixa.Text = "Baixa"
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(353, 192)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 10
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'frmPressupostFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 240)
        Me.Controls.Add(Me.lblAvís)
        Me.Controls.Add(Me.lblCodi)
        Me.Controls.Add(Me.txtPreCodi)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.txtPreDesc)
        Me.Controls.Add(Me.lblDataInici)
        Me.Controls.Add(Me.txtPreDataInici)
        Me.Controls.Add(Me.lblDataFi)
        Me.Controls.Add(Me.txtPreDataFi)
        Me.Controls.Add(Me.chkPreBaixa)
        Me.Controls.Add(Me.btnSortir)
        Me.Name = "frmPressupostFitxa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Pressupost{ES}Presupuesto"
        Me.Text = "Pressupost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAvís As System.Windows.Forms.Label
    Friend WithEvents lblCodi As System.Windows.Forms.Label
    Friend WithEvents txtPreCodi As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents txtPreDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDataInici As System.Windows.Forms.Label
    Friend WithEvents txtPreDataInici As System.Windows.Forms.TextBox
    Friend WithEvents lblDataFi As System.Windows.Forms.Label
    Friend WithEvents txtPreDataFi As System.Windows.Forms.TextBox
    Friend WithEvents chkPreBaixa As System.Windows.Forms.CheckBox
    Friend WithEvents btnSortir As System.Windows.Forms.Button

End Class
