' Manages the input side of the form. It switches between Review, NewSeries and Edit states, which
' shows, hides, enables and disables the input panels and buttons. It keeps each series page's
' per-bleach-type studies in MasterDictionary and loads them back into the panels. It also reads
' and writes the unit settings. AddHandlers wires every TextChanged handler: edits in most boxes
' are validated, and edits in auto-input boxes also recalculate dependent values in other boxes.
' Any bulk load into the panels must come between RemoveAutoInputHandlers and
' AddAutoInputHandlers, as ResetInput_Click does, so that partly loaded panels do not trigger
' recalculation.
Imports BleachDecompControlLibrary
Imports System.Reflection

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared store keyed first by series page number, then by bleach type. AddEditSeries creates
    ''' missing entries one at a time. LoadDefaultIntoMasterDictionary replaces the current page's
    ''' whole inner dictionary.
    ''' </summary>
    Public Shared MasterDictionary As New Dictionary(Of Integer, Dictionary(Of BleachTypes, BleachStudy))
    Public Shared Labels As New List(Of Label)


#Region "F U N C T I O N S"
    ''' <summary>
    ''' SetStyle is protected on Control, so reflection is the only way to call it from outside. If
    ''' no such method is found, nothing happens.
    ''' </summary>
    Private Sub ChangeControlStyles(ctrl As Control, flag As ControlStyles, value As Boolean)
        Dim method As System.Reflection.MethodInfo = ctrl.GetType().GetMethod("SetStyle", BindingFlags.Instance Or BindingFlags.NonPublic)

        If Not IsNothing(method) Then
            method.Invoke(ctrl, New Object() {flag, value})
        End If
    End Sub
    Private Sub DoubleBufferControls()
    End Sub

    ''' <summary>
    ''' The setter acts only on a real change, so assigning the current state again does not rerun
    ''' EnableDisableControls.
    ''' </summary>
    Public Property FormState As FormStates
        Get
            Return _formState
        End Get
        Set(value As FormStates)
            If Not _formState = value Then
                _formState = value
                FormState_StateChanged()
            End If
        End Set
    End Property

    Protected Sub FormState_StateChanged()
        EnableDisableControls(_formState)
    End Sub
    Private Function ShouldTextboxBeEnabled(ByVal bt As BleachTypes, ByVal isPanelEnabled As Boolean, ByVal ctrl As jDecompTextbox) As Boolean
        ' In an enabled panel other than ConcHSLS, a chemical box is enabled only for metals and
        ' NaOCl. Other boxes follow the panel.
        If isPanelEnabled AndAlso bt <> BleachTypes.ConcHSLS AndAlso TypeOf ctrl Is jChemicalTextbox Then
            Dim chemCtrl As jChemicalTextbox = DirectCast(ctrl, jChemicalTextbox)
            If chemCtrl.IsMetalElement OrElse chemCtrl.Chemical = ChemicalElement.NaOCl Then
                Return True
            Else
                Return False
            End If
        Else
            Return isPanelEnabled
        End If
    End Function
    Private Sub EnableDisableCtrlsInPanel(pnl As jBleachTypePanel)
        ' Every control first takes the form's Enabled value. In WinForms a child of a disabled
        ' container still reads as disabled, so the metal overrides below only matter when the
        ' panel itself is enabled.
        For Each ctrl In pnl.BleachControls.OfType(Of Control)
            ctrl.Enabled = Me.Enabled
            If pnl.Enabled Then
                If TypeOf ctrl Is jChemicalTextbox Then
                    Dim txtbox As jChemicalTextbox = DirectCast(ctrl, jChemicalTextbox)
                    Select Case txtbox.Chemical
                        Case ChemicalElement.Fe, ChemicalElement.Mn, ChemicalElement.Cu, ChemicalElement.Ni
                            ' Metal boxes are always editable on the ConcHSLS panel and never on
                            ' the DilutedHSLS panel. Other panels allow edits only while their
                            ' IsManualInput box is checked. Such a panel must contain that
                            ' CheckBox, or .Checked fails on Nothing.
                            ctrl.Enabled = (pnl.BleachType = BleachTypes.ConcHSLS OrElse (pnl.BleachType <> BleachTypes.DilutedHSLS AndAlso DirectCast(pnl.FindCtrl("IsManualInput"), CheckBox).Checked))
                    End Select
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' True is edit mode: the input panels, day selector and Save/Cancel/Reset are shown and
    ''' enabled, while the add/edit panel, units button and page navigator are hidden. False
    ''' reverses all of these.
    ''' </summary>
    Private Sub EnableDisableControls(ByVal enabled As Boolean)
        For Each bt As BleachTypes In GetBleachTypes()
            Dim panel = GetPanel(bt)
            If Not IsNothing(panel) Then
                panel.Enabled = enabled
                EnableDisableCtrlsInPanel(panel)
            End If
        Next
        lblDays.Visible = enabled
        updDays.Visible = enabled
        pnlSaveCancel.Visible = enabled
        btnSave.Enabled = enabled
        btnCancel.Enabled = enabled
        btnResetInput.Visible = enabled

        pnlAddEdit.Visible = Not enabled
        btnChangeUnits.Visible = Not enabled
        SeriesNavBar.Visible = Not enabled
        lblHSLS.Enabled = enabled
        ' These two toggles follow their panel's Enabled value just set above, so they can only be
        ' changed in edit mode.
        chkDilutedHSLS.Enabled = pnlDilutedHSLS.Enabled
        chkTraditional.Enabled = pnlTrad.Enabled
    End Sub
    ''' <summary>
    ''' Review disables input, and NewSeries or Edit enables it. Any other state leaves the controls
    ''' as they are.
    ''' </summary>
    Public Sub EnableDisableControls(ByVal FormState As FormStates)
        Select Case FormState
            Case FormStates.Review
                EnableDisableControls(False)
            Case FormStates.NewSeries, FormStates.Edit
                EnableDisableControls(True)
        End Select
    End Sub
    'Returns False if Tag = Nothing or Tag(Index) = Nothing
    Public Shared Function TryParseCtrlTag(ctrl As Control, index As CtrlTagIndex, ByRef value As Object) As Boolean
        If IsNothing(ctrl.Tag) Then
            Return False
        Else
            ' The tag holds semicolon-separated fields, and index picks one of them after
            ' trimming. For a tag "a; b", index 1 yields "b". An index past the last field returns
            ' False.
            Dim vals() As String = Split(ctrl.Tag, ";")
            If index < vals.Count Then
                value = Trim(vals(index))
                ' For the chemical-element field, value is replaced by the parsed enum. If parsing
                ' fails, the function returns False and value holds the enum's default.
                If index = CtrlTagIndex.ChemicalElement Then
                    Dim el As ChemicalElement
                    TryParseCtrlTag = [Enum].TryParse(value, el)
                    value = el
                Else
                    TryParseCtrlTag = True
                End If
            Else
                Return False
            End If
        End If
    End Function

    Private Sub AddEditSeries()
        ' In NewSeries state the navigator gets one more page before the current page number is
        ' read.
        If FormState = FormStates.NewSeries Then SeriesNavBar.IncrementNumberOfPages()
        Dim pageNumber As Integer = SeriesNavBar.CurPage
        For Each bt As BleachTypes In GetBleachTypes()
            If Not MasterDictionary.ContainsKey(pageNumber) Then MasterDictionary.Add(pageNumber, New Dictionary(Of BleachTypes, BleachStudy))
            If Not MasterDictionary(pageNumber).ContainsKey(bt) Then MasterDictionary(pageNumber).Add(bt, New BleachStudy())
            ' Panel values are always copied into UserInput. Daily calculations and unit-converted
            ' output are recomputed only for visible panels, so a hidden panel keeps its previous
            ' results.
            With MasterDictionary(pageNumber)(bt)
                .UserInput.SetPropertyValues(bt)
                If GetPanel(bt).Visible Then
                    .CalculationsByDay = DecompCalculator.GetCalculationsForEachDay(.UserInput)
                    .Output = UnitConverter.ConvertToSelectedUnits(.CalculationsByDay, .UserInput.SpecificGravity)
                End If
            End With
        Next
    End Sub

#End Region

#Region "E V E N T   P R O C E S S I N G"
    Protected Sub NewSeries_Click(sender As Object, e As EventArgs)
        FormState = FormStates.NewSeries
    End Sub
    ''' <summary>
    ''' Clears any earlier status message before editing starts.
    ''' </summary>
    Protected Sub EditSeries_Click(sender As Object, e As EventArgs)
        lblStatus.Text = ""
        lblStatus.Visible = False
        FormState = FormStates.Edit
    End Sub
    Protected Sub Save_Click(sender As Object, e As EventArgs)
        Main()
    End Sub
    ''' <summary>
    ''' The stored page is reloaded to discard unsaved edits. Save is re-enabled after the state
    ''' change, because switching to Review runs EnableDisableControls(False), which disables it.
    ''' </summary>
    Protected Sub CancelSeries_Click(sender As Object, e As EventArgs)
        InputValidator.ClearErrors()
        LoadSeries(SeriesNavBar.CurPage)
        lblStatus.Text = "Series Changes Cancelled."
        lblStatus.Visible = True
        FormState = FormStates.Review
        btnSave.Enabled = True
    End Sub
    ''' <summary>
    ''' The toggle shows or hides its panel, and Save availability is rechecked because the set of
    ''' panels in the series has changed.
    ''' </summary>
    Protected Sub ShowUserInput_CheckedChanged(sender As Object, e As EventArgs)
        Dim cBox As jBleachTypeToggle = DirectCast(sender, jBleachTypeToggle)
        Dim pnl = GetPanel(cBox.BleachType)
        pnl.Visible = cBox.Checked
        btnSave.Enabled = InputValidator.IsCurrentSeriesValid
    End Sub

#Region "   TEXT CHANGED HANDLERS"
    'use sender.parent to get underlying panel.
    Public Function GetParent(ctrl As Control) As jBleachTypePanel
        ' Walks up the parent chain and returns the nearest jBleachTypePanel, or Nothing. Callers
        ' read .BleachType on the result straight away, so they must only be wired to controls
        ' inside such a panel.
        Dim cur As Control = ctrl.Parent
        Do Until IsNothing(cur)
            If TypeOf cur Is jBleachTypePanel Then Return DirectCast(cur, jBleachTypePanel)
            cur = cur.Parent
        Loop
        Return Nothing
    End Function

    Public Sub IsFiltered_CheckChanged(sender As Object, e As EventArgs)
        Dim chkBox As CheckBox = DirectCast(sender, CheckBox)
        ' Rewrites the panel's metal boxes with the defaults for the new filtered state.
        LoadMetals(GetParent(chkBox).BleachType, chkBox.Checked)
    End Sub
    Protected Sub IsManualInput_CheckedChanged(sender As Object, e As EventArgs)
        Dim chkBox As CheckBox = DirectCast(sender, CheckBox)
        ' First re-evaluates which metal boxes are editable. Then checking the box detaches this
        ' panel's auto-calculation handlers, and unchecking it reattaches them.
        Dim bt As BleachTypes = GetParent(chkBox).BleachType
        Dim pnl As jBleachTypePanel = GetPanel(bt)
        EnableDisableCtrlsInPanel(pnl)
        If chkBox.Checked Then
            RemoveAutoInputHandlers(bt)
        Else
            AddAutoInputHandlers(bt)
        End If
    End Sub


    Public Function IsInitialTemperatureCtrl(ctrl As jDecompTextbox) As Boolean
        ' The prefix match ignores case, so "initialTemp" and "InitialTemp" both qualify.
        Return ctrl.IsTemperature AndAlso ctrl.PropertyName.StartsWith("Initial", StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Returns the first matching box in the panel's control order, and throws if the panel has
    ''' none.
    ''' </summary>
    Public Function GetInitialTemperature(bt As BleachTypes) As Decimal
        Dim pnl As jBleachTypePanel = GetPanel(bt)
        For Each ctrl In pnl.BleachControls.OfType(Of jDecompTextbox)
            If IsInitialTemperatureCtrl(ctrl) Then
                Return ctrl.Value
            End If
        Next
        Throw New Exception("Error: Temperature ctrl not found in " & bt.ToString & " panel.")
    End Function

    Protected Sub textbox_TextChanged(sender As Object, e As EventArgs)
        Dim pnlBT = GetParent(sender)
        Dim bt As BleachTypes = pnlBT.BleachType
        Dim ctrl = DirectCast(sender, jDecompTextbox)
        ' An edit in a ConcHSLS box recalculates the HSLS specific gravity and the diluted HSLS
        ' values, but only when that box is valid.
        If bt = BleachTypes.ConcHSLS Then
            If IsValid(bt, ctrl) Then
                Dim ui As New UserInput
                ui.SetPropertyValues(BleachTypes.ConcHSLS)
                pnlHSLS.FindCtrl("SpecificGravity").Value = SpecificGravityCalculator.CalculateSG(BleachTypes.ConcHSLS, ui.NaOClConcentration, ui.NaOClUnit)
                AutoInput.UpdateDilutedHSLSValues()
            End If
        End If
        ' Validates the edited box for every bleach type, so ConcHSLS boxes are validated a second
        ' time.
        IsValid(bt, ctrl)
    End Sub
    ''' <summary>
    ''' Recalculation runs only when every auto-input box of the panel is valid. Traditional panels
    ''' also skip it while their manual-input flag is set. ConcHSLS boxes are handled in
    ''' textbox_TextChanged instead.
    ''' </summary>
    Protected Sub AutoInput_TextChanged(sender As Object, e As EventArgs)
        Dim ctrl As jDecompTextbox = DirectCast(sender, jDecompTextbox)
        Dim parentPnl As jBleachTypePanel = GetParent(ctrl)
        If CanCalculateAutoInput(parentPnl.BleachType) Then
            Select Case parentPnl.BleachType
                Case BleachTypes.DilutedHSLS
                    AutoInput.UpdateDilutedHSLSValues()
                Case BleachTypes.Traditional
                    Dim ui As New UserInput
                    ui.SetPropertyValues(BleachTypes.Traditional)
                    If Not ui.IsManualInput Then AutoInput.UpdateTraditionalOtherElementsValues()
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only a left click opens the About box.
    ''' </summary>
    Protected Sub AboutButton_Click(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            AboutBox1.Show()
        End If
    End Sub

    Protected Sub SaveGraph_Click(sender As Object, e As EventArgs)
        SaveGraph()
    End Sub

    ''' <summary>
    ''' Shown modally, centred over this form. Its FormClosed handler is attached in AddHandlers.
    ''' </summary>
    Protected Sub ChangeUnits_Click(sender As Object, e As EventArgs)
        frmChangeUnits.Owner = Me
        frmChangeUnits.StartPosition = FormStartPosition.CenterParent
        frmChangeUnits.ShowDialog()
    End Sub
    Protected Sub ResetInput_Click(sender As Object, e As EventArgs)
        ' The auto-input handlers are removed before the defaults are loaded, so partly filled
        ' panels do not trigger recalculation. Adding them back afterwards also restores
        ' validation on the concentrate boxes.
        InputValidator.ClearErrors()
        RemoveAutoInputHandlers()
        LoadUserInput(DefaultValues.UserInput())
        AddAutoInputHandlers()
    End Sub

#End Region


#Region "D A T A   L O A D I N G"
    Protected Sub LoadUserInput(InputBybt As Dictionary(Of BleachTypes, UserInput))
        ' Each entry is loaded into the panel of its own bleach type.
        For Each kvp In InputBybt
            kvp.Value.LoadUserInputIntoPanel(GetPanel(kvp.Key))
        Next
    End Sub
    Public Sub LoadSeries(pageNumber As Integer)
        If Not IsNothing(MasterDictionary) Then
            ' A page with no stored entry loads nothing, so the panels keep whatever they
            ' currently show.
            If MasterDictionary.ContainsKey(pageNumber) Then
                For Each kvp In MasterDictionary(pageNumber)
                    kvp.Value.UserInput.LoadUserInputIntoPanel(GetPanel(kvp.Key))
                    Dim toggle As jBleachTypeToggle = GetBleachTypeToggle(kvp.Key)
                    ' Setting Checked raises the toggle's CheckedChanged event, which shows or
                    ' hides the matching panel.
                    If Not IsNothing(toggle) Then toggle.Checked = kvp.Value.UserInput.IsChecked
                Next
            End If
        End If
    End Sub
    Private Sub LoadMetals(bt As BleachTypes, filtered As Boolean)
        ' Reads the panel's current values, resets only the metals to the defaults for the
        ' filtered state, and writes everything back. This leaves the panel's non-metal values as
        ' they were.
        Dim ui As New UserInput
        ui.SetPropertyValues(bt)
        ui.SetMetalValuesToDefault(filtered)
        ui.LoadUserInputIntoPanel(GetPanel(bt))
    End Sub
    Private Sub LoadDefaultIntoMasterDictionary()
        Dim pageNumber As Integer = SeriesNavBar.CurPage
        ' Iterates over every BleachTypes value rather than GetBleachTypes. Any previous studies
        ' for this page are discarded.
        MasterDictionary(pageNumber) = New Dictionary(Of BleachTypes, BleachStudy)
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            MasterDictionary(pageNumber).Add(bt, New BleachStudy())
            With MasterDictionary(pageNumber).Item(bt)
                ' The defaults are deep-copied so that unit conversion and later edits do not
                ' change the shared default object. Input is converted to the selected units
                ' before the calculation runs.
                .UserInput = DefaultValues.UserInput(bt).DeepCopy
                .UserInput.IsChecked = True
                .UserInput.ConvertToSelectedUnits()
                .CalculationsByDay = DecompCalculator.GetCalculationsForEachDay(.UserInput)
                .Output = UnitConverter.ConvertToSelectedUnits(.CalculationsByDay, .UserInput.SpecificGravity)
            End With
        Next
    End Sub

#End Region

#Region "T E X T   C H A N G E D   H A N D L E R S"
    Private Function CanCalculateAutoInput(bt As BleachTypes) As Boolean
        ' Stops at the first invalid auto-input box.
        For Each ctrl In GetPanel(bt).BleachControls.OfType(Of jDecompTextbox)
            If IsAutoInputCtrl(bt, ctrl) Then
                If Not IsValid(bt, ctrl) Then Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' ConcHSLS counts every chemical box, and DilutedHSLS counts only NaOCl. Traditional counts
    ''' Cu, NaOCl, Ni and Mn, so Fe on Traditional returns False, as does any other bleach type.
    ''' </summary>
    Private Overloads Function IsAutoInputCtrl(bt As BleachTypes, ctrl As jChemicalTextbox) As Boolean
        Select Case bt
            Case BleachTypes.ConcHSLS
                Return True
            Case BleachTypes.DilutedHSLS
                Return (ctrl.Chemical = ChemicalElement.NaOCl)
            Case BleachTypes.Traditional
                Select Case ctrl.Chemical
                    Case ChemicalElement.Cu, ChemicalElement.NaOCl, ChemicalElement.Ni, ChemicalElement.Mn
                        Return True
                End Select
        End Select
        Return False
    End Function
    Private Overloads Function IsAutoInputCtrl(bt As BleachTypes, ctrl As jDecompTextbox) As Boolean
        ' The first true case wins. Chemical boxes go to the overload above. Temperature boxes
        ' count only on Traditional, and anything else is not an auto-input box.
        Select Case True
            Case (TypeOf ctrl Is jChemicalTextbox)
                Return IsAutoInputCtrl(bt, DirectCast(ctrl, jChemicalTextbox))
            Case ctrl.IsTemperature
                Return (bt = BleachTypes.Traditional)
        End Select
        Return False
    End Function
    Public Sub RemoveAutoInputHandler(ctrl As TextBox)
        ' Only the auto-input handler is dropped. The validation handler attached in AddHandlers
        ' stays, so manual values are still validated.
        RemoveHandler ctrl.TextChanged, AddressOf AutoInput_TextChanged
    End Sub
    Private Sub AddAutoInputHandler(ctrl As jDecompTextbox)
        ' The validation handler is put back once, whether or not a load took it off.
        RemoveHandler ctrl.TextChanged, AddressOf textbox_TextChanged
        AddHandler ctrl.TextChanged, AddressOf textbox_TextChanged
        AddHandler ctrl.TextChanged, AddressOf AutoInput_TextChanged
    End Sub
    ''' <summary>
    ''' Removing first keeps one subscription per box. In VB a duplicate AddHandler would make the
    ''' handler run twice per edit.
    ''' </summary>
    Public Sub AddAutoInputHandlers(bt As BleachTypes)
        RemoveAutoInputHandlers(bt)
        For Each ctrl In GetPanel(bt).BleachControls.OfType(Of jDecompTextbox)
            If IsAutoInputCtrl(bt, ctrl) Then
                AddAutoInputHandler(ctrl)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same removal-first rule across all bleach types. This also restores the concentrate
    ''' validation handlers that RemoveAutoInputHandlers() takes off.
    ''' </summary>
    Public Sub AddAutoInputHandlers()
        RemoveAutoInputHandlers()
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            AddAutoInputHandlers(bt)
        Next
    End Sub
    Public Sub RemoveAutoInputHandlers(bt As BleachTypes)
        ' Only the auto-calculation handler is removed from this panel. Validation handlers stay
        ' attached.
        For Each ctrl In GetPanel(bt).BleachControls.OfType(Of jDecompTextbox)
            If IsAutoInputCtrl(bt, ctrl) Then
                RemoveAutoInputHandler(ctrl)
            End If
        Next
    End Sub
    Public Sub RemoveAutoInputHandlers()
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            RemoveAutoInputHandlers(bt)
        Next
        ' Loads call this. A valid concentrate box recalculates the gravities and the diluted
        ' values, which from a half-loaded panel are wrong, so until AddAutoInputHandlers the
        ' concentrate boxes are not validated.
        For Each ctrl In pnlHSLS.BleachControls.OfType(Of jDecompTextbox)
            If IsAutoInputCtrl(BleachTypes.ConcHSLS, ctrl) Then RemoveHandler ctrl.TextChanged, AddressOf textbox_TextChanged
        Next
    End Sub
    Private Sub HSLSInput_TextChanged(sender As Object, e As EventArgs)
        AutoInput.UpdateDilutedHSLSValues()
    End Sub
    Private Sub AddHandlers()
        AddHandler btnChangeUnits.Click, AddressOf ChangeUnits_Click
        AddHandler btnResetInput.Click, AddressOf ResetInput_Click
        AddHandler cmbGraphs.SelectedIndexChanged, AddressOf cmbGraphs_SelectedIndexChanged
        AddHandler cmbtables.SelectedIndexChanged, AddressOf cmbtables_SelectedIndexChanged
        AddHandler btnNew.Click, AddressOf NewSeries_Click
        AddHandler btnSave.Click, AddressOf Save_Click
        AddHandler btnCancel.Click, AddressOf CancelSeries_Click
        AddHandler btnEdit.Click, AddressOf EditSeries_Click
        AddHandler Chart1.GetToolTipText, AddressOf Chart1_GetToolTipText
        AddHandler pwlLogo.Click, AddressOf pwlLogo_Click
        AddHandler lnkOblalioWeb.LinkClicked, AddressOf lnkNaOClHandbook_LinkClicked
        AddHandler lnkHelpDoc.LinkClicked, AddressOf lnkHelpDoc_LinkClicked
        AddHandler btnSaveGraph.Click, AddressOf SaveGraph_Click
        AddHandler frmChangeUnits.FormClosed, AddressOf frmChangeUnits_Closed
        AddHandler TabControl1.Selecting, AddressOf TabPage_Selecting
        AddHandler helpIcon.MouseClick, AddressOf AboutButton_Click
        For Each toggle In InputParentContainer.Controls.OfType(Of jBleachTypeToggle)
            AddHandler toggle.CheckedChanged, AddressOf ShowUserInput_CheckedChanged
        Next
        ' Auto-input wiring comes first. The loop below then gives every text box exactly one
        ' validation handler.
        AddAutoInputHandlers()
        For Each bt As BleachTypes In GetBleachTypes()
            Dim pnl As jBleachTypePanel = GetPanel(bt)
            For Each txtbox In pnl.BleachControls.OfType(Of jDecompTextbox)
                ' The auto-input boxes already have it from AddAutoInputHandlers above.
                RemoveHandler txtbox.TextChanged, AddressOf textbox_TextChanged
                AddHandler txtbox.TextChanged, AddressOf textbox_TextChanged
            Next
            ' The quality-checkbox and manual-input handlers are attached before the toggling
            ' below, so both toggles fire them.
            For Each chkBox In pnl.BleachControls.OfType(Of CheckBox)
                If TypeOf chkBox Is jBleachQualityCheckbox Then AddHandler chkBox.CheckedChanged, AddressOf IsFiltered_CheckChanged
                If TypeOf chkBox Is jManualInputToggle Then AddHandler chkBox.CheckedChanged, AddressOf IsManualInput_CheckedChanged
                If TypeOf chkBox Is CheckBox Then
                    With chkBox
                        ' Flipping Checked twice leaves its value unchanged but raises
                        ' CheckedChanged twice. The final call runs with the box's real state, so
                        ' metal defaults and box enablement start out consistent with each
                        ' checkbox.
                        .Checked = Not .Checked
                        .Checked = Not .Checked
                    End With
                End If
            Next
        Next
    End Sub

#End Region

#Region "S E T T I N G S"
    ''' <summary>
    ''' Units are stored as integers and written to disk immediately.
    ''' </summary>
    Public Sub SaveUnitSettings()
        My.Settings.intTemperatureUnit = SelectedUnits.Temperature
        My.Settings.intNaOClUnit = SelectedUnits.NaOCl
        My.Settings.intChemicalUnit = SelectedUnits.OtherElementsUnit
        My.Settings.intMetalUnit = SelectedUnits.Metals
        My.Settings.intNaClO4Unit = SelectedUnits.NaClO4
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Relies on Kelvin and Fahrenheit being the lowest and highest enum values. A stored value
    ''' outside that range is replaced with the default and saved, so the repair happens once.
    ''' </summary>
    Public Shared Function GetTemperatureUnitFromSettings() As TemperatureUnit
        Dim tUnit As Integer = My.Settings.intTemperatureUnit
        If tUnit < TemperatureUnit.Kelvin OrElse tUnit > TemperatureUnit.Fahrenheit Then
            tUnit = DefaultUnits.Temperature
            My.Settings.intTemperatureUnit = tUnit
            My.Settings.Save()
        End If
        Return DirectCast(tUnit, TemperatureUnit)
    End Function
    ''' <summary>
    ''' Same range repair as for temperature, bounded by NaOClGPL and NaOClWtPct.
    ''' </summary>
    Public Shared Function GetNaOClUnitFromSettings() As NaOClUnit
        Dim cUnit As Integer = My.Settings.intNaOClUnit
        If cUnit < NaOClUnit.NaOClGPL OrElse cUnit > NaOClUnit.NaOClWtPct Then
            cUnit = DefaultUnits.NaOCl
            My.Settings.intNaOClUnit = cUnit
            My.Settings.Save()
        End If
        Return DirectCast(cUnit, NaOClUnit)
    End Function
    ''' <summary>
    ''' Same range repair, bounded by GPL and WtPct.
    ''' </summary>
    Public Shared Function GetNaClO4UnitFromSettings() As ChemicalUnit
        Dim cUnit As Integer = My.Settings.intNaClO4Unit
        If cUnit < ChemicalUnit.GPL OrElse cUnit > ChemicalUnit.WtPct Then
            cUnit = DefaultUnits.NaClO4
            My.Settings.intNaClO4Unit = cUnit
            My.Settings.Save()
        End If
        Return DirectCast(cUnit, ChemicalUnit)
    End Function
    ''' <summary>
    ''' Same range check, bounded by GPL and WtPct. The Integer is converted implicitly to
    ''' ChemicalUnit on return.
    ''' </summary>
    Public Shared Function GetMetalsUnitFromSettings() As ChemicalUnit
        Dim cUnit As Integer = My.Settings.intMetalUnit
        If cUnit < ChemicalUnit.GPL OrElse cUnit > ChemicalUnit.WtPct Then
            cUnit = DefaultUnits.Metals
            My.Settings.intMetalUnit = cUnit
            My.Settings.Save()
        End If
        Return cUnit
    End Function
    ''' <summary>
    ''' Same range check and implicit conversion as for metals, falling back to the other-chemicals
    ''' default.
    ''' </summary>
    Public Shared Function GetOtherElementsUnitFromSettings() As ChemicalUnit
        Dim cUnit As Integer = My.Settings.intChemicalUnit
        If cUnit < ChemicalUnit.GPL OrElse cUnit > ChemicalUnit.WtPct Then
            cUnit = DefaultUnits.OtherChemicalsUnit
            My.Settings.intChemicalUnit = cUnit
            My.Settings.Save()
        End If
        Return cUnit
    End Function
#End Region

End Class
