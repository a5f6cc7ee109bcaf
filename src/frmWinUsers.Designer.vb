<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWinUsers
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWinUsers))
		Me.ListView1 = New System.Windows.Forms.ListView()
		Me.btnWindowsUsers = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.btnGetLogicalDrives = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'ListView1
		'
		Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListView1.GridLines = True
		Me.ListView1.Location = New System.Drawing.Point(37, 42)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(436, 174)
		Me.ListView1.TabIndex = 0
		Me.ListView1.UseCompatibleStateImageBehavior = False
		'
		'btnWindowsUsers
		'
		Me.btnWindowsUsers.Location = New System.Drawing.Point(37, 12)
		Me.btnWindowsUsers.Name = "btnWindowsUsers"
		Me.btnWindowsUsers.Size = New System.Drawing.Size(110, 23)
		Me.btnWindowsUsers.TabIndex = 1
		Me.btnWindowsUsers.Text = "Get Window Users"
		Me.btnWindowsUsers.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(38, 229)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(39, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Label1"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(38, 257)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(39, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Label2"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(38, 282)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(39, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Label3"
		'
		'btnGetLogicalDrives
		'
		Me.btnGetLogicalDrives.Location = New System.Drawing.Point(370, 12)
		Me.btnGetLogicalDrives.Name = "btnGetLogicalDrives"
		Me.btnGetLogicalDrives.Size = New System.Drawing.Size(103, 23)
		Me.btnGetLogicalDrives.TabIndex = 5
		Me.btnGetLogicalDrives.Text = "Get Logical Drives"
		Me.btnGetLogicalDrives.UseVisualStyleBackColor = True
		'
		'frmWinUsers
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(512, 310)
		Me.Controls.Add(Me.btnGetLogicalDrives)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.btnWindowsUsers)
		Me.Controls.Add(Me.ListView1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmWinUsers"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnWindowsUsers As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnGetLogicalDrives As System.Windows.Forms.Button
End Class
