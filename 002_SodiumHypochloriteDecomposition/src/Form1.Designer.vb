Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpUserInput = New System.Windows.Forms.TabPage()
        Me.pnlAddEdit = New System.Windows.Forms.Panel()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnResetInput = New System.Windows.Forms.Button()
        Me.btnChangeUnits = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.updDays = New System.Windows.Forms.NumericUpDown()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.lblHSLS = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.chkDilutedHSLS = New BleachDecompControlLibrary.jBleachTypeToggle()
        Me.pnlTrad = New BleachDecompControlLibrary.jBleachTypePanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.JManualInputToggle3 = New BleachDecompControlLibrary.jManualInputToggle()
        Me.jChemicalTextbox19 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox20 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox21 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox22 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox23 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.jDecompTextbox6 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.jChemicalTextbox25 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox26 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.jChemicalTextbox27 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.jDecompTextbox7 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.JBleachQualityCheckbox2 = New BleachDecompControlLibrary.jBleachQualityCheckbox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.jDecompTextbox5 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.pnlDilutedHSLS = New BleachDecompControlLibrary.jBleachTypePanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.jChemicalTextbox8 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox9 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox10 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox11 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox12 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.jDecompTextbox3 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.jChemicalTextbox15 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.jChemicalTextbox14 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.jChemicalTextbox13 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.jDecompTextbox4 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.JBleachQualityCheckbox1 = New BleachDecompControlLibrary.jBleachQualityCheckbox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.JDecompTextbox2 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.pnlHSLS = New BleachDecompControlLibrary.jBleachTypePanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.JChemicalTextbox6 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.JChemicalTextbox7 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.JChemicalTextbox16 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.JChemicalTextbox17 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.JChemicalTextbox18 = New BleachDecompControlLibrary.jChemicalTextbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.JDecompTextbox8 = New BleachDecompControlLibrary.jDecompTextbox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkTraditional = New BleachDecompControlLibrary.jBleachTypeToggle()
        Me.pnlSaveCancel = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pwlLogo = New System.Windows.Forms.PictureBox()
        Me.lnkHelpDoc = New System.Windows.Forms.LinkLabel()
        Me.helpIcon = New System.Windows.Forms.PictureBox()
        Me.lnkOblalioWeb = New System.Windows.Forms.LinkLabel()
        Me.pnlSeriesBar = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.lblNumberOfPages = New System.Windows.Forms.Label()
        Me.lblCurrentPage = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tpGraphs = New System.Windows.Forms.TabPage()
        Me.cmbGraphs = New System.Windows.Forms.ComboBox()
        Me.btnSaveGraph = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tpCalculations = New System.Windows.Forms.TabPage()
        Me.dgvSeriesData = New System.Windows.Forms.DataGridView()
        Me.cmbtables = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UIToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1.SuspendLayout()
        Me.tpUserInput.SuspendLayout()
        Me.pnlAddEdit.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.updDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTrad.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlDilutedHSLS.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlHSLS.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.pnlSaveCancel.SuspendLayout()
        CType(Me.pwlLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.helpIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSeriesBar.SuspendLayout()
        Me.tpGraphs.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCalculations.SuspendLayout()
        CType(Me.dgvSeriesData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpUserInput)
        Me.TabControl1.Controls.Add(Me.tpGraphs)
        Me.TabControl1.Controls.Add(Me.tpCalculations)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.MinimumSize = New System.Drawing.Size(1049, 487)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1334, 579)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tpUserInput
        '
        Me.tpUserInput.AutoScroll = True
        Me.tpUserInput.BackColor = System.Drawing.Color.White
        Me.tpUserInput.Controls.Add(Me.pnlAddEdit)
        Me.tpUserInput.Controls.Add(Me.Panel2)
        Me.tpUserInput.Controls.Add(Me.TableLayoutPanel1)
        Me.tpUserInput.Controls.Add(Me.pnlSaveCancel)
        Me.tpUserInput.Controls.Add(Me.pwlLogo)
        Me.tpUserInput.Controls.Add(Me.lnkHelpDoc)
        Me.tpUserInput.Controls.Add(Me.helpIcon)
        Me.tpUserInput.Controls.Add(Me.lnkOblalioWeb)
        Me.tpUserInput.Controls.Add(Me.pnlSeriesBar)
        Me.tpUserInput.Location = New System.Drawing.Point(4, 22)
        Me.tpUserInput.Name = "tpUserInput"
        Me.tpUserInput.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUserInput.Size = New System.Drawing.Size(1326, 553)
        Me.tpUserInput.TabIndex = 0
        Me.tpUserInput.Text = "User Input"
        '
        'pnlAddEdit
        '
        Me.pnlAddEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAddEdit.AutoSize = True
        Me.pnlAddEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlAddEdit.Controls.Add(Me.btnEdit)
        Me.pnlAddEdit.Controls.Add(Me.btnNew)
        Me.pnlAddEdit.Location = New System.Drawing.Point(767, 479)
        Me.pnlAddEdit.Name = "pnlAddEdit"
        Me.pnlAddEdit.Size = New System.Drawing.Size(220, 35)
        Me.pnlAddEdit.TabIndex = 71
        '
        'btnEdit
        '
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnEdit.Location = New System.Drawing.Point(113, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(104, 29)
        Me.btnEdit.TabIndex = 10
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "Edit Series"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnNew.Location = New System.Drawing.Point(3, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(104, 29)
        Me.btnNew.TabIndex = 9
        Me.btnNew.TabStop = False
        Me.btnNew.Text = "New Series"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.btnResetInput)
        Me.Panel2.Controls.Add(Me.btnChangeUnits)
        Me.Panel2.Location = New System.Drawing.Point(1114, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(204, 35)
        Me.Panel2.TabIndex = 67
        '
        'btnResetInput
        '
        Me.btnResetInput.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnResetInput.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetInput.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnResetInput.Location = New System.Drawing.Point(3, 3)
        Me.btnResetInput.Name = "btnResetInput"
        Me.btnResetInput.Padding = New System.Windows.Forms.Padding(2)
        Me.btnResetInput.Size = New System.Drawing.Size(104, 29)
        Me.btnResetInput.TabIndex = 13
        Me.btnResetInput.TabStop = False
        Me.btnResetInput.Text = "Reset to Default"
        Me.btnResetInput.UseVisualStyleBackColor = True
        '
        'btnChangeUnits
        '
        Me.btnChangeUnits.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnChangeUnits.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnChangeUnits.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnChangeUnits.Location = New System.Drawing.Point(109, 3)
        Me.btnChangeUnits.Name = "btnChangeUnits"
        Me.btnChangeUnits.Size = New System.Drawing.Size(92, 29)
        Me.btnChangeUnits.TabIndex = 11
        Me.btnChangeUnits.TabStop = False
        Me.btnChangeUnits.Text = "Change Units"
        Me.btnChangeUnits.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 394.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 449.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHSLS, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStatus, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkDilutedHSLS, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlTrad, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlDilutedHSLS, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlHSLS, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkTraditional, 5, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 109)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1290, 334)
        Me.TableLayoutPanel1.TabIndex = 70
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.updDays)
        Me.Panel1.Controls.Add(Me.lblDays)
        Me.Panel1.Location = New System.Drawing.Point(66, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(153, 28)
        Me.Panel1.TabIndex = 71
        '
        'updDays
        '
        Me.updDays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.updDays.Location = New System.Drawing.Point(90, 2)
        Me.updDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.updDays.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updDays.Name = "updDays"
        Me.updDays.Size = New System.Drawing.Size(60, 23)
        Me.updDays.TabIndex = 0
        Me.updDays.TabStop = False
        Me.updDays.Tag = "DaysToGraph"
        Me.updDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updDays.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDays.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblDays.Location = New System.Drawing.Point(3, 4)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(81, 15)
        Me.lblDays.TabIndex = 58
        Me.lblDays.Text = "Days to Graph"
        '
        'lblHSLS
        '
        Me.lblHSLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHSLS.AutoSize = True
        Me.lblHSLS.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.lblHSLS.Location = New System.Drawing.Point(66, 54)
        Me.lblHSLS.Name = "lblHSLS"
        Me.lblHSLS.Size = New System.Drawing.Size(72, 17)
        Me.lblHSLS.TabIndex = 69
        Me.lblHSLS.Text = "HSLS Hypo"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStatus.Location = New System.Drawing.Point(66, 305)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 13)
        Me.lblStatus.TabIndex = 68
        Me.lblStatus.Text = "lblStatus"
        '
        'chkDilutedHSLS
        '
        Me.chkDilutedHSLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDilutedHSLS.AutoSize = True
        Me.chkDilutedHSLS.BleachType = BleachDecompControlLibrary.BleachTypes.DilutedHSLS
        Me.chkDilutedHSLS.Checked = True
        Me.chkDilutedHSLS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDilutedHSLS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDilutedHSLS.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.chkDilutedHSLS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDilutedHSLS.Location = New System.Drawing.Point(321, 46)
        Me.chkDilutedHSLS.Name = "chkDilutedHSLS"
        Me.chkDilutedHSLS.PropertyName = "IsChecked"
        Me.chkDilutedHSLS.Size = New System.Drawing.Size(142, 22)
        Me.chkDilutedHSLS.TabIndex = 0
        Me.chkDilutedHSLS.TabStop = False
        Me.chkDilutedHSLS.Text = "Diluted HSLS Hypo"
        Me.chkDilutedHSLS.UseVisualStyleBackColor = True
        Me.chkDilutedHSLS.Value = True
        '
        'pnlTrad
        '
        Me.pnlTrad.AutoSize = True
        Me.pnlTrad.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlTrad.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlTrad.BleachType = BleachDecompControlLibrary.BleachTypes.Traditional
        Me.pnlTrad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTrad.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlTrad.Location = New System.Drawing.Point(778, 74)
        Me.pnlTrad.Name = "pnlTrad"
        Me.pnlTrad.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlTrad.Size = New System.Drawing.Size(439, 228)
        Me.pnlTrad.TabIndex = 60
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 7
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.JManualInputToggle3, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox19, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox20, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox21, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox22, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox23, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label25, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label26, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label27, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.jDecompTextbox6, 5, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox25, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox26, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label28, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label29, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.jChemicalTextbox27, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label30, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label31, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label32, 4, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.jDecompTextbox7, 5, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.JBleachQualityCheckbox2, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label33, 6, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label34, 6, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.jDecompTextbox5, 1, 6)
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel3.MinimumSize = New System.Drawing.Size(369, 193)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(425, 214)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'JManualInputToggle3
        '
        Me.JManualInputToggle3.AutoSize = True
        Me.JManualInputToggle3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.JManualInputToggle3.Location = New System.Drawing.Point(98, 3)
        Me.JManualInputToggle3.Name = "JManualInputToggle3"
        Me.JManualInputToggle3.PropertyName = "IsManualInput"
        Me.JManualInputToggle3.Size = New System.Drawing.Size(103, 19)
        Me.JManualInputToggle3.TabIndex = 0
        Me.JManualInputToggle3.Text = "Manual Input"
        Me.JManualInputToggle3.UseVisualStyleBackColor = True
        Me.JManualInputToggle3.Value = False
        '
        'jChemicalTextbox19
        '
        Me.jChemicalTextbox19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox19.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO4
        Me.jChemicalTextbox19.Location = New System.Drawing.Point(98, 141)
        Me.jChemicalTextbox19.Name = "jChemicalTextbox19"
        Me.jChemicalTextbox19.PropertyName = "NaClO4Concentration"
        Me.jChemicalTextbox19.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox19.TabIndex = 5
        Me.jChemicalTextbox19.Text = "0"
        Me.jChemicalTextbox19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox19.Value = "0"
        '
        'jChemicalTextbox20
        '
        Me.jChemicalTextbox20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox20.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO3
        Me.jChemicalTextbox20.Location = New System.Drawing.Point(98, 113)
        Me.jChemicalTextbox20.Name = "jChemicalTextbox20"
        Me.jChemicalTextbox20.PropertyName = "NaClO3Concentration"
        Me.jChemicalTextbox20.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox20.TabIndex = 4
        Me.jChemicalTextbox20.Text = "0.99"
        Me.jChemicalTextbox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox20.Value = "0.99"
        '
        'jChemicalTextbox21
        '
        Me.jChemicalTextbox21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox21.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOH
        Me.jChemicalTextbox21.Location = New System.Drawing.Point(98, 85)
        Me.jChemicalTextbox21.Name = "jChemicalTextbox21"
        Me.jChemicalTextbox21.PropertyName = "NaOHConcentration"
        Me.jChemicalTextbox21.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox21.TabIndex = 3
        Me.jChemicalTextbox21.Text = "7.98"
        Me.jChemicalTextbox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox21.Value = "7.98"
        '
        'jChemicalTextbox22
        '
        Me.jChemicalTextbox22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox22.Chemical = BleachDecompControlLibrary.ChemicalElement.NaCl
        Me.jChemicalTextbox22.Location = New System.Drawing.Point(98, 57)
        Me.jChemicalTextbox22.Name = "jChemicalTextbox22"
        Me.jChemicalTextbox22.PropertyName = "NaClConcentration"
        Me.jChemicalTextbox22.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox22.TabIndex = 2
        Me.jChemicalTextbox22.Text = "163.00"
        Me.jChemicalTextbox22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox22.Value = "163.00"
        '
        'jChemicalTextbox23
        '
        Me.jChemicalTextbox23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox23.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOCl
        Me.jChemicalTextbox23.Location = New System.Drawing.Point(98, 29)
        Me.jChemicalTextbox23.Name = "jChemicalTextbox23"
        Me.jChemicalTextbox23.PropertyName = "NaOClConcentration"
        Me.jChemicalTextbox23.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox23.TabIndex = 1
        Me.jChemicalTextbox23.Text = "208.41"
        Me.jChemicalTextbox23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox23.Value = "208.41"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 14)
        Me.Label22.TabIndex = 8
        Me.Label22.Tag = "NaOH"
        Me.Label22.Text = "NaOH g/L"
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(78, 14)
        Me.Label23.TabIndex = 6
        Me.Label23.Tag = "NaOCl"
        Me.Label23.Text = "NaOCl % wt."
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 61)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 14)
        Me.Label24.TabIndex = 7
        Me.Label24.Tag = "NaCl"
        Me.Label24.Text = "NaCl g/L"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 117)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 14)
        Me.Label25.TabIndex = 9
        Me.Label25.Tag = "NaClO3"
        Me.Label25.Text = "NaClO3 g/L"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 145)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(78, 14)
        Me.Label26.TabIndex = 10
        Me.Label26.Tag = "NaClO4"
        Me.Label26.Text = "NaClO4 mg/L"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 173)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 14)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "Specific Gravity"
        '
        'jDecompTextbox6
        '
        Me.jDecompTextbox6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jDecompTextbox6.Location = New System.Drawing.Point(349, 169)
        Me.jDecompTextbox6.Name = "jDecompTextbox6"
        Me.jDecompTextbox6.PropertyName = "FinalTemperature"
        Me.jDecompTextbox6.Size = New System.Drawing.Size(47, 22)
        Me.jDecompTextbox6.TabIndex = 12
        Me.jDecompTextbox6.Text = "32.2"
        Me.jDecompTextbox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jDecompTextbox6.Value = "32.2"
        '
        'jChemicalTextbox25
        '
        Me.jChemicalTextbox25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox25.Chemical = BleachDecompControlLibrary.ChemicalElement.Fe
        Me.jChemicalTextbox25.Location = New System.Drawing.Point(349, 85)
        Me.jChemicalTextbox25.Name = "jChemicalTextbox25"
        Me.jChemicalTextbox25.PropertyName = "FeConcentration"
        Me.jChemicalTextbox25.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox25.TabIndex = 10
        Me.jChemicalTextbox25.Text = "500.00"
        Me.jChemicalTextbox25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox25.Value = "500.00"
        '
        'jChemicalTextbox26
        '
        Me.jChemicalTextbox26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox26.Chemical = BleachDecompControlLibrary.ChemicalElement.Cu
        Me.jChemicalTextbox26.Location = New System.Drawing.Point(349, 57)
        Me.jChemicalTextbox26.Name = "jChemicalTextbox26"
        Me.jChemicalTextbox26.PropertyName = "CuConcentration"
        Me.jChemicalTextbox26.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox26.TabIndex = 9
        Me.jChemicalTextbox26.Text = "10.00"
        Me.jChemicalTextbox26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox26.Value = "10.00"
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(298, 89)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 14)
        Me.Label28.TabIndex = 19
        Me.Label28.Tag = "Fe"
        Me.Label28.Text = "Fe ppb"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(297, 61)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 14)
        Me.Label29.TabIndex = 18
        Me.Label29.Tag = "Cu"
        Me.Label29.Text = "Cu ppb"
        '
        'jChemicalTextbox27
        '
        Me.jChemicalTextbox27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox27.Chemical = BleachDecompControlLibrary.ChemicalElement.Ni
        Me.jChemicalTextbox27.Location = New System.Drawing.Point(349, 29)
        Me.jChemicalTextbox27.Name = "jChemicalTextbox27"
        Me.jChemicalTextbox27.PropertyName = "NiConcentration"
        Me.jChemicalTextbox27.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox27.TabIndex = 8
        Me.jChemicalTextbox27.Text = "10.00"
        Me.jChemicalTextbox27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox27.Value = "10.00"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(301, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 14)
        Me.Label30.TabIndex = 17
        Me.Label30.Tag = "Ni"
        Me.Label30.Text = "Ni ppb"
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(232, 145)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(111, 14)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Initial Temperature"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(232, 173)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(106, 14)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "Final Temperature"
        '
        'jDecompTextbox7
        '
        Me.jDecompTextbox7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jDecompTextbox7.Location = New System.Drawing.Point(349, 141)
        Me.jDecompTextbox7.Name = "jDecompTextbox7"
        Me.jDecompTextbox7.PropertyName = "InitialTemperature"
        Me.jDecompTextbox7.Size = New System.Drawing.Size(47, 22)
        Me.jDecompTextbox7.TabIndex = 11
        Me.jDecompTextbox7.Text = "32.2"
        Me.jDecompTextbox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jDecompTextbox7.Value = "32.2"
        '
        'JBleachQualityCheckbox2
        '
        Me.JBleachQualityCheckbox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JBleachQualityCheckbox2.AutoSize = True
        Me.JBleachQualityCheckbox2.Checked = True
        Me.JBleachQualityCheckbox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel3.SetColumnSpan(Me.JBleachQualityCheckbox2, 2)
        Me.JBleachQualityCheckbox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.JBleachQualityCheckbox2.Location = New System.Drawing.Point(349, 3)
        Me.JBleachQualityCheckbox2.Name = "JBleachQualityCheckbox2"
        Me.JBleachQualityCheckbox2.PropertyName = "IsFiltered"
        Me.JBleachQualityCheckbox2.Size = New System.Drawing.Size(72, 19)
        Me.JBleachQualityCheckbox2.TabIndex = 7
        Me.JBleachQualityCheckbox2.Text = "Filtered"
        Me.JBleachQualityCheckbox2.UseVisualStyleBackColor = True
        Me.JBleachQualityCheckbox2.Value = True
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label33.AutoSize = True
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label33.Location = New System.Drawing.Point(402, 145)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(20, 14)
        Me.Label33.TabIndex = 25
        Me.Label33.Tag = "Temperature"
        Me.Label33.Text = "°C"
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label34.AutoSize = True
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label34.Location = New System.Drawing.Point(402, 173)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(20, 14)
        Me.Label34.TabIndex = 26
        Me.Label34.Tag = "Temperature"
        Me.Label34.Text = "°C"
        '
        'jDecompTextbox5
        '
        Me.jDecompTextbox5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jDecompTextbox5.Location = New System.Drawing.Point(98, 169)
        Me.jDecompTextbox5.Name = "jDecompTextbox5"
        Me.jDecompTextbox5.PropertyName = "SpecificGravity"
        Me.jDecompTextbox5.Size = New System.Drawing.Size(47, 22)
        Me.jDecompTextbox5.TabIndex = 6
        Me.jDecompTextbox5.Text = "1.257"
        Me.jDecompTextbox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jDecompTextbox5.Value = "1.257"
        '
        'pnlDilutedHSLS
        '
        Me.pnlDilutedHSLS.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlDilutedHSLS.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlDilutedHSLS.BleachType = BleachDecompControlLibrary.BleachTypes.DilutedHSLS
        Me.pnlDilutedHSLS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDilutedHSLS.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlDilutedHSLS.Location = New System.Drawing.Point(321, 74)
        Me.pnlDilutedHSLS.Name = "pnlDilutedHSLS"
        Me.pnlDilutedHSLS.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlDilutedHSLS.Size = New System.Drawing.Size(383, 228)
        Me.pnlDilutedHSLS.TabIndex = 57
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox8, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox9, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox10, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox11, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox12, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.jDecompTextbox3, 5, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox15, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox14, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.jChemicalTextbox13, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 4, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.jDecompTextbox4, 5, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.JBleachQualityCheckbox1, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 6, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 6, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.JDecompTextbox2, 1, 6)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(369, 193)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(369, 214)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'jChemicalTextbox8
        '
        Me.jChemicalTextbox8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox8.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO4
        Me.jChemicalTextbox8.Enabled = False
        Me.jChemicalTextbox8.Location = New System.Drawing.Point(98, 141)
        Me.jChemicalTextbox8.Name = "jChemicalTextbox8"
        Me.jChemicalTextbox8.PropertyName = "NaClO4Concentration"
        Me.jChemicalTextbox8.ReadOnly = True
        Me.jChemicalTextbox8.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox8.TabIndex = 4
        Me.jChemicalTextbox8.Text = "0"
        Me.jChemicalTextbox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox8.Value = "0"
        '
        'jChemicalTextbox9
        '
        Me.jChemicalTextbox9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox9.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO3
        Me.jChemicalTextbox9.Enabled = False
        Me.jChemicalTextbox9.Location = New System.Drawing.Point(98, 113)
        Me.jChemicalTextbox9.Name = "jChemicalTextbox9"
        Me.jChemicalTextbox9.PropertyName = "NaClO3Concentration"
        Me.jChemicalTextbox9.ReadOnly = True
        Me.jChemicalTextbox9.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox9.TabIndex = 3
        Me.jChemicalTextbox9.Text = "2.00"
        Me.jChemicalTextbox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox9.Value = "2.00"
        '
        'jChemicalTextbox10
        '
        Me.jChemicalTextbox10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox10.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOH
        Me.jChemicalTextbox10.Enabled = False
        Me.jChemicalTextbox10.Location = New System.Drawing.Point(98, 85)
        Me.jChemicalTextbox10.Name = "jChemicalTextbox10"
        Me.jChemicalTextbox10.PropertyName = "NaOHConcentration"
        Me.jChemicalTextbox10.ReadOnly = True
        Me.jChemicalTextbox10.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox10.TabIndex = 2
        Me.jChemicalTextbox10.Text = "7.00"
        Me.jChemicalTextbox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox10.Value = "7.00"
        '
        'jChemicalTextbox11
        '
        Me.jChemicalTextbox11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox11.Chemical = BleachDecompControlLibrary.ChemicalElement.NaCl
        Me.jChemicalTextbox11.Enabled = False
        Me.jChemicalTextbox11.Location = New System.Drawing.Point(98, 57)
        Me.jChemicalTextbox11.Name = "jChemicalTextbox11"
        Me.jChemicalTextbox11.PropertyName = "NaClConcentration"
        Me.jChemicalTextbox11.ReadOnly = True
        Me.jChemicalTextbox11.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox11.TabIndex = 1
        Me.jChemicalTextbox11.Text = "114.00"
        Me.jChemicalTextbox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox11.Value = "114.00"
        '
        'jChemicalTextbox12
        '
        Me.jChemicalTextbox12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox12.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOCl
        Me.jChemicalTextbox12.Location = New System.Drawing.Point(98, 29)
        Me.jChemicalTextbox12.Name = "jChemicalTextbox12"
        Me.jChemicalTextbox12.PropertyName = "NaOClConcentration"
        Me.jChemicalTextbox12.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox12.TabIndex = 0
        Me.jChemicalTextbox12.Text = "199.13"
        Me.jChemicalTextbox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox12.Value = "199.13"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 14)
        Me.Label9.TabIndex = 8
        Me.Label9.Tag = "NaOH"
        Me.Label9.Text = "NaOH g/L"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 14)
        Me.Label10.TabIndex = 2
        Me.Label10.Tag = "NaOCl"
        Me.Label10.Text = "NaOCl % wt."
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 14)
        Me.Label11.TabIndex = 7
        Me.Label11.Tag = "NaCl"
        Me.Label11.Text = "NaCl g/L"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 14)
        Me.Label12.TabIndex = 9
        Me.Label12.Tag = "NaClO3"
        Me.Label12.Text = "NaClO3 g/L"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 145)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 14)
        Me.Label13.TabIndex = 10
        Me.Label13.Tag = "NaClO4"
        Me.Label13.Text = "NaClO4 mg/L"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 173)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 14)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Specific Gravity"
        '
        'jDecompTextbox3
        '
        Me.jDecompTextbox3.Location = New System.Drawing.Point(293, 169)
        Me.jDecompTextbox3.Name = "jDecompTextbox3"
        Me.jDecompTextbox3.PropertyName = "FinalTemperature"
        Me.jDecompTextbox3.Size = New System.Drawing.Size(47, 22)
        Me.jDecompTextbox3.TabIndex = 11
        Me.jDecompTextbox3.Text = "32.2"
        Me.jDecompTextbox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jDecompTextbox3.Value = "32.2"
        '
        'jChemicalTextbox15
        '
        Me.jChemicalTextbox15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox15.Chemical = BleachDecompControlLibrary.ChemicalElement.Fe
        Me.jChemicalTextbox15.Location = New System.Drawing.Point(293, 85)
        Me.jChemicalTextbox15.Name = "jChemicalTextbox15"
        Me.jChemicalTextbox15.PropertyName = "FeConcentration"
        Me.jChemicalTextbox15.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox15.TabIndex = 9
        Me.jChemicalTextbox15.Text = "500.00"
        Me.jChemicalTextbox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox15.Value = "500.00"
        '
        'jChemicalTextbox14
        '
        Me.jChemicalTextbox14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox14.Chemical = BleachDecompControlLibrary.ChemicalElement.Cu
        Me.jChemicalTextbox14.Location = New System.Drawing.Point(293, 57)
        Me.jChemicalTextbox14.Name = "jChemicalTextbox14"
        Me.jChemicalTextbox14.PropertyName = "CuConcentration"
        Me.jChemicalTextbox14.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox14.TabIndex = 8
        Me.jChemicalTextbox14.Text = "10.00"
        Me.jChemicalTextbox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox14.Value = "10.00"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(242, 89)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 14)
        Me.Label17.TabIndex = 19
        Me.Label17.Tag = "Fe"
        Me.Label17.Text = "Fe ppb"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(241, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 14)
        Me.Label16.TabIndex = 18
        Me.Label16.Tag = "Cu"
        Me.Label16.Text = "Cu ppb"
        '
        'jChemicalTextbox13
        '
        Me.jChemicalTextbox13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jChemicalTextbox13.Chemical = BleachDecompControlLibrary.ChemicalElement.Ni
        Me.jChemicalTextbox13.Location = New System.Drawing.Point(293, 29)
        Me.jChemicalTextbox13.Name = "jChemicalTextbox13"
        Me.jChemicalTextbox13.PropertyName = "NiConcentration"
        Me.jChemicalTextbox13.Size = New System.Drawing.Size(47, 22)
        Me.jChemicalTextbox13.TabIndex = 7
        Me.jChemicalTextbox13.Text = "10.00"
        Me.jChemicalTextbox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jChemicalTextbox13.Value = "10.00"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(245, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 14)
        Me.Label15.TabIndex = 17
        Me.Label15.Tag = "Ni"
        Me.Label15.Text = "Ni ppb"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(176, 145)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(111, 14)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Initial Temperature"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(176, 173)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 14)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Final Temperature"
        '
        'jDecompTextbox4
        '
        Me.jDecompTextbox4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.jDecompTextbox4.Location = New System.Drawing.Point(293, 141)
        Me.jDecompTextbox4.Name = "jDecompTextbox4"
        Me.jDecompTextbox4.PropertyName = "InitialTemperature"
        Me.jDecompTextbox4.Size = New System.Drawing.Size(47, 22)
        Me.jDecompTextbox4.TabIndex = 10
        Me.jDecompTextbox4.Text = "32.2"
        Me.jDecompTextbox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.jDecompTextbox4.Value = "32.2"
        '
        'JBleachQualityCheckbox1
        '
        Me.JBleachQualityCheckbox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JBleachQualityCheckbox1.AutoSize = True
        Me.JBleachQualityCheckbox1.Checked = True
        Me.JBleachQualityCheckbox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel2.SetColumnSpan(Me.JBleachQualityCheckbox1, 2)
        Me.JBleachQualityCheckbox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.JBleachQualityCheckbox1.Location = New System.Drawing.Point(293, 3)
        Me.JBleachQualityCheckbox1.Name = "JBleachQualityCheckbox1"
        Me.JBleachQualityCheckbox1.PropertyName = "IsFiltered"
        Me.JBleachQualityCheckbox1.Size = New System.Drawing.Size(72, 19)
        Me.JBleachQualityCheckbox1.TabIndex = 6
        Me.JBleachQualityCheckbox1.Text = "Filtered"
        Me.JBleachQualityCheckbox1.UseVisualStyleBackColor = True
        Me.JBleachQualityCheckbox1.Value = True
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(346, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 14)
        Me.Label20.TabIndex = 25
        Me.Label20.Tag = "Temperature"
        Me.Label20.Text = "°C"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(346, 173)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 14)
        Me.Label21.TabIndex = 26
        Me.Label21.Tag = "Temperature"
        Me.Label21.Text = "°C"
        '
        'JDecompTextbox2
        '
        Me.JDecompTextbox2.Location = New System.Drawing.Point(98, 169)
        Me.JDecompTextbox2.Name = "JDecompTextbox2"
        Me.JDecompTextbox2.PropertyName = "SpecificGravity"
        Me.JDecompTextbox2.Size = New System.Drawing.Size(47, 22)
        Me.JDecompTextbox2.TabIndex = 5
        Me.JDecompTextbox2.Text = "1.343"
        Me.JDecompTextbox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JDecompTextbox2.Value = "1.343"
        '
        'pnlHSLS
        '
        Me.pnlHSLS.AutoSize = True
        Me.pnlHSLS.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlHSLS.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pnlHSLS.BleachType = BleachDecompControlLibrary.BleachTypes.ConcHSLS
        Me.pnlHSLS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHSLS.Controls.Add(Me.TableLayoutPanel4)
        Me.pnlHSLS.Location = New System.Drawing.Point(66, 74)
        Me.pnlHSLS.Name = "pnlHSLS"
        Me.pnlHSLS.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlHSLS.Size = New System.Drawing.Size(182, 228)
        Me.pnlHSLS.TabIndex = 62
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.JChemicalTextbox6, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.JChemicalTextbox7, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.JChemicalTextbox16, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.JChemicalTextbox17, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.JChemicalTextbox18, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label36, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label37, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label39, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label40, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.JDecompTextbox8, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 8
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(168, 214)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'JChemicalTextbox6
        '
        Me.JChemicalTextbox6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JChemicalTextbox6.BackColor = System.Drawing.SystemColors.Window
        Me.JChemicalTextbox6.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO4
        Me.JChemicalTextbox6.Location = New System.Drawing.Point(98, 141)
        Me.JChemicalTextbox6.Name = "JChemicalTextbox6"
        Me.JChemicalTextbox6.PropertyName = "NaClO4Concentration"
        Me.JChemicalTextbox6.Size = New System.Drawing.Size(47, 22)
        Me.JChemicalTextbox6.TabIndex = 4
        Me.JChemicalTextbox6.Text = "0"
        Me.JChemicalTextbox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JChemicalTextbox6.Value = "0"
        '
        'JChemicalTextbox7
        '
        Me.JChemicalTextbox7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JChemicalTextbox7.BackColor = System.Drawing.SystemColors.Window
        Me.JChemicalTextbox7.Chemical = BleachDecompControlLibrary.ChemicalElement.NaClO3
        Me.JChemicalTextbox7.Location = New System.Drawing.Point(98, 113)
        Me.JChemicalTextbox7.Name = "JChemicalTextbox7"
        Me.JChemicalTextbox7.PropertyName = "NaClO3Concentration"
        Me.JChemicalTextbox7.Size = New System.Drawing.Size(47, 22)
        Me.JChemicalTextbox7.TabIndex = 3
        Me.JChemicalTextbox7.Text = "4.00"
        Me.JChemicalTextbox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JChemicalTextbox7.Value = "4.00"
        '
        'JChemicalTextbox16
        '
        Me.JChemicalTextbox16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JChemicalTextbox16.BackColor = System.Drawing.SystemColors.Window
        Me.JChemicalTextbox16.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOH
        Me.JChemicalTextbox16.Location = New System.Drawing.Point(98, 85)
        Me.JChemicalTextbox16.Name = "JChemicalTextbox16"
        Me.JChemicalTextbox16.PropertyName = "NaOHConcentration"
        Me.JChemicalTextbox16.Size = New System.Drawing.Size(47, 22)
        Me.JChemicalTextbox16.TabIndex = 2
        Me.JChemicalTextbox16.Text = "13.43"
        Me.JChemicalTextbox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JChemicalTextbox16.Value = "13.43"
        '
        'JChemicalTextbox17
        '
        Me.JChemicalTextbox17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JChemicalTextbox17.BackColor = System.Drawing.SystemColors.Window
        Me.JChemicalTextbox17.Chemical = BleachDecompControlLibrary.ChemicalElement.NaCl
        Me.JChemicalTextbox17.Location = New System.Drawing.Point(98, 57)
        Me.JChemicalTextbox17.Name = "JChemicalTextbox17"
        Me.JChemicalTextbox17.PropertyName = "NaClConcentration"
        Me.JChemicalTextbox17.Size = New System.Drawing.Size(47, 22)
        Me.JChemicalTextbox17.TabIndex = 1
        Me.JChemicalTextbox17.Text = "114.15"
        Me.JChemicalTextbox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JChemicalTextbox17.Value = "114.15"
        '
        'JChemicalTextbox18
        '
        Me.JChemicalTextbox18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.JChemicalTextbox18.BackColor = System.Drawing.SystemColors.Window
        Me.JChemicalTextbox18.Chemical = BleachDecompControlLibrary.ChemicalElement.NaOCl
        Me.JChemicalTextbox18.Location = New System.Drawing.Point(98, 29)
        Me.JChemicalTextbox18.Name = "JChemicalTextbox18"
        Me.JChemicalTextbox18.PropertyName = "NaOClConcentration"
        Me.JChemicalTextbox18.Size = New System.Drawing.Size(47, 22)
        Me.JChemicalTextbox18.TabIndex = 0
        Me.JChemicalTextbox18.Text = "402.9"
        Me.JChemicalTextbox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JChemicalTextbox18.Value = "402.9"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "NaOH"
        Me.Label1.Text = "NaOH g/L"
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 61)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 14)
        Me.Label36.TabIndex = 7
        Me.Label36.Tag = "NaCl"
        Me.Label36.Text = "NaCl g/L"
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 117)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(68, 14)
        Me.Label37.TabIndex = 9
        Me.Label37.Tag = "NaClO3"
        Me.Label37.Text = "NaClO3 g/L"
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 145)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(78, 14)
        Me.Label39.TabIndex = 10
        Me.Label39.Tag = "NaClO4"
        Me.Label39.Text = "NaClO4 mg/L"
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 173)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 14)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "Specific Gravity"
        '
        'JDecompTextbox8
        '
        Me.JDecompTextbox8.BackColor = System.Drawing.SystemColors.Window
        Me.JDecompTextbox8.Location = New System.Drawing.Point(98, 169)
        Me.JDecompTextbox8.Name = "JDecompTextbox8"
        Me.JDecompTextbox8.PropertyName = "SpecificGravity"
        Me.JDecompTextbox8.Size = New System.Drawing.Size(47, 22)
        Me.JDecompTextbox8.TabIndex = 5
        Me.JDecompTextbox8.Text = "1.346"
        Me.JDecompTextbox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.JDecompTextbox8.Value = "1.346"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "NaOCl"
        Me.Label2.Text = "NaOCl % wt."
        '
        'chkTraditional
        '
        Me.chkTraditional.AutoSize = True
        Me.chkTraditional.BleachType = BleachDecompControlLibrary.BleachTypes.Traditional
        Me.chkTraditional.Checked = True
        Me.chkTraditional.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTraditional.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTraditional.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.chkTraditional.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTraditional.Location = New System.Drawing.Point(778, 46)
        Me.chkTraditional.Name = "chkTraditional"
        Me.chkTraditional.PropertyName = "IsChecked"
        Me.chkTraditional.Size = New System.Drawing.Size(129, 22)
        Me.chkTraditional.TabIndex = 0
        Me.chkTraditional.TabStop = False
        Me.chkTraditional.Text = "Traditional Hypo"
        Me.chkTraditional.UseVisualStyleBackColor = True
        Me.chkTraditional.Value = True
        '
        'pnlSaveCancel
        '
        Me.pnlSaveCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSaveCancel.AutoScroll = True
        Me.pnlSaveCancel.AutoSize = True
        Me.pnlSaveCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlSaveCancel.Controls.Add(Me.btnCancel)
        Me.pnlSaveCancel.Controls.Add(Me.btnSave)
        Me.pnlSaveCancel.Location = New System.Drawing.Point(1098, 510)
        Me.pnlSaveCancel.Name = "pnlSaveCancel"
        Me.pnlSaveCancel.Size = New System.Drawing.Size(220, 35)
        Me.pnlSaveCancel.TabIndex = 65
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnCancel.Location = New System.Drawing.Point(113, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 29)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 29)
        Me.btnSave.TabIndex = 13
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pwlLogo
        '
        Me.pwlLogo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pwlLogo.ErrorImage = Nothing
        Me.pwlLogo.Image = CType(resources.GetObject("pwlLogo.Image"), System.Drawing.Image)
        Me.pwlLogo.Location = New System.Drawing.Point(527, 0)
        Me.pwlLogo.Name = "pwlLogo"
        Me.pwlLogo.Size = New System.Drawing.Size(223, 80)
        Me.pwlLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pwlLogo.TabIndex = 55
        Me.pwlLogo.TabStop = False
        '
        'lnkHelpDoc
        '
        Me.lnkHelpDoc.AutoSize = True
        Me.lnkHelpDoc.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHelpDoc.LinkColor = System.Drawing.Color.RoyalBlue
        Me.lnkHelpDoc.Location = New System.Drawing.Point(173, 3)
        Me.lnkHelpDoc.Name = "lnkHelpDoc"
        Me.lnkHelpDoc.Size = New System.Drawing.Size(93, 13)
        Me.lnkHelpDoc.TabIndex = 15
        Me.lnkHelpDoc.TabStop = True
        Me.lnkHelpDoc.Text = "User Guide (PDF)"
        '
        'helpIcon
        '
        Me.helpIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.helpIcon.Image = CType(resources.GetObject("helpIcon.Image"), System.Drawing.Image)
        Me.helpIcon.Location = New System.Drawing.Point(994, 20)
        Me.helpIcon.Name = "helpIcon"
        Me.helpIcon.Size = New System.Drawing.Size(16, 16)
        Me.helpIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.helpIcon.TabIndex = 8
        Me.helpIcon.TabStop = False
        '
        'lnkOblalioWeb
        '
        Me.lnkOblalioWeb.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lnkOblalioWeb.AutoSize = True
        Me.lnkOblalioWeb.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOblalioWeb.LinkColor = System.Drawing.Color.RoyalBlue
        Me.lnkOblalioWeb.Location = New System.Drawing.Point(524, 527)
        Me.lnkOblalioWeb.Name = "lnkOblalioWeb"
        Me.lnkOblalioWeb.Size = New System.Drawing.Size(288, 15)
        Me.lnkOblalioWeb.TabIndex = 66
        Me.lnkOblalioWeb.TabStop = True
        Me.lnkOblalioWeb.Text = "Sodium Hypochlorite General Information Handbook"
        '
        'pnlSeriesBar
        '
        Me.pnlSeriesBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSeriesBar.AutoSize = True
        Me.pnlSeriesBar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlSeriesBar.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlSeriesBar.Controls.Add(Me.btnDelete)
        Me.pnlSeriesBar.Controls.Add(Me.btnNext)
        Me.pnlSeriesBar.Controls.Add(Me.Label38)
        Me.pnlSeriesBar.Controls.Add(Me.btnBack)
        Me.pnlSeriesBar.Controls.Add(Me.lblNumberOfPages)
        Me.pnlSeriesBar.Controls.Add(Me.lblCurrentPage)
        Me.pnlSeriesBar.Controls.Add(Me.Label35)
        Me.pnlSeriesBar.Location = New System.Drawing.Point(6, 513)
        Me.pnlSeriesBar.Name = "pnlSeriesBar"
        Me.pnlSeriesBar.Size = New System.Drawing.Size(192, 29)
        Me.pnlSeriesBar.TabIndex = 63
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(167, 4)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Padding = New System.Windows.Forms.Padding(2)
        Me.btnDelete.Size = New System.Drawing.Size(22, 22)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.TabStop = False
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(137, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(22, 22)
        Me.btnNext.TabIndex = 10
        Me.btnNext.TabStop = False
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(90, 9)
        Me.Label38.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = " of "
        '
        'btnBack
        '
        Me.btnBack.AutoSize = True
        Me.btnBack.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnBack.Image = CType(resources.GetObject("btnBack.Image"), System.Drawing.Image)
        Me.btnBack.Location = New System.Drawing.Point(3, 4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(22, 22)
        Me.btnBack.TabIndex = 9
        Me.btnBack.TabStop = False
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'lblNumberOfPages
        '
        Me.lblNumberOfPages.AutoSize = True
        Me.lblNumberOfPages.Location = New System.Drawing.Point(118, 9)
        Me.lblNumberOfPages.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.lblNumberOfPages.Name = "lblNumberOfPages"
        Me.lblNumberOfPages.Size = New System.Drawing.Size(13, 13)
        Me.lblNumberOfPages.TabIndex = 2
        Me.lblNumberOfPages.Text = "1"
        '
        'lblCurrentPage
        '
        Me.lblCurrentPage.AutoSize = True
        Me.lblCurrentPage.Location = New System.Drawing.Point(73, 9)
        Me.lblCurrentPage.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.lblCurrentPage.Name = "lblCurrentPage"
        Me.lblCurrentPage.Size = New System.Drawing.Size(13, 13)
        Me.lblCurrentPage.TabIndex = 1
        Me.lblCurrentPage.Text = "1"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(31, 9)
        Me.Label35.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(39, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Series "
        '
        'tpGraphs
        '
        Me.tpGraphs.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tpGraphs.Controls.Add(Me.cmbGraphs)
        Me.tpGraphs.Controls.Add(Me.btnSaveGraph)
        Me.tpGraphs.Controls.Add(Me.Chart1)
        Me.tpGraphs.Location = New System.Drawing.Point(4, 22)
        Me.tpGraphs.Name = "tpGraphs"
        Me.tpGraphs.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGraphs.Size = New System.Drawing.Size(1326, 553)
        Me.tpGraphs.TabIndex = 1
        Me.tpGraphs.Text = "Graphs"
        '
        'cmbGraphs
        '
        Me.cmbGraphs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGraphs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbGraphs.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGraphs.FormattingEnabled = True
        Me.cmbGraphs.Location = New System.Drawing.Point(30, 22)
        Me.cmbGraphs.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.cmbGraphs.Name = "cmbGraphs"
        Me.cmbGraphs.Size = New System.Drawing.Size(193, 21)
        Me.cmbGraphs.TabIndex = 24
        Me.cmbGraphs.TabStop = False
        '
        'btnSaveGraph
        '
        Me.btnSaveGraph.AutoSize = True
        Me.btnSaveGraph.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSaveGraph.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSaveGraph.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveGraph.Location = New System.Drawing.Point(229, 20)
        Me.btnSaveGraph.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.btnSaveGraph.Name = "btnSaveGraph"
        Me.btnSaveGraph.Size = New System.Drawing.Size(79, 22)
        Me.btnSaveGraph.TabIndex = 23
        Me.btnSaveGraph.TabStop = False
        Me.btnSaveGraph.Text = "Save Graph"
        Me.btnSaveGraph.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart1.BorderlineWidth = 0
        Me.Chart1.BorderSkin.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Chart1.BorderSkin.BorderWidth = 0
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.None
        ChartArea1.AlignmentStyle = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentStyles.None
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IsMarksNextToAxis = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 9
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.IsEndLabelVisible = False
        ChartArea1.AxisX.LineColor = System.Drawing.SystemColors.AppWorkspace
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.SystemColors.ControlLightLight
        ChartArea1.AxisX.MaximumAutoSize = 100.0!
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.SystemColors.ActiveCaptionText
        ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisX2.LabelStyle.Enabled = False
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorTickMark.Enabled = False
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY.IsMarksNextToAxis = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 9
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LineColor = System.Drawing.SystemColors.ControlLightLight
        ChartArea1.AxisY.LineWidth = 0
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.SystemColors.AppWorkspace
        ChartArea1.AxisY.MaximumAutoSize = 100.0!
        ChartArea1.AxisY.ScaleView.SizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea1.AxisY2.IsMarksNextToAxis = False
        ChartArea1.AxisY2.IsStartedFromZero = False
        ChartArea1.AxisY2.LineColor = System.Drawing.SystemColors.ControlLightLight
        ChartArea1.BackColor = System.Drawing.SystemColors.ControlLightLight
        ChartArea1.BorderColor = System.Drawing.SystemColors.ControlLightLight
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 2
        ChartArea1.IsSameFontSizeForAllAxes = True
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Legend1.BackImageTransparentColor = System.Drawing.SystemColors.ControlLightLight
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Font = New System.Drawing.Font("Cambria", 8.0!)
        Legend1.IsDockedInsideChartArea = False
        Legend1.IsTextAutoFit = False
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend1.MaximumAutoSize = 100.0!
        Legend1.Name = "Legend1"
        Legend1.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Legend1.TextWrapThreshold = 30
        Legend1.TitleAlignment = System.Drawing.StringAlignment.Near
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(30, 54)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Chart1.Name = "Chart1"
        Series1.BorderWidth = 3
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series2.BorderWidth = 3
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(1274, 467)
        Me.Chart1.TabIndex = 22
        Me.Chart1.TabStop = False
        '
        'tpCalculations
        '
        Me.tpCalculations.BackColor = System.Drawing.SystemColors.ControlDark
        Me.tpCalculations.Controls.Add(Me.dgvSeriesData)
        Me.tpCalculations.Controls.Add(Me.cmbtables)
        Me.tpCalculations.Location = New System.Drawing.Point(4, 22)
        Me.tpCalculations.Name = "tpCalculations"
        Me.tpCalculations.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCalculations.Size = New System.Drawing.Size(1326, 553)
        Me.tpCalculations.TabIndex = 2
        Me.tpCalculations.Text = "Calculations"
        '
        'dgvSeriesData
        '
        Me.dgvSeriesData.AllowUserToAddRows = False
        Me.dgvSeriesData.AllowUserToDeleteRows = False
        Me.dgvSeriesData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSeriesData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSeriesData.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvSeriesData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvSeriesData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvSeriesData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSeriesData.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvSeriesData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSeriesData.Location = New System.Drawing.Point(30, 54)
        Me.dgvSeriesData.Name = "dgvSeriesData"
        Me.dgvSeriesData.RowHeadersVisible = False
        Me.dgvSeriesData.Size = New System.Drawing.Size(1259, 467)
        Me.dgvSeriesData.TabIndex = 27
        Me.dgvSeriesData.TabStop = False
        '
        'cmbtables
        '
        Me.cmbtables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtables.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbtables.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtables.FormattingEnabled = True
        Me.cmbtables.Location = New System.Drawing.Point(30, 22)
        Me.cmbtables.Name = "cmbtables"
        Me.cmbtables.Size = New System.Drawing.Size(193, 21)
        Me.cmbtables.TabIndex = 25
        Me.cmbtables.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(1074, 577)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1334, 579)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Sodium Hypochlorite Decomposition Program"
        Me.TabControl1.ResumeLayout(False)
        Me.tpUserInput.ResumeLayout(False)
        Me.tpUserInput.PerformLayout()
        Me.pnlAddEdit.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.updDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTrad.ResumeLayout(False)
        Me.pnlTrad.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnlDilutedHSLS.ResumeLayout(False)
        Me.pnlDilutedHSLS.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pnlHSLS.ResumeLayout(False)
        Me.pnlHSLS.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.pnlSaveCancel.ResumeLayout(False)
        CType(Me.pwlLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.helpIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSeriesBar.ResumeLayout(False)
        Me.pnlSeriesBar.PerformLayout()
        Me.tpGraphs.ResumeLayout(False)
        Me.tpGraphs.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCalculations.ResumeLayout(False)
        CType(Me.dgvSeriesData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
