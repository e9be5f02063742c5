' Dialog for entering a new account's code, description and NIF. On load it clears the shared
' pbTriat* results, uses the current PGC (or "2008" when LaActual.PGC is empty) and translates
' captions through control tags. Leaving the code box expands the code and fills the description
' from the PGC lookup, and F1 or the pick button opens TriaComptePGC. Accept copies the three
' boxes into the pbTriat* variables before closing, so callers read them after the form closes,
' while Cancel leaves them empty.
Imports System.Windows.Forms
Imports ValteRen.modGemWinComú
Imports ValteRen.modValteRen

Public Class frmComptesAlta
    Private mPGC As String
    ''' <summary>
    ''' Set True in Load so the initial focus is placed only on the first Activated event, not each
    ''' time the form regains activation.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not mPrimeraActivació Then Exit Sub
        mPrimeraActivació = False
        If txtComCodi.Enabled Then
            txtComCodi.Focus()
        Else
            txtComDescripció.Focus()
        End If
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F1 runs the PGC picker and then sends TAB to move on; Enter sends TAB so it advances
            ' between fields.
            Case Keys.F1
                zTriaComptePGC()
                SendKeys.Send("{TAB}")
            Case Keys.Enter
                SendKeys.Send("{TAB}")
        End Select
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        pbTriatCompteCodi = "" : pbTriatCompteDescripció = "" : pbTriatNif = ""
        mPGC = IIf(LaActual.PGC = "", "2008", LaActual.PGC)
        lblPGC.Text = "PGC " & mPGC : lblPGCbis.Text = "PGC " & mPGC : lblDescripcióPGC.Text = ""
        zMostrarDescripcióPGC()
        Text = Trad(Tag, "", True)
        For Each l In Controls
            If l.tag <> "" Then l.text = Trad(l.tag, l.text, False)
        Next
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAcceptar.Click
        pbTriatCompteCodi = txtComCodi.Text
        pbTriatCompteDescripció = txtComDescripció.Text
        pbTriatNif = txtComNif.Text
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtComCodi_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtComCodi.LostFocus
        Dim wd As String
        txtComCodi.Text = LaActual.ExpandirCodiCompte(txtComCodi.Text)
        If txtComCodi.Text <> "" Then
            wd = GwMissatges.PGCComDescripció(mPGC, txtComCodi.Text, LaActual.Idioma)
            ' The description is overwritten only when the lookup returns text, cut to the box's
            ' MaxLength.
            If wd <> "" Then _
                txtComDescripció.Text = Microsoft.VisualBasic.Left(wd, txtComDescripció.MaxLength)
        End If
        zMostrarDescripcióPGC()
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTriaCompte.Click
        zTriaComptePGC()
    End Sub

    Private Sub zMostrarDescripcióPGC()
        ' Only codes of up to four characters get the PGC description label, shown just when it
        ' differs from the description box; longer codes hide lblPGC only.
        If Len(txtComCodi.Text) <= 4 Then
            lblDescripcióPGC.Text = GwMissatges.PGCComDescripció(mPGC, txtComCodi.Text, LaActual.Idioma)
            lblDescripcióPGC.Visible = lblDescripcióPGC.Text <> txtComDescripció.Text
            lblPGC.Visible = lblDescripcióPGC.Visible
        Else
            lblPGC.Visible = False
        End If
    End Sub

    Private Sub zTriaComptePGC()
        Dim w As String
        w = TriaComptePGC(txtComCodi.Text, mPGC)
        If w <> "" Then
            txtComCodi.Text = w
            txtComDescripció.Text = Microsoft.VisualBasic.Left(pbTriatComptePGCDescripció, txtComDescripció.MaxLength)
            zMostrarDescripcióPGC()
        End If
        ' The picker's shared results are cleared whether or not a code was chosen.
        pbTriatComptePGCCodi = "" : pbTriatComptePGCDescripció = ""
    End Sub
End Class
