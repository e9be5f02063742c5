Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs when disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer.
            ' InitializeComponent never assigns components, so it stays Nothing and is skipped.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarTxt))
        Me.grpErrors = New System.Windows.Forms.GroupBox()
        Me.dgvErrors = New System.Windows.Forms.DataGridView()
        Me.grpAssentaments = New System.Windows.Forms.GroupBox()
        Me.dgvAssentaments = New System.Windows.Forms.DataGridView()
        Me.btnCancelar2 = New System.Windows.Forms.Button()
        Me.btnAcceptar2 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDiari = New System.Windows.Forms.Label()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.pan1 = New System.Windows.Forms.Panel()
        Me.chkComprovarNomsNif = New System.Windows.Forms.CheckBox()
        Me.chkGenerarCancelarVencimCobr = New System.Windows.Forms.CheckBox()
        Me.chkGenerarCancelarVencimPaga = New System.Windows.Forms.CheckBox()
        Me.btnCancelar0 = New System.Windows.Forms.Button()
        Me.btnAcceptar0 = New System.Windows.Forms.Button()
        Me.comboArxius = New System.Windows.Forms.ComboBox()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblLíniaActual = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grpErrors.SuspendLayout()
        CType(Me.dgvErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAssentaments.SuspendLayout()
        CType(Me.dgvAssentaments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan1.SuspendLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpErrors
        '
        Me.grpErrors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpErrors.Controls.Add(Me.dgvErrors)
        Me.grpErrors.Location = New System.Drawing.Point(3, 21)
        Me.grpErrors.Name = "grpErrors"
        Me.grpErrors.Size = New System.Drawing.Size(733, 218)
        Me.grpErrors.TabIndex = 0
        Me.grpErrors.TabStop = False
        Me.grpErrors.Tag = "1057.001"
        Me.grpErrors.Text = "Lectura i depuració d'errors"
        '
        'dgvErrors
        '
        Me.dgvErrors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvErrors.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvErrors.Location = New System.Drawing.Point(4, 19)
        Me.dgvErrors.Name = "dgvErrors"
        Me.dgvErrors.RowHeadersWidth = 20
        Me.dgvErrors.RowTemplate.Height = 20
        Me.dgvErrors.Size = New System.Drawing.Size(721, 193)
        Me.dgvErrors.TabIndex = 1
        '
        'grpAssentaments
        '
        Me.grpAssentaments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAssentaments.Controls.Add(Me.dgvAssentaments)
        Me.grpAssentaments.Location = New System.Drawing.Point(7, 3)
        Me.grpAssentaments.Name = "grpAssentaments"
        Me.grpAssentaments.Size = New System.Drawing.Size(962, 328)
        Me.grpAssentaments.TabIndex = 1
        Me.grpAssentaments.TabStop = False
        Me.grpAssentaments.Tag = "1300"
        Me.grpAssentaments.Text = "Assentaments"
        '
        'dgvAssentaments
        '
        Me.dgvAssentaments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAssentaments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAssentaments.Location = New System.Drawing.Point(6, 19)
        Me.dgvAssentaments.Name = "dgvAssentaments"
        Me.dgvAssentaments.RowHeadersWidth = 20
        Me.dgvAssentaments.RowTemplate.Height = 20
        Me.dgvAssentaments.Size = New System.Drawing.Size(950, 303)
        Me.dgvAssentaments.TabIndex = 1
        '
        'btnCancelar2
        '
        Me.btnCancelar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar2.Location = New System.Drawing.Point(806, 13)
        Me.btnCancelar2.Name = "btnCancelar2"
        Me.btnCancelar2.Size = New System.Drawing.Size(76, 33)
        Me.btnCancelar2.TabIndex = 155
        Me.btnCancelar2.Tag = "3"
        Me.btnCancelar2.Text = "Cancelar"
        Me.btnCancelar2.UseVisualStyleBackColor = False
        Me.btnCancelar2.Visible = False
        '
        'btnAcceptar2
        '
        Me.btnAcceptar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar2.Location = New System.Drawing.Point(888, 13)
        Me.btnAcceptar2.Name = "btnAcceptar2"
        Me.btnAcceptar2.Size = New System.Drawing.Size(76, 33)
        Me.btnAcceptar2.TabIndex = 154
        Me.btnAcceptar2.Tag = "2"
        Me.btnAcceptar2.Text = "Acceptar"
        Me.btnAcceptar2.UseVisualStyleBackColor = False
        Me.btnAcceptar2.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Tag = "1057.002"
        Me.Label1.Text = "Arxiu a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDiari
        '
        Me.lblDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiari.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDiari.Location = New System.Drawing.Point(5, 37)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(84, 13)
        Me.lblDiari.TabIndex = 147
        Me.lblDiari.Tag = "Diari destinació{ES}Diario destino"
        Me.lblDiari.Text = "Diari destinació"
        Me.lblDiari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(95, 34)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(155, 22)
        Me.comboDiaris.TabIndex = 148
        '
        'pan1
        '
        Me.pan1.Controls.Add(Me.chkComprovarNomsNif)
        Me.pan1.Location = New System.Drawing.Point(256, 33)
        Me.pan1.Name = "pan1"
        Me.pan1.Size = New System.Drawing.Size(236, 23)
        Me.pan1.TabIndex = 149
        '
        'chkComprovarNomsNif
        '
        Me.chkComprovarNomsNif.AutoSize = True
        Me.chkComprovarNomsNif.Location = New System.Drawing.Point(3, 4)
        Me.chkComprovarNomsNif.Name = "chkComprovarNomsNif"
        Me.chkComprovarNomsNif.Size = New System.Drawing.Size(197, 17)
        Me.chkComprovarNomsNif.TabIndex = 0
        Me.chkComprovarNomsNif.Tag = "1057.13"
        Me.chkComprovarNomsNif.Text = "Comprovar diferències de Noms i Nif"
        Me.chkComprovarNomsNif.UseVisualStyleBackColor = True
        '
        'chkGenerarCancelarVencimCobr
        '
        Me.chkGenerarCancelarVencimCobr.AutoSize = True
        Me.chkGenerarCancelarVencimCobr.Location = New System.Drawing.Point(5, 19)
        Me.chkGenerarCancelarVencimCobr.Name = "chkGenerarCancelarVencimCobr"
        Me.chkGenerarCancelarVencimCobr.Size = New System.Drawing.Size(269, 17)
        Me.chkGenerarCancelarVencimCobr.TabIndex = 2
        Me.chkGenerarCancelarVencimCobr.Tag = "1057.61"
        Me.chkGenerarCancelarVencimCobr.Text = "Generar/Cancelar automàticament efectes a cobrar"
        Me.chkGenerarCancelarVencimCobr.UseVisualStyleBackColor = True
        Me.chkGenerarCancelarVencimCobr.Visible = False
        '
        'chkGenerarCancelarVencimPaga
        '
        Me.chkGenerarCancelarVencimPaga.AutoSize = True
        Me.chkGenerarCancelarVencimPaga.Location = New System.Drawing.Point(5, 3)
        Me.chkGenerarCancelarVencimPaga.Name = "chkGenerarCancelarVencimPaga"
        Me.chkGenerarCancelarVencimPaga.Size = New System.Drawing.Size(266, 17)
        Me.chkGenerarCancelarVencimPaga.TabIndex = 1
        Me.chkGenerarCancelarVencimPaga.Tag = "1057.51"
        Me.chkGenerarCancelarVencimPaga.Text = "Generar/Cancelar automàticament efectes a pagar"
        Me.chkGenerarCancelarVencimPaga.UseVisualStyleBackColor = True
        Me.chkGenerarCancelarVencimPaga.Visible = False
        '
        'btnCancelar0
        '
        Me.btnCancelar0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar0.Location = New System.Drawing.Point(810, 34)
        Me.btnCancelar0.Name = "btnCancelar0"
        Me.btnCancelar0.Size = New System.Drawing.Size(77, 30)
        Me.btnCancelar0.TabIndex = 151
        Me.btnCancelar0.Tag = "3"
        Me.btnCancelar0.Text = "Cancelar"
        Me.btnCancelar0.UseVisualStyleBackColor = False
        '
        'btnAcceptar0
        '
        Me.btnAcceptar0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar0.Location = New System.Drawing.Point(892, 33)
        Me.btnAcceptar0.Name = "btnAcceptar0"
        Me.btnAcceptar0.Size = New System.Drawing.Size(77, 30)
        Me.btnAcceptar0.TabIndex = 150
        Me.btnAcceptar0.Tag = "2"
        Me.btnAcceptar0.Text = "Acceptar"
        Me.btnAcceptar0.UseVisualStyleBackColor = False
        '
        'comboArxius
        '
        Me.comboArxius.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboArxius.FormattingEnabled = True
        Me.comboArxius.Location = New System.Drawing.Point(181, 7)
        Me.comboArxius.Name = "comboArxius"
        Me.comboArxius.Size = New System.Drawing.Size(786, 21)
        Me.comboArxius.TabIndex = 153
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(150, 6)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 146
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(126, 6)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 144
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(-1, 75)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpAssentaments)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblLíniaActual)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCancelar2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpErrors)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAcceptar2)
        Me.SplitContainer1.Size = New System.Drawing.Size(982, 583)
        Me.SplitContainer1.SplitterDistance = 338
        Me.SplitContainer1.TabIndex = 154
        '
        'lblLíniaActual
        '
        Me.lblLíniaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLíniaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblLíniaActual.Location = New System.Drawing.Point(3, 5)
        Me.lblLíniaActual.Name = "lblLíniaActual"
        Me.lblLíniaActual.Size = New System.Drawing.Size(797, 13)
        Me.lblLíniaActual.TabIndex = 156
        Me.lblLíniaActual.Text = "xxxx"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkGenerarCancelarVencimCobr)
        Me.Panel1.Controls.Add(Me.chkGenerarCancelarVencimPaga)
        Me.Panel1.Location = New System.Drawing.Point(498, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(306, 36)
        Me.Panel1.TabIndex = 155
        '
        'frmImportarTxt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.comboArxius)
        Me.Controls.Add(Me.btnCancelar0)
        Me.Controls.Add(Me.btnAcceptar0)
        Me.Controls.Add(Me.pan1)
        Me.Controls.Add(Me.lblDiari)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmImportarTxt"
        Me.Tag = "1057"
        Me.Text = "Importar un arxiu 'txt'"
        Me.grpErrors.ResumeLayout(False)
        CType(Me.dgvErrors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAssentaments.ResumeLayout(False)
        CType(Me.dgvAssentaments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan1.ResumeLayout(False)
        Me.pan1.PerformLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' grpErrors sits in the lower pane of SplitContainer1 with lblLíniaActual and the second
    ''' Acceptar/Cancelar pair, while grpAssentaments fills the upper pane. Each grid is anchored on
    ''' all four sides inside its group, so moving the splitter resizes both grids.
    ''' </summary>
    Friend WithEvents grpErrors As System.Windows.Forms.GroupBox
    Friend WithEvents dgvErrors As System.Windows.Forms.DataGridView
    Friend WithEvents grpAssentaments As System.Windows.Forms.GroupBox
    Friend WithEvents dgvAssentaments As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' InitializeComponent presets FileName to the dialog's own name, so that text appears in the
    ''' file-name box unless it is reset before the dialog is shown.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pictVeureDocument As System.Windows.Forms.PictureBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDiari As System.Windows.Forms.Label
    Friend WithEvents pan1 As System.Windows.Forms.Panel
    Friend WithEvents chkComprovarNomsNif As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both vencim check boxes start hidden in InitializeComponent, and nothing shown here makes
    ''' them visible.
    ''' </summary>
    Friend WithEvents chkGenerarCancelarVencimCobr As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenerarCancelarVencimPaga As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This pair starts hidden, while btnAcceptar0 and btnCancelar0 are visible from the start. All
    ''' four are anchored top-right, so they follow the right edge as the form grows beyond its 1000
    ''' by 700 minimum.
    ''' </summary>
    Friend WithEvents btnCancelar2 As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar2 As System.Windows.Forms.Button
    Friend WithEvents btnCancelar0 As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar0 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblLíniaActual As System.Windows.Forms.Label

    ''' <summary>
    ''' The connection is created unopened, one per form instance.
    ''' </summary>
    Private mConnActual As OleDbConnection = New OleDbConnection

    ''' <summary>
    ''' wPrimeraActivació has no initializer and starts False, the same as wProcedir.
    ''' </summary>
    Dim wPrimeraActivació As Boolean, wProcedir As Boolean = False
    ''' <summary>
    ''' Fields without an initializer start at their type's default: False for Boolean, 0 for
    ''' numbers and Nothing for String.
    ''' </summary>
    Dim wErrorCrític As Boolean
    Dim wTipusAnt As String
    Dim wVersió As String

    Dim wHiHaIvaRep As Boolean
    Dim wHiHaIvaSup As Boolean
    Dim wHiHaIRPF As Boolean
    Dim wHiHaVencimCobr As Boolean
    Dim wHiHaVencimPaga As Boolean
    Dim wHiHaEfectesCartera As Boolean
    Dim wHiHaErrors As Boolean
    Dim wContinuarAvisant As Boolean
    Dim wCCPredeterminatResposta As Integer

    ''' <summary>
    ''' In VB.NET every name in this Dim is typed Long, not only the last one.
    ''' </summary>
    Dim mFacturesProveSenseVenciment, mFacturesCliSenseVenciment, mPagamentsProveSenseVenciment, mCobramentsCliSenseVenciment As Long

    ''' <summary>
    ''' These counters are set to 0 only when the form instance is built, so they keep their totals
    ''' until code resets them.
    ''' </summary>
    Dim mVencimPagaCreats As Long = 0
    Dim mVencimentsPagats As Long = 0
    Dim mVencimentsNoPagats As Long = 0

    Dim mVencimCobrCreats As Long = 0
    Dim mVencimentsCobrats As Long = 0
    Dim mVencimentsNoCobrats As Long = 0

    ''' <summary>
    ''' The adapter is created with no SelectCommand, and Fill throws until a command is assigned.
    ''' </summary>
    Dim mAdaptAssDupl As OleDbDataAdapter = New OleDbDataAdapter()
    Dim mTableAssDupl As DataTable = New DataTable()

    ''' <summary>
    ''' The array stays Nothing until it is assigned, so code must check for Nothing before reading
    ''' its Length.
    ''' </summary>
    Dim mDuplicatsRows() As DataRow

    Dim wImportVenc As Double


    ' Variables comunes a varios métodos y que requieren inicialización explícita
    Dim mNúmero As Long = 0
    ''' <summary>
    ''' This starts at -1 while its neighbours start at 0, so readers must allow for -1 before a
    ''' value is assigned.
    ''' </summary>
    Dim mNúmeroA As Long = -1
    Dim mNúmeroZ As Long = 0
    ''' <summary>
    ''' Each name here has its own initializer, so all three are Long and start at 0.
    ''' </summary>
    Dim m_Id As Long = 0, w_Num As Long = 0, w_Sub As Long = 0
    ''' <summary>
    ''' All four names here are Double.
    ''' </summary>
    Dim wImport, wImportD, wImportH, wImpAss As Double
    Dim mLínia As String

    ''' <summary>
    ''' All three names are String, and they start as Nothing.
    ''' </summary>
    Dim wNAnt, wTAnt, wDAnt As String
    Dim wNouCompteDescripció As String
    Dim wNouCentreDescripció As String
    Dim wNouCompteNif As String

    Dim mMsg As String

    ''' <summary>
    ''' This is the only String field with an initializer, so it can be measured or compared
    ''' straight away, while the other strings stay Nothing until assigned.
    ''' </summary>
    Dim mLiniaCOMPTABILITZAT As String = ""

    Dim mImportarTxtResultAsdIdDet_A As Long
    Dim mImportarTxtResultAsdIdDet_Z As Long

    ''' <summary>
    ''' Field initializers run before this body. Controls exist only after InitializeComponent, so
    ''' nothing may touch them earlier.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
