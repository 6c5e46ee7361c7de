Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

''' <summary>
''' Protects a config section with the data protection of the current user (ProtectedData), which
''' Mono implements; the section is kept as one base-64 EncryptedData element.
''' </summary>
Public Class UserProtectedConfigurationProvider
    Inherits ProtectedConfigurationProvider

    Public Overrides Function Encrypt(node As XmlNode) As XmlNode
        Dim data = ProtectedData.Protect(Encoding.UTF8.GetBytes(node.OuterXml), Nothing, DataProtectionScope.CurrentUser)
        Dim doc As New XmlDocument
        doc.LoadXml("<EncryptedData>" & Convert.ToBase64String(data) & "</EncryptedData>")
        Return doc.DocumentElement
    End Function

    Public Overrides Function Decrypt(encryptedNode As XmlNode) As XmlNode
        Dim data = ProtectedData.Unprotect(Convert.FromBase64String(encryptedNode.InnerText), Nothing, DataProtectionScope.CurrentUser)
        Dim doc As New XmlDocument
        doc.LoadXml(Encoding.UTF8.GetString(data))
        Return doc.DocumentElement
    End Function
End Class
