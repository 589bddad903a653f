''' <summary>
''' Holds one bleach type's inputs together with the units they were entered in, and moves them
''' between the form's panel controls and the calculation. SetPropertyValues reads matching panel
''' controls by reflection and records the currently selected units alongside the values.
''' ConvertToSelectedUnits later compares each recorded unit with the current selection, rescales
''' only the groups that differ and then records the new units. LoadUserInputIntoPanel runs that
''' conversion before writing values back into a panel, so a stored input follows unit changes made
''' after it was captured. DefaultUnits supplies the unit that SetMetalValuesToDefault assigns to
''' the default metal values.
''' </summary>
Public Class UserInput
    Public Property BleachType As BleachDecompControlLibrary.BleachTypes
    Public Property DaysToGraph As Integer
    Public Property NaOClUnit As NaOClUnit
    Public Property ChemicalUnit As ChemicalUnit
    Public Property TemperatureUnit As TemperatureUnit
    Public Property NaClO4Unit As ChemicalUnit
    Public Property MetalUnit As ChemicalUnit
    Public Property NaOClConcentration As Decimal
    Public Property NaOHConcentration As Decimal
    Public Property NaClConcentration As Decimal
    Public Property NaClO3Concentration As Decimal
    Public Property NaClO4Concentration As Decimal
    Public Property SpecificGravity As Decimal
    Public Property InitialTemperature As Decimal
    Public Property FinalTemperature As Decimal
    Public Property FeConcentration As Decimal
    Public Property CuConcentration As Decimal
    Public Property NiConcentration As Decimal
    Public Property MnConcentration As Decimal
    Public Property IsManualInput As Boolean
    Public Property IsFiltered As Boolean
    Public Property IsChecked As Boolean

    Public Function DeepCopy() As UserInput
        Return ReflectionHelper.DeepCopy(Me)
    End Function

    ''' <summary>
    ''' The toggle may be Nothing, and IsChecked is then False. Only controls whose PropertyName
    ''' appears in Form1.UserInputPropertyNames are copied; any others on the panel are ignored. The
    ''' units are recorded at capture time because ConvertToSelectedUnits compares against them
    ''' later.
    ''' </summary>
    Public Sub SetPropertyValues(ByVal bleachType As BleachDecompControlLibrary.BleachTypes)
        Me._BleachType = bleachType
        Dim toggle As BleachDecompControlLibrary.jBleachTypeToggle = Form1.GetBleachTypeToggle(bleachType)
        Me._IsChecked = Not IsNothing(toggle) AndAlso toggle.Checked

        For Each ctrl In Form1.GetPanel(bleachType).BleachControls
            If Form1.UserInputPropertyNames.Contains(ctrl.PropertyName) Then ReflectionHelper.SetValue(Me, ctrl.PropertyName, ctrl.Value)
        Next

        ' These unit fields describe the values just read, which the controls show in the current
        ' selection.
        Me._DaysToGraph = Form1.updDays.Value
        Me._TemperatureUnit = SelectedUnits.Temperature
        Me._NaOClUnit = SelectedUnits.NaOCl
        Me._NaClO4Unit = SelectedUnits.NaClO4
        Me._MetalUnit = SelectedUnits.Metals
        Me._ChemicalUnit = SelectedUnits.OtherElementsUnit
    End Sub

    ''' <summary>
    ''' The defaults table is indexed by the current BleachType, so BleachType must already be set,
    ''' for example by SetPropertyValues.
    ''' </summary>
    Public Sub SetMetalValuesToDefault(ByVal filtered As Boolean)
        Dim d = If(filtered, Form1.DefaultValues(Me._BleachType, BleachQuality.Filtered), Form1.DefaultValues(Me._BleachType, BleachQuality.NonFiltered))
        Me._NiConcentration = d(BleachDecompControlLibrary.ChemicalElement.Ni)
        Me._CuConcentration = d(BleachDecompControlLibrary.ChemicalElement.Cu)
        Me._FeConcentration = d(BleachDecompControlLibrary.ChemicalElement.Fe)
        Me._MnConcentration = d(BleachDecompControlLibrary.ChemicalElement.Mn)
        ' The defaults are treated as being in DefaultUnits.Metals (ppb). If SelectedUnits.Metals
        ' is something else, the next ConvertToSelectedUnits call rescales all four metals from
        ' ppb.
        Me._MetalUnit = DefaultUnits.Metals
    End Sub

    ''' <summary>
    ''' Each group of values is converted only when its recorded unit differs from the selection.
    ''' The NaOCl and chemical conversions take SpecificGravity as stored; SpecificGravity itself is
    ''' never converted.
    ''' </summary>
    Public Sub ConvertToSelectedUnits()
        'TEMPERATURE
        If Not Me._TemperatureUnit = SelectedUnits.Temperature Then
            Me._InitialTemperature = UnitConverter.ConvertTemperature(Me._InitialTemperature, Me._TemperatureUnit, SelectedUnits.Temperature)
            Me._FinalTemperature = UnitConverter.ConvertTemperature(Me._FinalTemperature, Me._TemperatureUnit, SelectedUnits.Temperature)
        End If

        'NAOCL UNIT
        If Not Me._NaOClUnit = SelectedUnits.NaOCl Then Me._NaOClConcentration = UnitConverter.ConvertNaOClUnit(Me._NaOClConcentration, Me._SpecificGravity, Me._NaOClUnit, SelectedUnits.NaOCl)

        'METAL UNIT
        If Not Me._MetalUnit = SelectedUnits.Metals Then
            Me._NiConcentration = UnitConverter.ConvertChemicalUnit(Me._NiConcentration, Me._SpecificGravity, Me._MetalUnit, SelectedUnits.Metals)
            Me._CuConcentration = UnitConverter.ConvertChemicalUnit(Me._CuConcentration, Me._SpecificGravity, Me._MetalUnit, SelectedUnits.Metals)
            Me._FeConcentration = UnitConverter.ConvertChemicalUnit(Me._FeConcentration, Me._SpecificGravity, Me._MetalUnit, SelectedUnits.Metals)
            Me._MnConcentration = UnitConverter.ConvertChemicalUnit(Me._MnConcentration, Me._SpecificGravity, Me._MetalUnit, SelectedUnits.Metals)
        End If

        'NACLO4
        If Not Me._NaClO4Unit = SelectedUnits.NaClO4 Then
            Me._NaClO4Concentration = UnitConverter.ConvertChemicalUnit(Me._NaClO4Concentration, Me._SpecificGravity, Me._NaClO4Unit, SelectedUnits.NaClO4)
        End If

        'CHEMICAL UNIT
        If Not Me._ChemicalUnit = SelectedUnits.OtherElementsUnit Then
            Me._NaClConcentration = UnitConverter.ConvertChemicalUnit(Me._NaClConcentration, Me._SpecificGravity, Me._ChemicalUnit, SelectedUnits.OtherElementsUnit)
            Me._NaOHConcentration = UnitConverter.ConvertChemicalUnit(Me._NaOHConcentration, Me._SpecificGravity, Me._ChemicalUnit, SelectedUnits.OtherElementsUnit)
            Me._NaClO3Concentration = UnitConverter.ConvertChemicalUnit(Me._NaClO3Concentration, Me._SpecificGravity, Me._ChemicalUnit, SelectedUnits.OtherElementsUnit)
        End If

        'RESET UNITS
        Me._MetalUnit = SelectedUnits.Metals
        ' Recording the selected units here makes a second call a no-op, because every comparison
        ' above then matches.
        Me._TemperatureUnit = SelectedUnits.Temperature
        Me._NaOClUnit = SelectedUnits.NaOCl
        Me._ChemicalUnit = SelectedUnits.OtherElementsUnit
        Me._NaClO4Unit = SelectedUnits.NaClO4
    End Sub

    ''' <summary>
    ''' This method changes this instance, converting its values and units in place, before copying
    ''' them into the panel.
    ''' </summary>
    Public Sub LoadUserInputIntoPanel(ByVal pnl As BleachDecompControlLibrary.jBleachTypePanel)
        ' The auto-input handlers are detached while values are written, so setting ctrl.Value
        ' does not trigger them. They are reattached at the end.
        Form1.RemoveAutoInputHandlers()

        Me.ConvertToSelectedUnits()

        ' Only items implementing IBleachCtrl are visited, and only properties listed in
        ' UserInputPropertyNames are read.
        For Each ctrl In pnl.BleachControls.OfType(Of BleachDecompControlLibrary.IBleachCtrl)
            If Form1.UserInputPropertyNames.Contains(ctrl.PropertyName) Then ctrl.Value = ReflectionHelper.GetValue(Me, ctrl.PropertyName)
        Next

        Form1.AddAutoInputHandlers()
    End Sub
End Class

''' <summary>
''' These are shared read-only defaults with no instance state. SetMetalValuesToDefault uses Metals.
''' </summary>
Public Structure DefaultUnits
    Public Shared ReadOnly NaOCl As NaOClUnit = NaOClUnit.NaOClGPL
    Public Shared ReadOnly Temperature As TemperatureUnit = TemperatureUnit.Celsius
    Public Shared ReadOnly Metals As ChemicalUnit = ChemicalUnit.ppb
    Public Shared ReadOnly NaClO4 As ChemicalUnit = ChemicalUnit.mgPL
    Public Shared ReadOnly OtherChemicalsUnit As ChemicalUnit = ChemicalUnit.GPL
End Structure
