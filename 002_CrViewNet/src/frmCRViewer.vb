' Form that restores its saved position and size, runs Main when loaded, and lets the user export
' the report in pbCryRpt to a disk file in one of six formats. Load clamps the stored geometry,
' adds the formatted version to the caption and calls Main. It closes the form when pbContinuar is
' false afterwards. Each export menu item passes its format to zExporta, which picks an extension
' and filter, asks for a target path, exports, and offers to open the result. FormClosing saves
' the geometry and closes and disposes the report.
Imports System
Imports Microsoft.VisualBasic

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Classe per exportació de crystal report a arxius externs
''' </summary>
Public Class frmCrViewer

  ''' <summary>
  ''' Set True in Load and cleared by the first Activated event after it.
  ''' </summary>
  Dim mPrimeraActivació As Boolean

  '-------------------------------------------------- context form

  Private Sub frmCRViewer_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    If mPrimeraActivació Then
      mPrimeraActivació = False
    End If

  End Sub

  Private Sub frmCRViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    ' Keys are the form's Name plus the property name, matching the keys Load reads back.
    SaveSetting(Application.ProductName, "Settings", Me.Name & "Top", Me.Top.ToString)
    SaveSetting(Application.ProductName, "Settings", Me.Name & "Left", Me.Left.ToString)
    SaveSetting(Application.ProductName, "Settings", Me.Name & "Width", Me.Width.ToString)
    SaveSetting(Application.ProductName, "Settings", Me.Name & "Height", Me.Height.ToString)

    ' Close the report
    pbCryRpt.Close()
    pbCryRpt.Dispose()

  End Sub

  Private Sub frmCRViewer_Load(sender As Object, e As EventArgs) Handles Me.Load

    mPrimeraActivació = True
    Dim Top As Integer
    Dim Left As Integer
    Dim Width As Integer
    Dim Height As Integer

    ' Missing settings fall back to 0, 0, 800 and 600. GetSetting returns a String, which is
    ' converted implicitly to Integer.
    Top = GetSetting(Application.ProductName, "Settings", Me.Name & "Top", 0)
    Left = GetSetting(Application.ProductName, "Settings", Me.Name & "Left", 0)
    Width = GetSetting(Application.ProductName, "Settings", Me.Name & "Width", 800)
    Height = GetSetting(Application.ProductName, "Settings", Me.Name & "Height", 600)

    ' Each value is clamped to a fixed range: Top 0–300, Left 0–400, Width 800–1600 and Height
    ' 600–1200. For example, a saved Top of 500 becomes 300 and a saved Width of 500 becomes 800.
    Top = Math.Max(Top, 0)
    Top = Math.Min(Top, 300)
    Me.Top = Top

    Left = Math.Max(Left, 0)
    Left = Math.Min(Left, 400)
    Me.Left = Left

    Width = Math.Max(Width, 800)
    Width = Math.Min(Width, 1600)
    Me.Width = Width

    Height = Math.Max(Height, 600)
    Height = Math.Min(Height, 1200)
    Me.Height = Height

    'memoritza versió
    Me.Text = Me.Text & "   ver. " & modCrViewNet.VersióFormat(Application.ProductVersion)

    ' Main runs after the geometry and caption are set, and its outcome is read through
    ' pbContinuar just below.
    Call Main()

    'atura procés
    If Not (pbContinuar) Then
      Me.Close()
    End If

  End Sub


	''' <summary>
	''' Each export menu handler only passes its Crystal format to zExporta.
	''' </summary>
	Private Sub mnuExportPDF_Click(sender As Object, e As EventArgs) Handles mnuExportPDF.Click
		zExporta(ExportFormatType.PortableDocFormat)
	End Sub

	Private Sub mnuExportExcel2003_Click(sender As Object, e As EventArgs) Handles mnuExportExcel2003.Click
		zExporta(ExportFormatType.Excel)
	End Sub

	Private Sub mnuExportExcel2003DataOnly_Click(sender As Object, e As EventArgs) Handles mnuExportExcel2003DataOnly.Click
		zExporta(ExportFormatType.ExcelRecord)
	End Sub

	Private Sub mnuExportExcel2007DataOnly_Click(sender As Object, e As EventArgs) Handles mnuExportExcel2007DataOnly.Click
		zExporta(ExportFormatType.ExcelWorkbook)
	End Sub

	Private Sub mnuExportWordDoc_Click(sender As Object, e As EventArgs) Handles mnuExportWordDoc.Click
		zExporta(ExportFormatType.WordForWindows)
	End Sub

	Private Sub mnuExportWordRtf_Click(sender As Object, e As EventArgs) Handles mnuExportWordRtf.Click
		zExporta(ExportFormatType.EditableRTF)
	End Sub

	Private Sub zExporta(xFormat As String)
		Try
			Dim xExt As String
			Dim xTipus As String
			xExt = ""
			xTipus = ""

			' Maps the format to a file extension and a dialog label. Both Excel 97-2003 variants
			' share .xls, and an unlisted format leaves both empty.
			Select Case xFormat
				Case ExportFormatType.PortableDocFormat
					xExt = "pdf"
					xTipus = "PDF"
				Case ExportFormatType.Excel
					xExt = "xls"
					xTipus = "Microsoft Excel (97-2003)"
				Case ExportFormatType.ExcelRecord
					xExt = "xls"
					xTipus = "Microsoft Excel (97-2003)"
				Case ExportFormatType.ExcelWorkbook
					xExt = "xlsx"
					xTipus = "Microsoft Excel (2007)"
				Case ExportFormatType.WordForWindows
					xExt = "doc"
					xTipus = "Microsoft Word (97-2003)"
				Case ExportFormatType.EditableRTF
					xExt = "rtf"
					xTipus = "Rich Text Format"
			End Select

			'crea arxiu desti
			With SaveFileDialog1
				.RestoreDirectory = True
				.DefaultExt = xExt
				' For PDF this gives the filter "PDF files (*.pdf)|*.pdf" and the suggested name
				' GemExport.pdf.
				.Filter = xTipus & " files (*." & xExt & ")|*." & xExt
				.FileName = "GemExport." & xExt
				' Cancelling the dialog leaves without exporting, before the cursor is changed.
				If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
			End With

			Dim exportOpts As ExportOptions
			Dim Fichero As DiskFileDestinationOptions
			exportOpts = New ExportOptions
			Fichero = ExportOptions.CreateDiskFileDestinationOptions
			Me.Cursor = Cursors.WaitCursor

			exportOpts.ExportFormatType = xFormat
			exportOpts.ExportDestinationType = ExportDestinationType.DiskFile
			Fichero.DiskFileName = SaveFileDialog1.FileName
			exportOpts.ExportDestinationOptions = Fichero
			' Writes to the path chosen in the dialog. Any failure jumps to the Catch block.
			pbCryRpt.Export(exportOpts)
			Me.Cursor = Cursors.Default
			Dim xMsg As String
			xMsg = Fichero.DiskFileName & vbCrLf & vbCrLf
			' The prompt language follows pbIdioma: "CA" gives Catalan and any other value gives
			' Spanish.
			If pbIdioma = "CA" Then
				xMsg += "Procés finalitzat.  Voleu visualitzar el document creat ?"
			Else
				xMsg += "Proceso finalizado.  Desea visualizar el documento creado ?"
			End If
			If MsgBox(xMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				' Mono's Process.Start of a document starts no program for it: there xdg-open gets it.
				If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & Fichero.DiskFileName & """") Else Process.Start(Fichero.DiskFileName)
			End If

		Catch ex As Exception
			' Export may throw while the wait cursor is showing, so the cursor is reset before the
			' error text is shown.
			Me.Cursor = Cursors.Default
			MsgBox(ex.Message)
		End Try

	End Sub

End Class
