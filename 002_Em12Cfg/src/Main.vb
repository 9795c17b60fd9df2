' Declares the main window as a designer-generated partial form: WithEvents fields for its
' controls, a serial port with a Modbus serial master reference, and plain fields for polling
' state, graph point lists, latest readings and configuration text. Construction first runs the
' field initializers, so the port and both point lists exist. It then runs InitializeComponent,
' and every control field is Nothing until that call. Dispose releases the designer's component
' container and then hands off to the base Form. All these fields are instance state, so every
' method of the form sees and changes the same values.
Imports System.IO.Ports
'Modbus lib
Imports Modbus
Imports ZedGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents _openComButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Each control field is WithEvents. Assigning a control to it attaches any handler declared
    ''' with a Handles clause for that field, and reassigning it detaches the old one, so replacing
    ''' a control at run time moves its handlers with the field.
    ''' </summary>
    Friend WithEvents _baudLabel As System.Windows.Forms.Label
    Friend WithEvents _portLabel As System.Windows.Forms.Label
    Friend WithEvents _baudComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _portComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _infoLabel As System.Windows.Forms.Label
    Friend WithEvents _addressWriteBox As System.Windows.Forms.TextBox
    Friend WithEvents _speedWriteBox As System.Windows.Forms.TextBox
    Friend WithEvents _writeButton As System.Windows.Forms.Button
    Friend WithEvents _logoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _speedWriteComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _addressWriteLabel As System.Windows.Forms.Label
    Friend WithEvents _addressReadBox As System.Windows.Forms.TextBox
    Friend WithEvents _readLabel As System.Windows.Forms.Label
    Friend WithEvents _searchButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Both this and _pollTimer are Windows Forms timers, whose Tick events run on the UI thread.
    ''' Their handlers can update controls directly, but a slow serial exchange inside a Tick blocks
    ''' the window until it returns.
    ''' </summary>
    Friend WithEvents _dataTimer As System.Windows.Forms.Timer
    Friend WithEvents _writeAddressButton As System.Windows.Forms.Button
    Friend WithEvents _fineGauge As AquaControls.AquaGauge
    Friend WithEvents _zedGraphControl As ZedGraph.ZedGraphControl
    Friend WithEvents _pollTimer As System.Windows.Forms.Timer
    Friend WithEvents _readGraphOpenButton As System.Windows.Forms.Button
    Friend WithEvents _readGraphCloseButton As System.Windows.Forms.Button
    Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _thirdTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _firstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _secondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _firstGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _tempGauge As AquaControls.AquaGauge
    Friend WithEvents _currentGauge As AquaControls.AquaGauge
    Friend WithEvents _configGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _cosfiDisplay As Owf.Controls.DigitalDisplayControl
    Friend WithEvents _linkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents _fileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _optionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _clockGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _statusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _dayLabel As System.Windows.Forms.Label
    Friend WithEvents _monthLabel As System.Windows.Forms.Label
    Friend WithEvents _hourLabel As System.Windows.Forms.Label
    Friend WithEvents _yearLabel As System.Windows.Forms.Label
    Friend WithEvents _secondsLabel As System.Windows.Forms.Label
    Friend WithEvents _dayBox As System.Windows.Forms.TextBox
    Friend WithEvents _monthBox As System.Windows.Forms.TextBox
    Friend WithEvents _hourBox As System.Windows.Forms.TextBox
    Friend WithEvents _secondsBox As System.Windows.Forms.TextBox
    Friend WithEvents _yearBox As System.Windows.Forms.TextBox
    Friend WithEvents _minutesBox As System.Windows.Forms.TextBox
    Friend WithEvents _tariffGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _writeTariffsButton As System.Windows.Forms.Button
    Friend WithEvents _tariffTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _tariffLabel20 As System.Windows.Forms.Label
    Friend WithEvents _tariffTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _tariffLabel19 As System.Windows.Forms.Label
    Friend WithEvents _tariffTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _tariffLabel18 As System.Windows.Forms.Label
    Friend WithEvents _fourthTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _energyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _energyLabel22 As System.Windows.Forms.Label
    Friend WithEvents _energyLabel21 As System.Windows.Forms.Label
    Friend WithEvents _energyReadBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _energyActiveBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _extraTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents _extraLabel23 As System.Windows.Forms.Label
    Friend WithEvents _firstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _powerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _powerLabel30 As System.Windows.Forms.Label
    Friend WithEvents _secondComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _powerLabel34 As System.Windows.Forms.Label
    Friend WithEvents _powerLabel35 As System.Windows.Forms.Label
    Friend WithEvents _energyReadBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _energyActiveBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _reactiveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _reactiveLabel27 As System.Windows.Forms.Label
    Friend WithEvents _reactiveLabel28 As System.Windows.Forms.Label
    Friend WithEvents _energyReactiveBox As System.Windows.Forms.TextBox
    Friend WithEvents _energyAttBox As System.Windows.Forms.TextBox
    Friend WithEvents _reactiveLabel29 As System.Windows.Forms.Label
    Friend WithEvents _potentialLabel38 As System.Windows.Forms.Label
    Friend WithEvents _potentialLabel39 As System.Windows.Forms.Label
    Friend WithEvents _potReactMinBox As System.Windows.Forms.TextBox
    Friend WithEvents _potAttMinBox As System.Windows.Forms.TextBox
    Friend WithEvents _potentialLabel36 As System.Windows.Forms.Label
    Friend WithEvents _potentialLabel37 As System.Windows.Forms.Label
    Friend WithEvents _potReactMaxBox As System.Windows.Forms.TextBox
    Friend WithEvents _potAttMaxBox As System.Windows.Forms.TextBox
    Friend WithEvents _gaugeLabel7 As System.Windows.Forms.Label
    Friend WithEvents _gaugeLabel10 As System.Windows.Forms.Label
    Friend WithEvents _potReactBox As System.Windows.Forms.TextBox
    Friend WithEvents _potAttiveBox As System.Windows.Forms.TextBox
    Friend WithEvents _gaugeLabel42 As System.Windows.Forms.Label
    Friend WithEvents _gaugeLabel41 As System.Windows.Forms.Label
    Friend WithEvents _gaugeLabel40 As System.Windows.Forms.Label
    Friend WithEvents _barGauge1 As ProGauge.ProBarGauge
    Friend WithEvents _barGauge2 As ProGauge.ProBarGauge
    Friend WithEvents _barGauge4 As ProGauge.ProBarGauge
    Friend WithEvents _barGauge3 As ProGauge.ProBarGauge
    Friend WithEvents _versionLabel As System.Windows.Forms.Label
    Friend WithEvents _generalLabel9 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel15 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel16 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel4 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel5 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel6 As System.Windows.Forms.Label
    Friend WithEvents _generalLabel8 As System.Windows.Forms.Label

#Region "Constants"
    'Port for TCP/IP
    Public Const Port As Integer = 502
#End Region

#Region "Fields"
    ''' <summary>
    ''' Created with the form but not opened; a SerialPort only claims the operating-system port
    ''' once Open is called, and Open throws if another process already holds that port.
    ''' </summary>
    Public comPort As New SerialPort()
    ''' <summary>
    ''' Holds no master until one is assigned, so any call through it before then raises
    ''' NullReferenceException.
    ''' </summary>
    Public master As Device.IModbusSerialMaster
    Private _isPolling As Boolean
    ''' <summary>
    ''' A Short tops out at 32767; with Visual Basic's default overflow checking, incrementing past
    ''' that raises OverflowException rather than wrapping.
    ''' </summary>
    Private _pollCounter As Short
    ''' <summary>
    ''' Byte keeps the value in 0 to 255; Modbus serial slaves use 1 to 247, and 0 is the broadcast
    ''' address, to which devices send no reply.
    ''' </summary>
    Private _slaveAddress As Byte = 0
    Private _baudIndex As Integer
    ''' <summary>
    ''' Separate storage from _slaveAddress above despite the similar name, so a value written to
    ''' one is not seen through the other.
    ''' </summary>
    Private SlaveAddress As Byte
    'Data set for Collection ZedGraph
    Private _primaryPoints As PointPairList = New PointPairList()
    ''' <summary>
    ''' Both lists are built eagerly, so points can be appended without a null check first.
    ''' </summary>
    Private _secondaryPoints As PointPairList = New PointPairList()

    Private _sampleCount As Integer
    Private _lastTemperature As Double
    Private _lastCurrent As Double
    Private _lastCosPhi As Double
    Private _refreshTicks As Integer
    Private _lastPower As Double
    Private _readPhase As Integer
    Private _writePhase As Integer
    ''' <summary>
    ''' Numeric fields like these start at zero and the Boolean fields at False, so a value read
    ''' before any assignment looks like a real zero reading rather than an unset one.
    ''' </summary>
    Private PhaseVoltageA As Double
    Private PhaseVoltageB As Double
    Private PhaseVoltageC As Double
    Private ThresholdOne As Double
    Private ThresholdTwo As Double

    ''' <summary>
    ''' String fields start as Nothing, not as empty text. Calling a member such as Length or Trim
    ''' on one before it is set raises NullReferenceException, while concatenation with &amp; treats
    ''' Nothing as empty.
    ''' </summary>
    Private Capacity1 As String
    Private Capacity2 As String
    Private Level1Primary As String
    Private Level1Secondary As String
    Private Level2Primary As String
    Private Level2Secondary As String
    Private Level3Primary As String
    Private Level3Secondary As String
    Private Level4Primary As String
    Private Level4Secondary As String

    Private _readAddress As Integer
    Private Mode1Index As Integer
    Private Mode2Index As Integer

    Private OsBitness As String
    Private OutputFlag As String
    Private OutputMode As String
    Private OutputType As String
    Private _gaugeText As String

    Private StatusCode As Integer
    Private OperatingMode As Integer
    Private OperatingPhase As Integer
    Private WeekdayLabel As String
#End Region

    ''' <summary>
    ''' InitializeComponent must stay the first statement, because the control fields are Nothing
    ''' until it runs and any earlier code that touches a control would fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is disposed, releasing its window handle and child
        ' controls, even if disposing the component container throws.
        Try
            ' disposing is True only on an explicit Dispose call. On the finalizer path it is
            ' False, and managed objects such as the container may already be finalized, so they
            ' are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base class apply the same
            ' explicit-versus-finalizer distinction to its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
