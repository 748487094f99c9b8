''' <summary>
''' Trace writes each message to System.Diagnostics.Trace, prefixed by the local long time and the
''' unpadded millisecond count; at 5 ms this gives "14:03:07.5 ". AccountName2SID translates an
''' account name such as "DOMAIN\name" to its SID string and rethrows any failure as an
''' ArgumentException, with the original exception kept as the inner exception.
''' </summary>
Public Class XIAShared

    Public Shared Sub Trace(ByVal Message As String)
        System.Diagnostics.Trace.WriteLine(DateTime.Now.ToLongTimeString & "." & DateTime.Now.Millisecond.ToString & " " & Message)
    End Sub

    Public Shared Function AccountName2SID(ByVal AccountName As String) As String
        Dim oAccount As System.Security.Principal.NTAccount
        Dim oSID As System.Security.Principal.SecurityIdentifier
        Dim SIDValue As String
        Try
            oAccount = New System.Security.Principal.NTAccount(AccountName)
            oSID = DirectCast(oAccount.Translate(GetType(System.Security.Principal.SecurityIdentifier)), System.Security.Principal.SecurityIdentifier)
            SIDValue = oSID.Value
        Catch ex As Exception
            Throw New ArgumentException("Could not determine the SID for the Account '" & AccountName & "' - " & ex.Message, ex)
        End Try
        Return SIDValue
    End Function

End Class
