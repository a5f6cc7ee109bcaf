''' <summary>The calls the rest of the program uses, and the rules the jobs rest on.</summary>
Public Class ModuleTests

    <Fact>
    Public Sub GetFolderNaam_GivesTheProgramAndTempFolders_AndNothingForAnUnlistedNumber()
        Repository(Basis)
        ' Number 95 is the program's own folder, which App_Path also returns, and 98 is the temp
        ' folder. An unlisted number such as 1 gives "".
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory, GetFolderNaam(95))
        Assert.Equal(GetFolderNaam(95), App_Path())
        Assert.Equal(Path.GetTempPath(), GetFolderNaam(98))
        Assert.Equal("", GetFolderNaam(1))
        ' With a Vista caption and the per-user templates folder set, number 45 is expected to
        ' give the ProgramData templates folder, not the per-user one.
        Repository("[Win32_OperatingSystem]" & vbLf & "Caption=Microsoft® Windows Vista™ Business")
        ' Mono reads the templates folder from XDG_TEMPLATES_DIR.
        Environment.SetEnvironmentVariable("XDG_TEMPLATES_DIR", "C:\Users\jan\AppData\Roaming\Microsoft\Windows\Templates")
        Assert.Equal("C:\ProgramData\Microsoft\Windows\Templates", GetFolderNaam(45))
    End Sub

    <Fact>
    Public Sub GetVolumeSerialNumber_AsksForThatLetterOnly()
        Repository("[Win32_LogicalDisk]" & vbLf & "Name=C:" & vbLf & "VolumeSerialNumber=6A2E9F1C" & vbLf & "[Win32_LogicalDisk]" & vbLf & "Name=D:" & vbLf & "VolumeSerialNumber=B03C4411")
        ' Each letter finds only its own disk. A letter that contains a quote is expected to give
        ' Nothing rather than a value or an exception.
        Assert.Equal({"6A2E9F1C", "B03C4411", Nothing}, {GetVolumeSerialNumber("C"), GetVolumeSerialNumber("D"), GetVolumeSerialNumber("E'")})
    End Sub

    <Theory>
    <InlineData("Microsoft® Windows Vista™ Business", "Service Pack 2", "1043", "Windows Vista|Vista|Business|SP2|NLD")>
    <InlineData("Microsoft Windows XP Professional", "", "1049", "Windows XP|XP|Professional| |1049")>
    <InlineData(Nothing, Nothing, Nothing, "Unknow|Unknow|Unknow| |Unknow")>
    Public Sub GetWindowsVersie_SplitsTheCaption_AndNamesServicePackAndLanguage(caption As String, sp As String, taal As String, verwacht As String)
        ' A Nothing argument leaves the property out of the instance, which is not the same as an
        ' empty value. The empty CSDVersion in the XP row gives " ", the unlisted language 1049
        ' stays as a number, and missing values give "Unknow".
        Dim waarde = Function(naam As String, w As String) If(w Is Nothing, "", vbLf & naam & "=" & w)
        Repository("[Win32_OperatingSystem]" & waarde("Caption", caption) & waarde("CSDVersion", sp) & waarde("OSLanguage", taal))
        Get_Windows_Versie()
        Assert.Equal(verwacht, String.Join("|", WinVersie, WinVers, WinType, WinServP, WinTaal))
    End Sub

    <Fact>
    Public Sub GetHDDNaam_KeepsOneLinePerDisk_WhenThereAreMoreMediaThanDisks()
        ' These two extra media give four Win32_PhysicalMedia instances for two disks, and there
        ' are still only two lines.
        Repository(Basis & "[Win32_PhysicalMedia]" & vbLf & "SerialNumber=" & vbLf & "[Win32_PhysicalMedia]" & vbLf & "SerialNumber=S3")
        Assert.Equal("Nr: 1 Model: Disk A" & vbCrLf & "Nr: 2 Model: Disk B", GetHDDNaam())
    End Sub

    <Fact>
    Public Sub MaakFile_KeepsTheNameForZero_GoesOnFromTheLastNumber_AndWrapsAbove98()
        Repository(Basis)
        Dim map = GetFolderNaam(98) & "\"
        ' Leftover GVTest files would change the next number, so they are removed first.
        For Each oud In Directory.GetFiles(map, "GVTest*")
            File.Delete(oud)
        Next
        Maak_File(0, 98, "GVTest", "log")
        Assert.Equal(map & "GVTest.log", NewFileNaam)
        Assert.True(File.Exists(NewFileNaam))
        For Each nr In {"07", "03", "10"}
            File.WriteAllText(map & "GVTest_" & nr & ".log", "")
        Next
        ' With _03, _07 and _10 present, the next name is expected to be _12. The extension is
        ' given with and without a dot and gives ".log" in both cases.
        Maak_File(2, 98, "GVTest", ".log")
        Assert.Equal(map & "GVTest_12.log", NewFileNaam)
        File.WriteAllText(map & "GVTest_98.log", "oud")
        ' Once _98 exists, the numbering wraps to _00.
        Maak_File(1, 98, "GVTest", "log")
        Assert.Equal(map & "GVTest_00.log", NewFileNaam)
        Maak_File(0, 98, "GVTest_98", "log")
        ' Mode 0 on an existing file is expected to leave it empty.
        Assert.Equal("", File.ReadAllText(NewFileNaam))
    End Sub

    <Fact>
    Public Sub ColumnSorter_ComparesTheColumnsText_InTheChosenOrder()
        Dim sorter As New ListViewColumnSorter()
        Dim a As New ListViewItem({"x", "10"}), b As New ListViewItem({"y", "9"})
        sorter.SortColumn = 1
        ' With no order chosen, the comparison gives 0.
        Assert.Equal(0, sorter.Compare(a, b))
        sorter.Order = SortOrder.Ascending
        ' The comparison is by text, so "10" sorts before "9".
        Assert.True(sorter.Compare(a, b) < 0)
        sorter.Order = SortOrder.Descending
        Assert.True(sorter.Compare(a, b) > 0)
    End Sub
End Class
