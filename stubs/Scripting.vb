' Stand-in for the WMI scripting API: the winmgmts moniker of GetObject, its SWbemServices and
' SWbemObject items, and the COM class WbemScripting.SWbemDateTime. It reads the same repository as
' the System.Management stand-in. Being in the global namespace, GetObject is found before
' Microsoft.VisualBasic.Interaction.GetObject, so the program's calls stay as they are.
Imports System.Globalization
Imports System.Management
Imports System.Runtime.InteropServices

Public Module WinMgmts
    ''' <summary>The WMI service for a "winmgmts:" moniker; namespaces and settings in it are not told apart.</summary>
    Public Function GetObject(ByVal PathName As String) As Object
        Return New SWbemServices()
    End Function
End Module

Public Class SWbemServices
    Public Function ExecQuery(ByVal wql As String) As List(Of SWbemObject)
        Return Repository.ExecQuery(wql).ConvertAll(Function(values) New SWbemObject(values))
    End Function

    Public Function InstancesOf(ByVal className As String) As List(Of SWbemObject)
        Return Repository.InstancesOf(className).ConvertAll(Function(values) New SWbemObject(values))
    End Function
End Class

''' <summary>An instance whose values the program reads as late-bound properties.</summary>
Public Class SWbemObject
    Inherits ManagementObject

    Friend Sub New(ByVal values As Dictionary(Of String, String))
        MyBase.New(values)
    End Sub

    Public ReadOnly Property displayName As Object
        Get
            Return Item("displayName")
        End Get
    End Property

    Public ReadOnly Property onAccessScanningEnabled As Object
        Get
            Return Item("onAccessScanningEnabled")
        End Get
    End Property

    Public ReadOnly Property productUptoDate As Object
        Get
            Return Item("productUptoDate")
        End Get
    End Property

    Public ReadOnly Property InstallDate As Object
        Get
            Return Item("InstallDate")
        End Get
    End Property
End Class

''' <summary>Turns a WMI datetime such as "20240131235959.000000+060" into a Date.</summary>
<ProgId("WbemScripting.SWbemDateTime")>
Public Class SWbemDateTime
    Public Property Value As String

    ''' <summary>The date and time as written, which is the local time of the PC that wrote it.</summary>
    Public Function GetVarDate() As Date
        Return Date.ParseExact(Value.Substring(0, 21), "yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture)
    End Function
End Class
