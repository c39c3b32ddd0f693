' Declares the fields and controls of a Windows Forms window that talks to a device over a serial
' port and shows the results in a chart, data tables and grid columns, with menus for RS-232C
' settings, axis scale, beep, file and print actions. A Win32 SendMessage import and progress-bar
' state constants let the form set a progress bar's state directly. String, flag and Byte fields
' hold data and settings between events raised by the timers, the serial port and the menus.
' Option Strict Off allows late binding and implicit narrowing conversions, so mismatched
' assignments fail only at run time.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared Unicode so strings are passed as UTF-16; HandleRef keeps the wrapped control from
    ''' being collected until the native call returns, and Msg and wParam are unsigned to match the
    ''' Win32 message and parameter types.
    ''' </summary>
    Private Declare Unicode Function SendMessage Lib "user32.dll" (ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal Msg As UInteger, ByVal wParam As UInteger, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Base value 0x400 from which Win32 control-specific message numbers are counted.
    ''' </summary>
    Const WM_USER As UInteger = &H400
    ''' <summary>
    ''' 0x400 + 16 = 0x410, the progress bar message that takes one of the PBST_ values below as
    ''' wParam; with visual styles, normal draws green, error red and paused yellow.
    ''' </summary>
    Const PBM_SETSTATE As UInteger = WM_USER + 16
    Const PBST_NORMAL As UInteger = &H1
    Const PBST_ERROR As UInteger = &H2
    Const PBST_PAUSED As UInteger = &H3

    ''' <summary>
    ''' In VB.NET one As clause applies to every name in the list, so both RecvDat and RecvDat2 are
    ''' String; the same holds for the grouped declarations below.
    ''' </summary>
    Dim RecvDat, RecvDat2 As String
    Dim SendDat As String
    Dim FlagEsc As Boolean
    Dim FlagChange As Boolean
    Dim FlagRedraw As Boolean
    Dim Free As Boolean
    Dim ErrorToCR As Boolean
    ''' <summary>
    ''' Long is a 64-bit signed integer in VB.NET, unlike the 32-bit Long of older Visual Basic.
    ''' </summary>
    Dim ErrorMaskTicks As Long
    Dim ErrorTime As Double
    Dim NextDat As String
    Dim ErrorDispFlag As Boolean
    Dim ErrorDispTime As Double
    Dim BackupFlag As Boolean


    ''' <summary>
    ''' All three are Byte, so each holds 0 to 255, and with overflow checking on, arithmetic past
    ''' 255 or below 0 raises OverflowException.
    ''' </summary>
    Dim Line, Marker, DecimalPoint As Byte
    Dim WeightData As String
    Dim xauto As Byte
    Dim yauto As Byte
    ''' <summary>
    ''' Held as Byte rather than Boolean, so checks on these fields compare numbers, and any nonzero
    ''' value is True when converted to Boolean.
    ''' </summary>
    Dim XAxis, YAxis, AutoS, AutoStop As Byte
    ''' <summary>
    ''' Axis limits are kept as text; under Option Strict Off they convert implicitly when assigned
    ''' to a numeric property, and text that is not a number raises InvalidCastException at that
    ''' point.
    ''' </summary>
    Dim xmini, xmax, ymini, ymax As String
    Dim xminiNum As String
    Dim xmaxNum As String
    Dim RepeatT, AutoT As String
    Dim LastRow As Integer
    Dim startChart As Byte
    Dim stoptime As Double
    Dim FirstDelete As Boolean
    Dim RsOpenTime As Double
    Dim FirstClear As Byte

    Dim COMPortC As String
    ''' <summary>
    ''' Single holds every whole number up to 16,777,216 exactly, so rates such as 115200 are stored
    ''' without rounding; SerialPort.BaudRate is Integer, so copying this value there is a narrowing
    ''' conversion that Option Strict Off permits.
    ''' </summary>
    Dim BaudRateB As Single
    Dim ParityP As String
    ''' <summary>
    ''' SerialPort.DataBits accepts only 5 to 8 and throws ArgumentOutOfRangeException otherwise, so
    ''' a value stored here must stay in that range before it reaches the port.
    ''' </summary>
    Dim LengthL As Short
    Dim StopBitS As String
    Dim TerminatorT As String
    Dim lngHeight As Long
    Dim lngWidth As Long
    ''' <summary>
    ''' Byte, so a checked state is carried as a number from 0 to 255 rather than as True or False.
    ''' </summary>
    Dim ANDcheck As Byte


    Dim Strprint As String

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' reassigning a field moves the handlers to the new object.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EndXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RS232CRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaudRateBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParityPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LengthLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopBitSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminatorTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread through the message loop, so their handlers
    ''' can update controls directly, but a long handler delays repainting and further ticks.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' SerialPort raises DataReceived on a thread-pool thread, so a handler must use Invoke or
    ''' BeginInvoke before touching any control; Windows Forms timer handlers need no such step.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' PrintDocument raises PrintPage once per page, and a handler sets HasMorePages to request
    ''' another page.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    ''' <summary>
    ''' A BindingSource sits between a data source and bound controls, so position and current-item
    ''' changes pass through it.
    ''' </summary>
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Chart comes from System.Windows.Forms.DataVisualization, which must be referenced for this
    ''' declaration to compile.
    ''' </summary>
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ScaleSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YMaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YMiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox3 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripTextBox4 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents xminiTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents xmaxTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ymaxTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents yminiTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents YautoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents XautoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParityToolStripMenuItemEven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LengthToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LengthToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopBitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopBitToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopBitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminatorToolStripMenuItemCRLF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminatorToolStripMenuItemCR As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PrintPreviewDialog renders a PrintDocument on screen by raising the same PrintPage events as
    ''' real printing.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ComPortCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A combo box hosted inside the menu; its text can be typed as well as picked unless its
    ''' DropDownStyle is DropDownList.
    ''' </summary>
    Friend WithEvents COM1ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents XminiButton As System.Windows.Forms.Button
    Friend WithEvents XmaxButton As System.Windows.Forms.Button
    Friend WithEvents YminiButton As System.Windows.Forms.Button
    Friend WithEvents YmaxButton As System.Windows.Forms.Button
    Friend WithEvents ReceivedDataLabel As System.Windows.Forms.Label
    Friend WithEvents DataSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BeepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Typed DataGridView column objects; a column displays a field only when its DataPropertyName
    ''' matches a column name in the bound source.
    ''' </summary>
    Friend WithEvents NoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeaderDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data8 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Another Windows Forms timer, likewise raising Tick on the UI thread, and only while Enabled
    ''' is True.
    ''' </summary>
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents BaudRateScanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
