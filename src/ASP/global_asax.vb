Option Strict On
Option Explicit On

Namespace ASP
    ''' <summary>
    ''' Declares no members, so HttpApplication's default behaviour applies unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
