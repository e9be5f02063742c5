' Runs one-time setup when the form is first shown: it selects the journal in comboDiaris from the
' current settings, then refreshes the data. The refresh menu item fills the grid through
' zOmplirGrid with an empty argument.
Imports ValteRen.ModFuncions
Imports ValteRen.clsDades
Imports ValteRen.modValteRen
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Clearing the flag first makes this setup run on the first Shown event only.
            If mPrimeraActivació Then
                mPrimeraActivació = False
                Me.Refresh()

                If LaActual.OpcióMultiDiari Then
                    If LaActual.DiariActiuId = "" Then
                        ' With no active journal id, the first item is chosen, so the combo needs
                        ' at least one item here.
                        comboDiaris.Text = comboDiaris.Items(0)
                    Else
                        For Each FilaComboDiaris In comboDiaris.Items
                            ' Matches the id against the item's first two characters after
                            ' trimming; if several items match, the last one stays selected.
                            If LaActual.DiariActiuId = Trim(Strings.Left(Trim(FilaComboDiaris), 2)) Then
                                comboDiaris.Text = FilaComboDiaris
                            End If
                        Next
                    End If
                Else
                    comboDiaris.Text = ""
                End If

                mnuRefrescar_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try

    End Sub

    Private Sub btnRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        'Ompli primer grid
        zOmplirGrid("")
    End Sub

End Class
