<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtWIN4 = New System.Windows.Forms.TextBox
        Me.txtWIN3 = New System.Windows.Forms.TextBox
        Me.txtWIN2 = New System.Windows.Forms.TextBox
        Me.txtWIN1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSPEED = New System.Windows.Forms.TextBox
        Me.txtCPU = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMB = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSound = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtFree = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.txtFormaat = New System.Windows.Forms.TextBox
        Me.txtRoot = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRAM = New System.Windows.Forms.TextBox
        Me.txtUserType = New System.Windows.Forms.TextBox
        Me.txtAccount = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAlles = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtInstallDate = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtemailclient = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnVragen = New System.Windows.Forms.Button
        Me.txtHardeschijf = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAntiVirus = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtFireWall = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnHardeschijf = New System.Windows.Forms.Button
        Me.btnUsers = New System.Windows.Forms.Button
        Me.btnRefrech = New System.Windows.Forms.Button
        Me.txt32_64 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtResolutie = New System.Windows.Forms.TextBox
        Me.txtGrafischeRAM = New System.Windows.Forms.TextBox
        Me.txtGrafischekaart = New System.Windows.Forms.TextBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtWIN4
        '
        Me.txtWIN4.Location = New System.Drawing.Point(332, 12)
        Me.txtWIN4.Name = "txtWIN4"
        Me.txtWIN4.Size = New System.Drawing.Size(31, 20)
        Me.txtWIN4.TabIndex = 9
        '
        'txtWIN3
        '
        Me.txtWIN3.Location = New System.Drawing.Point(289, 12)
        Me.txtWIN3.Name = "txtWIN3"
        Me.txtWIN3.Size = New System.Drawing.Size(37, 20)
        Me.txtWIN3.TabIndex = 8
        '
        'txtWIN2
        '
        Me.txtWIN2.Location = New System.Drawing.Point(217, 12)
        Me.txtWIN2.Name = "txtWIN2"
        Me.txtWIN2.Size = New System.Drawing.Size(66, 20)
        Me.txtWIN2.TabIndex = 7
        '
        'txtWIN1
        '
        Me.txtWIN1.Location = New System.Drawing.Point(121, 12)
        Me.txtWIN1.Name = "txtWIN1"
        Me.txtWIN1.Size = New System.Drawing.Size(90, 20)
        Me.txtWIN1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Windows versie"
        '
        'txtSPEED
        '
        Me.txtSPEED.Location = New System.Drawing.Point(357, 38)
        Me.txtSPEED.Name = "txtSPEED"
        Me.txtSPEED.Size = New System.Drawing.Size(52, 20)
        Me.txtSPEED.TabIndex = 12
        '
        'txtCPU
        '
        Me.txtCPU.Location = New System.Drawing.Point(121, 38)
        Me.txtCPU.Name = "txtCPU"
        Me.txtCPU.Size = New System.Drawing.Size(230, 20)
        Me.txtCPU.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Processor Speed"
        '
        'txtMB
        '
        Me.txtMB.Location = New System.Drawing.Point(121, 64)
        Me.txtMB.Name = "txtMB"
        Me.txtMB.Size = New System.Drawing.Size(288, 20)
        Me.txtMB.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(51, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Moederbord"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Grafische kaart"
        '
        'txtSound
        '
        Me.txtSound.Location = New System.Drawing.Point(121, 142)
        Me.txtSound.Name = "txtSound"
        Me.txtSound.Size = New System.Drawing.Size(288, 20)
        Me.txtSound.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Geluidskaart"
        '
        'txtFree
        '
        Me.txtFree.Location = New System.Drawing.Point(281, 194)
        Me.txtFree.Name = "txtFree"
        Me.txtFree.Size = New System.Drawing.Size(58, 20)
        Me.txtFree.TabIndex = 24
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(217, 194)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(58, 20)
        Me.txtTotal.TabIndex = 23
        '
        'txtFormaat
        '
        Me.txtFormaat.Location = New System.Drawing.Point(157, 194)
        Me.txtFormaat.Name = "txtFormaat"
        Me.txtFormaat.Size = New System.Drawing.Size(54, 20)
        Me.txtFormaat.TabIndex = 22
        '
        'txtRoot
        '
        Me.txtRoot.Location = New System.Drawing.Point(121, 194)
        Me.txtRoot.Name = "txtRoot"
        Me.txtRoot.Size = New System.Drawing.Size(30, 20)
        Me.txtRoot.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Systeempartitie - RAM"
        '
        'txtRAM
        '
        Me.txtRAM.Location = New System.Drawing.Point(351, 194)
        Me.txtRAM.Name = "txtRAM"
        Me.txtRAM.Size = New System.Drawing.Size(58, 20)
        Me.txtRAM.TabIndex = 25
        '
        'txtUserType
        '
        Me.txtUserType.Location = New System.Drawing.Point(281, 220)
        Me.txtUserType.Name = "txtUserType"
        Me.txtUserType.Size = New System.Drawing.Size(128, 20)
        Me.txtUserType.TabIndex = 28
        '
        'txtAccount
        '
        Me.txtAccount.Location = New System.Drawing.Point(121, 220)
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(154, 20)
        Me.txtAccount.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 223)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Actuele gebruiker"
        '
        'txtAlles
        '
        Me.txtAlles.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAlles.ForeColor = System.Drawing.Color.Blue
        Me.txtAlles.Location = New System.Drawing.Point(29, 371)
        Me.txtAlles.Multiline = True
        Me.txtAlles.Name = "txtAlles"
        Me.txtAlles.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAlles.Size = New System.Drawing.Size(380, 85)
        Me.txtAlles.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 355)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(329, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Onderstaande tekst is reeds naar het klembord gestuurd:"
        '
        'txtInstallDate
        '
        Me.txtInstallDate.BackColor = System.Drawing.Color.White
        Me.txtInstallDate.Location = New System.Drawing.Point(121, 272)
        Me.txtInstallDate.Name = "txtInstallDate"
        Me.txtInstallDate.Size = New System.Drawing.Size(288, 20)
        Me.txtInstallDate.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(33, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Installatie datum"
        '
        'txtemailclient
        '
        Me.txtemailclient.Location = New System.Drawing.Point(121, 246)
        Me.txtemailclient.Name = "txtemailclient"
        Me.txtemailclient.Size = New System.Drawing.Size(288, 20)
        Me.txtemailclient.TabIndex = 37
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 249)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Default email client"
        '
        'btnVragen
        '
        Me.btnVragen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVragen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVragen.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnVragen.Location = New System.Drawing.Point(415, 12)
        Me.btnVragen.Name = "btnVragen"
        Me.btnVragen.Size = New System.Drawing.Size(21, 132)
        Me.btnVragen.TabIndex = 38
        Me.btnVragen.Text = "Vragen?"
        Me.btnVragen.UseVisualStyleBackColor = True
        '
        'txtHardeschijf
        '
        Me.txtHardeschijf.Location = New System.Drawing.Point(121, 168)
        Me.txtHardeschijf.Multiline = True
        Me.txtHardeschijf.Name = "txtHardeschijf"
        Me.txtHardeschijf.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHardeschijf.Size = New System.Drawing.Size(288, 20)
        Me.txtHardeschijf.TabIndex = 40
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 171)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Hardeschijf"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(-1, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Geheugen - Resolutie"
        '
        'txtAntiVirus
        '
        Me.txtAntiVirus.Location = New System.Drawing.Point(121, 296)
        Me.txtAntiVirus.Multiline = True
        Me.txtAntiVirus.Name = "txtAntiVirus"
        Me.txtAntiVirus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAntiVirus.Size = New System.Drawing.Size(288, 20)
        Me.txtAntiVirus.TabIndex = 45
        Me.txtAntiVirus.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(67, 299)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Antivirus"
        '
        'txtFireWall
        '
        Me.txtFireWall.BackColor = System.Drawing.Color.White
        Me.txtFireWall.Location = New System.Drawing.Point(121, 322)
        Me.txtFireWall.Multiline = True
        Me.txtFireWall.Name = "txtFireWall"
        Me.txtFireWall.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFireWall.Size = New System.Drawing.Size(288, 20)
        Me.txtFireWall.TabIndex = 43
        Me.txtFireWall.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(72, 325)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Firewall"
        '
        'btnHardeschijf
        '
        Me.btnHardeschijf.Location = New System.Drawing.Point(5, 168)
        Me.btnHardeschijf.Name = "btnHardeschijf"
        Me.btnHardeschijf.Size = New System.Drawing.Size(20, 20)
        Me.btnHardeschijf.TabIndex = 46
        Me.btnHardeschijf.Text = "?"
        Me.btnHardeschijf.UseVisualStyleBackColor = True
        '
        'btnUsers
        '
        Me.btnUsers.Location = New System.Drawing.Point(5, 220)
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.Size = New System.Drawing.Size(20, 20)
        Me.btnUsers.TabIndex = 47
        Me.btnUsers.Text = "?"
        Me.btnUsers.UseVisualStyleBackColor = True
        '
        'btnRefrech
        '
        Me.btnRefrech.Location = New System.Drawing.Point(354, 348)
        Me.btnRefrech.Name = "btnRefrech"
        Me.btnRefrech.Size = New System.Drawing.Size(55, 20)
        Me.btnRefrech.TabIndex = 48
        Me.btnRefrech.Text = "Refresh"
        Me.btnRefrech.UseVisualStyleBackColor = True
        '
        'txt32_64
        '
        Me.txt32_64.Location = New System.Drawing.Point(369, 12)
        Me.txt32_64.Name = "txt32_64"
        Me.txt32_64.Size = New System.Drawing.Size(40, 20)
        Me.txt32_64.TabIndex = 49
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtResolutie)
        Me.Panel1.Controls.Add(Me.txtGrafischeRAM)
        Me.Panel1.Controls.Add(Me.txtGrafischekaart)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Location = New System.Drawing.Point(5, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(403, 51)
        Me.Panel1.TabIndex = 50
        '
        'txtResolutie
        '
        Me.txtResolutie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResolutie.Location = New System.Drawing.Point(210, 24)
        Me.txtResolutie.Name = "txtResolutie"
        Me.txtResolutie.Size = New System.Drawing.Size(122, 20)
        Me.txtResolutie.TabIndex = 28
        '
        'txtGrafischeRAM
        '
        Me.txtGrafischeRAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGrafischeRAM.Location = New System.Drawing.Point(114, 24)
        Me.txtGrafischeRAM.Name = "txtGrafischeRAM"
        Me.txtGrafischeRAM.Size = New System.Drawing.Size(90, 20)
        Me.txtGrafischeRAM.TabIndex = 27
        '
        'txtGrafischekaart
        '
        Me.txtGrafischekaart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGrafischekaart.Location = New System.Drawing.Point(114, 3)
        Me.txtGrafischekaart.Name = "txtGrafischekaart"
        Me.txtGrafischekaart.Size = New System.Drawing.Size(288, 20)
        Me.txtGrafischekaart.TabIndex = 17
        '
        'ListBox1
        '
        Me.ListBox1.CausesValidation = False
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(5, 308)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(51, 30)
        Me.ListBox1.TabIndex = 51
        Me.ListBox1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(441, 466)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txt32_64)
        Me.Controls.Add(Me.btnRefrech)
        Me.Controls.Add(Me.btnUsers)
        Me.Controls.Add(Me.btnHardeschijf)
        Me.Controls.Add(Me.txtAntiVirus)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtFireWall)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtHardeschijf)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnVragen)
        Me.Controls.Add(Me.txtemailclient)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtInstallDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAlles)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUserType)
        Me.Controls.Add(Me.txtAccount)
        Me.Controls.Add(Me.txtRAM)
        Me.Controls.Add(Me.txtFree)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.txtFormaat)
        Me.Controls.Add(Me.txtRoot)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSound)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMB)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSPEED)
        Me.Controls.Add(Me.txtCPU)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWIN4)
        Me.Controls.Add(Me.txtWIN3)
        Me.Controls.Add(Me.txtWIN2)
        Me.Controls.Add(Me.txtWIN1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GV_Profile"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtWIN4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWIN3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWIN2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWIN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSPEED As System.Windows.Forms.TextBox
    Friend WithEvents txtCPU As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSound As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFree As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtFormaat As System.Windows.Forms.TextBox
    Friend WithEvents txtRoot As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRAM As System.Windows.Forms.TextBox
    Friend WithEvents txtUserType As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAlles As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInstallDate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtemailclient As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnVragen As System.Windows.Forms.Button
    Friend WithEvents txtHardeschijf As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAntiVirus As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFireWall As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnHardeschijf As System.Windows.Forms.Button
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents btnRefrech As System.Windows.Forms.Button
    Friend WithEvents txt32_64 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtResolutie As System.Windows.Forms.TextBox
    Friend WithEvents txtGrafischeRAM As System.Windows.Forms.TextBox
    Friend WithEvents txtGrafischekaart As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

End Class
