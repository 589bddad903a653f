Imports BleachDecompControlLibrary

Public Class frmChangeUnits

	''' <summary>
	''' Shared by every instance of this form.
	''' </summary>
	Public Shared Aliases As New clsAliases

	Public Sub SetUnitLabels()

		' The labels list is built on first use.
		If IsNothing(Form1.Labels) OrElse Form1.Labels.Count = 0 Then
			Form1.PopulateLabelsList()
		End If

		For Each lbl In Form1.Labels
			' Labels whose trimmed Tag matches no case below keep their text.
			Dim elementName As String = Trim(CType(lbl.Tag, String))
			Select Case elementName
				Case "NaOCl"
					lbl.Text = Aliases.GetNaOClLabel(SelectedUnits.NaOCl)
				Case "Ni", "Cu", "Fe", "Mn"
					lbl.Text = elementName & " " & Aliases.GetChemicalUnitLabel(SelectedUnits.Metals)
				Case "NaCl", "NaOH", "NaClO3"
					lbl.Text = elementName & " " & Aliases.GetChemicalUnitLabel(SelectedUnits.OtherElementsUnit)
				Case "NaClO4"
					lbl.Text = elementName & " " & Aliases.GetChemicalUnitLabel(SelectedUnits.NaClO4)
				Case "Temperature"
					lbl.Text = Aliases.GetTemperatureLabel(SelectedUnits.Temperature)
			End Select
		Next

	End Sub

	Public Function GetSelectedNaOClUnit() As NaOClUnit
		' Loop through radio buttons in pnlNaOClUnit.
		' When a radio button is checked, its tag is converted to
		' enumeration NaOClUnit.

		For Each rb As RadioButton In pnlNaOClUnits.Controls.OfType(Of RadioButton)()
			If rb.Checked Then
				' The Tag must equal a NaOClUnit member name. Enum.Parse here is case-sensitive,
				' while the SetChecked methods compare ignoring case. A Nothing Tag trims to ""
				' and makes Parse throw.
				Return [Enum].Parse(GetType(NaOClUnit), Trim(CType(rb.Tag, String)))
			End If
		Next

		' Reached only when no button in the panel is checked.
		Throw New Exception("Checked NaOCl Unit not found.")
	End Function

	Public Function GetSelectedTemperatureUnit() As TemperatureUnit
		' Every state other than Celsius checked, including neither checked, yields Fahrenheit.
		If radCelsius.Checked Then
			Return TemperatureUnit.Celsius
		Else
			Return TemperatureUnit.Fahrenheit
		End If
	End Function

	Public Function GetSelectedOtherElementsUnit() As ChemicalUnit

		For Each rb As RadioButton In pnlOtherElementsUnit.Controls.OfType(Of RadioButton)()
			If rb.Checked Then
				Return [Enum].Parse(GetType(ChemicalUnit), Trim(CType(rb.Tag, String)))
			End If
		Next
		Throw New Exception("Checked chemical unit for NaOH, NaCl, NaClO3 not found.")
	End Function

	Public Function GetSelectedNaClO4Unit() As ChemicalUnit

		For Each rb As RadioButton In pnlNaClO4.Controls.OfType(Of RadioButton)()
			If rb.Checked Then
				Return [Enum].Parse(GetType(ChemicalUnit), Trim(CType(rb.Tag, String)))
			End If
		Next
		Throw New Exception("Checked chemical unit for NaClO4 not found.")
	End Function

	Public Function GetSelectedMetalsUnit() As ChemicalUnit

		For Each rb As RadioButton In pnlMetals.Controls.OfType(Of RadioButton)()
			If rb.Checked Then
				Return [Enum].Parse(GetType(ChemicalUnit), Trim(CType(rb.Tag, String)))
			End If
		Next

		Throw New Exception("Checked chemical unit for metals not found.")
	End Function

	Private Sub SetCheckedTemperatureUnit(ByVal selectedTemperature As TemperatureUnit)
		' Loop through the radio buttons in temperature panel and set the checked property
		' where radiobutton.tag = the selectedTemperature description.

		For Each rb As RadioButton In pnlTemperature.Controls.OfType(Of RadioButton)()
			' Every button is assigned, so only the button whose Tag matches stays checked. If no
			' Tag matches, all are left unchecked.
			rb.Checked = String.Equals(Trim(CType(rb.Tag, String)), selectedTemperature.ToString, StringComparison.OrdinalIgnoreCase)
		Next

	End Sub

	Private Sub SetCheckedNaOClUnit(ByVal selectedNaOClUnit As NaOClUnit)
		' Loop through the radio buttons in NaOCl unit panel and set the checked property
		' where radiobutton.tag = the selectedNaOClUnit description.

		For Each rb As RadioButton In pnlNaOClUnits.Controls.OfType(Of RadioButton)()
			rb.Checked = String.Equals(Trim(CType(rb.Tag, String)), selectedNaOClUnit.ToString, StringComparison.OrdinalIgnoreCase)
		Next

	End Sub

	Private Sub SetCheckedOtherElementsUnit(ByVal selectedOtherElementsUnit As ChemicalUnit)
		' Loop through the radio buttons in other elements unit panel and set the checked property
		' where radiobutton.tag = the selectedOtherElementsUnit description.

		For Each rb As RadioButton In pnlOtherElementsUnit.Controls.OfType(Of RadioButton)()
			rb.Checked = String.Equals(Trim(CType(rb.Tag, String)), selectedOtherElementsUnit.ToString, StringComparison.OrdinalIgnoreCase)
		Next

	End Sub

	Private Sub SetCheckedNaClO4Unit(ByVal selectedNaClO4Unit As ChemicalUnit)
		' Loop through the radio buttons in NaClO4 unit panel and set the checked property
		' where radiobutton.tag = the selectedNaClO4Unit description.

		For Each rb As RadioButton In pnlNaClO4.Controls.OfType(Of RadioButton)()
			rb.Checked = String.Equals(Trim(CType(rb.Tag, String)), selectedNaClO4Unit.ToString, StringComparison.OrdinalIgnoreCase)
		Next

	End Sub

	Private Sub SetCheckedMetalsUnit(ByVal selectedMetalsUnit As ChemicalUnit)
		' Loop through the radio buttons in metals unit panel and set the checked property
		' where radiobutton.tag = the selectedMetalsUnit description.

		For Each rb As RadioButton In pnlMetals.Controls.OfType(Of RadioButton)()
			rb.Checked = String.Equals(Trim(CType(rb.Tag, String)), selectedMetalsUnit.ToString, StringComparison.OrdinalIgnoreCase)
		Next

	End Sub

	Public Sub SetRadioButtons()
		' Public procedure that is called from the form load event of this form.
		' It calls the private procedures that check the radiobuttons.

		SetCheckedNaOClUnit(SelectedUnits.NaOCl)
		SetCheckedTemperatureUnit(SelectedUnits.Temperature)
		SetCheckedOtherElementsUnit(SelectedUnits.OtherElementsUnit)
		SetCheckedNaClO4Unit(SelectedUnits.NaClO4)
		SetCheckedMetalsUnit(SelectedUnits.Metals)

	End Sub

	Private Sub frmChangeUnits_Load(sender As Object, e As EventArgs) Handles Me.Load
		SetRadioButtons()

		Me.SuspendLayout()
		' Handlers are removed before being added, so loading the form again does not attach them
		' twice.
		For Each pnl In Me.Controls.OfType(Of Panel)()
			RemoveHandler pnl.Paint, AddressOf Panel_Paint
			RemoveHandler pnl.Resize, AddressOf Panel_Resize
			AddHandler pnl.Paint, AddressOf Panel_Paint
			AddHandler pnl.Resize, AddressOf Panel_Resize
			' Panel_Paint draws the border itself.
			pnl.BorderStyle = BorderStyle.None
		Next
		Me.ResumeLayout()

	End Sub

	''' <summary>
	''' Stored inputs are converted first, under the units still in SelectedUnits. The assignments
	''' below change those units, and the same ConvertToSelectedUnits call then runs on fresh
	''' inputs, so reordering these steps changes which units each pass sees.
	''' </summary>
	Private Sub frmChangeUnits_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

		' Force conversion to previous unit so that it allows conversion to the next selected units.

		For Each key In Form1.MasterDictionary.Keys

			For Each kvp In Form1.MasterDictionary(key)

				kvp.Value.UserInput.ConvertToSelectedUnits()

			Next

		Next

		' Each bleach type gets a new UserInput filled by SetPropertyValues before conversion. Add
		' throws if a key repeats.
		Dim bleachTypeDict As New Dictionary(Of BleachTypes, UserInput)
		For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
			bleachTypeDict.Add(bt, New UserInput())
			bleachTypeDict(bt).SetPropertyValues(bt)
		Next

		' These assignments must stay between the two conversion loops. A panel with no checked
		' button throws here, inside FormClosing.
		SelectedUnits.NaOCl = GetSelectedNaOClUnit()
		SelectedUnits.NaClO4 = GetSelectedNaClO4Unit()
		SelectedUnits.Metals = GetSelectedMetalsUnit()
		SelectedUnits.Temperature = GetSelectedTemperatureUnit()
		SelectedUnits.OtherElementsUnit = GetSelectedOtherElementsUnit()

		For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
			bleachTypeDict(bt).ConvertToSelectedUnits()
			bleachTypeDict(bt).LoadUserInputIntoPanel(Form1.GetPanel(bt))
		Next

		SetUnitLabels()

		Form1.SaveUnitSettings()

	End Sub

	Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
		Me.Close()

	End Sub

	Private Sub Panel_Paint(sender As Object, e As PaintEventArgs)
		Dim aPanel As Panel = CType(sender, Panel)
		Dim rect As Rectangle = aPanel.ClientRectangle
		' Draws only the top and bottom edges, in dark gray, 1 pixel wide.
		ControlPaint.DrawBorder(e.Graphics, rect, Nothing, 0, ButtonBorderStyle.None, Drawing.Color.DarkGray, 1, ButtonBorderStyle.Solid, Nothing, 0, ButtonBorderStyle.None, Drawing.Color.DarkGray, 1, ButtonBorderStyle.Solid)
	End Sub

	Private Sub Panel_Resize(sender As Object, e As EventArgs)
		' The panels auto-size, so the border is repainted at the new size.
		CType(sender, Panel).Invalidate()
	End Sub

End Class
