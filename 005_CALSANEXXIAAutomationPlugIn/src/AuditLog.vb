' Keeps a per-user XML audit log. The constructor picks an unused file name under the user's audit
' folder, writes an empty root element there and reloads the file into an in-memory document.
' Callers then open sections with CreateAuditSection, add entries with AuditEvent and mark
' results. Entries go under the most recently opened section, so a section must exist before the
' first entry. After construction nothing reaches disk until Save or SetOverallResult runs, and
' each of these rewrites the whole file from the in-memory document.
Option Strict On 

Imports System.Web
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Text
Imports System.Xml.XPath

Imports CALSANEX.XIA.Web.Controls


Public Class AuditLog

    Private XIABaseDirectory As String
    Private oWriter As XmlTextWriter
    Private XMLFilePath As String = ""
    ''' <summary>
    ''' Numbers the sections of this log instance, starting at 1 and rising by one with each
    ''' CreateAuditSection call.
    ''' </summary>
    Private AutomationID As Integer = 1

    Private XIAUserName As String
    Public ReadOnly Property FilePath() As String
        Get
            Return XMLFilePath
        End Get
    End Property

    Private AuditRoot As XmlNode
    ''' <summary>
    ''' This is the parent for AuditEvent entries; it stays Nothing until CreateAuditSection runs.
    ''' </summary>
    Private CurrentAuditLocation As XmlNode


    Private AuditSection As XmlElement = Nothing
    Private XMLDocument As New XmlDocument

    Private XMLNAV As XPath.XPathNavigator

    Private XMLNI As XPath.XPathNodeIterator


    Public Sub New(ByVal BaseDirectory As String, ByVal XIAUserName As String)
        Me.XIAUserName = XIAUserName
        XIABaseDirectory = BaseDirectory

        DetermineAuditLog()

        ' First Create the Structure of the Audit Log
        oWriter = New XmlTextWriter(XMLFilePath, Nothing)
        oWriter.Formatting = Formatting.Indented
        oWriter.Indentation = 4

        oWriter.WriteStartDocument()
        oWriter.WriteComment("Northwind Software XIA Server Audit Log")
        oWriter.WriteStartElement("XIA-AUDITLOG")
        oWriter.WriteEndElement()
        oWriter.WriteEndDocument()
        oWriter.Close()

        ' The skeleton file has just been written and closed, so reloading it gives the document
        ' whose root element the loop below picks out from among the declaration and comment
        ' nodes.
        XMLDocument.Load(XMLFilePath)

        XMLDocument.PreserveWhitespace = True

        ' Now find the root node of the script
        For Each oManifestNode As XmlNode In XMLDocument.ChildNodes
            If oManifestNode.Name = "XIA-AUDITLOG" Then
                AuditRoot = oManifestNode
                Exit For
            End If
        Next

        ' Now make sure we found at least the AuditRoot Node
        If AuditRoot Is Nothing Then Throw New ApplicationException("The AUDIT-ENTRIES node was not found in this XML Document")


    End Sub

    ''' <summary>
    ''' Its result is stored in XMLFilePath; the constructor ignores the return value.
    ''' </summary>
    Private Function DetermineAuditLog() As String
        Try

            Dim AuditDirectoryName As String = ""


            AuditDirectoryName = Me.XIABaseDirectory & "\app_data\audit\" & XIAUserName

            Try
                ' If the Audit Directory does not exist then here we go
                Directory.CreateDirectory(AuditDirectoryName)
            Catch Ex As Exception
                Throw New ApplicationException("Failed to create the Audit Directory """ & AuditDirectoryName & """ - " & Ex.Message)
            End Try

            Dim iCounter As Integer = 1
            Dim PotentialXMLFilePath As String

            Do
                ' The name is A, the date as yyyyMMdd, a dash, the counter padded to four digits,
                ' then .xml. For example, counter 12 gives -0012, and 10000, the last value tried,
                ' gives -10000 because PadLeft never truncates.
                PotentialXMLFilePath = AuditDirectoryName & "\A" & Format(Now(), "yyyyMMdd") & "-" & iCounter.ToString.PadLeft(4, "0"c) & ".xml"
                If Not (File.Exists(PotentialXMLFilePath)) Then
                    Me.XMLFilePath = PotentialXMLFilePath
                    Exit Do
                End If
                iCounter += 1
            Loop Until iCounter > 10000

            ' XMLFilePath starts as an empty string, so it is still empty only when all 10000
            ' candidate names for today already exist.
            If Me.XMLFilePath = "" Then Throw New ApplicationException("XIA could not determine a new Audit Log file name for this user")

            Return Me.XMLFilePath
        Catch Ex As Exception
            ' Every failure above, including the directory one, is wrapped again here, so its
            ' message carries both prefixes.
            Throw New ApplicationException("Error generating Audit Log: " & Ex.Message)
        End Try

    End Function

    Public Sub Save()

        ' A new writer overwrites the file on every call, so the file always holds the whole
        ' document, written as UTF-16.
        Dim oWriter As New XmlTextWriter(XMLFilePath, System.Text.Encoding.Unicode)

        oWriter.Indentation = 4
        oWriter.Formatting = Formatting.Indented
        XMLDocument.Save(oWriter)

        oWriter.Close()


    End Sub

    Public Sub CreateAuditSection()
        Try

            ' Append the AUDIT-SECTION node to the Root
            AuditSection = AppendNode(CType(AuditRoot, XmlElement), "AUDIT-SECTION")
            AppendAttribute(AuditSection, "Time", CType(Now(), String))
            AppendAttribute(AuditSection, "AutomationID", CStr(AutomationID))
            ' From here on, AuditEvent appends its entries under this section.
            CurrentAuditLocation = AuditSection
            AutomationID += 1
        Catch Ex As Exception
            Throw New ApplicationException("Cannot write to the Audit Log: " & Ex.Message)
        End Try
    End Sub

    Public Sub SetSectionResult(ByVal Result As AuditType)
        ' This needs a section from CreateAuditSection; a second call replaces the earlier RESULT,
        ' because appending an attribute whose name already exists replaces the old one.
        AppendAttribute(AuditSection, "RESULT", Result.ToString)
    End Sub

    Public Sub SetOverallResult(ByVal Result As String)
        ' Apart from Save, this is the only method that writes the file.
        AppendAttribute(CType(AuditRoot, XmlElement), "RESULT", Result)
        Save()
    End Sub

    Public Sub AuditEvent(ByVal Source As String, ByVal Message As String, ByVal AuditType As AuditType)
        Try

            ' Passing Nothing as the parent sends the entry to the current section; before
            ' CreateAuditSection that is Nothing, and the failure surfaces as the
            ' ApplicationException below.
            Dim ThisScriptNode As XmlElement = AppendNode(Nothing, "AUDIT-ENTRY")
            AppendAttribute(ThisScriptNode, "Time", CType(Now(), String))
            AppendAttribute(ThisScriptNode, "Type", AuditType.ToString)
            AppendAttribute(ThisScriptNode, "Source", Source)
            AppendAttribute(ThisScriptNode, "Message", Message)

        Catch Ex As Exception
            Throw New ApplicationException("Cannot write to the Audit Log: " & Ex.Message)
        End Try


    End Sub

    Private Function AppendNode(ByVal ParentNode As XmlElement, ByVal NewNodeName As String) As XmlElement
        Dim NewNode As XmlElement

        ' Create the Node

        NewNode = XMLDocument.CreateElement(NewNodeName)

        ' Now add the newly created node to the document
        If ParentNode Is Nothing Then
            CurrentAuditLocation.AppendChild(CType(NewNode, XmlNode))
        Else
            ParentNode.AppendChild(CType(NewNode, XmlNode))
        End If

        Return NewNode


    End Function


    Private Sub AppendAttribute(ByVal Node As XmlElement, ByVal AttributeName As String, ByVal Value As String)
        ' Create the attributes (the "columns")
        Dim NewXmlAttribute As XmlAttribute

        NewXmlAttribute = XMLDocument.CreateAttribute(AttributeName)
        NewXmlAttribute.Value = Value

        Node.Attributes.Append(NewXmlAttribute)

    End Sub

End Class
