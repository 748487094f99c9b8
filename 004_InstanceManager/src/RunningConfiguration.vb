Imports System.Xml
Imports System.IO
Imports System.Xml.Serialization
Imports System.Collections.ObjectModel

''' <summary>
''' Shared state read and written by all wizard steps; oXIAInstances stays Nothing until assigned.
''' </summary>
Public Class RunningConfiguration

    'This is the public availability of the MasterList containing references for the defined XIA Instances
    Public Shared oXIAInstances As XIAInstances

    Public Shared oWizardConfiguration As New WizardConfiguration

End Class

Public Class XIAInstances
    Inherits Collection(Of XIAInstance)

    ''' <summary>
    ''' An existing file at FilePath is overwritten.
    ''' </summary>
    Public Sub SaveToFile(ByVal FilePath As String)

        'Setup a new file to be created to hold the configuration of the XIAInstances.
        Dim oFileWriter As New StreamWriter(FilePath)

        Dim oXmlWriter As XmlWriter
        Dim oSerializer As XmlSerializer

        'Configure the xmlwriter settings

        'Create a new file writer specifying that the file is indented
        Dim oWriterSettings As New XmlWriterSettings
        oWriterSettings.Indent = True
        ' Line breaks in values are written as entities, so they load back unchanged instead of
        ' being normalized.
        oWriterSettings.NewLineHandling = NewLineHandling.Entitize
        oXmlWriter = XmlWriter.Create(oFileWriter, oWriterSettings)

        'Instate a new Xml Serializer class specifying the throw away item of class XIAInstances
        oSerializer = New XmlSerializer(GetType(XIAInstances))

        'Write the collection to disk
        oSerializer.Serialize(oXmlWriter, Me)

        'Close resources
        oXmlWriter.Close()
        ' Closed only after the XmlWriter has flushed into it.
        oFileWriter.Close()
        oFileWriter.Dispose()

    End Sub

    ''' <summary>
    ''' Every failure, a missing file included, is rethrown as an ApplicationException carrying the
    ''' path and the original message.
    ''' </summary>
    Public Shared Function LoadFromFile(ByVal FilePath As String) As XIAInstances

        Dim oFileReader As StreamReader = Nothing

        Try

            'Check that the file exists on disk
            If Not File.Exists(FilePath) Then
                Throw New ApplicationException("The specified file does not exist")
            End If

            'Setup a new file to be read
            oFileReader = New StreamReader(FilePath)

            'Instate a new Xml Serializer class specifying the throw away item of class XIAInstances
            Dim oSerializer As New XmlSerializer(GetType(XIAInstances))

            'Read the collection from disk
            Return CType(oSerializer.Deserialize(oFileReader), XIAInstances)

        Catch ex As Exception

            Throw New ApplicationException("Could not load the XIA Instances from Disk based configuration file: " & FilePath & " - " & ex.Message)

        Finally
            ' Finally also runs after the Return, so the reader is closed on success.
            If Not oFileReader Is Nothing Then
                oFileReader.Close()
            End If
            If Not oFileReader Is Nothing Then
                oFileReader.Dispose()
            End If
        End Try

    End Function

End Class
