Imports CALSANEX.XIA.Automation
Imports System.DirectoryServices

''' <summary>
''' Creates an organisational unit under an LDAP path, or updates one that already exists, and then
''' writes its address attributes and custom attributes.
''' </summary>
Public Class OUCreateAgent
    Inherits AutomationAgent

    Private oNewOUEntry As DirectoryEntry
    Private oOUCreateTask As OUCreateTask

    Public Sub New()
        AutomationAgentName = "OU Create / Update Agent"
    End Sub


    Public Sub ExecuteAction(ByVal oOUCreateTask As OUCreateTask)

        Try
            AutomationTaskName = oOUCreateTask.TaskName
            Me.oOUCreateTask = oOUCreateTask
            TraceEvent("Starting OU Create Agent...")

            Dim oLDAPParameters = ActiveDirectorySupport.ConvertLDAPPath(oOUCreateTask.LDAPPath)

            'First determine if the OU already exists
            Dim sOULDAPPath = "LDAP://OU=" & ActiveDirectorySupport.EscapeDnValue(oOUCreateTask.OUName) & "," & oLDAPParameters.CompletePathDN

            Dim bExists As Boolean
            Try
                bExists = DirectoryEntry.Exists(sOULDAPPath)
            Catch e As Exception 'failure actually checking to see if the OU exists
                Throw New ApplicationException("Could not determine if the OU already exists at path: """ & sOULDAPPath & """ - " & e.Message)
            End Try

            TraceEvent("OU Exists: " & bExists.ToString)
            TraceEvent("OU Creation Domain: " & oLDAPParameters.DomainDN)
            TraceEvent("OU Creation Path: " & oLDAPParameters.CompletePathDN)


            'Update if the OU already exists
            If bExists Then
                oNewOUEntry = New DirectoryEntry("LDAP://OU=" & ActiveDirectorySupport.EscapeDnValue(oOUCreateTask.OUName) & "," & oLDAPParameters.CompletePathDN)

                'First determine if the OU has to be updated
                If Not oOUCreateTask.UpdateExisting Then
                    AuditEvent("The Update of the Existing OU """ & oOUCreateTask.OUName & """ at " & oOUCreateTask.LDAPPath & " was bypassed as the OU already exists and XIA was not requested to update it", AuditType.Information)
                    Exit Sub
                End If

                'Attempt to update OU
                Try
                    SetOUProperties()
                    AuditEvent("Updated Active Directory OU """ & oOUCreateTask.OUName & """ at LDAP://" & oLDAPParameters.CompletePathDN, AuditType.Success)

                Catch Ex As Exception
                    Throw New ApplicationException("Updating Existing OU " & oOUCreateTask.OUName & " at " & oLDAPParameters.CompletePathDN & " failed with error: " & Ex.Message)
                End Try

            Else  'Create the OU
                Try

                    oNewOUEntry = oLDAPParameters.DestinationEntry.Children.Add("OU=" & ActiveDirectorySupport.EscapeDnValue(oOUCreateTask.OUName), "organizationalUnit")

                    ' The OU is committed before its properties are set. If a property then fails,
                    ' the new OU remains and the error is reported as a failed creation.
                    oNewOUEntry.CommitChanges()

                    SetOUProperties()
                    AuditEvent("Created new Active Directory Organisational Unit """ & oOUCreateTask.OUName & """ at LDAP://" & oLDAPParameters.CompletePathDN, AuditType.Success)

                Catch Ex As Exception
                    Throw New ApplicationException("Creating new Organisational Unit """ & oOUCreateTask.OUName & """ at LDAP://" & oLDAPParameters.CompletePathDN & " failed with error: " & Ex.Message)
                End Try

            End If


        Catch Ex As Exception
            ReportFailure(Ex, oOUCreateTask)

        Finally
            If oNewOUEntry IsNot Nothing Then
                oNewOUEntry.Dispose()
                oNewOUEntry = Nothing
            End If
        End Try


    End Sub

    ''' <summary>
    ''' With CommitImmediately each attribute is saved as soon as it is set. Otherwise every change
    ''' is saved only by the final commit here.
    ''' </summary>
    Private Sub SetOUProperties()
        TraceEvent("Setting OU Properties...")

        EditProperty("l", oOUCreateTask.City, "City")
        EditProperty("co", oOUCreateTask.CountryRegion, "Country")
        EditProperty("c", oOUCreateTask.CountryRegionCode, "Country Code")
        EditProperty("description", oOUCreateTask.Description, "Description")
        EditProperty("st", oOUCreateTask.StateProvince, "Province")
        EditProperty("street", oOUCreateTask.Street, "Street")
        EditProperty("postalCode", oOUCreateTask.ZIPPostalCode, "ZIP/Postal Code")

        SetCustomDirectoryAttributes(oNewOUEntry, oOUCreateTask.CustomDirectoryAttributes, oOUCreateTask.CommitImmediately)

        TraceEvent("OU Properties final commit...")
        oNewOUEntry.CommitChanges()

    End Sub

    Private Sub EditProperty(ByVal AttributeName As String, ByVal NewValue As String, ByVal AttributeDisplayName As String)
        Try
            If AttributeDisplayName = "" Then
                AttributeDisplayName = AttributeName
            End If

            ' "<NOT SET>" leaves the attribute as it is. "<CLEAR>" and an empty value both remove
            ' it.
            If NewValue = "<NOT SET>" Then
                Exit Sub
            ElseIf NewValue = "<CLEAR>" Then
                NewValue = ""
            End If

            'First Clear or Set the value 
            If NewValue = "" Then
                oNewOUEntry.Properties(AttributeName).Clear()
            Else
                oNewOUEntry.Properties(AttributeName).Value = NewValue
            End If

            'Then commit it to the AD if required
            If oOUCreateTask.CommitImmediately Then
                If NewValue = "" Then
                    TraceEvent("Clearing AD Property """ & AttributeName & """ Display Name: """ & AttributeDisplayName & """")
                Else
                    TraceEvent("Setting AD Property """ & AttributeName & """ Display Name: """ & AttributeDisplayName & """ to value """ & NewValue & """")
                End If
                oNewOUEntry.CommitChanges()
            End If

        Catch Ex As Exception
            Throw New ApplicationException("Could not commit the setting for Active Directory Property: """ & AttributeDisplayName & " (" & AttributeName & ")"" to """ & NewValue & """ - " & Ex.Message)
        End Try
    End Sub

End Class
