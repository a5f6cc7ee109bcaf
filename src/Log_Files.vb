Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Management

Module Log_Files

    Public NewFileNaam As String

    ''' <summary>
    ''' Creates an empty file in the folder numbered mapnr and stores its full path in NewFileNaam.
    ''' FileBody comes back as the file name with its extension. With nr = 0 that name is used as
    ''' is; otherwise a two-digit number goes before the extension.
    ''' </summary>
    Public Sub Maak_File(ByVal nr As Integer, ByVal mapnr As Integer, ByRef FileBody As String, ByRef FileEXT As String)

        Dim b As System.IO.FileInfo
        Dim A As StreamWriter

        'Lees de Windows versie in welke gebruikt wordt via $Modul = WindowsVersie
        Get_Windows_Versie()

        ' FileEXT must not be empty, because Substring(0, 1) throws on an empty string; "log"
        ' becomes ".log".
        If FileEXT.Substring(0, 1) <> "." Then FileEXT = "." & FileEXT

        If nr = 0 Then
            FileBody = FileBody & FileEXT
        Else

            Dim files() As String : Dim bestand, filter As String
            Dim start As Double : Dim teller As Integer

            bestand = "" : teller = 0
            bestand = Special_Folders.GetFolderNaam(mapnr) & "\"
            filter = FileBody & "_**" & FileEXT

            'Lees alle bestanden in de folder 
            files = IO.Directory.GetFiles(bestand, filter)
            Array.Sort(files)
            teller = files.Length

            If teller = 0 Then
                start = 0
            Else
                ' The number is read from the last path in name order, six to four characters
                ' from the end. For "C:\x\Run_07.log" that is "07", so the next number is 7 + nr.
                ' This lines up with the digits only when the extension is four characters
                ' including the dot.
                start = CDbl(files(files.Length - 1).Substring(Len(files(files.Length - 1)) - 6, 2)) + nr
            End If

            ' Above 98 the number wraps to 0, so names keep two digits and an older file may be
            ' overwritten.
            If start > 98 Then start = 0
            FileBody = FileBody & "_" & start.ToString("00") & FileEXT

        End If

        NewFileNaam = Special_Folders.GetFolderNaam(mapnr) & "\" & FileBody
        b = New FileInfo(NewFileNaam)
        ' Clear the attributes first so that a read-only file can still be deleted.
        If b.Exists Then
            SetAttr(NewFileNaam, FileAttribute.Normal)
            b.Delete()
        End If
        ' Opening without append and closing at once leaves an empty file ready for
        ' Logfile_Hoofding.
        A = New System.IO.StreamWriter(NewFileNaam, False) : A.Close()
    End Sub


    ''' <summary>
    ''' Append is False here, so any existing content of FileLog is overwritten.
    ''' </summary>
    Public Sub Logfile_Hoofding(ByVal FileLog As String)

        Dim ID, WMI2 As String
        ID = "" : WMI2 = ""

        Dim B As System.IO.StreamWriter = New System.IO.StreamWriter(FileLog, False)
        ID = Application.ProductName & " " & Application.ProductVersion & " Op:" & Now & "  Run door " & GetUserName()
        B.WriteLine(ID)
        ID = WindowsVersie.WinVersie & " " & WindowsVersie.WinServP & " " & WindowsVersie.WinTaal & " "
        If WindowsVersie.is64Bit Then ID = ID & "64bit" Else ID = ID & "32bit"
        ID = ID & "  Installatiedatum: " & GetInstallDate()
        B.WriteLine(ID)
        B.WriteLine("Gestart vanuit: " & Special_Folders.GetFolderNaam(95))
        ID = "FileLog " & FileLog & " - Copyright © Contoso Jan Peeters"
        B.WriteLine(ID)

        Dim ProcessorCount As Integer = 0 : Dim ProcessorSpeed As Integer = 0
        Dim WmiMcollect As ManagementObjectSearcher
        Dim WmiObj As ManagementObject
        Dim T As Double

        'Toon de processor snelheid - MHz
        Try
            WmiMcollect = New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
            For Each WmiObj In WmiMcollect.Get
                ProcessorCount = ProcessorCount + 1
                '--------SPEED---------
                ID = WmiObj("CurrentClockSpeed").ToString
                WMI2 = WmiObj("Name").ToString
                WMI2 = LTrim(WMI2)
            Next

            'Maak naam leesbaar
            WMI2 = Replace(WMI2, "  ", " ")

            ' With several processors, only the last name and speed read are kept.
            ID = WMI2 & " Speed=" & ID & "MHz"
        Catch Ex1 As NullReferenceException
        Catch Ex As Exception
            B.WriteLine("Processor speed " & CStr(ProcessorCount) & " " & Ex.Message)
        End Try

        ' Bytes divided by 1024 twice gives megabytes, e.g. 8589934592 gives 8192.
        T = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024
        ID = ID & "  RAM=" & Format(T, "###,###,##0MB")

        ID = ID & "  Boot mode: " & GetWindowsModus()
        B.WriteLine(ID)
        B.WriteLine(" ")
        B.Close()
    End Sub

    Public Sub Logfile_Sluiten(ByVal FileLog As String)
        Dim s As String

        s = ";Einde " & FileLog & " "
        Dim B As StreamWriter = New StreamWriter(FileLog, True)
        ' The closing line is padded with "=" to 85 characters.
        B.WriteLine(s.PadRight(85, "="c))
        B.Close()

    End Sub

    Sub Logfile_Tonen(ByVal FileLog As String)
        'Via proces. Ook wachten tot dit klaar is, anders is bestand nog in gebruik !!

        Dim pProcessAendWin As New Process()
        pProcessAendWin.StartInfo.FileName = FileLog
        pProcessAendWin.Start()
        ' DoEvents keeps the form responding while this loop waits for the viewer to exit.
        Do Until pProcessAendWin.HasExited()
            Application.DoEvents()
        Loop

    End Sub

End Module
