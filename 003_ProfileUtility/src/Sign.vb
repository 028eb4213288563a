''' <summary>
''' Signs a data log XML file in place with an enveloped XML-DSig signature (the steps of
''' DigitalSignature's sign button). The RSA public key goes into KeyInfo, so
''' SignedXml.CheckSignature() can verify the file on its own.
''' </summary>
Public Class Sign
    Public Shared Sub AndCreateSignedXMLFile(ProgressBar As ProgressBar, XMLFile As String)
        Using rsa As New System.Security.Cryptography.RSACryptoServiceProvider()
            Dim xmlDoc As New System.Xml.XmlDocument With {.PreserveWhitespace = True}
            xmlDoc.Load(XMLFile)
            ProgressBar.Value = 25

            Dim signedXml As New System.Security.Cryptography.Xml.SignedXml(xmlDoc) With {.SigningKey = rsa}
            Dim reference As New System.Security.Cryptography.Xml.Reference With {.Uri = ""}
            reference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigC14NTransform())
            reference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform())
            signedXml.AddReference(reference)

            Dim keyInfo As New System.Security.Cryptography.Xml.KeyInfo()
            keyInfo.AddClause(New System.Security.Cryptography.Xml.RSAKeyValue(rsa))
            signedXml.KeyInfo = keyInfo
            signedXml.ComputeSignature()
            ProgressBar.Value = 75

            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(signedXml.GetXml(), True))
            If TypeOf xmlDoc.FirstChild Is System.Xml.XmlDeclaration Then
                xmlDoc.RemoveChild(xmlDoc.FirstChild)
            End If
            xmlDoc.Save(XMLFile)
            ProgressBar.Value = 100
        End Using
    End Sub
End Class
