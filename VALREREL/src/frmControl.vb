' Holds the shared state of the main control form for a serial device: a SerialPort and Forms
' timers, ArrayList buffers for received and real-time rows, setup values kept as High/Low Short
' pairs, output file paths, a log writer, and the WithEvents controls that the form's handlers
' bind to. The constructor builds the controls and then calls ShowStatusIndicators with False.
' Dispose releases the designer's component container before handing off to the base form. Every
' field here is shared across the partial class, so serial reading, timer updates and file output
' all work through this one set of state.
Imports System.Threading.Thread
Imports System.IO.Ports
Imports IXROBEX
Imports IXROBEX.VALRERELSession
Imports IXROBEX.VALRERELSetup

Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    '******************************* DECLARATIONS *******************************

    'Form objects
    Dim _frmCommSetup As frmCommSetup
    Dim _frmAbout As frmAbout

    'Internal objects
    Dim _session As VALRERELSession
    Dim _setup As VALRERELSetup

    Dim _sSetupRawData As String    ' Log setup for VALREREL re-configuration

    Dim _sCurrentLine As String    'a current line of text from serial buffer

    Dim _clrDirty As Color
    Dim _clrClean As Color

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the class bind to each timer's Tick event.
    ''' Assigning a new Timer to the field moves those bindings to the new instance automatically,
    ''' and setting it to Nothing detaches them.
    ''' </summary>
    Dim WithEvents _tmrSession As System.Windows.Forms.Timer
    Dim WithEvents _tmrPortActivity As System.Windows.Forms.Timer
    ''' <summary>
    ''' Windows.Forms timers raise Tick on the UI thread through the message loop, so their handlers
    ''' can update controls directly. They stop firing while that thread is blocked.
    ''' </summary>
    Dim WithEvents _tmrPause As System.Windows.Forms.Timer


    'Set up a thread to pull serial events from the buffer
    Dim _thdRTFlush As Threading.Thread

    ''' <summary>
    ''' ArrayList stores items as Object, so rows taken from these lists must be cast back to their
    ''' real type. A wrong cast fails only at run time, not at compile time.
    ''' </summary>
    Dim _alReceivedData As ArrayList    ' Temporary storage for received rows of data
    Dim _alRealTimeData As ArrayList    ' A store array for real time data
    ''' <summary>
    ''' ArrayList is not synchronized on its own. Any exchange of contents between this list and
    ''' _alRealTimeData while another thread reads or writes either one needs a shared lock around
    ''' both.
    ''' </summary>
    Dim _alRealTimeFlushData As ArrayList   ' A swap list

    Dim _dTimeOut As Double 'specifies a pause time during marathon bursts

    Dim _iRTFlushLimit As Integer    'number of lines of real time data before output file is flushed

    'operation control flags
    Dim _bIsDataReceived As Boolean
    ''' <summary>
    ''' VB initializes Boolean fields to False, so every flag in this group starts False until code
    ''' sets it.
    ''' </summary>
    Dim _bIsAnyData As Boolean
    Dim _bDownloadStarted As Boolean

    'Current UI state:
    Dim _bIsSetupClean As Boolean     'set it true when VALREREL setup parameters are uploaded

    ' Additional control variables for UI management
    Dim _bIsFirstSetup As Boolean    'true if this is the first time the setup page is viewed
    ''' <summary>
    ''' Starts False by default like _bIsFirstSetup. Something must set it True before the first
    ''' view for that view to be detected as the first.
    ''' </summary>
    Dim _bIsFirstRefresh As Boolean  'true if this is the first time the status page is viewed
    ''' <summary>
    ''' Date fields default to Date.MinValue until assigned. An elapsed time computed as Now minus
    ''' one of these before it is set would span close to two thousand years rather than the length
    ''' of a session.
    ''' </summary>
    Dim _dtInitialSessionTime As Date  'time at the moment session was opened
    Dim _dtInitialPortActivityTime As Date  'time at the moment last port activity occured
    Dim _dtInitialPauseTime As Date     'time at the moment pause occured

    'Complete property set for serial manipulation
    Dim _sPortName As String
    Dim _iBaudRate As Integer

    'text stream for logging file
    Dim _swLogged As IO.StreamWriter
    Dim _fiLogged As IO.FileInfo

    'Download file paths
    Dim _sDFilePath As String
    Dim _sRTFilePath As String

    Dim _sFileExtension As String

    'System mode
    Dim _eMode As Mode

    'Setup options
    Dim _iClockHigh As Short        'clock parameters for downloading
    ''' <summary>
    ''' The clock, 4 mA, 20 mA and probe-level settings are each split into a High and a Low Short.
    ''' Each half is a 16-bit signed value from -32768 to 32767, and code that joins or splits a
    ''' pair must use the same half order on both sides.
    ''' </summary>
    Dim _iClockLow As Short
    Dim _i4mAHigh As Short          'output settings for the D/A converter
    Dim _i4mALow As Short
    Dim _i20mAHigh As Short
    Dim _i20mALow As Short
    Dim _iProbeLevelHigh As Short   'probe level setting
    Dim _iProbeLevelLow As Short

#Region "Hidden Controls"

    ''' <summary>
    ''' Declared WithEvents, so handlers can bind to its DataReceived and ErrorReceived events.
    ''' SerialPort raises these on a worker thread, not the UI thread, so a handler must use Invoke
    ''' or BeginInvoke before touching any control.
    ''' </summary>
    Friend WithEvents rs232 As System.IO.Ports.SerialPort
    ''' <summary>
    ''' Like the other Forms timers, its Tick runs on the UI thread, so polling the port from it
    ''' lets a handler update controls without marshalling.
    ''' </summary>
    Friend WithEvents timerSerialInterrupt As System.Windows.Forms.Timer
    Friend WithEvents cmbDownloadHrs As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRTsleepMsg As System.Windows.Forms.Label
    Friend WithEvents LabelCommsStatus As System.Windows.Forms.Label
    Friend WithEvents lblRTOutputMessage As System.Windows.Forms.Label
    ''' <summary>
    ''' The inline initializer runs before the constructor body, so the flag is already False when
    ''' InitializeComponent executes.
    ''' </summary>
    Dim enableTimerSerial As Boolean = False

#End Region

#Region "Form Elements"

    ''' <summary>
    ''' InitializeComponent has to run first because it creates every control declared below. Until
    ''' it returns those fields are Nothing, and anything that touches them, such as
    ''' ShowStatusIndicators, would fail.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ShowStatusIndicators(False)
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check limits cleanup to explicit Dispose calls, keeping the finalizer path
        ' away from managed objects. The Nothing check covers a form whose designer created no
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both the explicit and the finalizer path, after the
        ' components it owns.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tpSetup As System.Windows.Forms.TabPage
    Friend WithEvents tpDownload As System.Windows.Forms.TabPage
    Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tpView As System.Windows.Forms.TabPage
    Friend WithEvents mControl As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents txtReceive As System.Windows.Forms.TextBox
    Friend WithEvents miAbout As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped to the control's Minimum and Maximum. Code reading
    ''' it as an hour count must convert it explicitly.
    ''' </summary>
    Friend WithEvents nudDownloadHrs As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbDLBrowse As System.Windows.Forms.GroupBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents btnDBrowse As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents ilVALREREL As System.Windows.Forms.ImageList
    Friend WithEvents miNewConnection As System.Windows.Forms.MenuItem
    Friend WithEvents txtDownloadDir As System.Windows.Forms.TextBox
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents miExit As System.Windows.Forms.MenuItem
    Friend WithEvents rbHours As System.Windows.Forms.RadioButton
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmbOutputInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlSessionTime As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents ttGeneral As System.Windows.Forms.ToolTip
    Friend WithEvents miCloseConnection As System.Windows.Forms.MenuItem
    Friend WithEvents gbDownloadHrs As System.Windows.Forms.GroupBox
    Friend WithEvents gbReceived As System.Windows.Forms.GroupBox
    Friend WithEvents gbDownload As System.Windows.Forms.GroupBox
    Friend WithEvents gbRealTime As System.Windows.Forms.GroupBox
    Friend WithEvents miInfo As System.Windows.Forms.MenuItem
    Friend WithEvents lblDataReceived As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblRTTime As System.Windows.Forms.Label
    Friend WithEvents lblRTTide As System.Windows.Forms.Label
    Friend WithEvents btnViewDownload As System.Windows.Forms.Button
    Friend WithEvents cmbOutputFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbDownFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnRefreshSetup As System.Windows.Forms.Button
    Friend WithEvents lblCmdStatus As System.Windows.Forms.Label
    Friend WithEvents lblCurrentCommand As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    ''' <summary>
    ''' Text typed here is sent only by the handlers that read it. SerialPort transmits the string
    ''' as given, so any line terminator the device needs has to be appended by that code.
    ''' </summary>
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents txtBattery As System.Windows.Forms.TextBox
    Friend WithEvents btnApplySetup As System.Windows.Forms.Button
    Friend WithEvents cmbReject As System.Windows.Forms.ComboBox
    Friend WithEvents nudProbeLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud20Madis As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud4Madis As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbMeasure As System.Windows.Forms.ComboBox
    Friend WithEvents txtProbeValue As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbLogInt As System.Windows.Forms.ComboBox
    Friend WithEvents nudClockDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudClockUp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtClock As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbSetupConfig As System.Windows.Forms.GroupBox
    Friend WithEvents gbRTDownload As System.Windows.Forms.GroupBox
    Friend WithEvents btnRTBrowse As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtRTDownloadDir As System.Windows.Forms.TextBox
    Friend WithEvents txtRTFileName As System.Windows.Forms.TextBox
    Friend WithEvents gbHours1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbDFormat As System.Windows.Forms.GroupBox
    Friend WithEvents gbSetupControls As System.Windows.Forms.GroupBox
    Friend WithEvents gbStatusOutput As System.Windows.Forms.GroupBox
    Friend WithEvents btnClean As System.Windows.Forms.Button
    Friend WithEvents lblPauseTime As System.Windows.Forms.Label
    Friend WithEvents lblIndCU As System.Windows.Forms.Label
    Friend WithEvents lblIndCD As System.Windows.Forms.Label
    Friend WithEvents lblIndLI As System.Windows.Forms.Label
    Friend WithEvents lblInd20mA As System.Windows.Forms.Label
    Friend WithEvents lblInd4mA As System.Windows.Forms.Label
    Friend WithEvents lblIndMP As System.Windows.Forms.Label
    Friend WithEvents lblIndSDR As System.Windows.Forms.Label
    Friend WithEvents lblIndPRL As System.Windows.Forms.Label
    Friend WithEvents btnShowInd As System.Windows.Forms.Button
    Friend WithEvents pbrStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPortActTime As System.Windows.Forms.Label
    Friend WithEvents lblRTOutput As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentRT As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox.Checked changes raise CheckedChanged on the UI thread. Any code reading it from the
    ''' serial thread sees whatever value the box holds at that moment.
    ''' </summary>
    Friend WithEvents cbRTSave As System.Windows.Forms.CheckBox

#End Region
End Class
