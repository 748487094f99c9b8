Imports System.Collections.Generic

Namespace My

    ''' <summary>
    ''' The dialogs here close by disposing themselves. Under Mono a modal dialog gives the windows
    ''' it disabled back only when it raises FormClosed, which Dispose does not; so each dialog, when
    ''' disposed, enables again the windows that its ShowDialog disabled (Mono keeps them in the
    ''' form's disabled_by_showdialog list; .NET has no such list and needs nothing).
    ''' </summary>
    Partial Friend Class MyApplication

        Private ReadOnly oWatchedForms As New HashSet(Of Form)

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf WatchForms
        End Sub

        Private Sub WatchForms(ByVal sender As Object, ByVal e As EventArgs)
            For Each oForm As Form In System.Windows.Forms.Application.OpenForms
                If oWatchedForms.Add(oForm) Then AddHandler oForm.Disposed, AddressOf FormDisposed
            Next
        End Sub

        Private Sub FormDisposed(ByVal sender As Object, ByVal e As EventArgs)
            oWatchedForms.Remove(CType(sender, Form))
            Dim oField As Reflection.FieldInfo = GetType(Form).GetField("disabled_by_showdialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If oField Is Nothing Then Exit Sub
            Dim oDisabled As ArrayList = CType(oField.GetValue(sender), ArrayList)
            If oDisabled Is Nothing Then Exit Sub
            For Each oForm As Form In oDisabled
                If Not oForm.IsDisposed Then oForm.Enabled = True
            Next
            oDisabled.Clear()
        End Sub

    End Class

End Namespace
