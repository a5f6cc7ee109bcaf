''' <summary>The drive and account lists of frmWinUsers, opened from Form1's "?" buttons.</summary>
Public Class SecondWindowTests
    ''' <summary>
    ''' Five accounts have no FullName and names the list is expected to leave out. Only the last
    ''' two accounts should remain.
    ''' </summary>
    Private Const Accounts As String = "[Win32_UserAccount]
Name=Administrator
[Win32_UserAccount]
Name=Gast
[Win32_UserAccount]
Name=ASPNET
[Win32_UserAccount]
Name=HelpAssistant
[Win32_UserAccount]
Name=SUPPORT_388945a0
[Win32_UserAccount]
Name=jan
FullName=Jan Peeters
[Win32_UserAccount]
Name=els
FullName=Els Peeters
"

    <Fact>
    Public Sub DriveButton_ListsEveryLogicalDrive_AndAsksAboutEach()
        Repository(Basis)
        Ui(Sub()
               Dim f = Toon()
               Dim gevraagd As New HashSet(Of Form)
               ' The drive button shows a modal question for each drive, and PerformClick blocks
               ' until that question closes. This timer ticks on the same UI thread and closes
               ' every modal form it finds. The HashSet counts each question only once, even if
               ' more than one tick sees it.
               Dim antwoord As New Timer With {.Interval = 20}
               AddHandler antwoord.Tick, Sub()
                                             For Each vraag In Application.OpenForms.Cast(Of Form).Where(Function(v) v.Modal).ToList()
                                                 gevraagd.Add(vraag)
                                                 vraag.Close()
                                             Next
                                         End Sub
               antwoord.Start()
               f.btnHardeschijf.PerformClick()
               antwoord.Stop()
               Dim lijst = My.MyProject.Forms.frmWinUsers
               Dim drives = Directory.GetLogicalDrives()
               Assert.Equal("Beschikbare drive's op de computer van Jan Peeters", lijst.Text)
               Assert.Equal(drives.Length, gevraagd.Count)
               ' Subitem 1 holds the drive names, in the same order that
               ' Directory.GetLogicalDrives gives them.
               Assert.Equal(drives, lijst.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text))
               ' The root drive "/" is looked up by its position in that list, so the row can be
               ' checked against DriveInfo.
               Dim root = lijst.ListView1.Items(Array.IndexOf(drives, "/"))
               Dim schijf As New DriveInfo("/")
               ' Rows are numbered from 1. The type text starts with a space, and the size is
               ' TotalSize divided by 1024 three times, shown with two decimals and "GB".
               Assert.Equal({"1", " Fixed Drive", schijf.DriveFormat, Format(schijf.TotalSize / 1024 / 1024 / 1024, "###,###,##0.00 GB")},
                            {lijst.ListView1.Items(0).Text, root.SubItems(3).Text, root.SubItems(5).Text, root.SubItems(6).Text})
               Assert.Equal(8, lijst.ListView1.Columns.Count)
               lijst.Close()
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub UsersButton_ListsTheAccounts_WithoutTheBuiltInOnes()
        Repository(Basis & Accounts)
        Ui(Sub()
               Dim f = Toon()
               f.btnUsers.PerformClick()
               Dim lijst = My.MyProject.Forms.frmWinUsers
               Assert.Equal("Windows Accounts op de computer van Jan Peeters", lijst.Text)
               Assert.Equal({"1|Jan Peeters|jan", "2|Els Peeters|els"}, lijst.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.Text & "|" & r.SubItems(1).Text & "|" & r.SubItems(2).Text))
               Assert.True(lijst.Label1.Visible And lijst.Label2.Visible And lijst.Label3.Visible)
               Assert.StartsWith("Act.Name:", lijst.Label1.Text)
               ' This adds ten accounts, u3 to u12, to the two accounts that are kept. The twelfth
               ' row, at index 11, shows number 12 and u12, so a second click rebuilds the list
               ' instead of adding to it.
               Repository(Basis & Accounts & String.Concat(Enumerable.Range(3, 10).Select(Function(n) "[Win32_UserAccount]" & vbLf & "Name=u" & n & vbLf)))
               f.btnUsers.PerformClick()
               Assert.Equal("12|u12", lijst.ListView1.Items(11).Text & "|" & lijst.ListView1.Items(11).SubItems(2).Text)
               lijst.Close()
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClick_SortsOnThatColumn_AndASecondClickReverses()
        Repository(Basis & Accounts)
        Ui(Sub()
               Dim f = Toon()
               f.btnUsers.PerformClick()
               Dim lijst = My.MyProject.Forms.frmWinUsers
               Dim kolom2 = Function() String.Join(",", lijst.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(2).Text))
               ' Clicking column 2, the account names, sorts them ascending. Clicking the same
               ' column again reverses the order.
               Klik(lijst.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
               Assert.Equal("els,jan", kolom2())
               Klik(lijst.ListView1, "OnColumnClick", New ColumnClickEventArgs(2))
               Assert.Equal("jan,els", kolom2())
               lijst.Close()
               f.Close()
           End Sub)
    End Sub
End Class
