Namespace ASP

    ''' <summary>
    ''' The application class that the page's ApplicationInstance names. The site has no
    ''' Global.asax file, since Mono compiles no Visual Basic at run time.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class

End Namespace
