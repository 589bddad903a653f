Option Explicit On
Option Strict On

Imports BleachDecompControlLibrary
Imports ModelsForClrProj
Imports System.Windows.Forms.DataVisualization.Charting
Imports SysCalculations
Imports BleachDecompControlLibrary.Chemical

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits Form
#Region "Variable Declaration"

#End Region
#Region "Variables"
    ''' <summary>
    ''' Collection that stores user-created graphs. 
    ''' </summary>
    Public Shared Graphs As GraphCollection
    ''' <summary>
    ''' Array that holds the property names (as strings) of user inputs. 
    ''' </summary>
    Public Shared UserInputPropertyNames As String()
    ''' <summary>
    ''' Stores the default values for all model inputs. 
    ''' </summary>
    Public Shared DefaultValues As DefaultValues
    ''' <summary>
    ''' Provides access to series data for graphs. 
    ''' </summary>
    Public Shared SeriesNavBar As SeriesNavBar
    ''' <summary>
    ''' Identifies the control that is currently active on the userinput tab. 
    ''' </summary>
    Private InputParentContainer As Control
    ''' <summary>
    ''' Validates input in the gui. This should be the only validator you need
    ''' for most of the gui.
    ''' </summary>
    Public Shared InputValidator As InputValidation
    Private _formState As FormStates

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so JChemicalTextbox6 and jChemicalTextbox6 are the
    ''' same identifier. A new control whose name differs from an existing one only in case will not
    ''' compile.
    ''' </summary>
    Friend WithEvents JChemicalTextbox6 As BleachDecompControlLibrary.jChemicalTextbox
    Friend WithEvents JChemicalTextbox7 As BleachDecompControlLibrary.jChemicalTextbox
    Friend WithEvents JChemicalTextbox16 As BleachDecompControlLibrary.jChemicalTextbox
    Friend WithEvents JChemicalTextbox17 As BleachDecompControlLibrary.jChemicalTextbox
    Friend WithEvents JChemicalTextbox18 As BleachDecompControlLibrary.jChemicalTextbox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents JDecompTextbox8 As BleachDecompControlLibrary.jDecompTextbox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal kept between Minimum and Maximum, and setting it outside
    ''' that range throws ArgumentOutOfRangeException. With Option Strict On it must be converted
    ''' explicitly before use as a day count or in Double arithmetic, for example
    ''' CInt(updDays.Value) or CDbl(updDays.Value).
    ''' </summary>
    Friend WithEvents updDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkOblalioWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSeriesBar As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblNumberOfPages As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPage As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents pnlSaveCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnlAddEdit As System.Windows.Forms.Panel
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pwlLogo As System.Windows.Forms.PictureBox

End Class
