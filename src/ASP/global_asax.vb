Namespace ASP

    ' The program's application class, which the compiled page's ApplicationInstance names.
    Public Class global_asax
        Inherits HttpApplication
    End Class

End Namespace
