Imports System.Management
Module Actual_User

    ''' <summary>
    ''' The name of the user who runs the program.
    ''' </summary>
    Public Function GetUserName() As String
        Return Environment.UserName
    End Function

    Public Function GetOwner() As String
        Return Lees_WMI("Win32_OperatingSystem", "RegisteredUser")
    End Function

    Public Function GetProductID() As String
        Return Lees_WMI("Win32_OperatingSystem", "SerialNumber")
    End Function

    Public Function GetProcessorId() As String
        Return Lees_WMI("Win32_Processor", "ProcessorId")
    End Function

    ''' <summary>
    ''' The value of the last instance of Klasse, or "" when there is none.
    ''' </summary>
    Private Function Lees_WMI(ByVal Klasse As String, ByVal Eigenschap As String) As String
        Dim r As String = ""
        Dim search As New ManagementObjectSearcher("SELECT * FROM " & Klasse)
        For Each hw As ManagementObject In search.Get
            r = hw(Eigenschap)
        Next
        Return r
    End Function
End Module
