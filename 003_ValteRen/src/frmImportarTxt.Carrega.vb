' Lets the user pick a text file to import, remembering up to four recent file paths in the
' application's "Settings" registry section. On load the form restores its saved position and
' size, translates captions and fills the file combo from the keys FileTxt to FileTxt4. On close
' it saves its geometry and, when wProcedir is set, writes the current choice back as FileTxt and
' the other entries as the following keys.
Imports System.IO
Partial Public Class frmImportarTxt
	Inherits System.Windows.Forms.Form


#Region "Form"
	Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		Try
			' A nonzero State is treated as true, so the connection is closed and disposed only
			' then.
			If mConnActual.State Then
				mConnActual.Close()
				mConnActual.Dispose()
			End If
			' Guardem ubicació i mida del formulari per a la propera vegada
			FormSettingsDesar(Name, Left, Top, Width, Height)
			If wProcedir Then
				SaveSetting(Application.ProductName, "Settings", "FileTxt", comboArxius.Text)
				Dim P As Integer = 0
				Dim L As Integer = 1
				Dim wKey As String = ""
				' Walks the four items loaded in Me_Load. With items A, B, C, D and C chosen,
				' FileTxt=C, FileTxt2=A, FileTxt3=B and FileTxt4=D, so the chosen file moves to
				' the top of the list.
				For P = 0 To 3
					wKey = comboArxius.Items.Item(P) & ""
					If wKey = comboArxius.Text Then
					Else
						L = L + 1
						SaveSetting(Application.ProductName, "Settings", "FileTxt" & L, wKey)
					End If
				Next
			End If

		Catch ex As Exception
			MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub

	Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		Try
			' Mides i posició del FORM
			Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
			Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
			Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
			Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

			' Traduccions
			If Tag <> "" Then Text = Trad(Tag, Text)
			' Only direct children and one level inside controls named grp, pan or spl are
			' translated, so deeper controls keep their design-time text.
			For Each c As Object In Controls
				If c.tag <> "" Then c.text = Trad(c.tag, c.text)
				If LCase(Strings.Left(c.name, 3)) = "grp" Or LCase(Strings.Left(c.name, 3)) = "pan" Or LCase(Strings.Left(c.name, 3)) = "spl" Then
					For Each cc As Object In c.Controls
						If cc.tag <> "" Then cc.text = Trad(cc.tag, cc.text)
					Next
				End If
			Next

			comboArxius.Items.Add(GetSetting(Application.ProductName, "Settings", "FileTxt", "") & "") 'el & "" retorna "" si no està definit
			comboArxius.Items.Add(GetSetting(Application.ProductName, "Settings", "FileTxt2", "") & "") 'el & "" retorna "" si no està definit
			comboArxius.Items.Add(GetSetting(Application.ProductName, "Settings", "FileTxt3", "") & "") 'el & "" retorna "" si no està definit
			comboArxius.Items.Add(GetSetting(Application.ProductName, "Settings", "FileTxt4", "") & "") 'el & "" retorna "" si no està definit
			' The first item (FileTxt) is the most recently used file and becomes the default.
			comboArxius.Text = comboArxius.Items.Item(0)
			btnAcceptar0.Enabled = Len(comboArxius.Text) > 0

			' Comboboxos
			lblDiari.Visible = LaActual.OpcióMultiDiari
			comboDiaris.Visible = LaActual.OpcióMultiDiari
			If LaActual.OpcióMultiDiari Then LaActual.DiarisOmplirCombo(comboDiaris)


		Catch fu As Exception
			MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & fu.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub
#End Region

#Region "Triar Document"
	Private Sub btnTriaArxiu_Click(sender As Object, e As EventArgs) Handles btnTriaArxiu.Click
		Try
			With OpenFileDialog1
				.FileName = comboArxius.Text 'triem de la carpeta del fitxer
				' File.Exists returns False for an empty path, so with no path the dialog starts
				' in LaActual.CarpetaUbicació.
				If File.Exists(.FileName) Then 'ruta "" és vàlida
					.InitialDirectory = Path.GetDirectoryName(.FileName)
				Else
					.InitialDirectory = LaActual.CarpetaUbicació
				End If
				.Filter = "All files (*.*)|*.*"
				.FilterIndex = 1
				If .ShowDialog() = Windows.Forms.DialogResult.OK Then
					comboArxius.Text = .FileName
					btnAcceptar0.Enabled = Len(comboArxius.Text) > 0
				End If
			End With 'OpenFileDialog

		Catch fu As Exception
			MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & fu.Message, MsgBoxStyle.Exclamation)
		End Try

	End Sub

	Private Sub pictVeureDocument_Click(sender As Object, e As EventArgs) Handles pictVeureDocument.Click
		Try
			' Empty text returns without a message; only a non-empty path that doesn't exist shows
			' the warning.
			If comboArxius.Text = "" Then Return
			If File.Exists(comboArxius.Text) Then
				ObrirAmbElSistema(comboArxius.Text)
			Else
				MsgBox(Trad(9010.002, "L'arxiu no existeix."))
			End If
		Catch ex As Exception
			MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub
#End Region

End Class
