' Reads disk and volume details through WMI queries and returns them as plain values. GetHDDNaam
' builds a list of private HardDrive records in three passes: one fills model and interface type
' from Win32_DiskDrive, one attaches serial numbers from Win32_PhysicalMedia by list position, and
' one joins the models into numbered lines. GetVolumeSerialNumber looks up a single logical disk
' by its letter. Every exception inside GetHDDNaam is swallowed, so a failing pass just leaves its
' part unfilled.
Imports System.Management
Module HDD_Properties
    Private Class HardDrive
        Private dsk_model As String
        Private dsk_type As String
        Private dsk_serialNo As String

        Public Property Model() As String
            Get
                Return dsk_model
            End Get
            Set(ByVal value As String)
                dsk_model = value
            End Set
        End Property
        Public Property Type() As String
            Get
                Return dsk_type
            End Get
            Set(ByVal value As String)
                dsk_type = value
            End Set
        End Property
        Public Property serialNo() As String
            Get
                Return dsk_serialNo
            End Get
            Set(ByVal value As String)
                dsk_serialNo = value
            End Set
        End Property

    End Class

    Public Function GetHDDNaam() As String
        Dim wmi_Query As ManagementObjectSearcher
        Dim i_NR As Integer = 0
        Dim hdd As HardDrive
        Dim hddcollection As New ArrayList
        Dim dskQuery As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim dskObj As New ManagementObject
        Try
            For Each dskObj In dskQuery.Get()
                i_NR += 1
                hdd = New HardDrive
                hdd.Model = dskObj("Model").ToString
                hdd.Type = dskObj("InterfaceType").ToString
                hddcollection.Add(hdd)
            Next
        Catch ex As Exception

        End Try

        wmi_Query = New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
        i_NR = 0
        Dim j As Integer = 0
        Try
            For Each dskObj In wmi_Query.Get()
                i_NR += 1
                ' Media entries are matched to drives by position. j only advances after a
                ' non-empty serial, so an empty serial writes "None" to a drive that the next
                ' media entry then overwrites. More media entries than drives makes Item(j) throw,
                ' which ends this pass through the empty Catch.
                hdd = hddcollection.Item(j)
                If dskObj("SerialNumber") = "" Then
                    hdd.serialNo = "None"
                Else
                    hdd.serialNo = dskObj("SerialNumber").ToString
                    j = j + 1
                End If
            Next
        Catch ex As Exception

        End Try

        Dim txtmsg As String = ""

        Dim jj As Integer = 0
        i_NR = 0
        Try
            ' Only the model reaches the returned text, e.g. "Nr: 1 Model: A" & vbNewLine & "Nr: 2
            ' Model: B". With no drives found, the result is "".
            For Each hard As HardDrive In hddcollection
                jj += 1
                i_NR += 1
                If Len(txtmsg) = 0 Then
                    txtmsg = txtmsg & "Nr: " & jj.ToString & " Model: " & hard.Model
                Else
                    txtmsg = txtmsg & vbNewLine & "Nr: " & jj.ToString & " Model: " & hard.Model
                End If
            Next

        Catch ex As Exception

        End Try
        GetHDDNaam = txtmsg
    End Function

    Public Function GetVolumeSerialNumber(ByVal driveletter As String) As String
        ' Backslashes and quotes are escaped for WQL, and ":" is appended, so callers pass the
        ' bare letter: "C" becomes Name = 'C:'.
        Dim searcher As New ManagementObjectSearcher( _
            "SELECT * FROM Win32_LogicalDisk WHERE Name = '" & Replace(Replace(driveletter, "\", "\\"), "'", "\'") & ":'")


        ' Returns the first match only. With no match the loop never runs and the function returns
        ' Nothing.
        For Each volume As ManagementObject In searcher.Get()
            Return volume("VolumeSerialNumber")
        Next
    End Function
End Module
