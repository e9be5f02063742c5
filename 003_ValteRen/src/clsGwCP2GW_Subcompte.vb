''' <summary>
''' Holds one record parsed from a fixed-width text line. CarregarDeTxt cuts each field at a fixed
''' 1-based position with Mid and trims it, so a short line leaves its trailing fields empty.
''' </summary>
Public Class clsGwCP2GW_Subcompte

  Public ComCodi As String
  Public ComDescripció As String
  Public ComNif As String
  Public ComDomicili As String
  Public ComPoblació As String
  Public ComProvíncia As String
  Public ComCodiPostal As String
  Public ComDivisa As String
  Public ComCodiDivisa As String
  Public ComDocumento As String

  Public Sub CarregarDeTxt(xLíniaTxt As String)
    Try
      ComCodi = Trim(Mid(xLíniaTxt, 1, 12))
      ComDescripció = Trim(Mid(xLíniaTxt, 13, 40))
      ComNif = Trim(Mid(xLíniaTxt, 53, 15))
      ComDomicili = Trim(Mid(xLíniaTxt, 68, 35))
      ComPoblació = Trim(Mid(xLíniaTxt, 103, 25))
      ComProvíncia = Trim(Mid(xLíniaTxt, 128, 20))
      ComCodiPostal = Trim(Mid(xLíniaTxt, 148, 5))
      ComDivisa = Trim(Mid(xLíniaTxt, 153, 1))
      ComCodiDivisa = Trim(Mid(xLíniaTxt, 154, 5))
      ComDocumento = Trim(Mid(xLíniaTxt, 159, 1))

    Catch ex As Exception
      ' Unlike clsGwCP2GW_Diari.CarregarDeTxt, this only shows the message and does not rethrow.
      ' The caller continues with whatever fields were assigned before the failure.
      MsgBox("clsGwCP2GW_Subcompte.CarregarDeTxt" & fCR(1) & xLíniaTxt & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

End Class
