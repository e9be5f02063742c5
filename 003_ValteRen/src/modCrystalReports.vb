Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Friend Module modCrystalReports

    Public Sub PasParamCR(ByVal xCryRpt As ReportDocument, ByVal xNom As String, ByVal xValor As Object)
        Try
            Dim xParFieldDefs As ParameterFieldDefinitions = xCryRpt.DataDefinition.ParameterFields()
            ' The parameter is looked up by name. An unknown name throws, which only shows a
            ' message box.
            Dim xPFD As ParameterFieldDefinition = xParFieldDefs.Item(xNom)
            Dim xCurVal As ParameterValues = xPFD.CurrentValues
            Dim xDiscreteVal As New ParameterDiscreteValue()
            xDiscreteVal.Value = xValor
            ' The value is added to the parameter's current values. ApplyCurrentValues then writes
            ' them back to the report.
            xCurVal.Add(xDiscreteVal)
            xPFD.ApplyCurrentValues(xCurVal)
        Catch ex As Exception
            MsgBox("ERROR  'PasParamCR'    PARAM:" & xNom & "   VALOR:" & xValor)
        End Try
    End Sub
    ''' <summary>
    ''' Errors are shown in a message box and not rethrown, so the caller carries on either way.
    ''' </summary>
    Public Sub CanviarFormulaSeleccio(ByVal xCryRpt As ReportDocument, ByVal novaFormula As String)
        Try
            xCryRpt.DataDefinition.RecordSelectionFormula = novaFormula
        Catch ex As Exception
            ' Manejar errores si la fórmula de selección es inválida o no se puede cambiar
            MsgBox("Error al cambiar la fórmula de selección: " & ex.Message)
        End Try
    End Sub
    Public Sub CanviarConsultaSQL(ByVal xCryRpt As ReportDocument, ByVal novaConsulta As String)
        Try
            ' The query runs on the database the report's tables log on to, and its rows become the
            ' report's data.
            Dim xCI As ConnectionInfo = xCryRpt.Database.Tables(0).LogOnInfo.ConnectionInfo
            Dim xTaula As New DataTable
            Using xDA As New OleDb.OleDbDataAdapter(novaConsulta, "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & xCI.DatabaseName & ";Jet OLEDB:Database Password=" & xCI.Password & ";")
                xDA.Fill(xTaula)
            End Using
            xCryRpt.SetDataSource(xTaula)
        Catch ex As Exception
            ' Manejar errores si la consulta SQL es inválida o no se puede cambiar
            MsgBox("Error al cambiar la consulta SQL: " & ex.Message)
        End Try
    End Sub
    Public Sub EliminarGrup(ByVal xViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        Dim xCryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' This loads its own copy of the report file from the application folder, not whatever the
        ' viewer already shows.
        xCryRpt.Load(Application.StartupPath & "\ExtractesCCentre.rpt")
        Dim reportDocument As CrystalDecisions.ReportAppServer.ClientDoc.ISCDReportClientDocument = xCryRpt.ReportClientDocument

        Try
            Dim groups = reportDocument.DataDefinition.Groups
            Dim groupCount As Integer = groups.Count
            'El bucle recorre desde el último grupo hasta el segundo (índice 1), 
            'asegurándose de no intentar eliminar el primer grupo (índice 0)

            If groupCount > 0 Then
                ' Removing from the end keeps lower indexes valid, and group 0 is always kept.
                ' With 3 groups, indexes 2 and 1 go. With no groups, the viewer is left unchanged.
                For i As Integer = groupCount - 1 To 1 Step -1
                    Dim groupToRemove = groups(i)
                    reportDocument.DataDefController.GroupController.Remove(groupToRemove)
                    groupCount -= 1 ' Actualizar el contador después de eliminar un grupo  
                Next
                ' Actualizar la vista del reporte
                xViewer.ReportSource = xCryRpt
            Else
                xCryRpt.Close()
                xCryRpt.Dispose()
            End If
        Catch ex As Exception
            xCryRpt.Close()
            xCryRpt.Dispose()
            MsgBox("Error al eliminar el grupo: " & ex.Message)
        End Try
    End Sub

End Module
