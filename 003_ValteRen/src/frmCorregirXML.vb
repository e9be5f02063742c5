Imports System.Xml

Public Class frmCorregirXML
    Private Sub btnCorregirXML_Click(sender As Object, e As EventArgs) Handles btnCorregirXML.Click
        Dim xmlFilePath As String = "C:\Users\usuario\Desktop\New folder\E230393.xml"
        Dim xml2FilePath As String = "C:\Users\usuario\Desktop\Fact20230E230393.xml"

        Dim newXmlDoc As XmlDocument = New XmlDocument()
        newXmlDoc.Load(xmlFilePath)

        Dim oldXmlDoc As XmlDocument = New XmlDocument()
        oldXmlDoc.Load(xml2FilePath)

        Dim newXmlNodeStructure As String = GetNodeStructure(newXmlDoc.DocumentElement)
        Dim oldXmlNodeStructure As String = GetNodeStructure(oldXmlDoc.DocumentElement)

        ' Compares element names in document order only; <a><b/><c/></a> and <a><b><c/></b></a>
        ' both give "a|b|c".
        If newXmlNodeStructure <> oldXmlNodeStructure Then
            Dim newNodes As XmlDocument = New XmlDocument()
            newNodes.LoadXml("<root></root>")

            ' Copies names and attributes, and takes the text of the old file's element of the same
            ' name at the same place; the source root becomes the single child of the temporary root.
            UpdateNodeStructure(newXmlDoc.DocumentElement, newNodes.DocumentElement, oldXmlDoc.DocumentElement)

            ' Clears the old root's attributes and children; the old root is then replaced by the
            ' copied root.
            oldXmlDoc.DocumentElement.RemoveAll()

            For Each newNode As XmlNode In newNodes.DocumentElement.ChildNodes
                ' Nodes from another document must be imported before appending.
                oldXmlDoc.ReplaceChild(oldXmlDoc.ImportNode(newNode, True), oldXmlDoc.DocumentElement)
            Next

            oldXmlDoc.Save(xml2FilePath)
        End If

        ' Shown even when nothing was rewritten.
        MessageBox.Show("Els arxius XML ara compten amb la mateixa estructura a nivell d'etiquetes.")
    End Sub

    Private Function GetNodeStructure(element As XmlElement) As String
        Dim [structure] As String = element.Name
        For Each childNode As XmlNode In element.ChildNodes
            If TypeOf childNode Is XmlElement Then
                [structure] &= "|" + GetNodeStructure(childNode)
            End If
        Next
        Return [structure]
    End Function

    Private Sub UpdateNodeStructure(sourceElement As XmlElement, targetElement As XmlElement, oldElement As XmlElement)
        Dim updatedElement As XmlElement = targetElement.OwnerDocument.CreateElement(sourceElement.Name, sourceElement.NamespaceURI)

        If sourceElement.HasAttributes Then
            For Each attribute As XmlAttribute In sourceElement.Attributes
                updatedElement.SetAttribute(attribute.Name, attribute.Value)
            Next
        End If

        For Each childNode As XmlNode In sourceElement.ChildNodes
            If TypeOf childNode Is XmlElement Then
                ' The old element's child of the same name, the nth of that name as in the source.
                Dim wNom As String = "*[name()='" & childNode.Name & "']"
                UpdateNodeStructure(childNode, updatedElement, If(oldElement Is Nothing, Nothing, oldElement.SelectSingleNode(wNom & "[" & (childNode.SelectNodes("preceding-sibling::" & wNom).Count + 1) & "]")))
            End If
        Next

        If oldElement IsNot Nothing Then
            For Each oldNode As XmlNode In oldElement.ChildNodes
                If Not TypeOf oldNode Is XmlElement Then updatedElement.AppendChild(updatedElement.OwnerDocument.ImportNode(oldNode, True))
            Next
        End If

        targetElement.AppendChild(updatedElement)
    End Sub
End Class
