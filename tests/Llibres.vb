''' <summary>
''' Test helpers for the tax books and due-date jobs: a modal window that a menu handler creates and
''' shows is driven once it is up, and accounts and entries are made as the entry editor makes them.
''' </summary>
Public Module Llibres

    ''' <summary>
    ''' Runs xObrir (a menu click, a button) that shows a modal T; once T is up, xFer drives it, and
    ''' T is closed if still open, so that xObrir returns. xQuin picks T among the open forms. If no
    ''' T comes up within 30 seconds, the windows opened since are closed, so that no test hangs.
    ''' </summary>
    Public Function Modal(Of T As Form)(ByVal xObrir As Action, ByVal xFer As Action(Of T), Optional ByVal xQuin As Func(Of T, Boolean) = Nothing) As T
        Dim xForm As T = Nothing
        Dim xAbans = Application.OpenForms.Cast(Of Form).ToList()
        Dim xLímit = Now.AddSeconds(30)
        Dim xRellotge As New Timer With {.Interval = 50}
        AddHandler xRellotge.Tick, Sub()
                                       Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso (xQuin Is Nothing OrElse xQuin(x)))
                                       If f Is Nothing AndAlso Now > xLímit Then
                                           xRellotge.Stop()
                                           For Each x In Application.OpenForms.Cast(Of Form).Except(xAbans).Reverse().ToList()
                                               x.Close()
                                           Next
                                       End If
                                       If f Is Nothing Then Return
                                       xRellotge.Stop()
                                       xForm = f
                                       Try
                                           xFer(f)
                                       Finally
                                           If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                       End Try
                                   End Sub
        xRellotge.Start()
        Try
            xObrir()
        Finally
            xRellotge.Dispose()
        End Try
        Assert.NotNull(xForm)
        Return xForm
    End Function

    ''' <summary>
    ''' What a window manager does when a window comes up: activates it. Under Xvfb, with no window
    ''' manager, Mono raises no Activated event, and some forms load their data there.
    ''' </summary>
    Public Sub Activar(ByVal xForm As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(xForm, {EventArgs.Empty})
    End Sub

    ''' <summary>A new entry on xData with one line per {account, "D"/"H", amount, document}.</summary>
    Public Function Assentament(ByVal xData As Date, ParamArray xLínies()() As Object) As List(Of clsGwAssentDet)
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = xData
        xCap.AscDescripció = "Prova"
        Assert.True(xCap.CrearNouAssentCap())
        Dim xDets As New List(Of clsGwAssentDet)
        For Each xL In xLínies
            CrearCompte(xL(0))
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = xDets.Count + 1,
                .AsdCompte = xL(0), .AsdDH = xL(1), .AsdImport = xL(2), .AsdControl = xL(3), .AsdDescripció = "Prova " & xL(3)}
            Assert.True(xDet.CrearNouAssentDet())
            xDets.Add(xDet)
        Next
        Return xDets
    End Function

End Module
