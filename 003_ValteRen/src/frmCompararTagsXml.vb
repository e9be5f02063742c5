Imports System.Runtime.InteropServices
Imports System.Xml

''' <summary>
''' Compares two fixed invoice files and lists the differences in their tags, attributes and child
''' counts.
''' </summary>
Public Class frmCompararTagsXml
    Private Sub btnComparar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnComparar.Click
        ' Ruta de los archivos XML a comparar
        Dim rutaArchivoXML1 As String = "C:\Users\usuari\Desktop\Fact20230E230393.xml"
        Dim rutaArchivoXML2 As String = "C:\Users\usuari\Desktop\New folder\E230393.xml"

        ' Cargar los archivos XML
        Dim xmlDoc1 As New XmlDocument()
        xmlDoc1.Load(rutaArchivoXML1)

        Dim xmlDoc2 As New XmlDocument()
        xmlDoc2.Load(rutaArchivoXML2)

        ' Comparar los tags
        differences.Clear()
        ' The list is cleared just before, so each click reports only its own comparison.
        CompareXmlElements(xmlDoc1.DocumentElement, xmlDoc2.DocumentElement)

        If differences.Count > 0 Then
            Dim mensaje As String = String.Join(Environment.NewLine, differences)
            MessageBox.Show("Diferencias encontradas:" & Environment.NewLine & mensaje, "Comparación con Diferencias", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Los archivos XML son iguales a nivel de tags.", "Comparación Exitosa", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Private differences As New List(Of String)()

    Private Sub CompareXmlElements(ByVal elem1 As XmlElement, ByVal elem2 As XmlElement)
        ' Los nodos que no son elementos (texto, comentarios) no se comparan
        If elem1 Is Nothing OrElse elem2 Is Nothing Then
            If elem1 IsNot Nothing OrElse elem2 IsNot Nothing Then
                differences.Add("Tipo de nodo diferente: " & If(elem1 IsNot Nothing, elem1.Name, elem2.Name))
            End If
            Return
        End If

        ' Verificar si los nombres de los tags son iguales
        If elem1.Name <> elem2.Name Then
            ' A name mismatch is recorded, but the attributes and children are still compared.
            differences.Add("Nombres de tags diferentes: " & elem1.Name & " - " & elem2.Name)
        End If

        ' Verificar si las cantidades de atributos son iguales
        If elem1.Attributes.Count <> elem2.Attributes.Count Then
            differences.Add("Cantidad de atributos diferentes en el tag " & elem1.Name)
        Else
            ' Verificar si los valores de los atributos son iguales
            For Each attr1 As XmlAttribute In elem1.Attributes
                ' Attributes are matched by qualified name. With equal counts, finding every
                ' attribute of the first tag means both sets have the same names.
                Dim attr2 As XmlAttribute = elem2.Attributes(attr1.Name)
                If attr2 Is Nothing OrElse attr1.Value <> attr2.Value Then
                    differences.Add("Valor del atributo " & attr1.Name & " en el tag " & elem1.Name & " es diferente")
                End If
            Next
        End If

        ' Verificar si las cantidades de hijos son iguales
        If elem1.ChildNodes.Count <> elem2.ChildNodes.Count Then
            ' Counts include text and comment nodes. On a mismatch, no child is compared, and only
            ' the nodes past the shorter count are listed.
            differences.Add("Cantidad de hijos diferentes en el tag " & elem1.Name)

            ' Recorrer los elementos adicionales en el primer archivo
            If elem1.ChildNodes.Count > elem2.ChildNodes.Count Then
                For i As Integer = elem2.ChildNodes.Count To elem1.ChildNodes.Count - 1
                    Dim element As XmlNode = elem1.ChildNodes(i)
                    ' Text nodes show here with the name "#text".
                    differences.Add("Elemento adicional en el tag " & elem1.Name & ": " & element.Name)
                Next
            ElseIf elem1.ChildNodes.Count < elem2.ChildNodes.Count Then
                ' Recorrer los elementos faltantes en el primer archivo
                For i As Integer = elem1.ChildNodes.Count To elem2.ChildNodes.Count - 1
                    Dim element As XmlNode = elem2.ChildNodes(i)
                    differences.Add("Elemento faltante en el tag " & elem1.Name & ": " & element.Name)
                Next
            End If
        Else
            ' Comparar los elementos hijos
            For i As Integer = 0 To elem1.ChildNodes.Count - 1
                ' Children are paired by position. TryCast gives Nothing for non-elements, so text
                ' content is never compared.
                CompareXmlElements(TryCast(elem1.ChildNodes(i), XmlElement), TryCast(elem2.ChildNodes(i), XmlElement))
            Next
        End If
    End Sub
End Class
