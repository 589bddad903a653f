<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's main window, as My.Application starts it: the default instance of Form1, shown once
''' for every test.
''' </summary>
Friend Module AppUnderTest
    Private isShown As Boolean

    Public Function MainForm() As Form1
        If Not isShown Then
            ' A fresh user profile: no unit choice kept from an earlier run.
            With Sodium_Hypochlorite_Decomposition.My.MySettings.Default
                .intNaOClUnit = -1
                .intTemperatureUnit = -1
                .intChemicalUnit = -1
                .intMetalUnit = -1
                .intNaClO4Unit = -1
            End With
        End If
        Dim form As Form1 = Sodium_Hypochlorite_Decomposition.My.MyProject.Forms.Form1
        If Not isShown Then
            form.Show()
            Application.DoEvents()
            isShown = True
        End If
        Return form
    End Function

    ''' <summary>
    ''' Brings the window back to one series of default inputs under review, as a user would.
    ''' </summary>
    Public Function StartedForm() As Form1
        Dim form As Form1 = MainForm()
        If form.FormState <> FormStates.Review Then form.btnCancel.PerformClick()
        Do While Form1.SeriesNavBar.PageCount > 1
            form.btnDelete.PerformClick()
        Loop
        form.btnEdit.PerformClick()
        form.btnResetInput.PerformClick()
        form.btnSave.PerformClick()
        Return form
    End Function

    Public Function Box(bt As BleachTypes, propertyName As String) As jDecompTextbox
        Return DirectCast(MainForm().GetPanel(bt).FindCtrl(propertyName), jDecompTextbox)
    End Function

    Public Function Table(page As Integer, bt As BleachTypes) As DataTable
        Return MainForm().dataset.Tables(New clsAliases().GetDataTableName(page, bt))
    End Function
End Module
