<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmortitzacioDet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAmortitzacioDet))
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtADDataInici = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtADImport = New System.Windows.Forms.TextBox()
        Me.txtAmortDetId = New System.Windows.Forms.TextBox()
        Me.txtADData = New System.Windows.Forms.TextBox()
        Me.btnCalendariAdData = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDataAmort = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAmortCapId = New System.Windows.Forms.TextBox()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.txtADObservacions = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtADPercentAnual = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(611, 235)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 10
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtADPercentAnual)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtADDataInici)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtADImport)
        Me.GroupBox1.Controls.Add(Me.btnDesar_i_Sortir)
        Me.GroupBox1.Controls.Add(Me.txtAmortDetId)
        Me.GroupBox1.Controls.Add(Me.txtADData)
        Me.GroupBox1.Controls.Add(Me.btnCalendariAdData)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblDataAmort)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtAmortCapId)
        Me.GroupBox1.Controls.Add(Me.lblNúmero)
        Me.GroupBox1.Controls.Add(Me.txtADObservacions)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(715, 277)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "42"
        Me.GroupBox1.Text = "Dades Amortització"
        '
        'txtADDataInici
        '
        Me.txtADDataInici.BackColor = System.Drawing.SystemColors.Info
        Me.txtADDataInici.Location = New System.Drawing.Point(128, 82)
        Me.txtADDataInici.MaxLength = 10
        Me.txtADDataInici.Name = "txtADDataInici"
        Me.txtADDataInici.ReadOnly = True
        Me.txtADDataInici.Size = New System.Drawing.Size(70, 20)
        Me.txtADDataInici.TabIndex = 13
        Me.txtADDataInici.Text = "01/01/0001"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(24, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Tag = "Data inici amort.{ES}Fecha inicio amort."
        Me.Label1.Text = "Data inici amort."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtADImport
        '
        Me.txtADImport.Location = New System.Drawing.Point(127, 134)
        Me.txtADImport.MaxLength = 10
        Me.txtADImport.Name = "txtADImport"
        Me.txtADImport.Size = New System.Drawing.Size(70, 20)
        Me.txtADImport.TabIndex = 7
        '
        'txtAmortDetId
        '
        Me.txtAmortDetId.BackColor = System.Drawing.SystemColors.Info
        Me.txtAmortDetId.Enabled = False
        Me.txtAmortDetId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortDetId.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtAmortDetId.Location = New System.Drawing.Point(127, 56)
        Me.txtAmortDetId.Name = "txtAmortDetId"
        Me.txtAmortDetId.Size = New System.Drawing.Size(64, 20)
        Me.txtAmortDetId.TabIndex = 3
        Me.txtAmortDetId.TabStop = False
        Me.txtAmortDetId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtADData
        '
        Me.txtADData.Location = New System.Drawing.Point(127, 108)
        Me.txtADData.MaxLength = 10
        Me.txtADData.Name = "txtADData"
        Me.txtADData.Size = New System.Drawing.Size(70, 20)
        Me.txtADData.TabIndex = 5
        Me.txtADData.Text = "01/01/0001"
        '
        'btnCalendariAdData
        '
        Me.btnCalendariAdData.Image = CType(resources.GetObject("btnCalendariAdData.Image"), System.Drawing.Image)
        Me.btnCalendariAdData.Location = New System.Drawing.Point(199, 108)
        Me.btnCalendariAdData.Name = "btnCalendariAdData"
        Me.btnCalendariAdData.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendariAdData.TabIndex = 6
        Me.btnCalendariAdData.TabStop = False
        Me.btnCalendariAdData.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(17, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Tag = "Import{ES}Importe"
        Me.Label9.Text = "Import"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataAmort
        '
        Me.lblDataAmort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAmort.ForeColor = System.Drawing.Color.Navy
        Me.lblDataAmort.Location = New System.Drawing.Point(61, 108)
        Me.lblDataAmort.Name = "lblDataAmort"
        Me.lblDataAmort.Size = New System.Drawing.Size(63, 18)
        Me.lblDataAmort.TabIndex = 4
        Me.lblDataAmort.Tag = "Data amort.{ES}Fecha amort."
        Me.lblDataAmort.Text = "Data amort."
        Me.lblDataAmort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(24, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Tag = ""
        Me.Label3.Text = "Núm. Det."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAmortCapId
        '
        Me.txtAmortCapId.BackColor = System.Drawing.SystemColors.Info
        Me.txtAmortCapId.Enabled = False
        Me.txtAmortCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortCapId.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtAmortCapId.Location = New System.Drawing.Point(127, 30)
        Me.txtAmortCapId.Name = "txtAmortCapId"
        Me.txtAmortCapId.ReadOnly = True
        Me.txtAmortCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtAmortCapId.TabIndex = 1
        Me.txtAmortCapId.TabStop = False
        Me.txtAmortCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(58, 30)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(66, 18)
        Me.lblNúmero.TabIndex = 0
        Me.lblNúmero.Tag = "Núm. Cap.{ES}Núm. Cab."
        Me.lblNúmero.Text = "Núm. Cap."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtADObservacions
        '
        Me.txtADObservacions.Location = New System.Drawing.Point(127, 160)
        Me.txtADObservacions.MaxLength = 50
        Me.txtADObservacions.Name = "txtADObservacions"
        Me.txtADObservacions.Size = New System.Drawing.Size(556, 20)
        Me.txtADObservacions.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(21, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Tag = "Observacions{ES}Observaciones"
        Me.Label2.Text = "Observacions"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtADPercentAnual
        '
        Me.txtADPercentAnual.Location = New System.Drawing.Point(284, 134)
        Me.txtADPercentAnual.MaxLength = 10
        Me.txtADPercentAnual.Name = "txtADPercentAnual"
        Me.txtADPercentAnual.Size = New System.Drawing.Size(70, 20)
        Me.txtADPercentAnual.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(229, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Tag = ""
        Me.Label4.Text = "% Anual"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAmortitzacioDet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 301)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmAmortitzacioDet"
        Me.Tag = "Amortització detall{ES}Amortización detalle"
        Me.Text = "Amortització detall"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDesar_i_Sortir As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtADData As TextBox
    Friend WithEvents btnCalendariAdData As Button
    Friend WithEvents lblDataAmort As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtAmortCapId As TextBox
    Friend WithEvents lblNúmero As Label
    Friend WithEvents txtADObservacions As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtAmortDetId As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtADImport As TextBox
    Friend WithEvents txtADDataInici As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtADPercentAnual As TextBox
    Friend WithEvents Label4 As Label
End Class
