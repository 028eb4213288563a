Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

''' <summary>
''' A window that signs an XML file produced from a CSV and later verifies that signature. Button1
''' must run before Button3, because Button3 reads the signed file that Button1 writes, and both use
''' fixed paths on the C drive.
''' </summary>
Public Class DigitalSignature
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A new RSA key pair is generated on every click and never stored. Only its public half
        ' leaves the method, inside KeyInfo.
        Dim rsa As New RSACryptoServiceProvider()
        Dim xmlDoc As New XmlDocument With {.PreserveWhitespace = True}
        Dim SettingsFolder As String = System.IO.Path.Combine(
            Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
            "ProcessView\Settings")
        Dim SettingsFilePath As String = SettingsFolder + "\SettingsF4T1.XML"
        ConvertCSVto.Xml("C:\April 13 114318 Chamber 1_csv.encrypt", "Data Log", ","c, "C:\April 13 114318 Chamber 1_csv.xml", Nothing) 'CSV > XML
        xmlDoc.Load("C:\April 13 114318 Chamber 1_csv.xml")

        Dim signedXml As New SignedXml(xmlDoc) With {.SigningKey = rsa}
        Dim reference As New Reference()
        ' An empty Uri references the whole document, so every element in it is covered by the
        ' digest.
        reference.Uri = ""

        Dim env As New XmlDsigC14NTransform()
        reference.AddTransform(env)

        ' The enveloped transform leaves the Signature element out of its own digest. Without it,
        ' appending the signature would change the signed content and verification would fail.
        Dim env1 As New XmlDsigEnvelopedSignatureTransform()
        reference.AddTransform(env1)

        signedXml.AddReference(reference)

        Dim keyInfo As New KeyInfo()
        ' Embedding the public key in KeyInfo lets Button3 verify the file without any other key
        ' source.
        keyInfo.AddClause(New RSAKeyValue(rsa))
        signedXml.KeyInfo = keyInfo
        signedXml.ComputeSignature()

        Dim xmlDigitalSignature As XmlElement = signedXml.GetXml()
        xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(xmlDigitalSignature, True))

        ' Removing the XML declaration after signing leaves the signature valid, because canonical
        ' XML omits the declaration from the digested content.
        If TypeOf xmlDoc.FirstChild Is XmlDeclaration Then
            xmlDoc.RemoveChild(xmlDoc.FirstChild)
        End If

        ToVerifyTextBox.Text = xmlDoc.OuterXml
        xmlDoc.Save("C:\April 13 114318 Chamber 1_csv_signed.xml")
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub

    Private Sub DigitalSignature_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim SettingsFolder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim doc As XmlDocument = New XmlDocument()
        ' This must match the PreserveWhitespace setting used when signing. Whitespace nodes count
        ' toward the digest, so dropping them would make CheckSignature fail.
        doc.PreserveWhitespace = True
        doc.Load("C:\April 13 114318 Chamber 1_csv_signed.xml")
        Dim signedXml As SignedXml = New SignedXml(doc)
        Dim nodeList As XmlNodeList = doc.GetElementsByTagName("Signature", "http://www.w3.org/2000/09/xmldsig#")
        ' CheckSignature with no arguments verifies against the key found in KeyInfo, which is the
        ' public key Button1 wrote. AndAlso keeps it from running when no Signature element in the
        ' xmldsig namespace was found.
        If nodeList.Count > 0 Then signedXml.LoadXml(CType(nodeList(0), XmlElement))
        If (nodeList.Count > 0 AndAlso signedXml.CheckSignature()) Then
            Dim element = XDocument.Load("C:\April 13 114318 Chamber 1_csv_signed.xml")
            Dim simpleNodes = From node In element.Descendants()
                              Where Not node.HasElements

            For Each node In simpleNodes
            Next
            MessageBox.Show("Signature verified!")
        Else
            MessageBox.Show("Invalid signature!!!")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


    End Sub
End Class
