''' <summary>
''' A dialog that lets the user pick one of three receipt descriptions and reports the choice
''' through the variables pbTriat and pbTriatDescripció, held outside the form. The caller sets
''' mDescripcio before showing it. Loading clears pbTriat, so closing without Accept leaves it
''' empty. Accept stores "0", "1" or "2", with the trimmed custom text only for option 2.
''' </summary>
Public Class frmCCRemesaDescripcioRebutXml


    ''' <summary>
    ''' Must be set before the form loads, because Me_Load copies it into opt1's caption once.
    ''' </summary>
    Public mDescripcio As String = ""


#Region " Propietats "

#End Region

#Region " Mètodes Publics "

#End Region

#Region " Mètodes Privats "
#End Region


    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Cleared first so that Cancel or closing the window records no choice.
        pbTriat = ""

        If modValteRen.pbIdiomaActual <> "CA" Then
            Me.Text = "Generar un fichero bancario normalizado"
            For Each Ctrl As Control In Me.Controls
                ' Only top-level controls whose names start with these prefixes get translated
                ' captions.
                Select Case Strings.Left(Ctrl.Name, 3)
                    Case "grp", "btn", "lbl", "opt", "chk"
                        Ctrl.Text = Trad(Ctrl.Tag, Ctrl.Text, False)
                    Case Else
                End Select
            Next
        End If


        opt0.Text = "Factura num. xxx/nn"
        opt1.Text = mDescripcio
        opt2.Text = ""
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With no option checked, pbTriat keeps the empty value set on load.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        If opt0.Checked = True Then
            pbTriat = "0"
            pbTriatDescripció = ""
        End If
        If opt1.Checked = True Then
            pbTriat = "1"
            pbTriatDescripció = ""
        End If
        If opt2.Checked = True Then
            pbTriat = "2"
            pbTriatDescripció = Trim(txtDescripcio.Text)
        End If
        Me.Close()
    End Sub

    Private Sub opt0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt0.CheckedChanged
        txtDescripcio.ReadOnly = True
    End Sub

    Private Sub opt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged
        txtDescripcio.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Only the custom option unlocks the text box; the other two handlers lock it again.
    ''' </summary>
    Private Sub opt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt2.CheckedChanged
        txtDescripcio.ReadOnly = False
        txtDescripcio.Focus()
    End Sub
End Class
