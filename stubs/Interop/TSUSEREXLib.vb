' Stand-in for the Terminal Services user extension COM interop (tsuserex.dll): interface
' declarations only, with the members 005 (AccountCreateAgent) sets. Nothing implements them
' here: there is no COM, and Mono's DirectoryEntry.NativeObject throws.
Namespace Global.TSUSEREXLib

    Public Interface IADsTSUserEx
        Property TerminalServicesProfilePath As String
        Property TerminalServicesHomeDirectory As String
        Property TerminalServicesHomeDrive As String
        Property AllowLogon As Integer
        Property EnableRemoteControl As Integer
    End Interface

    Public Interface ADsTSUserEx
        Inherits IADsTSUserEx
    End Interface

End Namespace
