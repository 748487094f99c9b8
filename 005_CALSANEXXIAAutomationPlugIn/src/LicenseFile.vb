' Loads a licence file that is accepted only after its embedded XML digital signature verifies
' against the built-in RSA public key. LoadFromDisk checks that the file exists, calls
' ConfirmSignature on the raw file, and only then deserializes it with XmlSerializer into
' CustomerName and the Licenses collection. Any failure is thrown to the caller.
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Xml.Serialization


Public Class LicenseFile

    Public CustomerName As String = ""

    Private _Licenses As New Collection(Of License)
    ''' <summary>
    ''' The property is read-only but the collection is mutable; XmlSerializer fills it through the
    ''' getter.
    ''' </summary>
    Public ReadOnly Property Licenses() As Collection(Of License)
        Get
            Return _Licenses
        End Get
    End Property

    ''' <summary>
    ''' Public key in RSAKeyValue XML form; it can verify signatures but cannot create them.
    ''' </summary>
    Private Shared PublicKey As String = "<RSAKeyValue><Modulus>wFDLmOeogAUD9rfj66Hsv2AeVWO0o1rJ5C23d6S/ncEGFKUilRXIikya+t/MfAAUqtPJ2EUcb+YQP/83awnswlabuVp1wC6yr8Qmgk5ulWXYoYOn7BALKsDxBsTJVaLadhObKPVOahgCFIknYgCweySr0aLXhypPl76QjmparT0=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

    Public Shared Function LoadFromDisk(ByVal FilePath As String) As LicenseFile
        Dim sr As StreamReader = Nothing
        Try
            If Not File.Exists(FilePath) Then
                Throw New ArgumentException("The specified configuration file " & FilePath & " does not exist")
            End If

            ' The signature is checked on the file as it sits on disk before deserialization, so a
            ' file that fails the check is never turned into objects.
            ConfirmSignature(FilePath)
            sr = New StreamReader(FilePath)
            Dim serializer As New XmlSerializer(GetType(LicenseFile))
            Dim oLicenseFile As LicenseFile = serializer.Deserialize(sr)
            Return oLicenseFile
        Catch ex As Exception
            ' A bare Throw rethrows with the original stack, and the Finally still closes the
            ' reader.
            Throw
        Finally
            If Not sr Is Nothing Then
                sr.Close()
                sr.Dispose()
            End If
        End Try
    End Function

    Private Shared Sub ConfirmSignature(ByVal FilePath As String)
        ' FromXmlString replaces the key, so the 1024 passed to the constructor has no bearing on
        ' verification.
        Dim publicOnlyrsa As New RSACryptoServiceProvider(1024)
        publicOnlyrsa.FromXmlString(PublicKey)

        Dim xmlDoc As New XmlDocument()
        ' Whitespace must be kept exactly as signed; normalising it would change the signed
        ' content and make CheckSignature fail.
        xmlDoc.PreserveWhitespace = True
        ' With no resolver, loading does not fetch external resources referenced by the document.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(FilePath)
        Dim signedXml As New SignedXml(xmlDoc)
        ' Find the "Signature" node and create a new XmlNodeList object.
        Dim nodeList As XmlNodeList = xmlDoc.GetElementsByTagName("Signature")

        ' Load the signature node.
        signedXml.LoadXml(CType(nodeList(0), XmlElement))

        ' Check the signature and return the result.
        If signedXml.CheckSignature(publicOnlyrsa) = False Then
            Throw New ApplicationException("The specified file is not valid, the RSA Signature shows that this file has been modified")
        End If
    End Sub

End Class
