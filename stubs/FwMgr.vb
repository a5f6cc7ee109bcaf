' Stand-in for the COM class HNetCfg.FwMgr (the Windows Firewall manager): FirewallEnabled of the
' current profile comes from the "[HNetCfg.FwMgr]" instance of the repository file.
Imports System.Management
Imports System.Runtime.InteropServices

<ProgId("HNetCfg.FwMgr")>
Public Class FwMgr
    ''' <summary>The local policy; this one object stands for the policy and its profile.</summary>
    Public ReadOnly Property LocalPolicy As FwMgr
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property CurrentProfile As FwMgr
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property FirewallEnabled As Boolean
        Get
            For Each profile In Repository.InstancesOf("HNetCfg.FwMgr")
                Return Boolean.Parse(profile("FirewallEnabled"))
            Next
            Return False
        End Get
    End Property
End Class
