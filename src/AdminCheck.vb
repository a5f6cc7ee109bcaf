Imports System.Security.Principal
Module AdminCheck

    ''' <summary>
    ''' True when the current user is a member of the Administrators group.
    ''' </summary>
    Public Function CanElevateToAdmin() As Boolean
        Dim Gebruiker As New WindowsPrincipal(WindowsIdentity.GetCurrent())
        Return Gebruiker.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
End Module
