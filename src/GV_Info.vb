''' <summary>
''' The "Vragen?" window: the program's name, its version and the copyright line.
''' </summary>
Public Class GV_Info
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim Info As New Label
        Info.AutoSize = True
        Info.Location = New Point(12, 12)
        Info.Text = My.Application.Info.Title & vbNewLine & "Versie " & My.Application.Info.Version.ToString & vbNewLine & My.Application.Info.Copyright
        Me.Controls.Add(Info)
        Me.Text = My.Application.Info.Title
        Me.ClientSize = New Size(260, 70)
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
