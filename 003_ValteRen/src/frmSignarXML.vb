Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

Public Class frmSignarXML
    Private Sub BtnFirmar_Click(sender As Object, e As EventArgs) Handles btnSignarXML.Click

        Dim rutaArc As String = "C:\Users\usuari1\Desktop\New folder\E230393 - Copy (2).xml"
        Dim rutaCer As String = "ruta/del/certificat.pfx"
        Dim contrasenya As String = "la_teva_contrasenya"

        Try
            Dim arc As New XmlDocument()
            arc.Load(rutaArc)

            'FIRMA INICIAL CERTIFICADO
            Dim xmlInicial As New SignedXml(arc)

            'CARGAR EL CERTIFICADO CON LA PASSWORD
            Dim certificado As New X509Certificate2(rutaCer, contrasenya)

            'ME AÑADE A LA CLAUSULA EL CERTIFICADO
            Dim clausula As New KeyInfo()
            clausula.AddClause(New KeyInfoX509Data(certificado))
            xmlInicial.KeyInfo = clausula

            'me guarda en una referencia de tipo xml signado
            Dim referencia As New Reference()
            ' An empty Uri references the whole document, so every node is covered by the
            ' signature.
            referencia.Uri = ""

            ' The signature is appended inside the signed document, so this transform leaves it
            ' out of the digest; without it verification would not match.
            Dim transSigDes As New XmlDsigEnvelopedSignatureTransform()

            'y me añade a ella la transformacion de sus firma
            referencia.AddTransform(transSigDes)

            'el xml inicial que es xmlInicial me lo añade la referencia
            xmlInicial.AddReference(referencia)

            'lo ultimo es el signkey del certificado de clave
            xmlInicial.SigningKey = certificado.PrivateKey

            xmlInicial.ComputeSignature()


            Dim firmaXml As XmlElement = xmlInicial.GetXml()
            ' GetXml returns an element from its own document, so it must be imported before it
            ' can be appended here.
            arc.DocumentElement.AppendChild(arc.ImportNode(firmaXml, True))

            'UNA VEZ FIRMADO SIEMPRE IMPRIMIRLO EN UN ARCHIVO

            Dim rutaArcFirmado As String = "ruta/del/arcxiu_firmat.xml"

            arc.Save(rutaArcFirmado)

            MessageBox.Show("Documento XML firmado correctamente.")
        Catch ex As Exception
            MessageBox.Show("Error al firmar el document XML: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
