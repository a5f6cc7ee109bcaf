''' <summary>
''' Form whose single ListView shows either the logical drives or the Windows accounts, depending on
''' which button is clicked. Each button hides the other button, clears the list and rebuilds its
''' columns. Rebuilding the columns also installs a fresh ListViewColumnSorter, so any earlier sort
''' column or order is dropped. Drive rows are first added with empty cells, and drive_Info then
''' fills them through qty_drives - 1, which relies on the row just added being the last one.
''' Account rows come from the module arrays that AlleGebruikers fills. Those arrays start at index
''' 1 and map to row i - 1. Clicking a column header sorts by that column and toggles the direction
''' on a repeat click.
''' </summary>
Public Class frmWinUsers
    Dim itemX As ListViewItem
    Dim qty_drives As Integer = 0
    Private lvwColumnSorter As ListViewColumnSorter

    Private Sub frmWinUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

	Private Sub Sorteer(ByVal Kolom As Integer)
		' http://www.dreamincode.net/forums/topic/115394-listview-sorting/

		lvwColumnSorter.SortColumn = Kolom
		lvwColumnSorter.Order = SortOrder.Ascending
		ListView1.Sort()

	End Sub
	'------------------------------------------------------------
	Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		' Check to see if the column clicked is the same column already being sorted.
		If e.Column = lvwColumnSorter.SortColumn Then
			' Switch the sort order from ascending <--> descending
			If lvwColumnSorter.Order = SortOrder.Ascending Then
				lvwColumnSorter.Order = SortOrder.Descending
			Else
				lvwColumnSorter.Order = SortOrder.Ascending
			End If
		Else
			' Set the column number that is to be sorted...
			lvwColumnSorter.SortColumn = e.Column
			' Set the the default sort order.
			lvwColumnSorter.Order = SortOrder.Ascending
		End If

		' Process the sort.
		ListView1.Sort()
	End Sub
	'----------------------------------------------------------
	Private Sub ListView_Maak_AccountHeaders()
		lvwColumnSorter = New ListViewColumnSorter()

		ListView1.ListViewItemSorter = lvwColumnSorter
		ListView1.View = View.Details
		'Maak kolom NR
		Dim header_NR As New ColumnHeader
		header_NR.Text = "NR"
		ListView1.Columns.Add(header_NR)
		header_NR.Width = 25

		Dim header_Account As New ColumnHeader
		header_Account.Text = "Act.Name"
		ListView1.Columns.Add(header_Account)
		header_Account.Width = 70

		Dim header_DocName As New ColumnHeader
		header_DocName.Text = "Doc.Name"
		ListView1.Columns.Add(header_DocName)
		header_DocName.Width = 70

		Dim header_soort_account As New ColumnHeader
		header_soort_account.Text = "User Type"
		ListView1.Columns.Add(header_soort_account)
		header_soort_account.Width = 100

	End Sub
	'---------------------------------------------------------------------
	Private Sub ListView_Maak_DriveHeaders()
		lvwColumnSorter = New ListViewColumnSorter()

		ListView1.ListViewItemSorter = lvwColumnSorter
		ListView1.View = View.Details
		'Maak kolom NR
		Dim header_NR As New ColumnHeader
		header_NR.Text = "NR"
		ListView1.Columns.Add(header_NR)
		header_NR.Width = 25

		Dim header_drive As New ColumnHeader
		header_drive.Text = "Drive"
		ListView1.Columns.Add(header_drive)
		header_drive.Width = 35

		Dim header_Label As New ColumnHeader
		header_Label.Text = "Label"
		ListView1.Columns.Add(header_Label)
		header_Label.Width = 70

		Dim header_Type As New ColumnHeader
		header_Type.Text = "Type"
		ListView1.Columns.Add(header_Type)
		header_Type.Width = 70

		Dim header_isroot As New ColumnHeader
		header_isroot.Text = "Root"
		ListView1.Columns.Add(header_isroot)
		header_isroot.Width = 40

		Dim header_FileSystem As New ColumnHeader
		header_FileSystem.Text = "FileSystem"
		ListView1.Columns.Add(header_FileSystem)
		header_FileSystem.Width = 50

		Dim header_Totalsize As New ColumnHeader
		header_Totalsize.Text = "Tot.Size"
		ListView1.Columns.Add(header_Totalsize)
		header_Totalsize.Width = 70
		header_Totalsize.TextAlign = HorizontalAlignment.Right

		Dim header_FreeSize As New ColumnHeader
		header_FreeSize.Text = "Free.Size"
		ListView1.Columns.Add(header_FreeSize)
		header_FreeSize.Width = 70
		header_FreeSize.TextAlign = HorizontalAlignment.Right

	End Sub

	Private Sub btnGetLogicalDrives_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetLogicalDrives.Click
		Dim Icon_File As String
		Dim itm As System.Drawing.Icon

		Me.Text = "Beschikbare drive's op de computer van " & Actual_User.GetOwner()
		Label1.Visible = False
		Label2.Visible = False
		Label3.Visible = False
		btnWindowsUsers.Visible = False
		Me.Height = 258
		ListView1.Height = 174
		ListView1.Anchor = AnchorStyles.Top Or _
							  AnchorStyles.Bottom Or _
							  AnchorStyles.Left Or _
							  AnchorStyles.Right
		' The icon is swapped only when the file exists. The old icon is disposed before the new
		' one is assigned.
		Icon_File = Special_Folders.GetFolderNaam(95) & "\DRIVE02.ico"
		If System.IO.File.Exists(Icon_File) Then
			itm = New System.Drawing.Icon(Icon_File)
			Me.Icon.Dispose()
			Me.Icon = itm
		End If

		' Clear removes the columns as well as the items, so the headers must be rebuilt before
		' any rows are added.
		ListView1.Clear()
		ListView_Maak_DriveHeaders()

		qty_drives = 0
		Dim str As String
		Dim drives As String()
		drives = System.IO.Directory.GetLogicalDrives()
		For Each str In drives
			' A message box shows each drive and blocks until it is closed, before that drive's
			' row is added.
			MsgBox(str)
			qty_drives += 1
			itemX = New ListViewItem(qty_drives.ToString)
			itemX.SubItems.Add(str)
			ListView1.Items.Add(itemX)
			' Six blank cells plus NR and Drive give the eight cells the drive headers define, so
			' drive_Info can write SubItems(2) through SubItems(7).
			For k As Integer = 1 To 6
				itemX.SubItems.Add("")
			Next
			drive_Info(str)
		Next
	End Sub
	Private Sub drive_Info(ByVal drive As String)
		Dim Disk As New System.IO.DriveInfo(drive)
		Dim Disktype(6) As String
		Dim result As Double = 0
		Dim DiskLabel As String = ""
		' The array is indexed by the numeric DriveType value. A value of 0 hits the unset index
		' 0, which leaves the Type cell empty.
		Disktype(1) = " Unknown"
		Disktype(2) = " Removable"
		Disktype(3) = " Fixed Drive"
		Disktype(4) = " Network"
		Disktype(5) = " CD-DVD"
		Disktype(6) = " RAM Disk"

		' Volume label, file system and sizes are read only when the drive is ready, because
		' DriveInfo throws for those properties on a drive that is not ready. On such a drive
		' those cells stay blank.
		If Disk.IsReady = True Then
			ListView1.Items(qty_drives - 1).SubItems(2).Text = Disk.VolumeLabel 'VolumeLabel
		End If

		result = Disk.DriveType
		ListView1.Items(qty_drives - 1).SubItems(3).Text = Disktype(result) ' DriveType

		' GetLogicalDrives returns paths such as "C:\", so the backslash is appended before
		' comparing with the folder path for number 99.
		If drive = Special_Folders.GetFolderNaam(99) & "\" Then
			ListView1.Items(qty_drives - 1).SubItems(4).Text = "YES"
        End If


		If Disk.IsReady = True Then
			ListView1.Items(qty_drives - 1).SubItems(5).Text = Disk.DriveFormat 'TypeSystem
        End If

		If Disk.IsReady = True Then
            ' The byte count is divided by 1024 three times. For example, 500,107,862,016 bytes
            ' gives 465.76 GB.
            result = Disk.TotalSize / 1024 / 1024 / 1024
			ListView1.Items(qty_drives - 1).SubItems(6).Text = Format(result, "###,###,##0.00 GB") 'TotalSize
        End If

		If Disk.IsReady = True Then
            result = Disk.TotalFreeSpace / 1024 / 1024 / 1024
			ListView1.Items(qty_drives - 1).SubItems(7).Text = Format(result, "###,###,##0.00 GB") 'FreeSize
        End If
	End Sub

	Private Sub btnWindowsUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWindowsUsers.Click
		Dim Icon_File As String
		Dim itm As System.Drawing.Icon

		btnGetLogicalDrives.Visible = False
		Me.Text = "Windows Accounts op de computer van " & Actual_User.GetOwner()
		Me.Height = 337
		ListView1.Height = 174
		ListView1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

		Icon_File = Special_Folders.GetFolderNaam(95) & "\Users.ico"
		If System.IO.File.Exists(Icon_File) Then
			itm = New System.Drawing.Icon(Icon_File)
			Me.Icon.Dispose()
			Me.Icon = itm
		End If

		ListView1.Clear()
		ListView_Maak_AccountHeaders()

		Label1.Visible = True
		Label2.Visible = True
		Label3.Visible = True

		Label1.Text = "Act.Name:   Accountnaam gebruikt bij het inloggen."
		Label2.Text = "Doc.Name:  Oorspronkelijke Accountnaam, nog steeds gebruikt bij 'Mijn Documenten'."
		Label3.Text = "User Type:  Beheerder of Gebruiker met Beperkte rechten (alleen bij actieve account)."

		Dim i, j As Integer


		Call AlleGebruikers()
		' Each row gets three placeholder cells to match the four account columns. The User Type
		' cell keeps its " " because nothing fills it. Act_Name holds the FullName of the account
		' and Doc_Name holds its Name.
		For i = 1 To qtyusers
			itemX = New ListViewItem(i.ToString)
			ListView1.Items.Add(itemX)
			For j = 1 To 3
				itemX.SubItems.Add(" ")
			Next

			ListView1.Items(i - 1).SubItems(1).Text = Act_Name(i)
            ListView1.Items(i - 1).SubItems(2).Text = Doc_Name(i)
        Next

    End Sub
End Class
