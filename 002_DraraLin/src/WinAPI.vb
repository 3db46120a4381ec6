Imports System.Security.Principal

Public Class WinAPI
    ''' <summary>
    ''' Whether the current user is an administrator (under Mono, root is).
    ''' </summary>
    Public Shared Function IsAdmin() As Boolean
        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    End Function
End Class
