Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form

    ' 10.12.2015:   per contemplar el parametre: Arxius de automatitzacions: XlsSiiSopRep

    '                                                   '             en el moment d'arribar a l'streamreader, el grid ja es desde on es comprova si esta anulat o be si 
    '                                                   '             te dades minimes pedent de rebre

    Private Sub me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On close, the XlsSiiRep argument is cleared, so a later manual opening loads without the
        ' generator presets.
        Try
            mFormClosing = True
            '
            pbfrmMenúGeneral.mnuArxiusIvaRep.Checked = False
            '
            FormSettingsDesar(Name, Left, Top, Width, Height)
            '
            ' en el cas de grec (vegi mes avall al me_load, 10.12.2015:   per contemplar el parametre: Arxius de automatitzacions: XlsSiiSopRep) 
            '
            If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") Then pbComLinArgProcés = ""     ' 10.12.2015
            '
        Catch ex As Exception
            MsgBox(Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '-------------------------------------------------------------------------------------------------------------
        '   W10  (bug designer 23.03.2020)
        '   traduccions del formulari, a posar amb el codi del module Globalització
        '-------------------------------------------------------------------------------------------------------------
        mFormLoaded = False
        mFormClosing = False

        ' Cleared outside the Try so the label is empty even if loading fails.
        lblProcésEnCurs.Text = ""

        Try

            '
            ' configurar la mida i la posicio del formulari
            '

            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 1000, 800, pbXmax)
            Height = FormSettingHeight(Name, 600, 400, pbYmax)

            '
            ' traduccio del formulari
            '
            Text = Trad(1820.021, "Factures emeses", False) & " - " & Trad(Tag, Text, True)
            '
            '
            For Each CONTROL As Object In Controls
                ' Only controls with a non-empty Tag are translated, and only one level of
                ' children is visited, inside controls whose name starts with "grp" or "pan".
                If CONTROL.tag <> "" Then CONTROL.text = Trad(CONTROL.tag, CONTROL.text, False)
                If LCase(Strings.Left(CONTROL.name, 3)) = "grp" Or LCase(Strings.Left(CONTROL.name, 3)) = "pan" Then
                    For Each subcontrol As Object In CONTROL.Controls
                        If subcontrol.tag <> "" Then subcontrol.text = Trad(subcontrol.tag, subcontrol.text, False)
                    Next
                End If
            Next
            '
            ' fi traduccio del formulari

            mIvRPerc = LaActual.IvaRepPerc()

            ' Computed before zOmplirGrid and true only when the form was launched with the
            ' XlsSiiRep argument, compared case-insensitively.
            mCalOmplirDadesDefecte = (UCase(pbComLinArgProcés) = UCase("XlsSiiRep"))

            zOmplirGrid()

            '   W10 si prové del generador de registre SII procedim a la importació. (DE MOMENT DESACTIVAT: 11.02.2020)
            If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") Then
                ' Only a trimmed name ending in ".csv" in any case switches to CSV, so " Dades.CSV
                ' " selects it; any other extension leaves the export option as designed.
                If LCase(Strings.Right(Trim(pbComLinArgOpció3), 4)) = LCase(".csv") Then optCSV.Checked = True
            End If

            ' Stays False if any step above throws, so it marks a load that completed.
            mFormLoaded = True

        Catch ex As Exception
            ' Errors are only reported, not rethrown, so the form still opens with whatever was
            ' set before the failure.
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try

    End Sub

End Class
