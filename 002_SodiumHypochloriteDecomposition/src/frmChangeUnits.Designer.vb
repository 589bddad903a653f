<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeUnits
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.pnlTemperature = New System.Windows.Forms.Panel()
		Me.radFahrenheit = New System.Windows.Forms.RadioButton()
		Me.radCelsius = New System.Windows.Forms.RadioButton()
		Me.pnlNaOClUnits = New System.Windows.Forms.Panel()
		Me.RadioButton7 = New System.Windows.Forms.RadioButton()
		Me.RadioButton6 = New System.Windows.Forms.RadioButton()
		Me.RadioButton5 = New System.Windows.Forms.RadioButton()
		Me.RadioButton3 = New System.Windows.Forms.RadioButton()
		Me.RadioButton4 = New System.Windows.Forms.RadioButton()
		Me.btnClose = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.pnlOtherElementsUnit = New System.Windows.Forms.Panel()
		Me.RadioButton12 = New System.Windows.Forms.RadioButton()
		Me.RadioButton13 = New System.Windows.Forms.RadioButton()
		Me.RadioButton14 = New System.Windows.Forms.RadioButton()
		Me.pnlNaClO4 = New System.Windows.Forms.Panel()
		Me.RadioButton8 = New System.Windows.Forms.RadioButton()
		Me.RadioButton9 = New System.Windows.Forms.RadioButton()
		Me.pnlMetals = New System.Windows.Forms.Panel()
		Me.RadioButton16 = New System.Windows.Forms.RadioButton()
		Me.RadioButton17 = New System.Windows.Forms.RadioButton()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.pnlTemperature.SuspendLayout()
		Me.pnlNaOClUnits.SuspendLayout()
		Me.pnlOtherElementsUnit.SuspendLayout()
		Me.pnlNaClO4.SuspendLayout()
		Me.pnlMetals.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlTemperature
		'
		Me.pnlTemperature.AutoSize = True
		Me.pnlTemperature.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.pnlTemperature.BackColor = System.Drawing.SystemColors.Control
		Me.pnlTemperature.Controls.Add(Me.radFahrenheit)
		Me.pnlTemperature.Controls.Add(Me.Label5)
		Me.pnlTemperature.Controls.Add(Me.radCelsius)
		Me.pnlTemperature.Font = New System.Drawing.Font("Segoe UI", 8.0!)
		Me.pnlTemperature.Location = New System.Drawing.Point(17, 17)
		Me.pnlTemperature.Margin = New System.Windows.Forms.Padding(5)
		Me.pnlTemperature.Name = "pnlTemperature"
		Me.pnlTemperature.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
		Me.pnlTemperature.Size = New System.Drawing.Size(320, 33)
		Me.pnlTemperature.TabIndex = 0
		'
		'radFahrenheit
		'
		Me.radFahrenheit.AutoSize = True
		Me.radFahrenheit.Checked = True
		Me.radFahrenheit.Location = New System.Drawing.Point(224, 8)
		Me.radFahrenheit.Name = "radFahrenheit"
		Me.radFahrenheit.Size = New System.Drawing.Size(88, 17)
		Me.radFahrenheit.TabIndex = 1
		Me.radFahrenheit.TabStop = True
		Me.radFahrenheit.Tag = "Fahrenheit"
		Me.radFahrenheit.Text = "° Fahrenheit"
		Me.radFahrenheit.UseVisualStyleBackColor = True
		'
		'radCelsius
		'
		Me.radCelsius.AutoSize = True
		Me.radCelsius.Location = New System.Drawing.Point(150, 8)
		Me.radCelsius.Name = "radCelsius"
		Me.radCelsius.Size = New System.Drawing.Size(68, 17)
		Me.radCelsius.TabIndex = 0
		Me.radCelsius.Tag = "Celsius"
		Me.radCelsius.Text = "° Celsius"
		Me.radCelsius.UseVisualStyleBackColor = True
		'
		'pnlNaOClUnits
		'
		Me.pnlNaOClUnits.AutoSize = True
		Me.pnlNaOClUnits.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.pnlNaOClUnits.BackColor = System.Drawing.SystemColors.Control
		Me.pnlNaOClUnits.Controls.Add(Me.RadioButton7)
		Me.pnlNaOClUnits.Controls.Add(Me.Label4)
		Me.pnlNaOClUnits.Controls.Add(Me.RadioButton6)
		Me.pnlNaOClUnits.Controls.Add(Me.RadioButton5)
		Me.pnlNaOClUnits.Controls.Add(Me.RadioButton3)
		Me.pnlNaOClUnits.Controls.Add(Me.RadioButton4)
		Me.pnlNaOClUnits.Font = New System.Drawing.Font("Segoe UI", 8.0!)
		Me.pnlNaOClUnits.Location = New System.Drawing.Point(17, 68)
		Me.pnlNaOClUnits.Margin = New System.Windows.Forms.Padding(5)
		Me.pnlNaOClUnits.Name = "pnlNaOClUnits"
		Me.pnlNaOClUnits.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
		Me.pnlNaOClUnits.Size = New System.Drawing.Size(567, 33)
		Me.pnlNaOClUnits.TabIndex = 2
		'
		'RadioButton7
		'
		Me.RadioButton7.AutoSize = True
		Me.RadioButton7.Location = New System.Drawing.Point(397, 8)
		Me.RadioButton7.Name = "RadioButton7"
		Me.RadioButton7.Size = New System.Drawing.Size(72, 17)
		Me.RadioButton7.TabIndex = 4
		Me.RadioButton7.Tag = "Cl2WtPct"
		Me.RadioButton7.Text = "Cl2 % wt."
		Me.RadioButton7.UseVisualStyleBackColor = True
		'
		'RadioButton6
		'
		Me.RadioButton6.AutoSize = True
		Me.RadioButton6.Checked = True
		Me.RadioButton6.Location = New System.Drawing.Point(475, 8)
		Me.RadioButton6.Name = "RadioButton6"
		Me.RadioButton6.Size = New System.Drawing.Size(84, 17)
		Me.RadioButton6.TabIndex = 3
		Me.RadioButton6.TabStop = True
		Me.RadioButton6.Tag = "TradePct"
		Me.RadioButton6.Text = "Cl2 % Trade"
		Me.RadioButton6.UseVisualStyleBackColor = True
		'
		'RadioButton5
		'
		Me.RadioButton5.AutoSize = True
		Me.RadioButton5.Location = New System.Drawing.Point(236, 8)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(60, 17)
		Me.RadioButton5.TabIndex = 2
		Me.RadioButton5.Tag = "Cl2GPL"
		Me.RadioButton5.Text = "Cl2 g/L"
		Me.RadioButton5.UseVisualStyleBackColor = True
		'
		'RadioButton3
		'
		Me.RadioButton3.AutoSize = True
		Me.RadioButton3.Location = New System.Drawing.Point(150, 8)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(80, 17)
		Me.RadioButton3.TabIndex = 1
		Me.RadioButton3.Tag = "NaOClGPL"
		Me.RadioButton3.Text = "NaOCl g/L "
		Me.RadioButton3.UseVisualStyleBackColor = True
		'
		'RadioButton4
		'
		Me.RadioButton4.AutoSize = True
		Me.RadioButton4.Location = New System.Drawing.Point(302, 8)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(89, 17)
		Me.RadioButton4.TabIndex = 0
		Me.RadioButton4.Tag = "NaOClWtPct"
		Me.RadioButton4.Text = "NaOCl % wt."
		Me.RadioButton4.UseVisualStyleBackColor = True
		'
		'btnClose
		'
		Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnClose.Location = New System.Drawing.Point(507, 12)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(75, 23)
		Me.btnClose.TabIndex = 3
		Me.btnClose.Text = "Close"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 10)
		Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(46, 13)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "NaClO4"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(8, 10)
		Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(122, 13)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "NaOH, NaCl && NaClO3"
		'
		'pnlOtherElementsUnit
		'
		Me.pnlOtherElementsUnit.AutoSize = True
		Me.pnlOtherElementsUnit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.pnlOtherElementsUnit.BackColor = System.Drawing.SystemColors.Control
		Me.pnlOtherElementsUnit.Controls.Add(Me.RadioButton12)
		Me.pnlOtherElementsUnit.Controls.Add(Me.RadioButton13)
		Me.pnlOtherElementsUnit.Controls.Add(Me.RadioButton14)
		Me.pnlOtherElementsUnit.Controls.Add(Me.Label2)
		Me.pnlOtherElementsUnit.Font = New System.Drawing.Font("Segoe UI", 8.0!)
		Me.pnlOtherElementsUnit.Location = New System.Drawing.Point(17, 119)
		Me.pnlOtherElementsUnit.Margin = New System.Windows.Forms.Padding(5)
		Me.pnlOtherElementsUnit.Name = "pnlOtherElementsUnit"
		Me.pnlOtherElementsUnit.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
		Me.pnlOtherElementsUnit.Size = New System.Drawing.Size(312, 33)
		Me.pnlOtherElementsUnit.TabIndex = 6
		'
		'RadioButton12
		'
		Me.RadioButton12.AutoSize = True
		Me.RadioButton12.Checked = True
		Me.RadioButton12.Location = New System.Drawing.Point(251, 8)
		Me.RadioButton12.Name = "RadioButton12"
		Me.RadioButton12.Size = New System.Drawing.Size(53, 17)
		Me.RadioButton12.TabIndex = 3
		Me.RadioButton12.TabStop = True
		Me.RadioButton12.Tag = "WtPct"
		Me.RadioButton12.Text = "% wt."
		Me.RadioButton12.UseVisualStyleBackColor = True
		'
		'RadioButton13
		'
		Me.RadioButton13.AutoSize = True
		Me.RadioButton13.Location = New System.Drawing.Point(197, 8)
		Me.RadioButton13.Name = "RadioButton13"
		Me.RadioButton13.Size = New System.Drawing.Size(48, 17)
		Me.RadioButton13.TabIndex = 2
		Me.RadioButton13.Tag = "ppm"
		Me.RadioButton13.Text = "ppm"
		Me.RadioButton13.UseVisualStyleBackColor = True
		'
		'RadioButton14
		'
		Me.RadioButton14.AutoSize = True
		Me.RadioButton14.Location = New System.Drawing.Point(150, 8)
		Me.RadioButton14.Name = "RadioButton14"
		Me.RadioButton14.Size = New System.Drawing.Size(41, 17)
		Me.RadioButton14.TabIndex = 1
		Me.RadioButton14.Tag = "GPL"
		Me.RadioButton14.Text = "g/L"
		Me.RadioButton14.UseVisualStyleBackColor = True
		'
		'pnlNaClO4
		'
		Me.pnlNaClO4.AutoSize = True
		Me.pnlNaClO4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.pnlNaClO4.BackColor = System.Drawing.SystemColors.Control
		Me.pnlNaClO4.Controls.Add(Me.RadioButton8)
		Me.pnlNaClO4.Controls.Add(Me.RadioButton9)
		Me.pnlNaClO4.Controls.Add(Me.Label1)
		Me.pnlNaClO4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
		Me.pnlNaClO4.Location = New System.Drawing.Point(17, 170)
		Me.pnlNaClO4.Margin = New System.Windows.Forms.Padding(5)
		Me.pnlNaClO4.Name = "pnlNaClO4"
		Me.pnlNaClO4.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
		Me.pnlNaClO4.Size = New System.Drawing.Size(260, 33)
		Me.pnlNaClO4.TabIndex = 8
		'
		'RadioButton8
		'
		Me.RadioButton8.AutoSize = True
		Me.RadioButton8.Location = New System.Drawing.Point(150, 8)
		Me.RadioButton8.Name = "RadioButton8"
		Me.RadioButton8.Size = New System.Drawing.Size(50, 17)
		Me.RadioButton8.TabIndex = 1
		Me.RadioButton8.Tag = "mgPL"
		Me.RadioButton8.Text = "mg/L"
		Me.RadioButton8.UseVisualStyleBackColor = True
		'
		'RadioButton9
		'
		Me.RadioButton9.AutoSize = True
		Me.RadioButton9.Location = New System.Drawing.Point(206, 8)
		Me.RadioButton9.Name = "RadioButton9"
		Me.RadioButton9.Size = New System.Drawing.Size(46, 17)
		Me.RadioButton9.TabIndex = 0
		Me.RadioButton9.Tag = "ppb"
		Me.RadioButton9.Text = "ppb"
		Me.RadioButton9.UseVisualStyleBackColor = True
		'
		'pnlMetals
		'
		Me.pnlMetals.AutoSize = True
		Me.pnlMetals.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.pnlMetals.BackColor = System.Drawing.SystemColors.Control
		Me.pnlMetals.Controls.Add(Me.RadioButton16)
		Me.pnlMetals.Controls.Add(Me.RadioButton17)
		Me.pnlMetals.Controls.Add(Me.Label3)
		Me.pnlMetals.Font = New System.Drawing.Font("Segoe UI", 8.0!)
		Me.pnlMetals.Location = New System.Drawing.Point(17, 221)
		Me.pnlMetals.Margin = New System.Windows.Forms.Padding(5)
		Me.pnlMetals.Name = "pnlMetals"
		Me.pnlMetals.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
		Me.pnlMetals.Size = New System.Drawing.Size(260, 33)
		Me.pnlMetals.TabIndex = 10
		'
		'RadioButton16
		'
		Me.RadioButton16.AutoSize = True
		Me.RadioButton16.Location = New System.Drawing.Point(150, 8)
		Me.RadioButton16.Name = "RadioButton16"
		Me.RadioButton16.Size = New System.Drawing.Size(50, 17)
		Me.RadioButton16.TabIndex = 1
		Me.RadioButton16.Tag = "mgPL"
		Me.RadioButton16.Text = "mg/L"
		Me.RadioButton16.UseVisualStyleBackColor = True
		'
		'RadioButton17
		'
		Me.RadioButton17.AutoSize = True
		Me.RadioButton17.Location = New System.Drawing.Point(206, 8)
		Me.RadioButton17.Name = "RadioButton17"
		Me.RadioButton17.Size = New System.Drawing.Size(46, 17)
		Me.RadioButton17.TabIndex = 0
		Me.RadioButton17.Tag = "ppb"
		Me.RadioButton17.Text = "ppb"
		Me.RadioButton17.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(8, 10)
		Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(41, 13)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Metals"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(8, 10)
		Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(71, 13)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "NaOCl && Cl2"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(8, 10)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(71, 13)
		Me.Label5.TabIndex = 12
		Me.Label5.Text = "Temperature"
		'
		'frmChangeUnits
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(594, 308)
		Me.Controls.Add(Me.pnlMetals)
		Me.Controls.Add(Me.pnlNaClO4)
		Me.Controls.Add(Me.pnlOtherElementsUnit)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.pnlNaOClUnits)
		Me.Controls.Add(Me.pnlTemperature)
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmChangeUnits"
		Me.Padding = New System.Windows.Forms.Padding(3)
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Text = "Change Units"
		Me.pnlTemperature.ResumeLayout(False)
		Me.pnlTemperature.PerformLayout()
		Me.pnlNaOClUnits.ResumeLayout(False)
		Me.pnlNaOClUnits.PerformLayout()
		Me.pnlOtherElementsUnit.ResumeLayout(False)
		Me.pnlOtherElementsUnit.PerformLayout()
		Me.pnlNaClO4.ResumeLayout(False)
		Me.pnlNaClO4.PerformLayout()
		Me.pnlMetals.ResumeLayout(False)
		Me.pnlMetals.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents pnlTemperature As System.Windows.Forms.Panel
	Friend WithEvents radFahrenheit As System.Windows.Forms.RadioButton
	Friend WithEvents radCelsius As System.Windows.Forms.RadioButton
	Friend WithEvents pnlNaOClUnits As System.Windows.Forms.Panel
	Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents pnlOtherElementsUnit As System.Windows.Forms.Panel
	Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
	Friend WithEvents pnlNaClO4 As System.Windows.Forms.Panel
	Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
	Friend WithEvents pnlMetals As System.Windows.Forms.Panel
	Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
End Class
