' Stand-in for the Exchange 2000/2003 CDOEXM COM interop (cdoexm.dll): interface declarations
' only, with the member 005 (MailboxEnableAgent) calls. Nothing implements it here: there is no
' COM, and Mono's DirectoryEntry.NativeObject throws.
Namespace Global.CDOEXM

    Public Interface IMailboxStore
        Sub CreateMailbox(ByVal HomeMDBURL As String)
    End Interface

End Namespace
