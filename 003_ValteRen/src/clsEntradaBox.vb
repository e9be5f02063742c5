''' <summary>
''' Turns the frmEntradaBox form into a simple input prompt: callers set the public fields, call
''' ShowDialog, then read Cancelat, TextEntrat or NúmeroEntrat. ShowDialog copies the title,
''' description, maximum length, starting text and the numeric and password flags onto a new form,
''' then shows it modally. Afterwards it reads the outcome from pbTriatCancel and pbTriat, not from
''' the form's own controls, and disposes of the form.
''' </summary>
Public Class clsEntradaBox
#Region "Propietats d'instància"
    Public Títol, Descripció As String
    Public Longitud As Integer
    Public TextEntrat As String
    Public NúmeroEntrat As Double
    Public ÉsNumèric, ÉsPassword As Boolean
    Public Cancelat As Boolean
#End Region
#Region "Mètodes Públics"
    Public Sub Buidar()
        Títol = "" : Descripció = "" : Longitud = 0 : TextEntrat = "" : NúmeroEntrat = 0
        ÉsNumèric = False : ÉsPassword = False : Cancelat = False
    End Sub
    Public Sub ShowDialog()
        Dim ef As New frmEntradaBox
        With ef
            .StartPosition = FormStartPosition.CenterParent
            'títol del formulari
            .Text = IIf(Títol = "", Application.ProductName, Títol)
            'Descripció
            .lblDescripció.Text = Descripció
            'longitud del text
            .txtTextEntrat.MaxLength = Longitud
            .txtTextEntrat.Text = TextEntrat

            'datos numéricos
            .mÉsNumèric = ÉsNumèric
            'alineacion derecha para datos numéricos
            .txtTextEntrat.TextAlign = IIf(ÉsNumèric, HorizontalAlignment.Right, HorizontalAlignment.Left)
            'datos password
            If ÉsPassword Then .txtTextEntrat.PasswordChar = "*"

            'obrir el formulari
            .ShowDialog()

            'Si s'ha triat cancel ...
            If pbTriatCancel = True Then
                ' Cancelat is only ever set to True here, so an instance that is reused needs
                ' Buidar before its next prompt to clear it.
                Cancelat = True
            Else
                If ÉsNumèric Then
                    'datos numéricos
                    NúmeroEntrat = pbTriat
                Else
                    'datos texto
                    TextEntrat = pbTriat
                End If
            End If

        End With
        ef.Dispose()
    End Sub
#End Region
End Class
