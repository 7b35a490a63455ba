Namespace ASP

    ''' <summary>
    ''' Application class for Global.asax. The application defines no events of its own.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication
    End Class
End Namespace
