''' <summary>
''' Shows the program's title and version.
''' </summary>
Public Class AboutBox1
    Inherits Form

    ''' <summary>
    ''' The title and version are read from the assembly information through My.Application.Info.
    ''' </summary>
    Public Sub New()
        Dim lblInfo As New Label With {.AutoSize = True, .Location = New Point(12, 12),
            .Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString()}
        ' DialogResult closes the box when it is shown modally; the Click handler closes it when
        ' it is shown with Show.
        Dim btnOK As New Button With {.Text = "OK", .Location = New Point(12, 60), .DialogResult = DialogResult.OK}
        AddHandler btnOK.Click, Sub() Close()
        Controls.Add(lblInfo)
        Controls.Add(btnOK)
        ' Pressing Enter clicks OK.
        AcceptButton = btnOK
        Text = "About " & My.Application.Info.Title
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(300, 100)
    End Sub
End Class
