Namespace ASP

    ''' <summary>
    ''' The site's application class: the precompiled site maps /global.asax to it, and the page
    ''' reaches it through ApplicationInstance.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
