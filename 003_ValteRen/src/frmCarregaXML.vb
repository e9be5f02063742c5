Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Xml
Imports System.Xml.Schema
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Shows an invoice's elements and attributes as grid rows and holds the signature and schema
''' checks for the chosen file.
''' </summary>
Public Class frmCarregaXML
    Private Sub btnCarregarFacturaE_Click(sender As Object, e As EventArgs) Handles btnCarregarFacturaE.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.InitialDirectory = "C:\"
        openFileDialog.Filter = "Archivos XML (*.xml)|*.xml"

        Dim result As DialogResult = openFileDialog.ShowDialog()

        If result = DialogResult.OK Then
            Dim rutaArchivo As String = openFileDialog.FileName

            ' Mostrar la ruta del archivo seleccionado
            txtRutaFacturaE.Text = rutaArchivo

            ' Cargar el archivo XML
            Dim xmlDoc As XmlDocument = New XmlDocument()
            Try
                xmlDoc.Load(rutaArchivo)
            Catch ex As XmlException
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' Crear el DataTable y definir las columnas
            Dim dataTable As DataTable = New DataTable()
            dataTable.Columns.Add("NodePare")
            dataTable.Columns.Add("NodeActual")
            dataTable.Columns.Add("Content")
            dataTable.Columns.Add("Attribute")
            dataTable.Columns.Add("Attribute Value")

            ' The root gets an empty parent name. Rows come out depth first in document order.
            ProcessXmlNode(xmlDoc.DocumentElement, dataTable, "")

            ' Establecer el DataTable como origen de datos del DataGridView
            DataGridView1.DataSource = dataTable
        End If
    End Sub

    Private Sub ProcessXmlNode(pNode As XmlNode, pDataTable As DataTable, pNodePare As String)
        ' Only elements make rows. Each attribute, namespace declarations included, gets its own
        ' row before the element's own row.
        If pNode.NodeType = XmlNodeType.Element Then
            ' Procesar atributos del nodo
            For Each attribute As XmlAttribute In pNode.Attributes
                ' Agregar atributo como una fila al DataTable
                Dim atributoRow As DataRow = pDataTable.NewRow()
                atributoRow("NodePare") = pNodePare
                atributoRow("NodeActual") = pNode.Name
                atributoRow("Attribute") = attribute.Name
                atributoRow("Attribute Value") = attribute.Value
                atributoRow("Content") = ""
                pDataTable.Rows.Add(atributoRow)
            Next

            ' Verificar si el nodo tiene nodos hijos
            If pNode.HasChildNodes AndAlso pNode.ChildNodes.Count > 1 Then
                ' Es un contenedor
                Dim contenedorRow As DataRow = pDataTable.NewRow()
                contenedorRow("NodePare") = pNodePare
                contenedorRow("NodeActual") = pNode.Name
                contenedorRow("Attribute") = ""
                contenedorRow("Attribute Value") = ""
                ' A node with more than one child node of any kind is only marked as a container.
                ' With one child, even a child element, InnerText takes in all text below it, so
                ' that text also shows here.
                contenedorRow("Content") = "[Contenidor]"
                pDataTable.Rows.Add(contenedorRow)
            Else
                ' Es un nodo normal
                Dim contenido As String = pNode.InnerText.Trim()

                ' Verificar si el contenido no es nulo ni vacío
                If Not String.IsNullOrEmpty(contenido) Then
                    ' Content is trimmed first, so an element with only whitespace and no
                    ' attributes leaves no row at all.
                    Dim nodoRow As DataRow = pDataTable.NewRow()
                    nodoRow("NodePare") = pNodePare
                    nodoRow("NodeActual") = pNode.Name
                    nodoRow("Attribute") = ""
                    nodoRow("Attribute Value") = ""
                    nodoRow("Content") = contenido
                    pDataTable.Rows.Add(nodoRow)
                End If
            End If

            ' Procesar nodos hijos recursivamente
            For Each childNode As XmlNode In pNode.ChildNodes
                If childNode.NodeType = XmlNodeType.Element Then
                    ' Only the direct parent's tag name is passed down, so NodePare never holds a
                    ' full path.
                    ProcessXmlNode(childNode, pDataTable, pNode.Name)
                End If
            Next
        End If
    End Sub

    'Validar Certificat
    Private Function validarCertificat()

        ' Cargar el archivo XML
        Dim rutaArchivo As String = txtRutaFacturaE.Text
        Dim xmlDoc As New XmlDocument()
        xmlDoc.Load(rutaArchivo)

        ' Crear una instancia de SignedXml y pasarle el XmlDocument
        Dim signedXml As New SignedXml(xmlDoc)

        ' Obtener los nodos de firma digital "Signature"
        Dim nodesFirma As XmlNodeList = xmlDoc.GetElementsByTagName("Signature", "http://www.w3.org/2000/09/xmldsig#")

        ' Verificar la firma digital para cada nodo "Signature"
        For Each nodoFirma As XmlNode In nodesFirma
            ' Cargar el nodo de firma en el objeto SignedXml
            signedXml.LoadXml(CType(nodoFirma, XmlElement))

            ' Verificar la firma digital
            Dim esValida As Boolean = False
            For Each clausula As KeyInfoClause In signedXml.KeyInfo
                If TypeOf clausula Is KeyInfoX509Data Then
                    For Each certificat As X509Certificate2 In CType(clausula, KeyInfoX509Data).Certificates
                        esValida = esValida OrElse signedXml.CheckSignature(certificat, False)
                    Next
                End If
            Next

            ' Mostrar el resultado de la verificación
            If esValida Then
                ' Reached once per Signature element, since each LoadXml replaces the previous
                ' signature. The signature must check with a certificate carried in that
                ' signature's KeyInfo, and that certificate must chain to a trusted root; a bare
                ' key in KeyInfo proves nothing.
                MsgBox("La firma digital es válida.")
            Else
                MsgBox("La firma digital no es válida.", vbExclamation)
            End If
        Next
    End Function

    ''' <summary>
    ''' Filled only by ValidationEventHandler, with messages of Error severity.
    ''' </summary>
    Private mValidationErrors As New List(Of String)

    Private Function validateFromat()

        ' Cargar el archivo XML
        Dim rutaArchivo As String = txtRutaFacturaE.Text

        mValidationErrors.Clear()
        Dim settings As New XmlReaderSettings()
        settings.ValidationType = ValidationType.Schema
        ' Only elements in this target namespace are checked against this schema.
        settings.Schemas.Add("http://www.facturae.es/Facturae/2014/v3.2.1/Facturae", "C:\Users\usuari\Desktop\XML\Facturaev3_2_1.xml")
        ' With a handler attached, schema errors are reported here instead of thrown, so reading
        ' goes on past them.
        AddHandler settings.ValidationEventHandler, AddressOf ValidationEventHandler

        Using reader As XmlReader = XmlReader.Create(rutaArchivo, settings)
            ' Validation happens only as the reader advances, so the whole file must be read. The
            ' loop body stays empty on purpose.
            While reader.Read()
                ' Leer el archivo XML para ejecutar la validación
            End While
        End Using

        ' Después de la validación, la lista mValidationErrors contiene los errores
        If mValidationErrors.Count = 0 Then
            MessageBox.Show("El archivo XML cumple con el formato correspondiente.")
        Else
            MessageBox.Show("El archivo XML no cumple con el formato correspondiente. Verifique los errores.")
        End If

    End Function

    Private Sub ValidationEventHandler(sender As Object, e As ValidationEventArgs)
        If e.Severity = XmlSeverityType.Error Then
            ' Warnings are dropped, so only errors decide the result.
            mValidationErrors.Add(e.Message)
        End If
    End Sub

End Class
