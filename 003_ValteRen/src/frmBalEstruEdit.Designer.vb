<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruEdit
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
        Me.lblEstrCapId = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnNova = New System.Windows.Forms.Button()
        Me.btnInsertar = New System.Windows.Forms.Button()
        Me.btnOrdenar = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.btnIncidència = New System.Windows.Forms.Button()
        Me.panelFormat = New System.Windows.Forms.Panel()
        Me.optOculNo = New System.Windows.Forms.RadioButton()
        Me.optOculSí = New System.Windows.Forms.RadioButton()
        Me.optInvNo = New System.Windows.Forms.RadioButton()
        Me.optInvSí = New System.Windows.Forms.RadioButton()
        Me.btnModificarBloc = New System.Windows.Forms.Button()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.txtEstrCapDescripció = New System.Windows.Forms.TextBox()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEstrCapId
        '
        Me.lblEstrCapId.AutoSize = True
        Me.lblEstrCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstrCapId.Location = New System.Drawing.Point(12, 3)
        Me.lblEstrCapId.Name = "lblEstrCapId"
        Me.lblEstrCapId.Size = New System.Drawing.Size(21, 20)
        Me.lblEstrCapId.TabIndex = 0
        Me.lblEstrCapId.Text = "--"
        '
        'dgv
        '
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(8, 29)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(526, 506)
        Me.dgv.TabIndex = 117
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificar.Location = New System.Drawing.Point(547, 123)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(87, 40)
        Me.btnModificar.TabIndex = 163
        Me.btnModificar.Tag = "21.006"
        Me.btnModificar.Text = "&Modificar una línia"
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminar.Location = New System.Drawing.Point(547, 169)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(87, 40)
        Me.btnEliminar.TabIndex = 162
        Me.btnEliminar.Tag = "21.002"
        Me.btnEliminar.Text = "&Esborrar una línia"
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnNova
        '
        Me.btnNova.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNova.BackColor = System.Drawing.Color.White
        Me.btnNova.Location = New System.Drawing.Point(547, 29)
        Me.btnNova.Name = "btnNova"
        Me.btnNova.Size = New System.Drawing.Size(87, 40)
        Me.btnNova.TabIndex = 161
        Me.btnNova.Tag = "3400.201"
        Me.btnNova.Text = "&Nova línia al final"
        Me.btnNova.UseVisualStyleBackColor = False
        '
        'btnInsertar
        '
        Me.btnInsertar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsertar.BackColor = System.Drawing.Color.White
        Me.btnInsertar.Location = New System.Drawing.Point(547, 75)
        Me.btnInsertar.Name = "btnInsertar"
        Me.btnInsertar.Size = New System.Drawing.Size(87, 40)
        Me.btnInsertar.TabIndex = 164
        Me.btnInsertar.Tag = "3400.202"
        Me.btnInsertar.Text = "&Insertar línia posició actual"
        Me.btnInsertar.UseVisualStyleBackColor = False
        '
        'btnOrdenar
        '
        Me.btnOrdenar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrdenar.BackColor = System.Drawing.Color.LightGray
        Me.btnOrdenar.Location = New System.Drawing.Point(547, 357)
        Me.btnOrdenar.Name = "btnOrdenar"
        Me.btnOrdenar.Size = New System.Drawing.Size(87, 40)
        Me.btnOrdenar.TabIndex = 166
        Me.btnOrdenar.Tag = "3400.203"
        Me.btnOrdenar.Text = "&Ordenar i renumerar"
        Me.btnOrdenar.UseVisualStyleBackColor = False
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSortir.Location = New System.Drawing.Point(547, 509)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(87, 41)
        Me.btnSortir.TabIndex = 165
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "&Sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'btnIncidència
        '
        Me.btnIncidència.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIncidència.BackColor = System.Drawing.Color.Pink
        Me.btnIncidència.Location = New System.Drawing.Point(547, 403)
        Me.btnIncidència.Name = "btnIncidència"
        Me.btnIncidència.Size = New System.Drawing.Size(87, 40)
        Me.btnIncidència.TabIndex = 167
        Me.btnIncidència.Tag = "3400.204"
        Me.btnIncidència.Text = "Resum incidència"
        Me.btnIncidència.UseVisualStyleBackColor = False
        '
        'panelFormat
        '
        Me.panelFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFormat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelFormat.Controls.Add(Me.optOculNo)
        Me.panelFormat.Controls.Add(Me.optOculSí)
        Me.panelFormat.Controls.Add(Me.optInvNo)
        Me.panelFormat.Controls.Add(Me.optInvSí)
        Me.panelFormat.Controls.Add(Me.btnModificarBloc)
        Me.panelFormat.Location = New System.Drawing.Point(540, 219)
        Me.panelFormat.Name = "panelFormat"
        Me.panelFormat.Size = New System.Drawing.Size(101, 128)
        Me.panelFormat.TabIndex = 169
        '
        'optOculNo
        '
        Me.optOculNo.AutoSize = True
        Me.optOculNo.Location = New System.Drawing.Point(4, 109)
        Me.optOculNo.Name = "optOculNo"
        Me.optOculNo.Size = New System.Drawing.Size(76, 17)
        Me.optOculNo.TabIndex = 171
        Me.optOculNo.TabStop = True
        Me.optOculNo.Text = "Ocultar No"
        Me.optOculNo.UseVisualStyleBackColor = True
        '
        'optOculSí
        '
        Me.optOculSí.AutoSize = True
        Me.optOculSí.Location = New System.Drawing.Point(4, 92)
        Me.optOculSí.Name = "optOculSí"
        Me.optOculSí.Size = New System.Drawing.Size(73, 17)
        Me.optOculSí.TabIndex = 170
        Me.optOculSí.TabStop = True
        Me.optOculSí.Text = "Ocultar Sí"
        Me.optOculSí.UseVisualStyleBackColor = True
        '
        'optInvNo
        '
        Me.optInvNo.AutoSize = True
        Me.optInvNo.Location = New System.Drawing.Point(4, 75)
        Me.optInvNo.Name = "optInvNo"
        Me.optInvNo.Size = New System.Drawing.Size(97, 17)
        Me.optInvNo.TabIndex = 169
        Me.optInvNo.TabStop = True
        Me.optInvNo.Text = "Invert. sign. No"
        Me.optInvNo.UseVisualStyleBackColor = True
        '
        'optInvSí
        '
        Me.optInvSí.AutoSize = True
        Me.optInvSí.Location = New System.Drawing.Point(4, 58)
        Me.optInvSí.Name = "optInvSí"
        Me.optInvSí.Size = New System.Drawing.Size(94, 17)
        Me.optInvSí.TabIndex = 168
        Me.optInvSí.TabStop = True
        Me.optInvSí.Text = "Invert. sign. Sí"
        Me.optInvSí.UseVisualStyleBackColor = True
        '
        'btnModificarBloc
        '
        Me.btnModificarBloc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModificarBloc.BackColor = System.Drawing.Color.LightGray
        Me.btnModificarBloc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarBloc.Location = New System.Drawing.Point(1, 3)
        Me.btnModificarBloc.Name = "btnModificarBloc"
        Me.btnModificarBloc.Size = New System.Drawing.Size(96, 49)
        Me.btnModificarBloc.TabIndex = 167
        Me.btnModificarBloc.Tag = "3400.351"
        Me.btnModificarBloc.Text = "Modificar el format d'un bloc de línies"
        Me.btnModificarBloc.UseVisualStyleBackColor = False
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(547, 449)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(87, 40)
        Me.btnLlistar.TabIndex = 170
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Imprimir"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'txtEstrCapDescripció
        '
        Me.txtEstrCapDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstrCapDescripció.Location = New System.Drawing.Point(58, 3)
        Me.txtEstrCapDescripció.MaxLength = 30
        Me.txtEstrCapDescripció.Name = "txtEstrCapDescripció"
        Me.txtEstrCapDescripció.Size = New System.Drawing.Size(333, 22)
        Me.txtEstrCapDescripció.TabIndex = 171
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 540)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(15, 13)
        Me.lblProcésEnCurs.TabIndex = 172
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmBalEstruEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 562)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.txtEstrCapDescripció)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.panelFormat)
        Me.Controls.Add(Me.btnIncidència)
        Me.Controls.Add(Me.btnOrdenar)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.btnInsertar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnNova)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.lblEstrCapId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 600)
        Me.Name = "frmBalEstruEdit"
        Me.Tag = "3400.2"
        Me.Text = "Modificació d'una estructura de balanç"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelFormat.ResumeLayout(False)
        Me.panelFormat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblEstrCapId As Label
    Friend WithEvents dgv As DataGridView
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents btnNova As Button
    Friend WithEvents btnInsertar As Button
    Friend WithEvents btnOrdenar As Button
    Friend WithEvents btnSortir As Button
    Friend WithEvents btnIncidència As Button
    Friend WithEvents panelFormat As Panel
    Friend WithEvents optOculNo As RadioButton
    Friend WithEvents optOculSí As RadioButton
    Friend WithEvents optInvNo As RadioButton
    Friend WithEvents optInvSí As RadioButton
    Friend WithEvents btnModificarBloc As Button
    Friend WithEvents btnLlistar As Button
    Friend WithEvents txtEstrCapDescripció As TextBox
    Friend WithEvents lblProcésEnCurs As Label
End Class
