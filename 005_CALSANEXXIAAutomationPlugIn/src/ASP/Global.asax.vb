Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP

    Public Class global_asax
        Inherits System.Web.HttpApplication

        ''' <summary>
        ''' Stores the ComponentArt Web.UI key in application state at startup, before any page is
        ''' served. The state key name must stay exactly as written.
        ''' </summary>
        Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
            ' Fires when the application is started
            Application("ComponentArtWebUI_AppKey") = "This edition of ComponentArt Web.UI is licensed for XIA Automation Server application only."
        End Sub

        Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
            ' Fires when the application is ended
        End Sub

        Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
            ' Fires when an error occurs
        End Sub

        Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
            ' Fires when the session is started
        End Sub

        Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
            ' Fires when the session ends
        End Sub

    End Class

End Namespace
