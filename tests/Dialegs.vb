Imports System.Reflection

''' <summary>
''' Test helper: a job opens its dialogs modally, one inside another. Each form of a type given to
''' EnObrir is handed, once shown, to its action (after the activation a window manager would give it;
''' Xvfb has none) and closed if the action leaves it open. A dialog still open 20 seconds after it
''' showed is disposed, so that no test waits on it.
''' </summary>
Public Class Dialegs
    Implements IDisposable

    Private ReadOnly mAccions As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly mVistos As New Dictionary(Of Form, Date)
    Private WithEvents mTimer As New Timer With {.Interval = 50}

    Public Sub New()
        mTimer.Start()
    End Sub

    Public Sub EnObrir(Of T As Form)(xFer As Action(Of T))
        mAccions(GetType(T).Name) = Sub(f) xFer(CType(f, T))
    End Sub

    ''' <summary>The file dialog, Mono's own form: the path is typed in its file name box and accepted.</summary>
    Public Sub TriarFitxer(xFitxer As String)
        mAccions("DialogForm") =
            Sub(f)
                zControls(f).OfType(Of ComboBox).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = xFitxer
                f.AcceptButton.PerformClick()
            End Sub
    End Sub

    ''' <summary>An InputBox, a plain Form: xText is typed in its box and OK pressed.</summary>
    Public Sub EntrarText(xText As String)
        mAccions("Form") =
            Sub(f)
                zControls(f).OfType(Of TextBox).Single().Text = xText
                zControls(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End Sub
    End Sub

    Private Shared Function zControls(xPare As Control) As IEnumerable(Of Control)
        Return xPare.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(zControls(c)))
    End Function

    Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible OrElse f Is pbfrmMenúGeneral OrElse f.MdiParent IsNot Nothing OrElse f.GetType().Name = "MessageBoxForm" Then Continue For
            If mVistos.ContainsKey(f) Then
                If Now > mVistos(f).AddSeconds(20) Then f.Dispose()
                Continue For
            End If
            mVistos(f) = Now
            Dim xFer As Action(Of Form) = Nothing
            If Not mAccions.TryGetValue(f.GetType().Name, xFer) Then Continue For
            f.BeginInvoke(New MethodInvoker(
                Sub()
                    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                    xFer(f)
                    If Not f.IsDisposed AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then f.Close()
                End Sub))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class
