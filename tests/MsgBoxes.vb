Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: the program answers errors and questions with MsgBox, which would wait for a user.
''' A background watcher closes each message box, keeps its text in Vistos and answers it with the next
''' value queued in Respostes (closing it unanswered when the queue is empty).
''' </summary>
Public Module MsgBoxes
    Public ReadOnly Vistos As New List(Of String)
    Public ReadOnly Respostes As New Queue(Of DialogResult)
    Private mFil As Thread

    Public Sub Vigilar()
        SyncLock Vistos
            Vistos.Clear()
            Respostes.Clear()
            If mFil IsNot Nothing Then Return
            mFil = New Thread(AddressOf zVigilar) With {.IsBackground = True}
            mFil.Start()
        End SyncLock
    End Sub

    Private Sub zVigilar()
        Do
            Thread.Sleep(100)
            Try
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If f.GetType().Name <> "MessageBoxForm" OrElse Not f.IsHandleCreated OrElse f.Tag IsNot Nothing Then Continue For
                    Dim xText = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f))
                    Dim xResposta = DialogResult.Cancel
                    SyncLock Vistos
                        Vistos.Add(xText)
                        If Respostes.Count > 0 Then xResposta = Respostes.Dequeue()
                    End SyncLock
                    f.Tag = "vist"
                    f.BeginInvoke(New MethodInvoker(Sub()
                                                        f.DialogResult = xResposta
                                                        f.Close()
                                                    End Sub))
                Next
            Catch
            End Try
        Loop
    End Sub
End Module
