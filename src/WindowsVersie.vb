' Reads operating-system facts for other modules. Get_Windows_Versie queries WMI
' Win32_OperatingSystem and fills the shared strings WinVersie, WinVers, WinType, WinServP and
' WinTaal, so it must run before those are read. GetInstallDate, GetWindowsModus and is64Bit each
' answer one further fact on demand.
Imports Microsoft.Win32
Imports System.Management
Module WindowsVersie

    Public WinVersie, WinVers, WinType, WinServP, WinTaal As String

    Sub Get_Windows_Versie()

        Dim wmi As ManagementObjectSearcher = New ManagementObjectSearcher("select * from win32_OperatingSystem")
        For Each WmiObj As ManagementObject In wmi.Get()

            Try
                WinVersie = WmiObj("Caption").ToString()
            Catch
                WinVersie = "Unknow Unknow Unknow Unknow Unknow Unknow"
            End Try
            Try
                WinTaal = WmiObj("OSLanguage").ToString
            Catch
                WinTaal = "Unknow"
            End Try
            Try
                WinServP = WmiObj("CSDVersion").ToString()
            Catch
                WinServP = "Unknow 1"
            End Try
            If IsDBNull(WinServP) Then WinServP = " "

            ' CSDVersion is null without a service pack, so ToString throws; the fallback "Unknow
            ' 1" then lands in Case Else as a single space, while "Service Pack 2" becomes "SP2".
            Select Case WinServP
                Case " " : WinServP = " "
                Case "Service Pack 1" : WinServP = "SP1"
                Case "Service Pack 2" : WinServP = "SP2"
                Case "Service Pack 3" : WinServP = "SP3"
                Case "Service Pack 4" : WinServP = "SP4"
                Case "Service Pack 5" : WinServP = "SP5"
                Case "Service Pack 6" : WinServP = "SP6"
                Case Else : WinServP = " "
            End Select

            ' Language codes not listed stay as the number string, e.g. "1040" remains "1040".
            Select Case WinTaal
                Case Is = "1031" : WinTaal = "DEU"
                Case Is = "1033" : WinTaal = "USA"
                Case Is = "2057" : WinTaal = "GBR"
                Case Is = "1036" : WinTaal = "FRA"
                Case Is = "5132" : WinTaal = "LUX"
                Case Is = "1043" : WinTaal = "NLD"
                Case Is = "2067" : WinTaal = "BEL"
            End Select
        Next

        Dim i As Integer : Dim WindowsVersieOld() As String

        For i = 1 To Len(WinVersie)
            ' Characters below a space or above "z" (code 122), such as a registered-trademark
            ' sign, become spaces.
            If Asc(Mid(WinVersie, i, 1)) < 32 Or Asc(Mid(WinVersie, i, 1)) > 122 Then Mid(WinVersie, i, 1) = " "
        Next i

        'Maak naam leesbaar
        WinVersie = Replace(WinVersie, "  ", " ")

        'change versienaam
        WindowsVersieOld = Split(WinVersie, " ")

        ' "Microsoft Windows XP Professional" splits into Microsoft, Windows, XP, Professional,
        ' giving WinVersie "Windows XP", WinVers "XP" and WinType "Professional"; the fallback
        ' caption makes index 2 "Unknow".
        If WindowsVersieOld(2) <> "Unknow" Then
            WinVersie = WindowsVersieOld(1) & " " & WindowsVersieOld(2)
        Else
            WinVersie = WindowsVersieOld(2)
        End If
        Try
            WinVers = WindowsVersieOld(2)
        Catch
            WinVers = "Unknow"
        End Try
        Try
            WinType = WindowsVersieOld(3)
        Catch
            WinType = "Unknow"
        End Try
    End Sub

    ''' <summary>
    ''' Windows' install date, in the pattern that Form1.Lees_InstallDate shows.
    ''' </summary>
    Function GetInstallDate() As String
        Dim dtm = CreateObject("WbemScripting.SWbemDateTime")
        For Each i In GetObject("winmgmts:").InstancesOf("Win32_OperatingSystem")
            dtm.Value = i.InstallDate
        Next
        Return Format(dtm.GetVarDate, "yyyy/MM/dd HH:mm:ss")
    End Function

    Function GetWindowsModus() As String

        Select Case SystemInformation.BootMode

            Case BootMode.Normal
                GetWindowsModus = "Normal"

            Case BootMode.FailSafe
                GetWindowsModus = "Safe"

            Case BootMode.FailSafeWithNetwork
                GetWindowsModus = "Safe+network"

            Case Else

                GetWindowsModus = "Unknow"

        End Select
    End Function

    Function is64Bit() As Boolean

        ' IntPtr.Size reflects the running process, so a 32-bit process on 64-bit Windows gives
        ' False.
        Select Case IntPtr.Size
            Case 4
                is64Bit = False
            Case 8
                is64Bit = True
        End Select
    End Function
End Module
