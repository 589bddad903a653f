' Runs the main window of the sodium hypochlorite decomposition tool: on load it sets the culture,
' validator, units and default series, builds the graph list and fills the data tables. After
' that, Main checks the current series, stores it with AddEditSeries, rebuilds the tables and
' redraws the selected graph. Series live in MasterDictionary, keyed by series index and then by
' BleachTypes. Each entry's CalculationsByDay is converted into Output in the selected units, and
' both the DataTables and the chart tooltips read from Output. Closing the units dialog reconverts
' every series and runs Main again.
Option Explicit On

Imports System.Net
Imports BleachDecompControlLibrary
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private USCulture As New Globalization.CultureInfo("en-US")
    Public dataset As New DataSet
    Public Aliases As clsAliases = frmChangeUnits.Aliases
    ''' <summary>
    ''' Kept apart from ToolTip1 so the chart's long AutoPopDelay and its per-point text never
    ''' affect the hover names on input labels.
    ''' </summary>
    Private ChartToolTip As New ToolTip
    Private ToolTip1 As New ToolTip
    ''' <summary>
    ''' Filled once on load by PopulateChemicalNameDictionary and read on label hover; a
    ''' ChemicalElement with no entry here makes the hover lookup throw.
    ''' </summary>
    Public gdicChemicalNameByFormula As New Dictionary(Of ChemicalElement, String)

    ''' <summary>
    ''' Reads all five units from settings. If any read or either frmChangeUnits refresh throws, all
    ''' five are reset to defaults and the dialog is refreshed again, so partly read settings never
    ''' mix with defaults.
    ''' </summary>
    Private Sub InitializeSelectedUnits()
        Try
            SelectedUnits.Temperature = GetTemperatureUnitFromSettings()
            SelectedUnits.NaOCl = GetNaOClUnitFromSettings()
            SelectedUnits.NaClO4 = GetNaClO4UnitFromSettings()
            SelectedUnits.Metals = GetMetalsUnitFromSettings()
            SelectedUnits.OtherElementsUnit = GetOtherElementsUnitFromSettings()
            Call frmChangeUnits.SetRadioButtons()
            frmChangeUnits.SetUnitLabels()
        Catch ex As Exception
            SelectedUnits.Temperature = DefaultUnits.Temperature
            SelectedUnits.NaOCl = DefaultUnits.NaOCl
            SelectedUnits.NaClO4 = DefaultUnits.NaClO4
            SelectedUnits.Metals = DefaultUnits.Metals
            ' The default for other elements comes from DefaultUnits.OtherChemicalsUnit, not from
            ' a member named OtherElementsUnit.
            SelectedUnits.OtherElementsUnit = DefaultUnits.OtherChemicalsUnit
            Call frmChangeUnits.SetRadioButtons()
            frmChangeUnits.SetUnitLabels()
        End Try
    End Sub
    ''' <summary>
    ''' Runs after the units dialog closes. Every series that has a UserInput converts its inputs to
    ''' the new units, and checked series rebuild Output from CalculationsByDay using their specific
    ''' gravity. Main then revalidates and rebuilds the tables with the new unit headers.
    ''' </summary>
    Protected Sub frmChangeUnits_Closed(sender As [Object], e As FormClosedEventArgs)
        'Update UserInput and Output
        For Each seriesIndex As Integer In MasterDictionary.Keys
            For Each bt As BleachTypes In MasterDictionary(seriesIndex).Keys
                Dim bs = MasterDictionary(seriesIndex)(bt)

                If IsNothing(bs.UserInput) = False Then
                    bs.UserInput.ConvertToSelectedUnits()
                    If bs.UserInput.IsChecked = True Then
                        ' A new dictionary replaces the old Output, so no value in the previous
                        ' units is left behind.
                        bs.Output = New Dictionary(Of Integer, DecompOutput)
                        For Each keyValue In bs.CalculationsByDay
                            bs.Output.Add(keyValue.Key, New DecompOutput(keyValue.Value, bs.UserInput.SpecificGravity))
                        Next
                    End If
                End If
            Next
        Next

        Call Main()
    End Sub
    ''' <summary>
    ''' Builds the tooltip for the hovered point. The series Tag must hold "masterIndex;BleachType";
    ''' for example, "1;ConcHSLS" gives index 1 and ConcHSLS. The point's X value is used as the day
    ''' key into that series' Output, so Output must contain every plotted day.
    ''' </summary>
    Protected Sub Chart1_GetToolTipText(sender As [Object], e As DataVisualization.Charting.ToolTipEventArgs)
        ' Check selected chart element and set tooltip text for it.
        If Not e.HitTestResult.PointIndex < 0 Then
            If e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
                Dim seriesIndex As Integer = Me.Chart1.Series.IndexOf(e.HitTestResult.Series)
                Dim pointIndex As Integer = e.HitTestResult.PointIndex
                Dim day As Integer = CInt(Chart1.Series(seriesIndex).Points(pointIndex).XValue)

                Dim seriesTag() As String = Split(Chart1.Series(seriesIndex).Tag, ";")

                ' Implicit string-to-Integer conversion; a Tag whose first part is not numeric
                ' throws here.
                Dim masterIndex As Integer = seriesTag(0)
                Dim bt As BleachTypes = [Enum].Parse(GetType(BleachTypes), seriesTag(1))
                Dim temp = MasterDictionary(masterIndex)(bt).Output(day).Temperature

                Dim tooltipString = "Day " + _
                    Chart1.Series(seriesIndex).Points(pointIndex).XValue.ToString + _
                    vbCrLf + _
                    Chart1.Series(seriesIndex).Points(pointIndex).YValues(0).ToString + _
                    " "
                ' Graphs fills cmbGraphs in GraphName order, so the selected index is the graph's
                ' GraphName. Any other index shows the value with no unit label.
                Select Case cmbGraphs.SelectedIndex
                    Case GraphName.NaOClvsDay
                        tooltipString += Aliases.GetNaOClLabel(SelectedUnits.NaOCl)
                    Case GraphName.NaClO3vsDay
                        tooltipString += "NaClO3 " + Aliases.GetChemicalUnitLabel(SelectedUnits.OtherElementsUnit)
                    Case GraphName.OxygenvsDay
                        tooltipString += "LO2/LOCl"
                    Case GraphName.NaClO4vsDay
                        tooltipString += "NaClO4 " + Aliases.GetChemicalUnitLabel(SelectedUnits.NaClO4)
                End Select

                ' The temperature for the same day goes on a second line, followed by the selected
                ' temperature label.
                ChartToolTip.SetToolTip(Chart1, tooltipString + vbCrLf & temp & Aliases.GetTemperatureLabel(SelectedUnits.Temperature))

                ' Short.MaxValue milliseconds is about 32.7 seconds, which keeps the tooltip up
                ' for as long as a ToolTip allows.
                ChartToolTip.AutoPopDelay = Short.MaxValue
            End If

        Else
            ChartToolTip.SetToolTip(Chart1, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' cmbGraphs holds graph titles, so the selected text is the lookup key into Graphs. Nothing
    ''' happens while no graph is selected.
    ''' </summary>
    Public Sub UpdateSelectedGraph()
        If Not cmbGraphs.SelectedIndex = -1 Then
            Dim selectedGraph As clsLineGraph = Graphs.GetGraph(cmbGraphs.SelectedItem.ToString)
            selectedGraph.UpdateGraph(MasterDictionary)
        End If
    End Sub
    Protected Sub cmbGraphs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateSelectedGraph()
    End Sub
    Protected Sub cmbtables_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not cmbtables.SelectedIndex = -1 Then
            ' Uses the combo index as the table index, which holds only because PopulateDataSet
            ' adds tables and combo items in the same loop.
            Dim dt As DataTable = dataset.Tables(cmbtables.SelectedIndex)
            dgvSeriesData.DataSource = dt
        End If



    End Sub
    Private Sub PopulateComboBoxForGraphSelection(ByVal Graphs As GraphCollection)
        ' Cleared first so that repeated calls do not list each title twice.
        cmbGraphs.Items.Clear()
        For Each graph As clsLineGraph In Graphs
            cmbGraphs.Items.Add(graph.Title)
        Next
    End Sub
    ''' <summary>
    ''' Column headers carry the current unit labels, so a unit change needs a new table rather than
    ''' new values in an old one. Row cells are filled by position 0 to 6, which must match the
    ''' column order added here. Days come in the dictionary's enumeration order; an empty
    ''' dictionary gives a table with columns and no rows.
    ''' </summary>
    Public Function CreateDataTable(seriesIndex As Integer, bt As BleachTypes, decompOutput As Dictionary(Of Integer, DecompOutput)) As DataTable
        Dim dt As New DataTable
        dt.TableName = Aliases.GetDataTableName(seriesIndex, bt)
        dt.Columns.Add("Day", GetType(Integer))
        dt.Columns.Add("Temperature " + Aliases.GetTemperatureLabel(SelectedUnits.Temperature), GetType(Double))
        dt.Columns.Add(Aliases.GetNaOClLabel(SelectedUnits.NaOCl), GetType(Double))
        dt.Columns.Add("NaCl " + Aliases.GetChemicalUnitLabel(SelectedUnits.OtherElementsUnit), GetType(Double))
        dt.Columns.Add("NaClO3 " + Aliases.GetChemicalUnitLabel(SelectedUnits.OtherElementsUnit), GetType(Double))
        dt.Columns.Add("NaClO4 " + Aliases.GetChemicalUnitLabel(SelectedUnits.NaClO4), GetType(Double))
        dt.Columns.Add("O2 L ", GetType(Double))

        Dim row As DataRow

        For Each day As Integer In decompOutput.Keys
            row = dt.NewRow
            row(0) = day

            With decompOutput(day)
                row(1) = .Temperature
                row(2) = .NaOCl
                row(3) = .NaCl
                row(4) = .NaClO3
                row(5) = .NaClO4
                row(6) = .O2Liters
            End With
            dt.Rows.Add(row)
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Rebuilds the tables and their combo entries from scratch, in matching order, so combo index
    ''' N names dataset.Tables(N).
    ''' </summary>
    Public Sub PopulateDataSet()

        dataset.Tables.Clear()
        cmbtables.Items.Clear()

        For Each seriesIndex As Integer In MasterDictionary.Keys
            For Each keyValue In MasterDictionary(seriesIndex)
                Dim bt As BleachTypes = keyValue.Key
                ' ConcHSLS entries and unchecked series get no table or combo item.
                If Not bt = BleachTypes.ConcHSLS Then
                    If keyValue.Value.UserInput.IsChecked = True Then
                        ' Output is recomputed from the raw daily calculations in the current
                        ' units, overwriting whatever was stored before.
                        keyValue.Value.Output = UnitConverter.ConvertToSelectedUnits(keyValue.Value.CalculationsByDay, keyValue.Value.UserInput.SpecificGravity)
                        Dim dt As DataTable = CreateDataTable(seriesIndex, bt, keyValue.Value.Output)
                        dataset.Tables.Add(dt)
                        cmbtables.Items.Add(Aliases.GetDataTableAlias(seriesIndex, bt))
                    End If
                End If

            Next

        Next


        ' With no checked series there is nothing to select, and the grid keeps its previous
        ' source.
        If cmbtables.Items.Count > 0 Then
            cmbtables.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Twelve digits: month, day, two-digit year, then 24-hour hours, minutes and seconds, so names
    ''' made in different seconds differ.
    ''' </summary>
    Private Function CreateTimeStamp() As String
        Return String.Format("{0:MMddyyHHmmss}", Now)
    End Function
    ''' <summary>
    ''' Saves the chart as a PNG under a time-stamped default name, then tries to open the saved
    ''' file. An error in the dialog or the save is shown to the user.
    ''' </summary>
    Public Sub SaveGraph()


        Dim SaveFileDialog = New SaveFileDialog()
        Try
            SaveFileDialog.AddExtension = True
            SaveFileDialog.SupportMultiDottedExtensions = False
            SaveFileDialog.FileName = "Oblalio_Decomp_Graph_" + CreateTimeStamp() + ".png"
            SaveFileDialog.DefaultExt = Imaging.ImageFormat.Png.ToString
            SaveFileDialog.Filter = "Image Files(*.PNG)|*.PNG"
            If SaveFileDialog.ShowDialog = DialogResult.OK Then
                Dim path As String = SaveFileDialog.FileName
                Chart1.SaveImage(path, Imaging.ImageFormat.Png)

                ' A separate Try so that a failure to open the image is swallowed rather than
                ' reported as a save error.
                Try
                    OpenHTTPLink(path)
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only if a stream to a fixed public web address opens; any exception, such as no
    ''' network or a timeout, gives False.
    ''' </summary>
    Public Function IsConnectedToInternet() As Boolean
        Dim objStream As IO.Stream = Nothing

        Try
            Using MyWebClient = New System.Net.WebClient

                objStream = MyWebClient.OpenRead("http://www.google.com")
                objStream.Close()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks connectivity before every Process.Start call, so each call costs a network round trip
    ''' and shows a message when offline.
    ''' </summary>
    Private Sub OpenHTTPLink(ByVal path As String)
        If IsConnectedToInternet() = True Then
            System.Diagnostics.Process.Start(path)
        Else
            MsgBox("Error: Unable to open '" & path & "'. Please check your internet connection.")
        End If
    End Sub

    Private Sub pwlLogo_Click(sender As Object, e As EventArgs)
        Try
            OpenHTTPLink("http://www.vendor.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the embedded bytes to a file of that name in the temp folder, overwriting any earlier
    ''' copy, because append is False. The Finally block opens the path even when the write fails,
    ''' so an earlier copy may open instead. An exception from Process.Start goes back to the
    ''' caller.
    ''' </summary>
    Private Sub OpenResource(ByVal ResourceToOpen() As Byte, ByVal fileName As String)
        Dim PathToExportTo As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, fileName)
        If Not IO.Path.HasExtension(PathToExportTo) Then System.IO.Path.ChangeExtension(PathToExportTo, "pdf")
        Try
            My.Computer.FileSystem.WriteAllBytes(PathToExportTo, ResourceToOpen, False)
        Catch ex As Exception

        Finally
            Process.Start(PathToExportTo)
        End Try
    End Sub

    Protected Sub lnkHelpDoc_LinkClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' A failure to write or open the embedded guide falls through to a message that points to
        ' the online copy.
        Try
            OpenResource(My.Resources.NaOCl_Decomposition_User_Guide.ToArray(), "NaOCl Decomposition User Guide.pdf")
        Catch ex As Exception
            MsgBox("The Oblalio Decomp Help Document was unable to open successfully." + vbCrLf + vbCrLf + _
                   "To download a copy of the help document, please visit: " + vbCrLf + _
                   "http://www.vendor.example/technical_information/tools/decompsoftware.aspx")
        End Try
    End Sub
    Private Sub lnkNaOClHandbook_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        ' Only a left click acts. The embedded handbook is tried first, then the online copy, and
        ' a message appears only when both fail.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                OpenResource(My.Resources.Sodium_Hypochlorite_Handbook.ToArray(), "Sodium_Hypochlorite_Handbook.pdf")
            Catch ex As Exception

                Try
                    OpenHTTPLink("http://www.vendor.example/technical_information/files/810.pdf")
                Catch eh As Exception
                    MsgBox("The Sodium Hypochlorite General Information Handbook was unable to open successfully." + vbCrLf + vbCrLf + _
                      "To download a copy of the help document, please visit: " + vbCrLf + _
                      "http://www.vendor.example/technical_information/tools/decompsoftware.aspx")
                End Try

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Adds up the widths of all tab headers so the help link sits 8 px right of the last tab, with
    ''' its bottom on the tab strip's bottom edge. For example, three 80 px tabs with TabControl1 at
    ''' X=10 give X = 10 + 240 + 8 = 258. Moving the link and the icon from the tab page to the form
    ''' keeps them visible on every tab.
    ''' </summary>
    Private Sub MoveHelpLinkNextToTabs()

        Dim tabLocationX As Integer = 0
        For i = 0 To TabControl1.TabPages.Count - 1
            tabLocationX += TabControl1.GetTabRect(i).Width
        Next
        tpUserInput.Controls.Remove(lnkHelpDoc)
        Controls.Add(lnkHelpDoc)
        lnkHelpDoc.Location = New Point(TabControl1.Location.X + tabLocationX + 8, TabControl1.Location.Y + TabControl1.GetTabRect(0).Height - lnkHelpDoc.Height)
        lnkHelpDoc.BringToFront()

        tpUserInput.Controls.Remove(helpIcon)
        Controls.Add(helpIcon)
        ' Pins the help icon to the top-right corner: the right margin plus 7 px in from the
        ' client edge, and 1 px down.
        helpIcon.Location = New Point(ClientRectangle.Width - helpIcon.Width - helpIcon.Margin.Right - 7, 1)
        helpIcon.BringToFront()


    End Sub

    ''' <summary>
    ''' Shows the full chemical name for a label whose Tag names a ChemicalElement. Any failure,
    ''' such as a missing dictionary entry, leaves the tooltip unchanged.
    ''' </summary>
    Private Sub UserInputLabel_MouseHover(sender As Object, e As EventArgs)
        Dim UserInputLabel As Label = sender
        Try
            Dim temp As ChemicalElement
            If [Enum].TryParse(Of ChemicalElement)(Trim(UserInputLabel.Tag), temp) = True Then
                ToolTip1.SetToolTip(UserInputLabel, gdicChemicalNameByFormula([Enum].Parse(GetType(ChemicalElement), UserInputLabel.Tag)))
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Nine fixed entries. Dictionary.Add throws on a duplicate key, so this must run only once per
    ''' form.
    ''' </summary>
    Private Sub PopulateChemicalNameDictionary()
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.NaOCl, "Sodium Hypochlorite")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.NaOH, "Sodium Hydroxide (Caustic)")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.NaCl, "Sodium Chloride (Salt)")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.NaClO3, "Sodium Chlorate")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.NaClO4, "Sodium Perchlorate")

        Me.gdicChemicalNameByFormula.Add(ChemicalElement.Nickel, "Nickel")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.Copper, "Copper")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.Manganese, "Manganese")
        Me.gdicChemicalNameByFormula.Add(ChemicalElement.Iron, "Iron")

    End Sub

    Public Sub PopulateLabelsList()
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            ' Every BleachTypes value, ConcHSLS included, needs a panel that holds a
            ' TableLayoutPanel. Otherwise GetPanel returns Nothing or First throws.
            For Each lbl As Label In GetPanel(bt).Controls.OfType(Of TableLayoutPanel).First.Controls.OfType(Of Label)
                AddLabelToList(lbl)
            Next
        Next


    End Sub
    ''' <summary>
    ''' Every label goes into Labels, but only labels whose trimmed Tag parses as a ChemicalElement
    ''' get the hover handler.
    ''' </summary>
    Private Sub AddLabelToList(ctrl As Windows.Forms.Label)
        Labels.Add(ctrl)
        Dim temp As ChemicalElement
        If [Enum].TryParse(Of ChemicalElement)(Trim(ctrl.Tag), temp) = True Then
            AddHandler ctrl.MouseHover, AddressOf UserInputLabel_MouseHover
        End If
    End Sub

    ''' <summary>
    ''' Returns the first matching panel in TableLayoutPanel1, or Nothing when no panel has that
    ''' BleachType.
    ''' </summary>
    Public Function GetPanel(ByVal bt As BleachTypes) As jBleachTypePanel
        For Each c As jBleachTypePanel In TableLayoutPanel1.Controls.OfType(Of jBleachTypePanel)
            If c.BleachType = bt Then Return c
        Next
        Return Nothing
    End Function

    Public Function GetBleachTypeToggle(bt As BleachTypes) As jBleachTypeToggle
        For Each c As jBleachTypeToggle In InputParentContainer.Controls.OfType(Of jBleachTypeToggle)
            If c.BleachType = bt Then
                Return c
            End If
        Next
        Return Nothing
    End Function
    Private Function GetBleachTypes() As Array
        Return [Enum].GetValues(GetType(BleachTypes))
    End Function
    ''' <summary>
    ''' The value is trimmed before parsing; a name that is not a BleachTypes value throws
    ''' ArgumentException.
    ''' </summary>
    Private Function Getbt(strValue As String) As BleachTypes
        Return [Enum].Parse(GetType(BleachTypes), Trim(strValue))
    End Function

    ''' <summary>
    ''' Stacks pnlAddEdit exactly over pnlSaveCancel, and each button over its partner, so switching
    ''' Visible swaps one set for the other in place.
    ''' </summary>
    Private Sub SetControlSizeAndLocations()
        MoveHelpLinkNextToTabs()
        pnlAddEdit.Size = pnlSaveCancel.Size
        pnlAddEdit.Location = pnlSaveCancel.Location
        btnEdit.Size = btnCancel.Size
        btnNew.Size = btnSave.Size
        btnEdit.Location = btnCancel.Location
        btnNew.Location = btnSave.Location
        btnResetInput.Location = btnChangeUnits.Location
        btnResetInput.Size = btnChangeUnits.Size
    End Sub
    Public Function HasValidTag(ctrl As Windows.Forms.Control) As Boolean
        ' True only when Tag is set and holds text other than whitespace.
        If IsNothing(ctrl.Tag) = False AndAlso String.IsNullOrWhiteSpace(ctrl.Tag) = False Then
            Return True
        Else : Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when the stored check date is 90 or more days old. Only a value that is not a
    ''' date is replaced with today's date and saved, and in that case the result is False; a stored
    ''' date is never rewritten here.
    ''' </summary>
    Private Function ShouldCheckForUpdate() As Boolean
        If IsDate(My.Settings.LastCheckedForUpdate) = True Then
            If CDate(My.Settings.LastCheckedForUpdate) <= Now.AddDays(-90) Then
                Return True
            Else
                Return False
            End If
        End If
        My.Settings.LastCheckedForUpdate = Now.ToShortDateString
        My.Settings.Save()
        Return False
    End Function
    ''' <summary>
    ''' Creates the shared validator on first use, then validates the control and reports its state.
    ''' </summary>
    Public Function IsValid(ByVal bt As BleachTypes, ByVal ctrl As jDecompTextbox) As Boolean
        If IsNothing(InputValidator) = True Then
            InputValidator = New InputValidation()
        End If
        InputValidator.ValidateCtrl(bt, ctrl)
        Return InputValidator.IsCtrlValid(ctrl)
    End Function

    ''' <summary>
    ''' Stops early with an error on chkDilutedHSLS unless at least one bleach type is checked.
    ''' Otherwise the series is saved, the tables are rebuilt and the graph is redrawn, but only
    ''' when the current series passes validation.
    ''' </summary>
    Public Sub Main()
        If chkDilutedHSLS.Checked = False AndAlso chkTraditional.Checked = False Then
            ErrorProvider1.SetError(chkDilutedHSLS, "Please select at least one Sodium Hypochlorite type to graph.")
            lblStatus.Text = "Please fix errors."
            Return
        End If
        ErrorProvider1.SetError(chkDilutedHSLS, Nothing)
        lblStatus.Visible = False
        ' An error on the days box keeps Save/Cancel showing instead of Add/Edit, so the user can
        ' correct it.
        If ErrorProvider1.GetError(updDays).Count > 0 Then
            pnlSaveCancel.Visible = True
            pnlAddEdit.Visible = False
        End If
        If InputValidator.IsCurrentSeriesValid() = True Then
            AddEditSeries()
            PopulateDataSet()
            ' FormState is read before it changes to Review, so the message tells whether a new
            ' series was added or an existing one was edited.
            If FormState = FormStates.NewSeries Then
                lblStatus.Text = "Series Successfully Added."
            Else : lblStatus.Text = "Series Changes Saved."
            End If
            lblStatus.Visible = True
            FormState = FormStates.Review
            UpdateSelectedGraph()
        End If
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Fixes number and date formatting to en-US for the thread, so parsing and display do not
        ' depend on the machine's regional settings.
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.GetCultureInfo("en-US")
        InputParentContainer = TableLayoutPanel1
        ShouldCheckForUpdate()
        InputParentContainer.Width = tpUserInput.Width - 10
        lblHSLS.Font = chkDilutedHSLS.Font
        Me.Icon = My.Resources.hsls
        lnkHelpDoc.TabStop = False
        lnkOblalioWeb.TabStop = False
        SetControlSizeAndLocations()
        lblStatus.Visible = False
        PopulateChemicalNameDictionary()
        chkDilutedHSLS.Checked = True
        chkTraditional.Checked = True
        SeriesNavBar = New SeriesNavBar
        FormState = FormStates.NotSet
        FormState = FormStates.Review
        UserInputPropertyNames = ReflectionHelper.GetPropertyNames(New UserInput())
        DefaultValues = New DefaultValues
        If IsNothing(InputValidator) = True Then
            InputValidator = New InputValidation()
        End If
        InitializeSelectedUnits()

        ' Defaults must be loaded before LoadSeries, because Keys.First throws on an empty
        ' MasterDictionary.
        LoadDefaultIntoMasterDictionary()

        'Set Selected Series
        LoadSeries(MasterDictionary.Keys.First)
        AutoInput.UpdateDilutedHSLSValues()
        AutoInput.UpdateTraditionalOtherElementsValues()
        AddHandlers()

        ' The graph collection must exist before the combo is filled, and the combo must be filled
        ' before index 0 is selected.
        Graphs = New GraphCollection
        Graphs.PopulateCollection()

        PopulateComboBoxForGraphSelection(Graphs)

        PopulateDataSet()

        ' Assumes PopulateCollection added at least one graph; on an empty combo, index 0 is out
        ' of range.
        cmbGraphs.SelectedIndex = 0

        pwlLogo.Cursor = Cursors.Hand
        helpIcon.Cursor = Cursors.Hand
        UIToolTip.UseFading = False


    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Maximizes when the designed size is larger than the primary screen's working area, so
        ' every control stays reachable.
        If Width > Screen.PrimaryScreen.WorkingArea.Width OrElse
            Height > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub
    Private Sub TabPage_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs)
        lblStatus.Visible = False
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs)

    End Sub

    ''' <summary>
    ''' Disposes designer components only on an explicit dispose, and always lets the base Form
    ''' finish its own cleanup.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
