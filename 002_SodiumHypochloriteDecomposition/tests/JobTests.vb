''' <summary>
''' The jobs a user runs from the main window, through its own controls.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from one series of defaults
    ''' under review on the shared window, whatever the test before it left.
    ''' </summary>
    Private ReadOnly form As Form1 = StartedForm()

    ''' <summary>
    ''' Day 0 of the table holds the NaOCl, NaCl and NaClO3 inputs, in the units they show in.
    ''' </summary>
    Private Sub AssertDayZeroIsTheInput(bt As BleachTypes)
        ' Row 0 is day 0; column 1 holds the temperature and columns 2 to 4 the NaOCl, NaCl and
        ' NaClO3 values, compared to two decimals because the boxes show rounded text.
        Dim day0 As DataRow = Table(1, bt).Rows(0)
        Assert.Equal(CDbl(Box(bt, "NaOClConcentration").Text), CDbl(day0(2)), 2)
        Assert.Equal(CDbl(Box(bt, "NaClConcentration").Text), CDbl(day0(3)), 2)
        Assert.Equal(CDbl(Box(bt, "NaClO3Concentration").Text), CDbl(day0(4)), 2)
    End Sub

    <Fact>
    Public Sub StartComputesSeriesOneFromThePanelsDefaults()
        For Each bt As BleachTypes In {BleachTypes.DilutedHSLS, BleachTypes.Traditional}
            Assert.Equal(61, Table(1, bt).Rows.Count)
            AssertDayZeroIsTheInput(bt)
        Next
        Assert.Null(Table(1, BleachTypes.ConcHSLS))
    End Sub

    <Fact>
    Public Sub EditThenSaveRecomputesTheSeries()
        ' Saving from edit rebuilds page 1's table, so day 0 carries the new NaOCl at once and the
        ' form goes back to review.
        form.btnEdit.PerformClick()
        Box(BleachTypes.Traditional, "NaOClConcentration").Text = "150"
        form.btnSave.PerformClick()
        Assert.Equal(150.0, CDbl(Table(1, BleachTypes.Traditional).Rows(0)(2)))
        Assert.Equal("Series Changes Saved.", form.lblStatus.Text)
        Assert.Equal(FormStates.Review, form.FormState)
    End Sub

    <Fact>
    Public Sub NewSeriesThenSaveAddsAPage()
        ' New starts a second series: saving it adds page 2 with its own 25 °C start, while page 1
        ' keeps the default 32.2.
        form.btnNew.PerformClick()
        Box(BleachTypes.DilutedHSLS, "InitialTemperature").Text = "25"
        form.btnSave.PerformClick()
        Assert.Equal(2, Form1.SeriesNavBar.PageCount)
        Assert.Equal(25.0, CDbl(Table(2, BleachTypes.DilutedHSLS).Rows(0)(1)))
        Assert.Equal(32.2, CDbl(Table(1, BleachTypes.DilutedHSLS).Rows(0)(1)))
        Assert.Equal("Series Successfully Added.", form.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub CancelDiscardsTheEdits()
        ' Edits live only in the panels until saved, so Cancel restores both the box and the table
        ' to 32.2.
        form.btnEdit.PerformClick()
        Box(BleachTypes.Traditional, "InitialTemperature").Text = "20"
        form.btnCancel.PerformClick()
        Assert.Equal("32.2", Box(BleachTypes.Traditional, "InitialTemperature").Text)
        Assert.Equal(32.2, CDbl(Table(1, BleachTypes.Traditional).Rows(0)(1)))
        Assert.Equal("Series Changes Cancelled.", form.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub AnInvalidValueIsFlaggedAndSaveIsRefused()
        ' Text that doesn't parse is flagged and disables Save; a number out of range is flagged
        ' with the traditional limits instead.
        form.btnEdit.PerformClick()
        Dim naocl As jDecompTextbox = Box(BleachTypes.Traditional, "NaOClConcentration")
        naocl.Text = "abc"
        Assert.Equal("Value must be numeric.", form.ErrorProvider1.GetError(naocl))
        Assert.False(form.btnSave.Enabled)
        naocl.Text = "210"
        Assert.Equal("Value must be between 31.35 and 209.58", form.ErrorProvider1.GetError(naocl))
        ' Save is refused while the value is out of range: the form stays in edit and the table
        ' keeps the default 208.41.
        form.btnSave.PerformClick()
        Assert.Equal(FormStates.Edit, form.FormState)
        Assert.Equal(208.41, CDbl(Table(1, BleachTypes.Traditional).Rows(0)(2)))
    End Sub

    <Fact>
    Public Sub AutoInputFollowsTheConcentrateTheDilutionAndTheTraditionalInputs()
        form.btnEdit.PerformClick()
        ' Typing the concentrate's NaOCl fills its specific gravity from the ConcHSLS curve, shown
        ' rounded to three places.
        Box(BleachTypes.ConcHSLS, "NaOClConcentration").Text = "300"
        Assert.Equal(Math.Round(SpecificGravityCalculator.CalculateSG(BleachTypes.ConcHSLS, 300, NaOClUnit.NaOClGPL), 3).ToString(), Box(BleachTypes.ConcHSLS, "SpecificGravity").Text)
        ' The diluted by-products scale with the diluted NaOCl over the concentrate's: 114.15 x 150 / 300.
        Box(BleachTypes.DilutedHSLS, "NaOClConcentration").Text = "150"
        Assert.Equal("57.08", Box(BleachTypes.DilutedHSLS, "NaClConcentration").Text)
        Assert.Equal("2.00", Box(BleachTypes.DilutedHSLS, "NaClO3Concentration").Text)
        ' The traditional fits in NaOCl g/L: NaCl 0.8006 x 150 - 0.3639, NaOH 0.0336 x 150 + 0.9412.
        Box(BleachTypes.Traditional, "NaOClConcentration").Text = "150"
        Assert.Equal("119.73", Box(BleachTypes.Traditional, "NaClConcentration").Text)
        Assert.Equal("5.98", Box(BleachTypes.Traditional, "NaOHConcentration").Text)
        Assert.Equal("0.70", Box(BleachTypes.Traditional, "NaClO3Concentration").Text)
        ' A cooler initial temperature must give a higher specific gravity, so SG is recomputed
        ' when the temperature changes as well as when the strength does.
        Dim sg As String = Box(BleachTypes.Traditional, "SpecificGravity").Text
        Box(BleachTypes.Traditional, "InitialTemperature").Text = "20"
        Assert.True(CDec(Box(BleachTypes.Traditional, "SpecificGravity").Text) > CDec(sg))
    End Sub

    <Fact>
    Public Sub ManualInputUnlocksTheMetalsAndStopsAutoInput()
        form.btnEdit.PerformClick()
        ' The metals stay locked while auto input is on; checking manual input enables them, and
        ' they are then validated like any other numeric box.
        Dim manual As CheckBox = DirectCast(form.pnlTrad.FindCtrl("IsManualInput"), CheckBox)
        Assert.False(Box(BleachTypes.Traditional, "NiConcentration").Enabled)
        manual.Checked = True
        Assert.True(Box(BleachTypes.Traditional, "NiConcentration").Enabled)
        Box(BleachTypes.Traditional, "NiConcentration").Text = "abc"
        Assert.Equal("Value must be numeric.", form.ErrorProvider1.GetError(Box(BleachTypes.Traditional, "NiConcentration")))
        Box(BleachTypes.Traditional, "NiConcentration").Text = "10"
        ' With manual input on, changing NaOCl no longer rewrites NaCl, unlike the auto fit in the
        ' test above.
        Dim nacl As String = Box(BleachTypes.Traditional, "NaClConcentration").Text
        Box(BleachTypes.Traditional, "NaOClConcentration").Text = "150"
        Assert.Equal(nacl, Box(BleachTypes.Traditional, "NaClConcentration").Text)
        ' Unchecking manual input locks the metals again.
        manual.Checked = False
        Assert.False(Box(BleachTypes.Traditional, "NiConcentration").Enabled)
    End Sub

    <Fact>
    Public Sub TheFilteredBoxLoadsItsMetalDefaults()
        form.btnEdit.PerformClick()
        ' Setting False first makes the later True a real change, so both states' defaults are
        ' loaded whatever state the box started in.
        Dim filtered As CheckBox = DirectCast(form.pnlTrad.FindCtrl("IsFiltered"), CheckBox)
        filtered.Checked = False
        Assert.Equal({"400", "50", "1000"}, {"NiConcentration", "CuConcentration", "FeConcentration"}.Select(Function(p) Box(BleachTypes.Traditional, p).Text))
        filtered.Checked = True
        Assert.Equal({"10", "10", "500"}, {"NiConcentration", "CuConcentration", "FeConcentration"}.Select(Function(p) Box(BleachTypes.Traditional, p).Text))
    End Sub

    <Fact>
    Public Sub TheTogglesHideTheirPanelsAndNoneCheckedIsRefused()
        form.btnEdit.PerformClick()
        ' Unchecking a type hides its panel; with both graphed types off, Save is refused and the
        ' error sits on the diluted box.
        form.chkTraditional.Checked = False
        Assert.False(form.pnlTrad.Visible)
        form.chkDilutedHSLS.Checked = False
        form.btnSave.PerformClick()
        Assert.Equal("Please select at least one Sodium Hypochlorite type to graph.", form.ErrorProvider1.GetError(form.chkDilutedHSLS))
        Assert.Equal(FormStates.Edit, form.FormState)
        form.chkDilutedHSLS.Checked = True
        Assert.True(form.pnlDilutedHSLS.Visible)
        form.btnSave.PerformClick()
        Assert.Equal(FormStates.Review, form.FormState)
        ' Only a checked type gets a table, so the list holds the single diluted name.
        Assert.Equal({form.Aliases.GetDataTableAlias(1, BleachTypes.DilutedHSLS)}, form.cmbtables.Items.Cast(Of String))
        form.btnEdit.PerformClick()
        ' Turns the traditional type back on and saves, so later tests find it graphed again.
        form.chkTraditional.Checked = True
        form.btnSave.PerformClick()
    End Sub

    <Fact>
    Public Sub ResetToDefaultReloadsTheDefaults()
        form.btnEdit.PerformClick()
        Box(BleachTypes.Traditional, "NaOClConcentration").Text = "150"
        Box(BleachTypes.DilutedHSLS, "FinalTemperature").Text = "40"
        ' Reset reloads the defaults for every panel, not only the one edited, even while in edit.
        form.btnResetInput.PerformClick()
        Assert.Equal("208.41", Box(BleachTypes.Traditional, "NaOClConcentration").Text)
        Assert.Equal("32.2", Box(BleachTypes.DilutedHSLS, "FinalTemperature").Text)
    End Sub

    <Fact>
    Public Sub BackNextAndDeleteMoveBetweenSeries()
        form.btnNew.PerformClick()
        Box(BleachTypes.Traditional, "InitialTemperature").Text = "25"
        form.btnSave.PerformClick()
        ' Back and Next load each page's saved inputs into the boxes and update the page label.
        form.btnBack.PerformClick()
        Assert.Equal("1", form.lblCurrentPage.Text)
        Assert.Equal("32.2", Box(BleachTypes.Traditional, "InitialTemperature").Text)
        form.btnNext.PerformClick()
        Assert.Equal("2", form.lblCurrentPage.Text)
        Assert.Equal("25", Box(BleachTypes.Traditional, "InitialTemperature").Text)
        ' Deleting the current page 2 drops its table and leaves one page.
        form.btnDelete.PerformClick()
        Assert.Equal("1", form.lblNumberOfPages.Text)
        Assert.Null(Table(2, BleachTypes.Traditional))
        Assert.Equal("Series Successfully Deleted.", form.lblStatus.Text)
        ' Pages 2 to 4, then deleting page 2 twice with a page added between: the later pages move
        ' down one each time.
        For Each celsius As String In {"21", "22", "23", "delete", "24", "delete"}
            If celsius = "delete" Then
                ' Steps back until page 2 is current, so each delete removes page 2 whichever page
                ' the save left current.
                Do While form.lblCurrentPage.Text <> "2"
                    form.btnBack.PerformClick()
                Loop
                form.btnDelete.PerformClick()
            Else
                form.btnNew.PerformClick()
                Box(BleachTypes.Traditional, "InitialTemperature").Text = celsius
                form.btnSave.PerformClick()
            End If
        Next
        Assert.Equal("3", form.lblNumberOfPages.Text)
        ' Trace: 21, 22 and 23 fill pages 2 to 4; the first delete removes 21, so 22 and 23 move
        ' to 2 and 3; 24 lands on page 4; the second delete removes 22, leaving 32.2, 23 and 24.
        Assert.Equal({32.2, 23.0, 24.0}, {1, 2, 3}.Select(Function(page) CDbl(Table(page, BleachTypes.Traditional).Rows(0)(1))))
    End Sub

    <Fact>
    Public Sub TheCalculationsTabShowsADayByDayTablePerSeriesAndType()
        ' One entry per graphed type of series 1, in the names GetDataTableAlias gives.
        Assert.Equal({"Series 1 Diluted HSLS Hypo", "Series 1 Traditional Hypo"}, form.cmbtables.Items.Cast(Of String))
        form.cmbtables.SelectedIndex = 1
        Dim shown As DataTable = DirectCast(form.dgvSeriesData.DataSource, DataTable)
        ' The grid is bound to the data set's own table object, not to a copy.
        Assert.Same(Table(1, BleachTypes.Traditional), shown)
        Assert.Equal(32.2, CDbl(shown.Rows(0)(1)))
        ' Row 60 is day 60, and its NaOCl in column 2 is below day 0's.
        Assert.True(CDbl(shown.Rows(60)(2)) < CDbl(shown.Rows(0)(2)))
        ' The tables come from the day-by-day calculations, not from an output converted earlier.
        Form1.MasterDictionary(1)(BleachTypes.Traditional).Output = Nothing
        ' Rebuilding with Output cleared still gives the 32.2 day-0 temperature.
        form.PopulateDataSet()
        Assert.Equal(32.2, CDbl(Table(1, BleachTypes.Traditional).Rows(0)(1)))
    End Sub

    <Fact>
    Public Sub TheHelpIconOpensTheAboutBox()
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        ' OnMouseClick is protected, so it is called by reflection to raise the icon's click as a
        ' user's click would.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.helpIcon, {click})
        ' The About box is the My.Forms default instance, the one the click shows.
        Dim about As AboutBox1 = Sodium_Hypochlorite_Decomposition.My.MyProject.Forms.AboutBox1
        Assert.True(about.Visible)
        about.Close()
    End Sub
    ''' <summary>
    ''' Opens the Change Units dialog from its button and closes it once the radio buttons tagged with
    ''' the given units are checked.
    ''' </summary>
    Private Sub ChangeUnits(ParamArray unitTags() As String)
        ' The dialog's default instance is the one its button shows, and the queued work below
        ' reaches it through this reference.
        Dim dialog As frmChangeUnits = Sodium_Hypochlorite_Decomposition.My.MyProject.Forms.frmChangeUnits
        ' If the button shows the dialog modally, PerformClick doesn't return until it closes;
        ' BeginInvoke queues the selection and the close to run from the dialog's message loop
        ' instead.
        form.BeginInvoke(Sub()
                             For Each panel As Panel In dialog.Controls.OfType(Of Panel)
                                 For Each radio As RadioButton In panel.Controls.OfType(Of RadioButton)
                                     ' Radios are matched by Tag, and the tags here match unit
                                     ' enum member names; one list can set several panels in a
                                     ' single pass.
                                     If unitTags.Contains(CStr(radio.Tag)) Then radio.Checked = True
                                 Next
                             Next
                             dialog.btnClose.PerformClick()
                         End Sub)
        form.btnChangeUnits.PerformClick()
    End Sub

    <Fact>
    Public Sub ChangeUnitsConvertsInputsLabelsAndOutputAndKeepsTheChoice()
        Try
            ' A weight percent is converted with the specific gravity: loading it leaves no false error.
            form.lblStatus.Text = ""
            ' Clearing the status first shows that closing the dialog saves the series and sets
            ' the saved message itself.
            ChangeUnits("NaOClWtPct")
            Assert.Equal("Series Changes Saved.", form.lblStatus.Text)
            Assert.All({form.pnlHSLS, form.pnlDilutedHSLS, form.pnlTrad}.SelectMany(Function(p) p.BleachControls.OfType(Of Control)), Sub(c) Assert.Equal("", form.ErrorProvider1.GetError(c)))
            ChangeUnits("Cl2GPL", "Fahrenheit", "ppm", "mgPL")
            Dim naocl As jDecompTextbox = Box(BleachTypes.Traditional, "NaOClConcentration")
            ' Cl2 g/L is NaOCl g/L times 70.906 / 74.44217, so 208.41 becomes about 198.51.
            Assert.Equal(Math.Round(208.41 * 70.906 / 74.44217, 2).ToString(), naocl.Text)
            ' 32.2 °C is 32.2 x 1.8 + 32 = 89.96 °F, shown as 90.0 to one place.
            Assert.Equal("90.0", Box(BleachTypes.Traditional, "InitialTemperature").Text)
            Assert.Equal("Cl2 g/L", form.Labels.First(Function(l) CStr(l.Tag) = "NaOCl").Text)
            Assert.Equal("Ni mg/L", form.Labels.First(Function(l) CStr(l.Tag) = "Ni").Text)
            ' The table is rebuilt in the new units: day 0 holds °F and Cl2 g/L, and column 2 is
            ' renamed to the strength label.
            Dim day0 As DataRow = Table(1, BleachTypes.Traditional).Rows(0)
            Assert.Equal(208.41 * 0.9525, CDbl(day0(2)), 1)
            Assert.Equal(90.0, CDbl(day0(1)), 1)
            Assert.Equal("Cl2 g/L", Table(1, BleachTypes.Traditional).Columns(2).ColumnName)
            AssertDayZeroIsTheInput(BleachTypes.Traditional)
            ' The choice is written to the settings, so a later start loads it.
            Assert.Equal(CInt(NaOClUnit.Cl2GPL), Sodium_Hypochlorite_Decomposition.My.MySettings.Default.intNaOClUnit)
            ' Outside the traditional limits once they are converted to Cl2 g/L: 209.58 x 0.9525 = 199.62.
            form.btnEdit.PerformClick()
            naocl.Text = "200"
            Assert.Equal("Value must be between 29.86 and 199.62", form.ErrorProvider1.GetError(naocl))
            naocl.Text = "150"
            Dim temperature As jDecompTextbox = Box(BleachTypes.Traditional, "FinalTemperature")
            ' Temperature limits convert too: 0 to 60 °C become 32.0 to 140.0 °F.
            temperature.Text = "141"
            Assert.Equal("Value must be between 32.0 and 140.0", form.ErrorProvider1.GetError(temperature))
            temperature.Text = "140"
            form.btnCancel.PerformClick()
        Finally
            ' The Finally block restores the default units whatever failed, so later tests, which
            ' share the window and the settings, see g/L and °C.
            If form.FormState <> FormStates.Review Then form.btnCancel.PerformClick()
            ChangeUnits("NaOClGPL", "Celsius", "GPL", "ppb")
        End Try
        ' Back in NaOCl g/L the strength returns to exactly 208.41, and Cu in ppb shows as 10.00.
        Assert.Equal("208.41", Box(BleachTypes.Traditional, "NaOClConcentration").Text)
        Assert.Equal("10.00", Box(BleachTypes.Traditional, "CuConcentration").Text)
        Assert.Equal(CInt(NaOClUnit.NaOClGPL), Sodium_Hypochlorite_Decomposition.My.MySettings.Default.intNaOClUnit)
    End Sub

    <Fact>
    Public Sub TheGraphsTabDrawsTheSelectedGraphAndATooltipOnAPoint()
        Assert.Equal({"NaOCl Decomposition Model", "Chlorate Formation Model", "Oxygen Formation Model", "Perchlorate Formation Model"}, form.cmbGraphs.Items.Cast(Of String))
        ' Index 1 is the chlorate model, with two series to match the two graphed types.
        form.cmbGraphs.SelectedIndex = 1
        Assert.Equal(2, form.Chart1.Series.Count)
        Assert.Equal("NaClO3 g/L", form.Chart1.ChartAreas(0).AxisY.Title)
        form.btnEdit.PerformClick()
        ' Saving redraws the chart but keeps the selected graph and its axis title.
        form.btnSave.PerformClick()
        Assert.Equal("NaClO3 g/L", form.Chart1.ChartAreas(0).AxisY.Title)

        ' Day 0 lies at the left edge of the plot: find it and rest the mouse there.
        Dim hit = Enumerable.Range(0, form.Chart1.Height).SelectMany(Function(y) Enumerable.Range(0, 120).Select(Function(x) New Point(x, y))).First(Function(p) form.Chart1.HitTest(p.X, p.Y).PointIndex = 0)
        Dim move As New MouseEventArgs(MouseButtons.None, 0, hit.X, hit.Y, 0)
        ' OnMouseMove is protected; invoking it runs the chart's handler that sets the tooltip.
        GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.Chart1, {move})
        ' ChartToolTip is a non-public field, so it is read by reflection.
        Dim tip As ToolTip = DirectCast(GetType(Form1).GetField("ChartToolTip", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), ToolTip)
        Assert.StartsWith("Day 0" & vbCrLf, tip.GetToolTip(form.Chart1))
        ' The tip ends with the Y axis unit and that day's temperature in °C.
        Assert.EndsWith("NaClO3 g/L" & vbCrLf & "32.2°C", tip.GetToolTip(form.Chart1))
        ' Returns to the decomposition model so later tests start from the first graph.
        form.cmbGraphs.SelectedIndex = 0
    End Sub
End Class
