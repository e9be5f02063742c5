' Restores the form's saved position and size when it loads and saves them again when it closes.
' On load it also translates the caption and tagged control texts whenever the current language is
' not "CA". Pressing Enter moves focus like Tab. Closing also unchecks the matching menu item and
' closes the connection if it is open.
Imports System.Data.OleDb

Public Class frmPressupostos
    ''' <summary>
    ''' Load sets this True and the first Activated clears it, so Refresh runs once per load rather
    ''' than on every reactivation.
    ''' </summary>
    Dim mPrimeraActivació As Boolean = True
    Dim mGridAdapt As OleDbDataAdapter
    Dim mGridTable As DataTable
    Dim mTotalAdapt As OleDbDataAdapter
    Dim mTotalTable As DataTable
    Dim mConn As New OleDbConnection

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                Me.Refresh()
            End If

        Catch excepció As Exception
            MsgBox(Me.Name & "_Activated" & fCR(2) & excepció.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Grabar en Archivo INI los valores de Left, Top, Width y Height del formulario cerrado ...
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            ' Stores the current bounds under the form's name so the next Load can read them back.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch excepció As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(2) & excepció.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'e.KeyChar	-- Character corresponding to the key pressed.
        If e.KeyChar = ControlChars.Cr Then
            ' Enter is consumed and replaced by Tab, so it moves focus to the next control.
            e.Handled = True 'Vigilar al ponerlo a True, impide que el código se ejecute en los controles afectados
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub frmPressupostos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ' The last argument is three quarters of the screen extent, e.g. 600 when pbYmax is
            ' 800.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Size is capped by pbfrmlogo's size, e.g. a stored width of 1200 with a logo form
            ' 1000 wide gives 1000.
            Me.Width = Math.Min(FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Me.Height = Math.Min(FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax), pbfrmlogo.Height)

            'Traducció dels literals de la interficie pública
            If pbIdiomaActual <> "CA" Then
                Dim Control As Object
                If Me.Tag <> "" Then Text = Trad(Me.Tag, Text, False)
                For Each Control In Me.Controls
                    If Control.tag <> "" Then
                        Control.text = Trad(Control.Tag, Control.Text, False)
                    End If
                    ' Only controls whose name starts with "grp" (any case) have their children
                    ' translated, and only one level deep.
                    If LCase(Strings.Left(Control.name, 3)) = "grp" Then
                        For Each Ctrl As Object In Control.Controls
                            If Ctrl.tag <> "" Then Ctrl.text = Trad(Ctrl.Tag, Ctrl.Text, False)
                        Next
                    End If
                Next
            End If

        Catch excepció As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & excepció.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
'optDesquadrat "1330.01" i cercar "1330.03"
