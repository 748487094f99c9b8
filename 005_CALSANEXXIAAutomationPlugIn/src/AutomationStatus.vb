''' <summary>
''' Holds one account's automation progress: the engine writes the service account and each agent's
''' "Source:Message" status here, and the status collection finds entries by AccountName, ignoring
''' case.
''' </summary>
<Serializable()> _
Public Class AutomationStatus

    Public AccountName As String = ""
    Public ProfileName As String = ""

    Public SingleTaskCompleteSuccessNotes As String = ""
    Public SingleTaskCompleteFailureNotes As String = ""

    Public ServiceAccount As String = ""
    Public CurrentStatus As String = ""

    Public ActionsComplete As Boolean = True
    ''' <summary>
    ''' When True, the engine throws before its next task, which fails the run.
    ''' </summary>
    Public Abort As Boolean = False
    Public UserNotifyRequired As Boolean = False

    Public TasksTotal As Integer = 0
    Public TasksComplete As Integer = 0
    Public TasksSuccess As Integer = 0
    Public TasksFail As Integer = 0

    Public Sub New()
        'blank constructor

    End Sub

    Public Sub New(ByVal AccountName As String)

        Me.AccountName = AccountName

    End Sub

End Class
