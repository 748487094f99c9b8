Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Configuration
Imports System.Reflection
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' XmlSerializer only recognises the task subclasses listed here when they appear where an
''' AutomationTask is expected. A new subclass that is not added to this list makes
''' serialization throw InvalidOperationException.
''' </summary>
<XmlInclude(GetType(EmailTask))> _
<XmlInclude(GetType(ApplicationTask))> _
<XmlInclude(GetType(DirectoryTask))> _
<XmlInclude(GetType(OUCreateTask))> _
<XmlInclude(GetType(GroupCreateTask))> _
<XmlInclude(GetType(MailboxEnableTask))> _
<XmlInclude(GetType(PasswordResetTask))> _
<XmlInclude(GetType(VariableSetTask))> _
<XmlInclude(GetType(VariableSubStringTask))> _
<XmlInclude(GetType(DirectoryMoveTask))> _
<XmlInclude(GetType(AccountCreateTask))> _
<XmlInclude(GetType(PauseTask))> _
<XmlInclude(GetType(PlugInTask))> _
<Serializable()> _
Public Class AutomationConfiguration
    ''' <summary>
    ''' A description of the Configuration file
    ''' </summary>
    ''' <remarks></remarks>
    Public ConfigurationDescription As String = ""

    ''' <summary>
    ''' The date the configuration was created
    ''' </summary>
    ''' <remarks></remarks>
    Public ConfigurationDate As String

    ''' <summary>
    ''' A reference to the collection of automation profiles stored in the configuration file
    ''' </summary>
    ''' <remarks></remarks>
    Private _AutomationProfiles As New AutomationProfilesCollection

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor. On load these defaults are
    ''' set first and then overwritten by the values in the file.
    ''' </summary>
    Public Sub New()
        'Create defaults for the configuration file (these can be altered to suit preference)
        Me.ConfigurationDescription = "XIA Automation Server Configuration File Copyright (c) CALSANEX Solutions 2007 - 2008."
        ' The date is kept as a string in the current culture's format and is never parsed
        ' back.
        Me.ConfigurationDate = DateTime.Now.ToString

    End Sub

    ''' <summary>
    ''' Returns the current configuration as an serialized XMl File as a string
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ReturnConfigurationXML() As String
        Get
            'This property returns the XMl as a string for display
            Dim myStream As MemoryStream = New MemoryStream()
            Dim myReader As StreamReader
            Dim myWriter As New StreamWriter(myStream)
            Dim xmlWriter As XmlWriter
            Dim xmlSerializer As XmlSerializer
            'Define the settings for the XML 
            Dim xmlSettings As New XmlWriterSettings()
            xmlSettings.Indent = True
            ' Newlines inside text values are written as character entities, so they survive
            ' reloading and are not confused with the indentation.
            xmlSettings.NewLineHandling = NewLineHandling.Entitize
            'Define the writer 
            xmlWriter = XmlWriter.Create(myWriter, xmlSettings)
            'Get the xml serializer
            xmlSerializer = New XmlSerializer(GetType(AutomationConfiguration))
            'Serialize
            xmlSerializer.Serialize(xmlWriter, Me)
            ' Serialization leaves the position at the end of the stream, so it must be
            ' rewound before reading or the result is empty.
            myStream.Seek(0, SeekOrigin.Begin)
            myReader = New StreamReader(myStream)
            ' Read before closing the writers. Closing xmlWriter closes myWriter, which closes
            ' myStream, and the stream could then no longer be read.
            Dim xmlData As String = myReader.ReadToEnd
            xmlWriter.Close()
            myWriter.Close()
            myStream.Dispose()
            myReader.Dispose()
            Return xmlData
        End Get
    End Property

    ''' <summary>
    ''' Trace a message to the HTTP Context
    ''' </summary>
    ''' <param name="Message">The message to write to the context</param>
    ''' <param name="Category">The categorty in which the message should be written to in the context</param>
    ''' <remarks></remarks>
    Public Shared Sub TraceEvent(ByVal Message As String, ByVal Category As String)
        ' In VB, Nothing equals "", so a Nothing category also falls back to the default.
        If Category = "" Then Category = "JALVIVEX.XIA.Automation"
        Dim CurrentContext As System.Web.HttpContext
        CurrentContext = System.Web.HttpContext.Current
        ' Outside a web request Current is Nothing and the message is dropped.
        If CurrentContext Is Nothing = False Then
            CurrentContext.Trace.Write(Category, Message)
        Else
            'There is no current context - simply pass this
        End If
    End Sub


    ''' <summary>
    ''' Trace an event to the current HTTP Context
    ''' </summary>
    ''' <param name="Message">The trace message</param>
    ''' <remarks></remarks>
    Public Shared Sub TraceEvent(ByVal Message As String)
        TraceEvent(Message, "")
    End Sub


    ''' <summary>
    ''' The same instance is always returned, so callers change the profiles in place and cannot
    ''' replace the collection.
    ''' </summary>
    Public ReadOnly Property AutomationProfiles() As AutomationProfilesCollection
        Get
            Return _AutomationProfiles
        End Get

    End Property

    ''' <summary>
    ''' Save the current configuration file as an XML serialized file to disk
    ''' </summary>
    ''' <param name="FilePath">The file path to save the XML serialized file to</param>
    ''' <remarks></remarks>
    Public Sub SaveToFile(ByVal FilePath As String)
        'When saved to file the current date of serialization is used
        Me.ConfigurationDate = DateTime.Now.ToString
        ' An existing file at FilePath is overwritten.
        Dim myWriter As New StreamWriter(FilePath)
        Try
            Dim xmlWriter As XmlWriter
            Dim xmlSerializer As XmlSerializer
            'Define the settings for the XML 
            Dim xmlSettings As New XmlWriterSettings()
            xmlSettings.Indent = True
            xmlSettings.NewLineHandling = NewLineHandling.Entitize
            'Define the writer 
            xmlWriter = XmlWriter.Create(myWriter, xmlSettings)
            'Get the xml serializer
            xmlSerializer = New XmlSerializer(GetType(AutomationConfiguration))
            'Serialize
            xmlSerializer.Serialize(xmlWriter, Me)
            xmlWriter.Close()
        Finally
            myWriter.Close()
            myWriter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Load the configuration from an XML serialized file
    ''' </summary>
    ''' <param name="FilePath">The path to the XML serialized configuration file</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromDisk(ByVal FilePath As String) As AutomationConfiguration
        Dim myReader As StreamReader = Nothing
        Try
            'Ensure the file exists
            If File.Exists(FilePath) = False Then Throw New ArgumentException("The specified configuration file " & FilePath & " does not exist")
            myReader = New StreamReader(FilePath)
            Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(AutomationConfiguration))
            'Deserialize and cast
            Return CType(xmlSerializer.Deserialize(myReader), AutomationConfiguration)
        Catch ex As Exception
            ' Throw rethrows with the original stack trace, and the reader is still closed in
            ' Finally.
            Throw
        Finally
            If myReader IsNot Nothing Then
                myReader.Close()
                myReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Load the configuration from an XML serialized file in memory
    ''' </summary>
    ''' <param name="XMLData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromXML(ByVal XMLData As String) As AutomationConfiguration
        ' Nothing is rejected here as well. Malformed XML gets past this check and makes
        ' Deserialize throw InvalidOperationException.
        If XMLData = "" Then Throw New ArgumentException("The XML Data provided to load is not valid")
        Dim xmlReader As StringReader = New StringReader(XMLData)
        Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(AutomationConfiguration))
        'Deserialize and cast
        Return CType(xmlSerializer.Deserialize(xmlReader), AutomationConfiguration)
    End Function

    ''' <summary>
    ''' Clones an object
    ''' </summary>
    ''' <param name="CloneThis">The object to clone</param>
    ''' <returns></returns>
    ''' <remarks>Objects can be cloned using Marshalling (inter-process communications). Optimum performance
    ''' is achieved using binary formatting and may require the member variables within the object to be marked as
    ''' either serializable or byValue (or byRef if in the form of a Marshallbyrefobject). See Microsoft MSDN Article
    ''' 229816 for more details
    ''' </remarks>
    Public Shared Function CloneObject(ByVal CloneThis As Object) As Object
        Dim myStream As New MemoryStream
        Dim myFormatter As New BinaryFormatter
        ' Every object reachable from CloneThis must be serializable, or this throws
        ' SerializationException. The result is a deep copy of the whole graph and must be
        ' cast by the caller.
        myFormatter.Serialize(myStream, CloneThis)
        myStream.Position = 0
        Dim myResult As Object = myFormatter.Deserialize(myStream)
        myStream.Close()
        myStream.Dispose()
        Return myResult
    End Function

    ''' <summary>
    ''' Returns the version of the automation server
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property Version() As String
        Get
            ' This reports the version of the assembly containing this class, which need not
            ' be the host application.
            Return Assembly.GetExecutingAssembly.GetName.Version.ToString
        End Get
    End Property

End Class


''' <summary>
''' Marked serializable so that CloneObject's BinaryFormatter can copy it.
''' </summary>
<Serializable()> _
Public Class AutomationTasks
    Inherits System.Collections.ObjectModel.Collection(Of AutomationTask)

    Public Sub New()
        'Base constructor
    End Sub


    ''' <summary>
    ''' Override the item insert method to ensure we don't add the same account task multiple times
    ''' </summary>
    ''' <param name="index"></param>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As AutomationTask)
        ' Add and Insert both route through InsertItem, so neither can store a task that
        ' Contains already finds by AutomationTask's equality.
        If Contains(item) Then
            Throw New ApplicationException("The AutomationTasks collection already contains the specified AutomationTask and therefore it cannot be added again")
        Else
            MyBase.InsertItem(index, item)
        End If
    End Sub


    ''' <summary>
    ''' Remove a task based on it's index position
    ''' </summary>
    ''' <param name="TaskIndex"></param>
    ''' <remarks></remarks>
    Public Shadows Sub Remove(ByVal TaskIndex As Integer)
        ' The index is resolved to an item and the first match is removed. Because duplicates
        ' are barred, that is the item at TaskIndex. An index out of range throws
        ' ArgumentOutOfRangeException.
        MyBase.Remove(Me.Item(TaskIndex))
    End Sub


    ''' <summary>
    ''' Order the task up so that the function is executed earlier in the process
    ''' </summary>
    ''' <param name="TaskIndex"></param>
    ''' <returns>The index of the previous item</returns>
    ''' <remarks></remarks>
    Public Function OrderTaskUp(ByVal TaskIndex As Integer) As Integer
        Return OrderTask(TaskIndex, ReorderDirection.Up)
    End Function

    ''' <summary>
    ''' Order the task down so that it is processed later in the process
    ''' </summary>
    ''' <param name="TaskIndex"></param>
    ''' <returns>The index of the previous item</returns>
    ''' <remarks></remarks>
    Public Function OrderTaskDown(ByVal TaskIndex As Integer) As Integer
        Return OrderTask(TaskIndex, ReorderDirection.Down)
    End Function

    Private Function OrderTask(ByVal TaskIndex As Integer, ByVal Direction As ReorderDirection) As Integer
        'If we are moving the first item up in the collection then there is nothing to do
        If Direction = ReorderDirection.Up Then
            ' At either end the index comes back unchanged. For example, with 5 tasks, moving
            ' index 4 down returns 4.
            If TaskIndex = 0 Then Return 0
        Else
            If TaskIndex = Me.Items.Count - 1 Then Return TaskIndex
        End If
        Dim SwapIndex As Integer
        If Direction = ReorderDirection.Up Then SwapIndex = TaskIndex - 1
        If Direction = ReorderDirection.Down Then SwapIndex = TaskIndex + 1
        Dim SwapThis As AutomationTask = Me.Items.Item(SwapIndex)
        Dim ThisOne As AutomationTask = Me.Items.Item(TaskIndex)
        ' Writing through Items skips InsertItem. Re-inserting either task would trip the
        ' duplicate check, because both are already in the collection.
        Me.Items.Item(TaskIndex) = SwapThis
        Me.Items.Item(SwapIndex) = ThisOne
        ' The new position is returned. Moving index 2 up swaps it with index 1 and returns 1.
        Return SwapIndex
    End Function

End Class
