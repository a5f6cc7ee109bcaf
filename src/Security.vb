' Lists the security products the local machine reports through WMI in Form1.ListBox1, one line
' per product. Bepaal_Beveiligingen clears the list and then runs the antivirus and firewall
' queries in that order. Each query adds a placeholder line when no named product was found. The
' module-level Hier holds the step reached, and bepaal_Antispyware puts it into its error message.
' Option Strict Off permits the late-bound member calls on the WMI and COM objects held as Object.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Management
Module Security
    ' The step reached, and the text, title and answer of the message in bepaal_Antispyware.
    Private Hier As Integer
    Private Msg, Titel As String
    Private intres As DialogResult

    ''' <summary>
    ''' Clearing first makes each run show only fresh results, with antivirus lines above firewall
    ''' lines.
    ''' </summary>
    Public Sub Bepaal_Beveiligingen()
        Form1.ListBox1.Items.Clear()
        Bepaal_Antivirus()
        Bepaal_Firewall()
    End Sub
    Public Sub Bepaal_Antivirus()
        ' Hier records the step reached; the Catch in bepaal_Antispyware shows its value in the
        ' error message.
        Hier = 0
        Dim objWMIService As Object
        Dim objItem As Object
        Dim strAV As String
        Dim strOnAccess As String
        Dim strUpToDate As String
        strAV = ""
        Hier = 1
        ' The moniker binds to the SecurityCenter namespace of the local machine ("."), using
        ' impersonation.
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\.\root\SecurityCenter")
        Hier = 2
        For Each objItem In objWMIService.ExecQuery("Select * from AntiVirusProduct")
            ' Products with an empty display name are skipped, so they neither get a line nor stop
            ' the placeholder from appearing.
            If Not objItem.displayName = "" Then
                ' The late-bound property is compared with the text "True", so anything other than
                ' a true value yields the disabled wording.
                If objItem.onAccessScanningEnabled = "True" Then strOnAccess = " On-access scanning enabled" Else strOnAccess = " On-access scanning disabled"
                If objItem.productUptoDate = "True" Then strUpToDate = " Updated" Else strUpToDate = " Outdated"
                strAV = "AV: " & objItem.displayName & " " & strOnAccess & " " & strUpToDate
                Form1.ListBox1.Items.Add(strAV)
            End If
        Next
        Hier = 3
        ' strAV is still empty only when no named product was listed; for example, two named
        ' products leave it holding the second product's line.
        If strAV = "" Then
            strAV = "AV: Geen antivirus geïnstalleerd"
            Form1.ListBox1.Items.Add(strAV)
        End If
        objWMIService = Nothing
        objItem = Nothing
    End Sub
    Public Sub Bepaal_Firewall()
        Dim objFwMgr As Object
        Dim objWMIService As Object
        Dim objItem As Object
        Dim strFirewall As String
        Dim strOnAccess As String
        Dim strUpToDate As String
        strFirewall = ""
        Hier = 4
        Hier = 5
        objFwMgr = CreateObject("HNetCfg.FwMgr")
        Hier = 6
        ' Concatenation turns the FirewallEnabled value of the current profile into text.
        strFirewall = "FW: Windows Firewal Enabled: " & objFwMgr.LocalPolicy.CurrentProfile.FirewallEnabled
        Form1.ListBox1.Items.Add(strFirewall)
        ' The reset keeps the Windows Firewall line from counting as a found product, so the empty
        ' check after the loop reacts only to FirewallProduct rows.
        strFirewall = ""

        Hier = 7
        objFwMgr = Nothing
        Hier = 8
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\.\root\SecurityCenter")
        Hier = 9
        ' Firewall products are read with the same properties and wording as antivirus products.
        For Each objItem In objWMIService.ExecQuery("Select * from FirewallProduct")
            If Not objItem.displayName = "" Then
                If objItem.onAccessScanningEnabled = "True" Then strOnAccess = " On-access scanning enabled" Else strOnAccess = " On-access scanning disabled"
                If objItem.productUptoDate = "True" Then strUpToDate = " Updated" Else strUpToDate = " Outdated"
                strFirewall = "FW: " & objItem.displayName & " " & strOnAccess & " " & strUpToDate
                Form1.ListBox1.Items.Add(strFirewall)
            End If
        Next
        Hier = 10
        If strFirewall = "" Then
            strFirewall = "FW: Geen firewall geïnstalleerd"
            Form1.ListBox1.Items.Add(strFirewall)
        End If
        objWMIService = Nothing
        objItem = Nothing
        objFwMgr = Nothing
    End Sub
    Private Sub bepaal_Antispyware()
        '<Obsolete>
        Try
            Dim objWMIService As Object
            Dim objItems As Object
            Dim objItem As Object
            Dim strAS As String
            strAS = ""
            Hier = 11
            Hier = 12
            objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\.\root\SecurityCenter")
            Hier = 13
            For Each objItem In objWMIService.ExecQuery("Select * from AntiSpywareProduct")
                ' Step 131 marks a failure inside the loop rather than in the query itself.
                Hier = 131
                If Not objItem.displayName = "" Then
                    strAS = "AS: " & objItem.displayName.ToString
                    Form1.ListBox1.Items.Add(strAS)
                End If
            Next
            Hier = 14
            If strAS = "" Then
                strAS = "AS: Geen AntiSpywareProduct geïnstalleerd"
                Form1.ListBox1.Items.Add(strAS)
            End If
            Hier = 15
            objWMIService = Nothing
            objItems = Nothing
            objItem = Nothing
            Hier = 16
        Catch excep As Exception
            ' The step marker Hier goes into the message so the failing step can be told apart.
            Msg = excep.Message & vbNewLine & vbNewLine
            Msg = Msg & vbNewLine & Hier.ToString & " De message in de module ook zien?" & vbNewLine
            ' The title pairs the application's product name with the name of the current method,
            ' taken from a new StackFrame.
            Titel = System.Windows.Forms.Application.ProductName & " / " & New StackFrame().GetMethod.Name
            intres = MessageBox.Show(Msg, Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If intres = Windows.Forms.DialogResult.No Then Exit Sub
        End Try
    End Sub


End Module
