''' <summary>
''' Print-options dialog for the annual accounts. On load it translates its own caption and every
''' tagged control's caption through Trad, going one level into containers named "grp", then shows
''' the current accounting's name and path and fills in the comparison path. Each handler writes its
''' choice straight into wOpc fields of the form held in pbFrmComptesAnuals, which must be set
''' before the dialog loads. The listing button sets wOpcContinuar to True before closing, and no
''' other way of closing sets it.
''' </summary>
Public Class frmComptesAnualsOpcionsImpressió

    ''' <summary>
    ''' Untyped, so every wOpc access is late-bound on the owning form.
    ''' </summary>
    Public pbFrmComptesAnuals

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmComptesAnualsOpcionsImpressió_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Trad(Me.Tag, Me.Text, False)
        Dim ctl
        For Each ctl In Controls
            If ctl.tag <> "" Then ctl.text = Trad(ctl.Tag, ctl.Text, False)
            ' Only controls named "grp…" (in any case) have their children translated, and
            ' controls nested deeper are skipped.
            If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                Dim ctl2
                For Each ctl2 In ctl.Controls
                    If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.Tag, ctl2.Text, False)
                Next
            End If
        Next

        lblActualNom.Text = LaActual.Nom
        lblActual.Text = LaActual.Camí

        lblComparadaNom.Text = ""
        chkAnterior.Checked = pbFrmComptesAnuals.wOpcIncloureAnterior
        ' If no comparison path is stored yet but LaComparada already has one, that path becomes
        ' the default.
        If pbFrmComptesAnuals.wOpcComptabilitatAnterior = "" And LaComparada.Camí <> "" Then pbFrmComptesAnuals.wOpcComptabilitatAnterior = LaComparada.Camí
        txtComparada.Text = pbFrmComptesAnuals.wOpcComptabilitatAnterior
    End Sub

    Private Sub optZerosSí_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZerosSí.CheckedChanged
        pbFrmComptesAnuals.wOpcPartidesZero = optZerosSí.Checked
    End Sub

    ''' <summary>
    ''' Both handlers read optZerosSí, so the stored value is True exactly when "Sí" is selected,
    ''' whichever button raised the event.
    ''' </summary>
    Private Sub optZerosNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZerosNo.CheckedChanged
        pbFrmComptesAnuals.wOpcPartidesZero = optZerosSí.Checked
    End Sub

    Private Sub optComptesCap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComptesCap.CheckedChanged
        ' The three account-detail radio buttons store 0, 1 and 2 respectively.
        pbFrmComptesAnuals.wOpcDetallComptes = 0
    End Sub

    Private Sub optComptesTots_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComptesTots.CheckedChanged
        pbFrmComptesAnuals.wOpcDetallComptes = 1
    End Sub

    Private Sub optComptesDepèn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optComptesDepèn.CheckedChanged
        pbFrmComptesAnuals.wOpcDetallComptes = 2
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        pbFrmComptesAnuals.wOpcContinuar = True
        Me.Close()
    End Sub

    Private Sub btnExplorar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExplorar.Click
        xExplorar()
    End Sub

    Private Sub xExplorar()
        Try
            ' Browsing starts from the typed comparison path, or from the current accounting's
            ' path when the box is empty.
            Dim fDir As String = LaComparada.Explorar(IIf(txtComparada.Text = "", LaActual.Camí, txtComparada.Text))
            If fDir <> "" Then
                ' The comparison is emptied first, and if Carregar returns False the text box and
                ' the stored path keep their old values.
                LaComparada.Buidar()
                If LaComparada.Carregar(fDir, False, False, True, "") Then
                    txtComparada.Text = LaComparada.Camí
                    pbFrmComptesAnuals.wOpcComptabilitatAnterior = LaComparada.Camí
                    btnLlistar.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub chkAnterior_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnterior.CheckedChanged
        ' The comparison group is usable only while the previous year is included.
        grpComparatiu.Enabled = chkAnterior.Checked
        pbFrmComptesAnuals.wOpcIncloureAnterior = chkAnterior.Checked
    End Sub
End Class
