Imports System.Reflection

''' <summary>
''' Test helper for jobs opened from the main menu: the menu handlers make their forms and dialogs
''' themselves and show them modally. A timer of the UI thread, which keeps ticking inside their
''' modal loops, watches the open forms; a step queued with QuanSObri runs once on the first form of
''' its type that shows, after the activation a window manager would give it (Xvfb has none), and a
''' form still open after it is closed. A dialog left open 30 seconds is cancelled, so that no test
''' waits on it for ever.
''' </summary>
Public Module Finestres
    Private ReadOnly mPendents As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly mVistes As New HashSet(Of Form)
    Private ReadOnly mOberts As New Dictionary(Of Form, Date)
    Private mTimer As Timer
    Private mError As Exception

    ''' <summary>Runs xFer once on the next form of type T that shows, then closes it if still open.</summary>
    Public Sub QuanSObri(Of T As Form)(ByVal xFer As Action(Of T))
        zAfegir(Function(f) TypeOf f Is T, Sub(f) xFer(CType(f, T)))
    End Sub

    ''' <summary>Answers the next showing of xDiàleg (the form's own file dialog) with the file xCamí.</summary>
    Public Sub TriarFitxer(ByVal xDiàleg As FileDialog, ByVal xCamí As String)
        Dim xCamp = GetType(FileDialog).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance)
        zAfegir(Function(f) f Is xCamp.GetValue(xDiàleg),
                Sub(f)
                    CType(zCamp(xDiàleg, "fileNameComboBox"), ComboBox).Text = xCamí
                    CType(zCamp(xDiàleg, "openSaveButton"), Button).PerformClick()
                End Sub)
    End Sub

    ''' <summary>Answers the next InputBox (a plain form with one text box) with xResposta.</summary>
    Public Sub RespondreInputBox(ByVal xResposta As String)
        zAfegir(Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Count() = 1,
                Sub(f)
                    f.Controls.OfType(Of TextBox).Single().Text = xResposta
                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                End Sub)
    End Sub

    ''' <summary>Clicks a menu item as the user does, and lets the windows it opens settle.</summary>
    Public Sub Clicar(ByVal xItem As ToolStripItem)
        Assert.True(xItem.Enabled, xItem.Name & " is disabled")
        xItem.PerformClick()
        Application.DoEvents()
        Dim xError = mError
        mError = Nothing
        If xError IsNot Nothing Then Throw New Exception("A step on a window failed: " & xError.Message, xError)
    End Sub

    ''' <summary>Forgets the steps whose form never showed.</summary>
    Public Sub Oblidar()
        mPendents.Clear()
    End Sub

    ''' <summary>The box loses the focus, as when the user leaves it: its LostFocus check runs.</summary>
    Public Sub PerdreFocus(ByVal xControl As Control)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(xControl, {EventArgs.Empty})
    End Sub

    Private Function zCamp(ByVal xDiàleg As FileDialog, ByVal xNom As String) As Object
        Return GetType(FileDialog).GetField(xNom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(xDiàleg)
    End Function

    Private Sub zAfegir(ByVal xQuin As Func(Of Form, Boolean), ByVal xFer As Action(Of Form))
        mPendents.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(xQuin, xFer))
        If mTimer Is Nothing Then
            mTimer = New Timer With {.Interval = 50}
            AddHandler mTimer.Tick, AddressOf zTick
        End If
        mTimer.Start()
    End Sub

    Private Sub zTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible OrElse f Is pbfrmMenúGeneral OrElse f.MdiParent IsNot Nothing Then Continue For
            If Not mOberts.ContainsKey(f) Then mOberts(f) = Now
            If Now > mOberts(f).AddSeconds(30) AndAlso f.Modal Then
                f.DialogResult = DialogResult.Cancel
                f.Close()
                Continue For
            End If
            If zOcupat(f) OrElse mVistes.Contains(f) OrElse Not f.Enabled Then Continue For
            Dim i = mPendents.FindIndex(Function(p) p.Key(f))
            If i < 0 Then Continue For
            Dim xPendent = mPendents(i)
            mPendents.RemoveAt(i)
            mVistes.Add(f)
            f.BeginInvoke(New MethodInvoker(
                Sub()
                    If zOcupat(f) Then
                        ' The form's Shown (its checks, a box) comes first: the step waits for it.
                        mVistes.Remove(f)
                        mPendents.Insert(Math.Min(i, mPendents.Count), xPendent)
                        Return
                    End If
                    Try
                        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                        xPendent.Value.Invoke(f)
                    Catch ex As Exception
                        If mError Is Nothing Then mError = ex
                    Finally
                        mVistes.Remove(f)
                        If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                    End Try
                End Sub))
        Next
        For Each f In mOberts.Keys.Where(Function(x) x.IsDisposed OrElse Not x.Visible).ToArray()
            mOberts.Remove(f)
        Next
    End Sub

    ' A user acts on a form once its Shown has run (Mono raises it inside the showing, so a box it opens
    ' runs first), and not while a message box is open over it.
    Private ReadOnly mMostrat As FieldInfo = GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private Function zOcupat(ByVal f As Form) As Boolean
        Return Not CBool(mMostrat.GetValue(f)) OrElse Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm")
    End Function
End Module
