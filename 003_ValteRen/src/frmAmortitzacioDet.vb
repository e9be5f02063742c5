''' <summary>
''' Shows one amortization detail entry of a chapter so it can be edited or saved as a new one. On
''' the first activation the form loads the entry into mClsAmortDet and fills the boxes. When
''' editing, it may then lock the date, amount and percentage. The save button checks the date
''' against the chapter's latest amortization, writes the boxes back into that same object and
''' stores it. Load restores the window geometry and translates captions, and FormClosing stores the
''' geometry again.
''' </summary>
Public Class frmAmortitzacioDet
    Public mAcId As Long            ' Ha de contenir en el load el id del captol al que pertany
    ''' <summary>
    ''' Id of the entry that Carregar reads, both on first activation and again after a failed save.
    ''' </summary>
    Public mAdId As Long
    ''' <summary>
    ''' When False, saving requires a later date and sets the new-entry fields. When True,
    ''' zBloquejarControls may lock fields.
    ''' </summary>
    Public mEditar As Boolean = False
    ''' <summary>
    ''' The save handler changes and stores this same object, so any field loaded by Carregar that
    ''' the form does not show keeps its loaded value.
    ''' </summary>
    Private mClsAmortDet As New clsGWAmortDet
    ''' <summary>
    ''' Set in Load and cleared on the first Activated, so the entry is loaded once only.
    ''' </summary>
    Private mPrimeraActivacio As Boolean

    Private Sub zCarregarAmortDet()
        Try
            mClsAmortDet = New clsGWAmortDet
            ' The object is replaced first, so nothing from an earlier load remains.
            mClsAmortDet.Carregar(LaActual, mAdId)
            With mClsAmortDet
                txtAmortCapId.Text = mAcId
                txtAmortDetId.Text = mAdId
                ' Concatenating "" turns the helper's result into text, so a Nothing or DBNull
                ' result shows as an empty box.
                txtADData.Text = DataBuidaToNull(.ADData) & ""
                ' Shows thousands grouping and two decimals in the current culture, e.g. 1234.5
                ' becomes 1,234.50 under an English culture.
                txtADImport.Text = Format(.ADImport, "#,0.00")
                txtADObservacions.Text = .ADObservacio
                txtADDataInici.Text = DataBuidaToNull(.ADDataInici) & ""
                txtADPercentAnual.Text = .ADPercentAnual
            End With
            zBloquejarControls()
        Catch ex As Exception
            MsgBox("zCarregarAmortDet" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub zBloquejarControls()
        Try
            Dim mClsGWAmortCap As New clsGwAmortCap
            Dim mClsAmortDetPrev As New clsGWAmortDet

            If mEditar Then
                ' Gets the chapter's latest amortization by the "ADid" order.
                mClsAmortDetPrev = mClsGWAmortCap.UltimaAmortitzacio(LaActual, mClsAmortDet.ADACId, "ADid")

                ' ADACId is a Long used as a Boolean here, so the block runs only when the latest
                ' entry has a nonzero chapter id.
                If mClsAmortDetPrev.ADACId Then
                    ' If this entry is the latest, the fields lock only when ADAsdIdDet > 0. Any
                    ' older entry is always locked.
                    If mClsAmortDetPrev.ADId = mAdId Then
                        ' No tenim cap amortització local anterior
                        If Not (mClsAmortDetPrev.ADAsdIdDet > 0) Then
                            ' No cal verificar ka data ja que la verificació es fa abans de carregar
                        Else
                            ' Because mEditar is True here, each assignment locks its control and
                            ' disables the calendar button, leaving only observations editable.
                            txtADData.ReadOnly = mEditar
                            btnCalendariAdData.Enabled = Not (mEditar)
                            txtADImport.ReadOnly = mEditar
                            txtADPercentAnual.ReadOnly = mEditar
                            txtADObservacions.Focus()
                        End If
                    Else
                        ' Es poden canviar les dades bloquejar al carregar
                        txtADData.ReadOnly = mEditar
                        btnCalendariAdData.Enabled = Not (mEditar)
                        txtADImport.ReadOnly = mEditar
                        txtADPercentAnual.ReadOnly = mEditar
                        txtADObservacions.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " zBloquejarControls" & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivacio Then
            mPrimeraActivacio = False
            ' Without the flag, every return of focus would reload the entry and discard unsaved
            ' edits.
            zCarregarAmortDet()
        End If
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The Load handler reads these values back on the next opening.
        FormSettingsDesar(Name, Left, Top, Width, Height)
    End Sub
    Private Sub frmAmortitzacioDet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is swallowed and sent as Tab, so it moves to the next control instead of acting as
        ' a button press.
        If e.KeyChar = Microsoft.VisualBasic.Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmAmortitzacioDet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mPrimeraActivacio = True

        Try
            ' Passes defaults and limits derived from the main menu form's size.
            Top = FormSettingTop(Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Left = FormSettingLeft(Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Width = FormSettingWidth(Name, 755, MinimumSize.Width, pbfrmMenúGeneral.Width)
            Height = FormSettingHeight(Name, 340, MinimumSize.Height, pbfrmMenúGeneral.Height)

            ' Both language variants are passed in one string, separated by {ES}.
            Me.Text = Trad("Fitxa detall d'amortitzacions{ES}Ficha detalle de amortizaciones", "", False)

            ' Only controls with a non-empty Tag are translated.
            For Each ctl In Controls
                If ctl.tag <> "" Then
                    ctl.text = Trad(ctl.tag, ctl.text, False)
                End If
                ' Goes one level into controls whose names start with grp or pan, in any case.
                ' Deeper nesting is not visited.
                If LCase(Strings.Left(ctl.name, 3)) = "grp" Or LCase(Strings.Left(ctl.name, 3)) = "pan" Then
                    For Each ctlX In ctl.Controls
                        If ctlX.tag <> "" Then
                            ctlX.text = Trad(ctlX.tag, ctlX.text, False)
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(Name & "_Load" & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
        Dim mClsGWAmortDet As New clsGWAmortDet
        Dim mClsAmortCap As New clsGwAmortCap

        Try
        ' Here the latest entry is taken by date, for the order check below.
        mClsGWAmortDet = mClsAmortCap.UltimaAmortitzacio(LaActual, mAcId, "ADData")

        With mClsAmortDet
            If IsDate(txtADData.Text) Then
                ' A new date must be strictly later than the latest one. For example, with a
                ' latest entry of 15/03, entering 15/03 is rejected. Edits skip this check.
                If mClsGWAmortDet.ADData >= CDate(txtADData.Text) And Not (mEditar) Then
                    MsgBox(Trad("La data ha de ser posterior a la de l'última amortització{ES}la fecha tiene que ser posterior a la de la última amortización", "", False))
                Else
                    If Not (mEditar) Then
                        ' -1 is not > 0, so zBloquejarControls later leaves this entry editable
                        ' while it is the latest.
                        .ADAsdIdDet = -1
                        .ADPercentAnual = 0     ' No podem tenir cap tipus d'interes si hi ha més d'una amortització
                        .ADImport = CDbl(txtADImport.Text)
                    Else
                        ' Keeps the stored amount before the box value overwrites it.
                        .mImportAnterior = .ADImport
                        If .ADImport <> CDbl(txtADImport.Text) Then
                            .ADImport = CDbl(txtADImport.Text)
                            ' The percentage resets only when the amount actually changed;
                            ' otherwise the one in its box is kept.
                            .ADPercentAnual = 0        ' El percentatge d'amortització anual queda a 0 
                        Else
                            .ADPercentAnual = CDbl(txtADPercentAnual.Text)
                        End If
                    End If
                    ' Date and observations are written on both the new and the edit paths.
                    .ADData = CDate(txtADData.Text)
                    .ADObservacio = txtADObservacions.Text
                    ' If Desar fails, the form stays open with the user's input, and the entry is
                    ' read again so that a new attempt starts from the stored amount.
                    If .Desar(LaActual) Then Me.Close() Else .Carregar(LaActual, mAdId)
                End If
            Else
                ' An unparseable date leaves the form open with nothing stored.
                MsgBox(Trad(8.013, "Data incorrecta", False))
            End If
        End With
        Catch ex As Exception
            MsgBox(Name & " btnDesar_i_Sortir_Click" & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub btnCalendariACData_Click(sender As Object, e As EventArgs) Handles btnCalendariAdData.Click
        Dim mData As Date = Nothing
        If IsDate(txtADData.Text) Then
            mData = CDate(txtADData.Text)
        Else
            mData = Today
        End If
        ' If the result equals Nothing, the default Date, the box stays unchanged.
        mData = Calendari(mData)
        If Not mData = Nothing Then txtADData.Text = mData
    End Sub

    Private Sub txtADImport_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtADImport.KeyPress

    End Sub
    Private Sub txtADImport_LostFocus(sender As Object, e As EventArgs) Handles txtADImport.LostFocus
        Try
            ' If conversion fails, the exception is swallowed and the typed text stays as it is.
            txtADImport.Text = Format(CDbl(PuntToComa(txtADImport.Text, True)), "#,0.00")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtADPercentAnual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtADPercentAnual.KeyPress

    End Sub

    Private Sub txtADPercentAnual_LostFocus(sender As Object, e As EventArgs) Handles txtADPercentAnual.LostFocus
        Try
            ' The percentage is shown with two decimals, like the amount; failures are swallowed
            ' the same way.
            txtADPercentAnual.Text = Format(CDbl(PuntToComa(txtADPercentAnual.Text, True)), "#,0.00")
        Catch ex As Exception
        End Try
    End Sub

End Class
