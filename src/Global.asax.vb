Namespace ASP

    ''' <summary>The application class; the precompiled site maps /global.asax to it.</summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
