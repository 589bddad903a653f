Public Class StartTests
    <Fact>
    Public Sub StartComputesSeriesOneFromThePanelsDefaults()
        Dim form As Form1 = MainForm()
        Dim aliases As New clsAliases()
        For Each bt As BleachTypes In {BleachTypes.DilutedHSLS, BleachTypes.Traditional}
            Dim table As DataTable = form.dataset.Tables(aliases.GetDataTableName(1, bt))
            Assert.Equal(61, table.Rows.Count)
            Assert.Equal(CDbl(form.GetPanel(bt).FindCtrl("NaOClConcentration").Value), CDbl(table.Rows(0)(2)), 2)
        Next
    End Sub
End Class
