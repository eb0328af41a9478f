''' <summary>
''' The About box that Help > About shows: the program's title, version, copyright and description.
''' </summary>
Public Class AboutBox1
    Inherits Form

    Friend WithEvents lblAbout As Label
    Friend WithEvents OKButton As Button

    Public Sub New()
        Dim info = My.Application.Info
        Text = "About " & info.Title
        ClientSize = New Size(380, 200)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        lblAbout = New Label With {.Location = New Point(12, 12), .Size = New Size(356, 140),
            .Text = info.Title & vbCrLf & "Version " & info.Version.ToString & vbCrLf & info.Copyright & vbCrLf & vbCrLf & info.Description}
        OKButton = New Button With {.Text = "OK", .Location = New Point(293, 165)}
        Controls.AddRange({lblAbout, OKButton})
        ' Pressing Enter then clicks OKButton, and its Click handler closes the box.
        AcceptButton = OKButton
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Close()
    End Sub

End Class
