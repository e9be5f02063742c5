''' <summary>
''' Form that renumbers the IvaRep rows whose IvRNúmero lies in a chosen range, giving them
''' consecutive numbers in date order or in series/document order. The caller sets mA and mZ before
''' showing it, and Load copies them into the two range boxes. Accept works in two passes. It first
''' reads the range on a read-only connection and cancels everything if any row is blocked. It then
''' reads the same rows in the chosen order and, after confirmation, loads and saves each one
''' through clsGwIvaRep on a separate writable connection.
''' </summary>
Public Class frmIvaRepOrdenar
    Dim mPrimeraActivació As Boolean
    ''' <summary>
    ''' Range bounds shown to the user, and only read during Load, so setting them after the form
    ''' has loaded has no effect.
    ''' </summary>
    Public mA As Long
    Public mZ As Long


    Private Sub frmIvaRepOrdenar_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub

    Private Sub frmIvaRepOrdenar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the position and size under the form name so that the FormSetting calls in
            ' Load can restore them next time.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmIvaRepOrdenar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves focus to the next control, as Tab would; Handled keeps the key from reaching
        ' the form's default processing.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True : SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmIvaRepOrdenar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            Me.Top = FormSettingTop(Me.Name, 150, 100, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 150, 100, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Controls with a non-empty Tag get a translated caption. Children are visited only
            ' one level deep, and only inside containers whose name starts with "grp" in any case,
            ' so controls nested in other containers keep their caption.
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctrl.NAME, 3)) = "grp" Then
                    For Each ctrl2 In ctrl.Controls
                        If ctrl2.tag <> "" Then ctrl2.text = Trad(ctrl2.tag, ctrl2.text, False)
                    Next
                End If
            Next

            ToolStripBarraProgrés.Visible = False
            Me.txtNúmeroA.Text = mA
            Me.txtNúmeroZ.Text = mZ
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtNúmeroA_GotFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroA.GotFocus
        Me.txtNúmeroA.SelectAll()
    End Sub

    Private Sub txtNúmeroA_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroA.LostFocus
        ' Normalizes the typed value to a whole number; text that CLng cannot convert throws here,
        ' since nothing in this handler catches it.
        txtNúmeroA.Text = CLng(PuntToComa(txtNúmeroA.Text, True))
    End Sub

    Private Sub txtNúmeroZ_GotFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroZ.GotFocus
        Me.txtNúmeroZ.SelectAll()
    End Sub

    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroZ.LostFocus
        txtNúmeroZ.Text = CLng(PuntToComa(txtNúmeroZ.Text, True))
    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        Dim Missatge As String
        ' One of the two order options must be chosen before any database work starts.
        If optOrdreData.Checked = False And optOrdreFactura.Checked = False Then
            Missatge = "Seleccioneu el criteri d'ordenació{ES}Seleccione el criterio de ordenación"
            Missatge = Trad(Missatge, "", False)
            MsgBox(Missatge, vbExclamation)
            Exit Sub
        End If
        Dim DBSta As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        Dim DBAdapte As OleDb.OleDbDataAdapter = Nothing
        Dim TaulaIvaR As System.Data.DataTable = Nothing
        Dim DBCnx As OleDb.OleDbConnection = Nothing
        Try
            DBSta.Open()
            Dim Sentencia As String
            ' Validation pass only. The RIGHT JOIN keeps IvaRep rows that have no linked entry
            ' line, and for those AsCData comes back null.
            Sentencia = "SELECT IvaRep.IvRNúmero, IvaRep.IvRBloquejat, AssentCap.AsCData FROM " _
                & "AssentCap RIGHT JOIN (IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) " _
                & "ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where IvRNúmero >= " & CLng(txtNúmeroA.Text) _
                & " and IvRNúmero <= " & CLng(txtNúmeroZ.Text)
            DBAdapte = New OleDb.OleDbDataAdapter(Sentencia, DBSta)
            TaulaIvaR = New System.Data.DataTable
            DBAdapte.Fill(TaulaIvaR)
            Dim Registres As Long : Registres = 0
            Dim ProgressBar As Integer : ProgressBar = 0
            ' An empty range cancels with a message and releases the objects before leaving.
            If TaulaIvaR.Rows.Count > 0 Then
                ToolStripBarraProgrés.BackColor = Color.Azure
                ToolStripBarraProgrés.Text = StrDup(10, "·")
                ToolStripBarraProgrés.Visible = True
                For Each Fila As DataRow In TaulaIvaR.Rows
                    ' One blocked row stops the whole run before anything is written. A row counts
                    ' as blocked if IvRBloquejat is set or, when a lock date is set (not
                    ' pbDataBuida), its entry date is on or before that date. Rows with a null
                    ' date skip the date test.
                    If Fila.Item("IvRBloquejat") OrElse (LaActual.DataBloqueig <> pbDataBuida AndAlso Not IsDBNull(Fila.Item("AscData")) AndAlso Fila.Item("AscData") <= LaActual.DataBloqueig) Then
                        Missatge = Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(Missatge, vbExclamation)
                        TaulaIvaR.Dispose()
                        DBAdapte.Dispose()
                        DBSta.Close()
                        DBSta.Dispose()
                        Exit Sub
                    End If
                    Registres = Registres + 1
                    ' Progress is ten characters wide. With 4 rows, after row 1 Int(10*2/4)=5
                    ' blocks show; after row 4 Int(12.5)=12, and Left trims the string back to 10
                    ' blocks.
                    ProgressBar = Int(10 * (Registres + 1) / TaulaIvaR.Rows.Count)
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(ProgressBar, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = Registres & " / " & TaulaIvaR.Rows.Count
                    StatusStrip1.Refresh()
                Next
            Else
                Missatge = Trad(1730.001, "No hi ha registres entre aquests límits.", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False) ' No hi ha registres entre aquests límits.
                MsgBox(Missatge, vbExclamation)
                TaulaIvaR.Dispose()
                DBAdapte.Dispose()
                DBSta.Close()
                DBSta.Dispose()
                Exit Sub
            End If
            '_______
            Sentencia = "SELECT IvaRep.IvRId, " _
                & "IvaRep.IvRNúmero, " _
                & "IvaRep.IvRDocument, " _
                & "AssentDet.AsDLínia, " _
                & "AssentCap.AsCData " _
                & "FROM (IvaRep LEFT JOIN (AssentCap RIGHT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " _
                & "ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi " _
                & "Where IvRNúmero >= " & CLng(txtNúmeroA.Text) _
                & " And IvRNúmero <= " & CLng(txtNúmeroZ.Text)
            If optOrdreData.Checked Then
                Sentencia = Sentencia _
                & " Order by AsCData, Trim(IvRSerieFactura & ''), Right(Space(15) & Trim(IvRDocument),15), AsCNúmero, AsDLínia"
            Else
                Sentencia = Sentencia _
                & " Order by Trim(IvRSerieFactura & ''), Right(Space(15) & Trim(IvRDocument),15), AsCNúmero, AsDLínia"
            End If

            DBAdapte = New OleDb.OleDbDataAdapter(Sentencia, DBSta)
            TaulaIvaR = New System.Data.DataTable
            DBAdapte.Fill(TaulaIvaR)
            ' Numbering starts at the lower bound but never below 1; a range starting at 0 with 5
            ' rows becomes 1 to 5, and the confirmation shows those same limits.
            Dim mNumerador As Long : mNumerador = CLng(Me.txtNúmeroA.Text)
            mNumerador = Math.Max(1, mNumerador)
            Dim mGwIvaR As New clsGwIvaRep
            ' Writes go through their own connection on CadenaConnexió, while reads stay on the
            ' read-only one.
            DBCnx = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            DBCnx.Open()
            Registres = 0
            ' The # and @ placeholders in the translated texts receive the row count, the first
            ' number and the last number.
            Missatge = Replace(Trad(1730.002, "Heu seleccionat # registres.", False), "#", CStr(TaulaIvaR.Rows.Count)) & fCR(1) _
                     & Replace(Trad(1730.003, "Es renumeraran consecutivament del # fins al @.", False), "#", CStr(mNumerador))
            Missatge = Replace(Missatge, "@", CStr(mNumerador + TaulaIvaR.Rows.Count - 1))
            If MsgBox(Missatge, vbYesNo) = vbYes Then
                For Each Fila As DataRow In TaulaIvaR.Rows
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    ' Each row is reloaded by its id and saved only when its number actually
                    ' changes, yet the counter advances for every row, so unchanged rows still use
                    ' up their number.
                    mGwIvaR.Carregar(LaActual, Fila.Item("IvRId"), DBCnx)
                    If mGwIvaR.IvRNúmero = mNumerador Then
                    Else
                        mGwIvaR.IvRNúmero = mNumerador
                        mGwIvaR.Desar(LaActual, DBCnx)
                    End If
                    mNumerador = mNumerador + 1
                    Registres = Registres + 1
                    ProgressBar = Int(10 * (Registres + 1) / TaulaIvaR.Rows.Count)
                    ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(ProgressBar, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = Registres & " / " & TaulaIvaR.Rows.Count
                    StatusStrip1.Refresh()
                Next
                DBCnx.Close()
                DBCnx.Dispose()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MsgBox(Trad(23.002, "Ordenació finalitzada", False))
            Else
                DBCnx.Close()
                DBCnx.Dispose()
            End If
            ' Reached both after renumbering and after the user declines; in either case the form
            ' closes.
            TaulaIvaR.Dispose()
            DBAdapte.Dispose()
            DBSta.Close()
            DBSta.Dispose()
            Me.Close()
        Finally
            ' Runs on every exit, including the early Exit Sub paths and exceptions, which are not
            ' caught here. It restores the cursor unless Me.Close has already disposed the form,
            ' and releases whatever objects were created.
            If Not Me.IsDisposed Then Me.Cursor = System.Windows.Forms.Cursors.Default
            If DBCnx IsNot Nothing Then DBCnx.Dispose()
            If TaulaIvaR IsNot Nothing Then TaulaIvaR.Dispose()
            If DBAdapte IsNot Nothing Then DBAdapte.Dispose()
            DBSta.Dispose()
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
