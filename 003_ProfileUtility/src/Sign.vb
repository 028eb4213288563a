Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml

''' <summary>
''' Signs a data log XML file in place with an enveloped XML-DSig signature (the steps of
''' DigitalSignature's sign button). The RSA public key goes into KeyInfo, so
''' SignedXml.CheckSignature() can verify the file on its own.
''' </summary>
Public Class Sign
    Public Shared Sub AndCreateSignedXMLFile(ProgressBar As ProgressBar, XMLFile As String)
        Using rsa As New RSACryptoServiceProvider()
            Dim xmlDoc As New XmlDocument With {.PreserveWhitespace = True}
            xmlDoc.Load(XMLFile)
            ProgressBar.Value = 25

            Dim signedXml As New SignedXml(xmlDoc) With {.SigningKey = rsa}
            Dim reference As New Reference With {.Uri = ""}
            reference.AddTransform(New XmlDsigC14NTransform())
            reference.AddTransform(New XmlDsigEnvelopedSignatureTransform())
            signedXml.AddReference(reference)

            Dim keyInfo As New KeyInfo()
            keyInfo.AddClause(New RSAKeyValue(rsa))
            signedXml.KeyInfo = keyInfo
            signedXml.ComputeSignature()
            ProgressBar.Value = 75

            xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(signedXml.GetXml(), True))
            If TypeOf xmlDoc.FirstChild Is XmlDeclaration Then
                xmlDoc.RemoveChild(xmlDoc.FirstChild)
            End If
            xmlDoc.Save(XMLFile)
            ProgressBar.Value = 100
        End Using
    End Sub
End Class
