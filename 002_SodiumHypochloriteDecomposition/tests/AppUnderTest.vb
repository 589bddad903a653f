''' <summary>
''' The program's main window, as My.Application starts it: the default instance of Form1, shown once
''' for every test.
''' </summary>
Friend Module AppUnderTest
    Private isShown As Boolean

    Public Function MainForm() As Form1
        Dim form As Form1 = Sodium_Hypochlorite_Decomposition.My.MyProject.Forms.Form1
        If Not isShown Then
            form.Show()
            Application.DoEvents()
            isShown = True
        End If
        Return form
    End Function
End Module
