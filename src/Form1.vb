' Collects a profile of the local Windows machine into text boxes, appends a status line per query
' to a log file, and copies a text summary to the clipboard. Do_Alles runs when the form is first
' shown and again on refresh. It sets LogFile before any reader runs, because every reader opens
' that file for appending, and it ends with Maak_ALLES_Klembord, which reads the boxes the earlier
' steps filled. Each WMI reader counts the returned objects in L, logs that count, swallows null
' references, and sets the shared fout flag on any other exception. The label click handlers each
' re-run a single reader.
Imports System.Management
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Microsoft.Win32

Public Class Form1
    ''' <summary>
    ''' Registry key path used only by Lees_EmailClient; it is reassigned there on every call.
    ''' </summary>
    Dim Sleutel As String = ""
    ''' <summary>
    ''' Value name for the registry read; empty means the key's default value.
    ''' </summary>
    Dim Naam As String = ""
    ''' <summary>
    ''' Shared object counter. It is reset before each query and incremented once per returned
    ''' object, so a logged 0 means the query returned nothing.
    ''' </summary>
    Dim L As Integer = 0
    ''' <summary>
    ''' Set to True by any exception that is logged. No method here clears it, so it survives a
    ''' refresh and decides whether the log is shown on close.
    ''' </summary>
    Dim fout As Boolean = False
    ''' <summary>
    ''' Log path assigned in Do_Alles; every reader opens it with append set to True.
    ''' </summary>
    Private LogFile As String
    Private Sub WindowsVersie()
        ' Get_Windows_Versie must run first because the four values read below come from it.
        Call Get_Windows_Versie()
        Me.txtWIN1.Text = WinVersie
        Me.txtWIN2.Text = WinType
        Me.txtWIN3.Text = WinServP
        Me.txtWIN4.Text = WinTaal
        If is64Bit() Then
            Me.txt32_64.Text = "64bit"
        Else
            Me.txt32_64.Text = "32bit"
        End If
    End Sub
    Private Sub CPU_MB()
        ' Each reader opens its own appending writer and closes it at the end, so the next reader
        ' can reopen the same file.
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        Dim hw As ManagementObject
        Dim search As ManagementObjectSearcher
        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            ' With several processors each pass overwrites the box, so the last one's name remains
            ' and L ends at the processor count, for example 2 on two sockets.
            For Each hw In search.Get
                L = L + 1
                ' LTrim drops any leading spaces in the reported name.
                txtCPU.Text = LTrim(hw("Name").ToString)
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            ' A failure logs the count reached plus the message. The plain count on the next line
            ' is still written, so a failed query leaves two log lines.
            LogFileInfo.WriteLine("Processor CPU " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Processor CPU " & L)

        L = 0
        Try
            ' Querying again in a separate Try means a failure reading the speed cannot lose the
            ' name shown above, and the reverse.
            search = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            For Each hw In search.Get
                L = L + 1
                txtSPEED.Text = hw("CurrentClockSpeed").ToString
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Processor speed " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Processor speed " & L)

        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
            For Each hw In search.Get
                L = L + 1
                txtMB.Text = hw("Product").ToString
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Motherboard " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Motherboard " & L)
        LogFileInfo.Close()
    End Sub
    Private Sub Grafishe_Geluid()
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        Dim hw As ManagementObject
        Dim search As ManagementObjectSearcher
        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_VideoController")
            For Each hw In search.Get
                L = L + 1
                txtGrafischekaart.Text = LTrim(hw("Description").ToString)
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Grafische kaart " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Grafische kaart " & L)

        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_VideoController")
            For Each hw In search.Get
                L = L + 1
                ' AdapterRAM in bytes is divided twice by 1024 to give MB. For example, 268435456
                ' becomes 256 and shows as "256MB". The / operator yields a Double, so sizes that
                ' are not whole MB show decimals.
                txtGrafischeRAM.Text = ((((hw("AdapterRAM") / 1024) / 1024)).ToString) + "MB"
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("RAM " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("RAM " & L)

        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_VideoController")
            For Each hw In search.Get
                L = L + 1
                ' Shows width x height, for example "1920 x 1080". If an adapter reports a null
                ' resolution, ToString throws NullReferenceException, which is caught silently, so
                ' the box keeps what an earlier adapter wrote.
                txtResolutie.Text = hw("CurrentHorizontalResolution").ToString + " x " + hw("CurrentVerticalResolution").ToString
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Resolutie " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Resolutie " & L)

        L = 0
        Try
            search = New ManagementObjectSearcher("SELECT * FROM Win32_SoundDevice")
            For Each hw In search.Get
                L = L + 1
                txtSound.Text = hw("Description").ToString
            Next
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Sound " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Sound " & L)
        LogFileInfo.Close()
    End Sub
    Private Sub Hardeschijf()
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        L = 0
        Try
            ' L becomes 1 before the call, so the log shows 1 whether or not the name was read.
            L = L + 1
            txtHardeschijf.Text = HDD_Properties.GetHDDNaam()
        Catch NullReference As NullReferenceException
            'geen info, ga door
        Catch Except As Exception
            LogFileInfo.WriteLine("Hardeschijf Naam " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("Hardeschijf Naam " & L)

        Try
            ' Takes the first three characters of the system folder path, so "C:\Windows\system32"
            ' gives "C:\", the root of the system drive.
            Dim Drive As New DriveInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.System).Substring(0, 3))
            txtRoot.Text = Drive.ToString
            txtFormaat.Text = Drive.DriveFormat
            ' Converts bytes to GB. For example, 500107862016 bytes gives about 465.76, shown as
            ' "465.76GB". Group and decimal separators follow the current culture.
            Dim Size As Double = Drive.TotalSize / 1024 / 1024 / 1024
            txtTotal.Text = Format(Size, "###,###,##0.00GB")
            Size = Drive.TotalFreeSpace / 1024 / 1024 / 1024
            txtFree.Text = Format(Size, "###,###,##0.00GB")
            ' Converts physical memory from bytes to MB. For example, 8589934592 gives 8192, shown
            ' as "8,192MB" or "8.192MB" depending on culture.
            Size = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024
            txtRAM.Text = Format(Size, "###,###,##0MB")
        Catch
            'geen info
        End Try
        ' This block has no log line and never sets fout; the writer only serves the drive-name
        ' step.
        LogFileInfo.Close()
    End Sub

    Private Sub Lees_InstallDate()
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        ' Left untyped, so members such as InstallDate are resolved late at run time.
        Dim i
        L = 0
        Try

            ' The WMI scripting SWbemDateTime object converts the DMTF date string held in
            ' InstallDate into a date through GetVarDate.
            Dim dtm = CreateObject("WbemScripting.SWbemDateTime")
            For Each i In GetObject("winmgmts:").InstancesOf("Win32_OperatingSystem")
                L = L + 1
                dtm.Value = i.InstallDate
            Next
            ' In this format string "/" is the culture's date separator, so a culture that uses
            ' "-" shows dashes.
            txtInstallDate.Text = Format(dtm.GetVarDate, "yyyy/MM/dd HH:mm:ss")
        Catch NullReference As NullReferenceException
            'geen info
        Catch Except As Exception
            LogFileInfo.WriteLine("InstallDate " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("InstallDate " & L)
        LogFileInfo.Close()
    End Sub
    Private Sub Lees_EmailClient()
        Dim r As String = ""
        Sleutel = "Software\Clients\Mail"
        Naam = ""
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        Dim RegSleutel As Microsoft.Win32.RegistryKey
        L = 0
        Try
            L = L + 1
            ' OpenSubKey returns Nothing when the key is absent. GetValue then throws
            ' NullReferenceException, which is swallowed, leaving the box unchanged.
            RegSleutel = Registry.LocalMachine.OpenSubKey(Sleutel, False)
            ' When the key has no default value, the fallback text is returned instead.
            r = RegSleutel.GetValue(Naam, "Geen default opgegeven")
            RegSleutel.Close()
            txtemailclient.Text = r
        Catch NullReference As NullReferenceException
            'geen info
        Catch Except As Exception
            LogFileInfo.WriteLine("EmailClient " & L & " " & Except.Message)
            fout = True
        End Try
        LogFileInfo.WriteLine("EmailClient " & L)
        LogFileInfo.Close()
    End Sub

    ''' <summary>
    ''' Joins the filled boxes into a fixed line layout, putting "-" in place of each empty box so
    ''' positions stay stable. The result then goes to the log with extra owner, product and user
    ''' details, and is copied to the clipboard with copy set to True so it stays available after
    ''' the program exits.
    ''' </summary>
    Private Sub Maak_ALLES_Klembord()
        'Maak textbox staat
        txtAlles.Text = txtWIN1.Text
        If txtWIN2.Text <> "" Then
            txtAlles.Text += " " + txtWIN2.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtWIN3.Text <> "" Then
            txtAlles.Text += " " + txtWIN3.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtWIN4.Text <> "" Then
            txtAlles.Text += " " + txtWIN4.Text
        Else
            txtAlles.Text += " -"
        End If
        If txt32_64.Text <> "" Then
            txtAlles.Text += " " + txt32_64.Text
        Else
            txtAlles.Text += " -"
        End If
        txtAlles.Text += vbNewLine
        If txtCPU.Text <> "" Then
            txtAlles.Text += txtCPU.Text
        Else
            txtAlles.Text += "-"
        End If
        If txtSPEED.Text <> "" Then
            txtAlles.Text += " " + txtSPEED.Text
        Else
            txtAlles.Text += " -"
        End If
        txtAlles.Text += vbNewLine
        If txtMB.Text <> "" Then
            txtAlles.Text += txtMB.Text
        Else
            txtAlles.Text += "-"
        End If
        txtAlles.Text += vbNewLine
        If txtGrafischekaart.Text <> "" Then
            txtAlles.Text += txtGrafischekaart.Text
        Else
            txtAlles.Text += "-"
        End If
        If txtGrafischeRAM.Text <> "" Then
            txtAlles.Text += " " + txtGrafischeRAM.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtResolutie.Text <> "" Then
            txtAlles.Text += " " + txtResolutie.Text
        Else
            txtAlles.Text += " -"
        End If
        txtAlles.Text += vbNewLine
        If txtSound.Text <> "" Then
            txtAlles.Text += txtSound.Text
        Else
            txtAlles.Text += "-"
        End If
        txtAlles.Text += vbNewLine
        If txtHardeschijf.Text <> "" Then
            txtAlles.Text += txtHardeschijf.Text
        Else
            txtAlles.Text += "-"
        End If
        txtAlles.Text += vbNewLine
        If txtRoot.Text <> "" Then
            txtAlles.Text += txtRoot.Text
        Else
            txtAlles.Text += "-"
        End If
        If txtFormaat.Text <> "" Then
            txtAlles.Text += " " + txtFormaat.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtTotal.Text <> "" Then
            txtAlles.Text += " " + txtTotal.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtFree.Text <> "" Then
            txtAlles.Text += " " + txtFree.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtRAM.Text <> "" Then
            txtAlles.Text += " " + txtRAM.Text
        Else
            txtAlles.Text += " -"
        End If
        ' Antivirus and firewall text each start on a new line. An empty one adds " -" to the end
        ' of the current line instead.
        If txtAntiVirus.Text <> "" Then
            txtAlles.Text += vbNewLine + txtAntiVirus.Text
        Else
            txtAlles.Text += " -"
        End If
        If txtFireWall.Text <> "" Then
            txtAlles.Text += vbNewLine + txtFireWall.Text
        Else
            txtAlles.Text += " -"
        End If
        txtAlles.Text += vbNewLine

        'vul logfile
        Dim LogFileInfo As New StreamWriter(LogFile, True)
        ' The blank line separates the summary from the per-query status lines above it. The
        ' owner, product ID and processor ID lines appear only in the log, not in the clipboard
        ' text.
        LogFileInfo.WriteLine("")
        LogFileInfo.WriteLine(txtAlles.Text)
        LogFileInfo.WriteLine("Geregistreerde eigenaar: " & Actual_User.GetOwner)
        LogFileInfo.WriteLine("             Product ID: " & Actual_User.GetProductID)
        LogFileInfo.WriteLine("           Processor ID: " & Actual_User.GetProcessorId)
        LogFileInfo.WriteLine("      Actuele gebruiker: " & Actual_User.GetUserName() & "  " & Me.txtUserType.Text)
        LogFileInfo.WriteLine("      Installatie datum: " & Me.txtInstallDate.Text)
        LogFileInfo.WriteLine("   Default email client: " & Me.txtemailclient.Text)
        LogFileInfo.Close()

        'stuur naar klembord
        Clipboard.SetDataObject(txtAlles.Text, True)
    End Sub
    Private Sub btnVragen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVragen.Click
        GV_Info.Show()
    End Sub
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Logfile_Sluiten is called first, so on an error run the path line is appended after it
        ' and then Logfile_Tonen is called.
        Call Logfile_Sluiten(LogFile)
        If fout = True Then
            Dim LogFileInfo As New StreamWriter(LogFile, True)
            LogFileInfo.WriteLine("Path: " & LogFile)
            LogFileInfo.Close()
            Call Logfile_Tonen(LogFile)
        End If
    End Sub
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after the form is first displayed, so the window is visible while the
        ' queries run. The DoEvents calls in Do_Alles let it repaint between groups.
        Call Do_Alles()
    End Sub
    ''' <summary>
    ''' Runs a delegate that is expected to fill ListBox1, then joins the list into the box with
    ''' newlines between items and none at the end. For example, items a and b give "a", a newline,
    ''' then "b". The list is cleared first so results from the antivirus and firewall calls do not
    ''' mix.
    ''' </summary>
    Private Sub Toon_Beveiliging(ByVal Bepaal As Action, ByVal txt As TextBox)
        Dim i As Integer
        txt.Text = ""
        ListBox1.Items.Clear()
        Call Bepaal()
        For i = 0 To ListBox1.Items.Count - 1
            If i > 0 Then txt.Text += vbNewLine
            txt.Text &= ListBox1.Items.Item(i)
        Next
    End Sub
    Private Sub Do_Alles()
        'Maak logfile naam
        Call Maak_File(1, 98, "GV_Profile", "txt")
        ' This must come before any reader, since they all append to LogFile.
        LogFile = NewFileNaam
        Call Logfile_Hoofding(LogFile)

        Me.Text = App_Title()
        WindowsVersie()
        CPU_MB()
        My.Application.DoEvents()

        Grafishe_Geluid()
        Hardeschijf()
        My.Application.DoEvents()

        txtAccount.Text = Actual_User.GetUserName
        ' Chooses the label from whether the account can elevate to administrator.
        If AdminCheck.CanElevateToAdmin() = True Then
            txtUserType.Text = "Beheerder"
        Else
            txtUserType.Text = "Beperkte rechten"
        End If
        My.Application.DoEvents()

        Lees_InstallDate()

        Lees_EmailClient()

        ' Both calls must come before Maak_ALLES_Klembord, which reads txtAntiVirus and
        ' txtFireWall.
        Toon_Beveiliging(AddressOf Bepaal_Antivirus, txtAntiVirus)
        Toon_Beveiliging(AddressOf Bepaal_Firewall, txtFireWall)

        Maak_ALLES_Klembord()
        My.Application.DoEvents()
    End Sub
    Private Sub btnHardeschijf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHardeschijf.Click
        frmWinUsers.Show()
        ' Show comes first so frmWinUsers is displayed, then PerformClick raises that button's
        ' click handler to fill the form, and Refresh repaints it.
        frmWinUsers.btnGetLogicalDrives.PerformClick()
        frmWinUsers.Refresh()
    End Sub
    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click
        frmWinUsers.Show()
        frmWinUsers.btnWindowsUsers.PerformClick()
        frmWinUsers.Refresh()
    End Sub
    Private Sub btnRefrech_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefrech.Click
        'maak alle tekstveld leeg
        Dim ctl As Control
        Dim txt As TextBox
        ' Me.Controls holds only top-level controls, so a TextBox inside a container is not
        ' cleared here.
        For Each ctl In Me.Controls
            If TypeOf (ctl) Is TextBox Then
                ' The TypeOf test above guarantees this implicit conversion from Control succeeds.
                txt = ctl
                txt.Text = ""
            End If
        Next
        My.Application.DoEvents()
        ' Runs the whole sequence again, including Maak_File, so LogFile is reassigned before the
        ' readers append to it.
        Do_Alles()
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Each label handler re-runs one reader, which appends to the current LogFile.
        WindowsVersie()
    End Sub
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        CPU_MB()
    End Sub
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        Grafishe_Geluid()
    End Sub
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        Hardeschijf()
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Same logic as the account step in Do_Alles; change both together to keep them in step.
        txtAccount.Text = Actual_User.GetUserName
        If AdminCheck.CanElevateToAdmin() = True Then
            txtUserType.Text = "Beheerder"
        Else
            txtUserType.Text = "Beperkte rechten"
        End If
    End Sub
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        Lees_EmailClient()
    End Sub
    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        Lees_InstallDate()
    End Sub
    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        Toon_Beveiliging(AddressOf Bepaal_Antivirus, txtAntiVirus)
    End Sub
    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        Toon_Beveiliging(AddressOf Bepaal_Firewall, txtFireWall)
    End Sub

End Class
