' Maps a number to a folder path, mostly by wrapping Environment.GetFolderPath, with extra numbers
' for the program's own folder, its drive, the Windows folder and temp folders. GetFolderNaam is
' the public entry: it has GetSpecialFolderNaam fill the path, turns any exception into "Unknow",
' and strips one trailing backslash. GetSpecialFolderNaam first refreshes the shared WinVersie
' through Get_Windows_Versie, because several numbers rewrite a per-user path into a shared one
' based on that version string. Numbers that are not handled give an empty string, and App_Path is
' number 95 through the same route.
Imports System
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Security.Permissions
Module Special_Folders

    ''' <summary>
    ''' Gives the folder the program was loaded from, without a trailing backslash, e.g.
    ''' "C:\Tools\App\" becomes "C:\Tools\App".
    ''' </summary>
    Public Function App_Path() As String
        Return (GetFolderNaam(95))
    End Function

    ''' <summary>
    ''' The program's title.
    ''' </summary>
    Public Function App_Title() As String
        Return My.Application.Info.Title
    End Function

    ''' <summary>
    ''' The path comes back through the ByRef argument of GetSpecialFolderNaam, not a return value;
    ''' the local starts as "" so an unhandled number ends as an empty string.
    ''' </summary>
    Public Function GetFolderNaam(ByVal nr As Integer) As String

        Dim s As String : Dim l As Integer
        Dim FolderNaam As String : FolderNaam = ""
        Try
            GetSpecialFolderNaam(nr, FolderNaam)
            GetFolderNaam = FolderNaam
        Catch
            FolderNaam = "Unknow"
        End Try

        'Laatste teken moet backslash zijn
        l = Len(FolderNaam)
        ' Only strings longer than two characters are trimmed, and only one backslash is removed:
        ' "C:\" becomes "C:" and "C:\Data\" becomes "C:\Data", while "" and "C:" pass through.
        ' Callers in Log_Files add their own "\" before a file name, so the join stays single.
        If l > 2 Then
            s = FolderNaam.Substring(l - 1, 1)
            If s = "\" Then
                FolderNaam = FolderNaam.Substring(0, l - 1)
            End If
        End If

        Return FolderNaam
    End Function

    ''' <summary>
    ''' Get_Windows_Versie runs on every call, so each lookup repeats the WMI query; WinVersie has
    ''' to be set before the version-dependent cases below read it.
    ''' </summary>
    Private Sub GetSpecialFolderNaam(ByVal nr As Integer, ByRef foldernaam As String)
        'Gebruik .NET Framework 2.0

        'Lezen windows versie
        Get_Windows_Versie()

        Select Case nr
            Case 2 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            Case 5 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Case 6 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
            Case 7 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
            Case 8 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
            Case 9 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.SendTo)
            Case 11 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
            Case 13 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            Case 16 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            Case 21 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
            Case 22 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu)
                ' On XP and 2000 the user name in the path is replaced by "All Users" to reach the
                ' shared folder. On Vista the path is rebuilt under ProgramData from segments 5
                ' and up, so a shorter path throws IndexOutOfRangeException, which GetFolderNaam
                ' catches, answering "Unknow". Other versions keep the per-user path.
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        ' Replace swaps every occurrence of the user name in the path, e.g.
                        ' "C:\Documents and Settings\User1\Start Menu" becomes "C:\Documents and
                        ' Settings\All Users\Start Menu".
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        ' "C:\Users\User1\AppData\Roaming\Microsoft\Windows\Start Menu" splits
                        ' into p(0)="C:" up to p(7)="Start Menu", with p(5)="Microsoft" and
                        ' p(6)="Windows", giving "C:\ProgramData\Microsoft\Windows\Start Menu".
                        Dim p() As String = foldernaam.Split("\"c)
                        'Aangepast in versie 4.0
                        foldernaam = p(0) & "\ProgramData\" & p(5) & "\" & p(6) & "\" & p(7)
                    Case Else
                End Select

            Case 23
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        ' Same rebuild as number 22, with one more segment, p(8), for the
                        ' "Programs" folder under the Start Menu.
                        Dim p() As String = foldernaam.Split("\"c)
                        'Aangepast in versie 4.0
                        foldernaam = p(0) & "\ProgramData\" & p(5) & "\" & p(6) & "\" & p(7) & "\" & p(8)
                End Select

            Case 24
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        ' Startup sits one level deeper still, so segments 5 through 9 are kept.
                        Dim p() As String = foldernaam.Split("\"c)
                        'Aangepast in versie 4.0
                        foldernaam = p(0) & "\ProgramData\" & p(5) & "\" & p(6) & "\" & p(7) & "\" & p(8) & "\" & p(9)
                    Case Else
                        ' Unlike the other shared folders, every version outside XP, 2000 and
                        ' Vista is rebuilt under ProgramData too.
                        Dim p() As String = foldernaam.Split("\"c)
                        'Aangepast in versie 4.0
                        foldernaam = p(0) & "\ProgramData\" & p(5) & "\" & p(6) & "\" & p(7) & "\" & p(8) & "\" & p(9)
                End Select

            Case 25
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        ' The per-user desktop becomes the shared one, e.g.
                        ' "C:\Users\User1\Desktop" becomes "C:\Users\Public\Desktop".
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                    Case Else
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                End Select

            Case 26 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Case 28 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            Case 31
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                    Case Else
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                End Select
            Case 32 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
            Case 33 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Cookies)
            Case 34 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.History)
            Case 35
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Select Case WinVersie
                    Case "Windows Vista"
                        Dim p() As String = foldernaam.Split("\"c)
                        ' Only the drive is kept and "\ProgramData" appended, e.g.
                        ' "C:\ProgramData".
                        foldernaam = p(0) & "\ProgramData"
                    Case Else
                End Select

            Case 36
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.System)
                Dim p() As String = foldernaam.Split("\"c)
                ' The first two segments of the system folder are kept: "C:\Windows\System32"
                ' becomes "C:\Windows".
                foldernaam = p(0) & "\" & p(1)

            Case 37 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.System)
            Case 38 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            Case 39 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            Case 43 : foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
            Case 45
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName, "All Users")
                    Case "Windows Vista"
                        Dim p() As String = foldernaam.Split("\"c)
                        'Aangepast in versie 4.0
                        foldernaam = p(0) & "\ProgramData\" & p(5) & "\" & p(6) & "\" & p(7)
                    Case Else
                End Select

            Case 46
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        ' The replacement only happens when the path holds the user name followed
                        ' by "\Mijn d"; then "...\User1\Mijn documenten" becomes "...\All
                        ' Users\Documenten". Otherwise the path stays as it was.
                        foldernaam = foldernaam.Replace(GetUserName & "\Mijn d", "All Users\D")
                    Case "Windows Vista"
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                    Case Else
                End Select

            Case 53
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName & "\Mijn d", "All Users\D")
                    Case "Windows Vista"
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                    Case Else
                End Select
            Case 54
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                ' This replacement runs before the version check as well; for versions other than
                ' XP, 2000 and Vista the result is then cleared to "".
                foldernaam = foldernaam.Replace(GetUserName & "\Mijn d", "All Users\D")
                Select Case WinVersie
                    Case "Windows XP", "Windows 2000"
                        foldernaam = foldernaam.Replace(GetUserName & "\Mijn d", "All Users\D")
                    Case "Windows Vista"
                        foldernaam = foldernaam.Replace(GetUserName, "Public")
                    Case Else
                        foldernaam = ""
                End Select
            Case 95
                ' BaseDirectory ends with a backslash, which GetFolderNaam strips.
                foldernaam = System.AppDomain.CurrentDomain.BaseDirectory
            Case 96
                foldernaam = System.AppDomain.CurrentDomain.BaseDirectory
                Dim p() As String = foldernaam.Split("\"c)
                ' Only the drive of the program folder is kept, e.g. "D:".
                foldernaam = p(0)
            ' Recursive call, which repeats Get_Windows_Versie and already strips the backslash,
            ' giving e.g. "C:\Windows\temp".
            Case 97 : foldernaam = GetFolderNaam(36) & "\temp"
            Case 98 : foldernaam = Path.GetTempPath

            Case 99
                foldernaam = Environment.GetFolderPath(Environment.SpecialFolder.System)
                Dim p() As String = foldernaam.Split("\"c)
                ' Only the drive of the system folder, e.g. "C:".
                foldernaam = p(0)

            Case Else : foldernaam = ""

        End Select
    End Sub

End Module
