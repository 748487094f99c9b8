Imports System.Collections.Generic
Imports System.Threading

''' <summary>
''' Runs a test on a thread of its own (the program's default form instances belong to it) and
''' answers, as a user would, the dialogs that the program opens there.
''' </summary>
Friend Class Ui
    Implements IDisposable

    Private Class Answer
        Public Matches As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
        Public Always As Boolean
    End Class

    Private ReadOnly oAnswers As New List(Of Answer)
    Private ReadOnly oFirstSeen As New Dictionary(Of Form, DateTime)
    Private WithEvents oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
    ''' <summary>Title of every dialog that opened, in order</summary>
    Public ReadOnly Seen As New List(Of String)
    Public Failure As Exception

    Private Shared oWork As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Shared oThread As Thread

    ''' <summary>
    ''' Runs the test body on the one thread that all these tests share, as the program runs on
    ''' one (its log file and default form instances belong to that thread)
    ''' </summary>
    Public Shared Sub Run(ByVal oBody As Action(Of Ui))
        SyncLock oWork
            If oThread Is Nothing Then
                oThread = New Thread(Sub()
                                         ' The program's log gets a file of its own: other test hosts log to the default one
                                         Global.ClientTools.My.MyProject.Application.Log.DefaultFileLogWriter.BaseFileName = "ClientTools.Tests"
                                         For Each oItem As Action In oWork.GetConsumingEnumerable()
                                             oItem()
                                         Next
                                     End Sub)
                oThread.IsBackground = True
                oThread.SetApartmentState(ApartmentState.STA)
                oThread.Start()
            End If
        End SyncLock
        Dim oError As Exception = Nothing
        Dim oDone As New ManualResetEvent(False)
        oWork.Add(Sub()
                      Using oUi As New Ui
                          Try
                              oBody(oUi)
                          Catch ex As Exception
                              oError = ex
                          End Try
                          If oUi.Failure IsNot Nothing Then oError = oUi.Failure
                      End Using
                      oDone.Set()
                  End Sub)
        If Not oDone.WaitOne(120000) Then Throw New TimeoutException("The test did not finish")
        If oError IsNot Nothing Then Throw New Exception(oError.ToString, oError)
    End Sub

    Private Sub New()
        oTimer.Start()
    End Sub

    ''' <summary>Answers the next dialog of type T with the given action</summary>
    Public Sub OnDialog(Of T As Form)(ByVal oAct As Action(Of T))
        oAnswers.Add(New Answer With {.Matches = Function(f) TypeOf f Is T, .Act = Sub(f) oAct(CType(f, T))})
    End Sub

    ''' <summary>Answers the next dialog whose class has this name</summary>
    Public Sub OnForm(ByVal sClass As String, ByVal oAct As Action(Of Form))
        oAnswers.Add(New Answer With {.Matches = Function(f) f.GetType.Name = sClass, .Act = oAct})
    End Sub

    ''' <summary>Answers the next message box or dialog with this title</summary>
    Public Sub OnDialog(ByVal sTitle As String, ByVal oAct As Action(Of Form))
        oAnswers.Add(New Answer With {.Matches = Function(f) f.Text = sTitle, .Act = oAct})
    End Sub

    ''' <summary>Presses a message box button</summary>
    Public Sub OnMessage(ByVal sTitle As String, ByVal oResult As DialogResult)
        OnDialog(sTitle, Sub(f) f.DialogResult = oResult)
    End Sub

    ''' <summary>Presses a button on every message box with this title, however many open</summary>
    Public Sub Dismiss(ByVal sTitle As String, ByVal oResult As DialogResult)
        oAnswers.Add(New Answer With {.Matches = Function(f) f.Text = sTitle, .Act = Sub(f) f.DialogResult = oResult, .Always = True})
    End Sub

    Public ReadOnly Property AllAnswered() As Boolean
        Get
            Return oAnswers.TrueForAll(Function(a) a.Always)
        End Get
    End Property

    ''' <summary>Lets the program run until the condition holds</summary>
    Public Sub Until(ByVal oCondition As Func(Of Boolean), Optional ByVal iSeconds As Integer = 10)
        Dim dEnd As DateTime = DateTime.Now.AddSeconds(iSeconds)
        While Not oCondition()
            If DateTime.Now > dEnd Then Throw New TimeoutException("Waited in vain; dialogs seen: " & String.Join(", ", Seen.ToArray))
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Private ReadOnly oAnswered As New HashSet(Of Form)

    Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles oTimer.Tick
        Dim oOpen As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If Not f.IsDisposed AndAlso f.Visible AndAlso f.Modal Then oOpen.Add(f)
        Next
        ' A dialog that has closed is forgotten, so the same form shown again counts anew
        For Each f As Form In New List(Of Form)(oFirstSeen.Keys)
            If Not oOpen.Contains(f) Then oFirstSeen.Remove(f) : oAnswered.Remove(f)
        Next
        For Each f As Form In oOpen
            If Not oFirstSeen.ContainsKey(f) Then
                oFirstSeen(f) = DateTime.Now
                Seen.Add(f.Text)
            End If
        Next
        If oOpen.Count = 0 Then Exit Sub
        ' Only the dialog on top, the one opened last, can take input
        Dim oTop As Form = oOpen(0)
        For Each f As Form In oOpen
            If oFirstSeen(f) > oFirstSeen(oTop) Then oTop = f
        Next
        ' Acts once the dialog has settled (its Shown handlers have run)
        If oAnswered.Contains(oTop) AndAlso DateTime.Now > oFirstSeen(oTop).AddSeconds(6) Then
            ' Answered but still open: close it, so the test fails instead of hanging
            If Failure Is Nothing Then Failure = New Exception("The answer did not close: " & oTop.Text)
            oTop.DialogResult = DialogResult.Cancel
            oTop.Close()
        End If
        If oAnswered.Contains(oTop) OrElse DateTime.Now < oFirstSeen(oTop).AddMilliseconds(150) Then Exit Sub
        Dim oAnswer As Answer = oAnswers.Find(Function(a) a.Matches(oTop))
        If oAnswer Is Nothing Then
            ' A dialog nobody expected: close it, so the test fails instead of hanging
            If DateTime.Now > oFirstSeen(oTop).AddSeconds(3) Then
                If Failure Is Nothing Then Failure = New Exception("Unexpected dialog: " & oTop.Text)
                oTop.DialogResult = DialogResult.Cancel
            End If
            Exit Sub
        End If
        If Not oAnswer.Always Then oAnswers.Remove(oAnswer)
        oAnswered.Add(oTop)
        ' Acts after this tick returns: a dialog that the answer opens in turn is answered by
        ' later ticks
        oTop.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   oAnswer.Act(oTop)
                                                   ' Closed: the same form may be shown again before the next tick
                                                   If Not oTop.Visible Then oFirstSeen.Remove(oTop) : oAnswered.Remove(oTop)
                                               Catch ex As Exception
                                                   If Failure Is Nothing Then Failure = ex
                                                   oTop.DialogResult = DialogResult.Cancel
                                               End Try
                                           End Sub))
    End Sub

    ''' <summary>Types a path into a file dialog and presses its Open or Save button</summary>
    Public Shared Sub ChooseFile(ByVal oDialog As Form, ByVal sPath As String)
        Dim oName As ComboBox = Nothing
        Dim oButton As Button = Nothing
        FindFileControls(oDialog, oName, oButton)
        oName.Text = sPath
        oButton.PerformClick()
    End Sub

    Private Shared Sub FindFileControls(ByVal oParent As Control, ByRef oName As ComboBox, ByRef oButton As Button)
        For Each c As Control In oParent.Controls
            If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then oName = CType(c, ComboBox)
            If TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = "Save" OrElse c.Text.Replace("&", "") = "Open") Then oButton = CType(c, Button)
            FindFileControls(c, oName, oButton)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oTimer.Dispose()
        If Failure Is Nothing AndAlso Not AllAnswered Then Failure = New Exception(oAnswers.Count & " expected dialog(s) never opened; seen: " & String.Join(", ", Seen.ToArray))
    End Sub
End Class
