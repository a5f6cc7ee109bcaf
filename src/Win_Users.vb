Imports System.Management
Module Win_Users

    ''' <summary>
    ''' Entries run from index 1; the arrays grow when more than ten accounts are listed. Index 0 is
    ''' never written.
    ''' </summary>
    Public Act_Name(10) As String
	Public Doc_Name(10) As String

	Public qtyusers As Integer

	Public Sub AlleGebruikers()

		' Reset so that each call refills from index 1.
		qtyusers = 0
		Dim selQuery As SelectQuery = New SelectQuery("Win32_UserAccount")
		Dim search As ManagementObjectSearcher = _
			New ManagementObjectSearcher(selQuery)
		For Each info As ManagementObject In search.Get()
			' These built-in account names must match exactly to be skipped.
			If info("Name") <> "Administrator" And _
			   info("Name") <> "Gast" And _
			   info("Name") <> "ASPNET" And _
			   info("Name") <> "HelpAssistant" And
			   info("Name") <> "SUPPORT_388945a0" Then
				qtyusers = qtyusers + 1
				If qtyusers > UBound(Act_Name) Then ReDim Preserve Act_Name(qtyusers), Doc_Name(qtyusers)
				Act_Name(qtyusers) = info("FullName")
				Doc_Name(qtyusers) = info("Name")
			End If
		Next
	End Sub
End Module
