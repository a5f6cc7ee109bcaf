Imports Microsoft.Win32

''' <summary>The jobs of the main window, each through Form1 as the program shows it.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Each test first writes its repository text, because every WMI query made while Form1 starts
    ''' reads that file again.
    ''' </summary>
    <Fact>
    Public Sub Start_WritesNumberedLogWithHeader_AndTitle()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Assert.Matches("GV_Profile_\d\d\.txt$", NewFileNaam)
               ' GetFolderNaam(98) is the temp folder, so the numbered log is expected there.
               Assert.StartsWith(GetFolderNaam(98), NewFileNaam)
               Dim regels = File.ReadAllLines(NewFileNaam)
               Assert.Matches("^GV_Profile 1\.0\.0 Op:.+  Run door " & Environment.UserName & "$", regels(0))
               ' From Basis, "Service Pack 1" becomes SP1 and OSLanguage 1043 becomes NLD.
               ' InstallDate 20130415093012.000000+120 becomes 2013/04/15 09:30:12, with the +120
               ' offset left out.
               Assert.Equal("Windows 7 SP1 NLD 64bit  Installatiedatum: 2013/04/15 09:30:12", regels(1))
               Assert.Equal("Gestart vanuit: " & App_Path(), regels(2))
               Assert.Equal("FileLog " & NewFileNaam & " - Copyright © Contoso Jan Peeters", regels(3))
               ' The RAM figure allows both group separators, so the match does not depend on the
               ' culture of the test machine.
               Assert.Matches("^Intel Core i5 CPU Speed=3200MHz  RAM=[\d,.]+MB  Boot mode: Normal$", regels(4))
               Assert.Equal("GV_Profile", f.Text)
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub WindowsVersion_FillsBoxes_AndLabel2RerunsIt()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Assert.Equal({"Windows 7", "Professional", "SP1", "NLD", "64bit"}, {f.txtWIN1.Text, f.txtWIN2.Text, f.txtWIN3.Text, f.txtWIN4.Text, f.txt32_64.Text})
               ' The caption is changed only after the first run, so the new values can only come
               ' from the query that Label2's click makes.
               Repository(Basis.Replace("Windows 7 Professional", "Windows 10 Home"))
               Klik(f.Label2)
               Assert.Equal({"Windows 10", "Home"}, {f.txtWIN1.Text, f.txtWIN2.Text})
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub ProcessorAndBoard_FillBoxes_LogCounts_AndLabel3RerunsThem()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Assert.Equal({"Intel Core i5 CPU", "3200", "DH77EB"}, {f.txtCPU.Text, f.txtSPEED.Text, f.txtMB.Text})
               ' Log() joins the lines with vbLf, so this check does not depend on how the log
               ' ends its lines.
               Assert.Contains("Processor CPU 1" & vbLf & "Processor speed 1" & vbLf & "Motherboard 1" & vbLf, Log())
               ' A second Win32_Processor instance is appended. The boxes are expected to show
               ' this last instance, and the counters in the log go from 1 to 2, so they keep
               ' counting across reruns in one window.
               Repository(Basis & "[Win32_Processor]" & vbLf & "Name=AMD Ryzen" & vbLf & "CurrentClockSpeed=3600")
               Klik(f.Label3)
               Assert.Equal({"AMD Ryzen", "3600"}, {f.txtCPU.Text, f.txtSPEED.Text})
               Assert.Contains("Processor CPU 2" & vbLf & "Processor speed 2", Log())
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub GraphicsAndSound_FillBoxes_AndLabel12RerunsThem()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               ' AdapterRAM 1073741824 bytes divided by 1024 twice gives 1024MB. After the
               ' replace, 268435456 gives 256MB.
               Assert.Equal({"GeForce GT 640", "1024MB", "1920 x 1080", "Realtek Audio"}, {f.txtGrafischekaart.Text, f.txtGrafischeRAM.Text, f.txtResolutie.Text, f.txtSound.Text})
               Repository(Basis.Replace("AdapterRAM=1073741824", "AdapterRAM=268435456"))
               Klik(f.Label12)
               Assert.Equal("256MB", f.txtGrafischeRAM.Text)
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub HardDisks_AreNumberedLines_AndLabel11RerunsThem()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               ' There is one numbered line per Win32_DiskDrive instance, counted from 1 and
               ' joined by vbCrLf.
               Assert.Equal("Nr: 1 Model: Disk A" & vbCrLf & "Nr: 2 Model: Disk B", f.txtHardeschijf.Text)
               Assert.Contains("Hardeschijf Naam 1", Log())
               Repository(Basis.Replace("Model=Disk B", "Model=Disk C"))
               Klik(f.Label11)
               Assert.EndsWith("Nr: 2 Model: Disk C", f.txtHardeschijf.Text)
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub User_AndAccountType_AndLabel1RerunsThem()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               ' "Beheerder" is expected for the account that runs the tests.
               Assert.Equal({Environment.UserName, "Beheerder"}, {f.txtAccount.Text, f.txtUserType.Text})
               ' Both boxes are emptied first, so a pass shows that Label1's click fills them
               ' again.
               f.txtAccount.Text = "" : f.txtUserType.Text = ""
               Klik(f.Label1)
               Assert.Equal({Environment.UserName, "Beheerder"}, {f.txtAccount.Text, f.txtUserType.Text})
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub InstallDate_IsShown_AndLabel9RerunsIt()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Assert.Equal("2013/04/15 09:30:12", f.txtInstallDate.Text)
               ' The new value 20201231235959 is expected to appear as 2020/12/31 23:59:59.
               Repository(Basis.Replace("InstallDate=20130415093012", "InstallDate=20201231235959"))
               Klik(f.Label9)
               Assert.Equal("2020/12/31 23:59:59", f.txtInstallDate.Text)
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub MailClient_IsTheKeysDefault_OrTheNoDefaultText_OrLeftAsItWas()
        Repository(Basis)
        ' Passing False makes the delete quiet when the key is absent. The three clicks then cover
        ' no key (the text stays as it was), a key with no default value, and a key with a default
        ' value.
        Registry.LocalMachine.DeleteSubKeyTree("Software\Clients\Mail", False)
        Ui(Sub()
               Dim f = Toon()
               f.txtemailclient.Text = "ongewijzigd"
               Klik(f.Label10)
               Assert.Equal("ongewijzigd", f.txtemailclient.Text)
               Dim sleutel = Registry.LocalMachine.CreateSubKey("Software\Clients\Mail")
               Klik(f.Label10)
               Assert.Equal("Geen default opgegeven", f.txtemailclient.Text)
               sleutel.SetValue("", "Thunderbird")
               Klik(f.Label10)
               Assert.Equal("Thunderbird", f.txtemailclient.Text)
               sleutel.Close()
               f.Close()
           End Sub)
        ' This runs only when the steps on the UI thread pass, so a failed run leaves the key for
        ' the delete at the start of the next run.
        Registry.LocalMachine.DeleteSubKeyTree("Software\Clients\Mail", False)
    End Sub

    <Fact>
    Public Sub AntivirusAndFirewall_AreShown_AndLabels13And14RerunThem()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Assert.Equal("AV: Essentials  On-access scanning enabled  Updated", f.txtAntiVirus.Text)
               ' The first line comes from FwMgr's FirewallEnabled. Then there is one line per
               ' FirewallProduct instance, and productUptoDate False gives "Outdated".
               Assert.Equal("FW: Windows Firewal Enabled: True" & vbCrLf & "FW: Comodo  On-access scanning enabled  Outdated", f.txtFireWall.Text)
               ' Removing the AntiVirusProduct header and renaming FirewallProduct to Other leaves
               ' no instance of either class. The orphaned lines that remain fall under the
               ' preceding Win32_PhysicalMedia header.
               Repository(Basis.Replace("[AntiVirusProduct]", "").Replace("displayName=Essentials", "").Replace("[FirewallProduct]", "[Other]").Replace("FirewallEnabled=True", "FirewallEnabled=False"))
               Klik(f.Label13)
               Klik(f.Label14)
               Assert.Equal("AV: Geen antivirus geïnstalleerd", f.txtAntiVirus.Text)
               Assert.Equal("FW: Windows Firewal Enabled: False" & vbCrLf & "FW: Geen firewall geïnstalleerd", f.txtFireWall.Text)
               ' When called directly, Bepaal_Beveiligingen is expected to fill ListBox1 with the
               ' same three lines that the boxes show.
               Bepaal_Beveiligingen()
               Assert.Equal({"AV: Geen antivirus geïnstalleerd", "FW: Windows Firewal Enabled: False", "FW: Geen firewall geïnstalleerd"}, f.ListBox1.Items.Cast(Of String))
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub Summary_IsBuiltFromTheBoxes_Logged_AndOnTheClipboard()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Dim regels = {"Windows 7 Professional SP1 NLD 64bit", "Intel Core i5 CPU 3200", "DH77EB", "GeForce GT 640 1024MB 1920 x 1080",
                             "Realtek Audio", "Nr: 1 Model: Disk A", "Nr: 2 Model: Disk B", "- - - - -", "AV: Essentials  On-access scanning enabled  Updated",
                             "FW: Windows Firewal Enabled: True", "FW: Comodo  On-access scanning enabled  Outdated", ""}
               ' The final empty entry makes the summary end with vbCrLf. "- - - - -" separates
               ' the hardware lines from the security lines.
               Assert.Equal(String.Join(vbCrLf, regels), f.txtAlles.Text)
               ' Clipboard access needs an STA thread, which is why Ui runs every step on its STA
               ' thread.
               Assert.Equal(f.txtAlles.Text, Clipboard.GetText())
               ' In the log, the summary is followed by label lines that are padded so that all
               ' their colons line up.
               Assert.Contains(vbLf & f.txtAlles.Text.Replace(vbCrLf, vbLf) & vbLf & "Geregistreerde eigenaar: Jan Peeters" & vbLf & "             Product ID: 00371-OEM" & vbLf &
                               "           Processor ID: BFEBFBFF" & vbLf & "      Actuele gebruiker: " & Environment.UserName & "  Beheerder" & vbLf &
                               "      Installatie datum: 2013/04/15 09:30:12" & vbLf & "   Default email client: " & f.txtemailclient.Text & vbLf, Log())
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub Refresh_ClearsAndRunsEverythingAgain_WithANewLog()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Dim eerste = NewFileNaam
               f.txtemailclient.Text = "oud"
               Repository(Basis.Replace("Product=DH77EB", "Product=Z390"))
               ' The refresh is expected to open a new numbered log, empty the mail box, and read
               ' the changed board value again.
               f.btnRefrech.PerformClick()
               Assert.NotEqual(eerste, NewFileNaam)
               Assert.Equal({"Z390", ""}, {f.txtMB.Text, f.txtemailclient.Text})
               Assert.Contains("Z390", f.txtAlles.Text)
               Assert.StartsWith("GV_Profile ", Log())
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub Closing_WritesTheClosingLine_AndAfterAFailedStepAddsThePathAndOpensTheLog()
        Repository(Basis)
        Ui(Sub()
               Toon().Close()
               ' The closing line is ";Einde ", the log name and a space, padded with "=" to 85
               ' characters.
               Assert.EndsWith(vbLf & (";Einde " & NewFileNaam & " ").PadRight(85, "="c) & vbLf, Log())
               ' "veel" is not a number, so the graphics memory step fails. The log is expected to
               ' show a "RAM 1" line followed by text and then a bare "RAM 1" line.
               Repository(Basis.Replace("AdapterRAM=1073741824", "AdapterRAM=veel"))
               Dim f = Toon()
               Assert.Matches("\nRAM 1 .+\nRAM 1\n", Log())
               f.Close()
               ' After a failed step, closing adds "Path: " and the log name, then tries to open
               ' the log. The resulting exception reaches Fout through
               ' Application.ThreadException.
               Assert.EndsWith("=" & vbLf & "Path: " & NewFileNaam & vbLf, Log())
               ' Mono's shell never reaches a viewer (see README): the attempt to open the log fails there.
               Assert.IsType(Of ComponentModel.Win32Exception)(Fout)
               ' Ui rethrows whatever Fout holds once the action ends, so it is cleared after
               ' being checked.
               Fout = Nothing
           End Sub)
    End Sub

    <Fact>
    Public Sub Vragen_OpensTheInfoWindow()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               f.btnVragen.PerformClick()
               Dim info = My.MyProject.Forms.GV_Info
               Assert.True(info.Visible)
               ' The window joins its lines with vbNewLine and shows the full four-part version,
               ' while the log header uses 1.0.0.
               Assert.Equal("GV_Profile" & vbCrLf & "Versie 1.0.0.0" & vbCrLf & "Copyright © Contoso Jan Peeters", info.Controls(0).Text)
               info.Close()
               f.Close()
           End Sub)
    End Sub
End Class
