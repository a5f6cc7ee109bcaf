Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on the one thread that owns every window, as the program's own UI thread does,
''' and hands the WMI stand-in its repository.
''' </summary>
Module Helpers
    Public Const Basis As String = "[Win32_OperatingSystem]
Caption=Microsoft Windows 7 Professional
OSLanguage=1043
CSDVersion=Service Pack 1
InstallDate=20130415093012.000000+120
RegisteredUser=Jan Peeters
SerialNumber=00371-OEM
[Win32_Processor]
Name=  Intel Core i5 CPU
CurrentClockSpeed=3200
ProcessorId=BFEBFBFF
[Win32_BaseBoard]
Product=DH77EB
[Win32_VideoController]
Description=GeForce GT 640
AdapterRAM=1073741824
CurrentHorizontalResolution=1920
CurrentVerticalResolution=1080
[Win32_SoundDevice]
Description=Realtek Audio
[Win32_DiskDrive]
Model=Disk A
InterfaceType=IDE
[Win32_DiskDrive]
Model=Disk B
InterfaceType=IDE
[Win32_PhysicalMedia]
SerialNumber=S1
[Win32_PhysicalMedia]
SerialNumber=S2
[AntiVirusProduct]
displayName=Essentials
onAccessScanningEnabled=True
productUptoDate=True
[FirewallProduct]
displayName=Comodo
onAccessScanningEnabled=True
productUptoDate=False
[HNetCfg.FwMgr]
FirewallEnabled=True
"
    Private ReadOnly Werk As New BlockingCollection(Of Action)
    Private Draad As Thread
    ''' <summary>An exception that an event handler let through to Application.ThreadException.</summary>
    Public Fout As Exception

    Public Sub Repository(ByVal tekst As String)
        Dim bestand As String = Path.Combine(Path.GetTempPath(), "gvprofile-test-wmi.txt")
        File.WriteAllText(bestand, tekst)
        Environment.SetEnvironmentVariable("GV_PROFILE_WMI", bestand)
    End Sub

    Public Sub Ui(ByVal actie As Action)
        If Draad Is Nothing Then
            Draad = New Thread(Sub()
                                   AddHandler Application.ThreadException, Sub(s, e) Fout = e.Exception
                                   For Each stap In Werk.GetConsumingEnumerable()
                                       stap()
                                   Next
                               End Sub)
            Draad.IsBackground = True
            Draad.SetApartmentState(ApartmentState.STA)
            Draad.Start()
        End If
        Dim uitzondering As Exception = Nothing
        Dim klaar As New ManualResetEventSlim()
        Werk.Add(Sub()
                     Try
                         Fout = Nothing
                         actie()
                         uitzondering = Fout
                     Catch ex As Exception
                         uitzondering = ex
                     Finally
                         klaar.Set()
                     End Try
                 End Sub)
        klaar.Wait()
        If uitzondering IsNot Nothing Then Throw New Exception("On the UI thread: " & uitzondering.Message, uitzondering)
    End Sub

    Public Sub Pomp(ByVal klaar As Func(Of Boolean))
        Dim tot As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop Until klaar() OrElse Now > tot
    End Sub

    ''' <summary>Shows a new Form1 as the program does and waits until Form1_Shown has filled it.</summary>
    Public Function Toon() As Form1
        My.MyProject.Forms.Form1 = Nothing
        Dim f As Form1 = My.MyProject.Forms.Form1
        f.Show()
        Pomp(Function() f.txtAlles.Text <> "")
        Return f
    End Function

    ''' <summary>Raises an event through the control's own On... method, as a click does.</summary>
    Public Sub Klik(ByVal ctl As Control, Optional ByVal methode As String = "OnClick", Optional ByVal e As EventArgs = Nothing)
        ctl.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>The current log file, its lines ended by vbLf.</summary>
    Public Function Log() As String
        Return String.Join(vbLf, File.ReadAllLines(NewFileNaam)) & vbLf
    End Function
End Module
