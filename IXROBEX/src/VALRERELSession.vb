' Drives a meter over a serial port by writing text commands of the form "&*NAME / value" followed
' by CR LF. Most commands are built by assigning Command, whose setter appends the terminator, and
' then calling the parameterless ExecuteCommand, which writes that stored text as is. The Update
' methods take their values from a shared VALRERELSetup and record a readable label in its
' CurrentCommand. The port name is kept apart from the port and is applied only when Connect opens
' a closed port. Every failure is shown in a message box and swallowed, so callers never see an
' exception.
Imports System
Imports System.IO.Ports
Imports System.Xml.XPath


Public Class VALRERELSession
    '-----------------------------------------------------------
    '           Session State Definitions
    '-----------------------------------------------------------
    Public Enum Mode
        SETUP = 0
        LOGGED = 1
        REALTIME = 2
    End Enum


    '-----------------------------------------------------------
    '           Private Data Members
    '-----------------------------------------------------------
    Private WithEvents _rs232 As IO.Ports.SerialPort
    Private _setup As VALRERELSetup
    Private _iBaudRate As Integer
    Private _sCurrentTime As String
    Private _sPortName As String
    Private _sData As String
    Private _sCommand As String

    '-----------------------------------------------------------
    '           Constructors
    '-----------------------------------------------------------
    Public Sub New()
        ' Assigns no serial port, so Port must be set before Connect or any command; until then
        ' those calls end in the error message box.
        _setup = New VALRERELSetup
    End Sub


    ''' <summary>
    ''' The baud rate is always applied, but the name and Open only when the port is closed, so an
    ''' already open port keeps its own name while _sPortName records the passed one.
    ''' </summary>
    Public Sub New(ByVal portcontrol As IO.Ports.SerialPort, ByVal port As String, ByVal baud As Integer, ByVal setup As VALRERELSetup)
        Try
            _rs232 = portcontrol
            _setup = setup
            _sPortName = port
            With _rs232
                .BaudRate = baud
                If (Not .IsOpen) Then
                    .PortName = port
                    .Open()
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub New(ByVal port As String, ByVal baud As Integer)
        Try
            _rs232 = New IO.Ports.SerialPort
            _rs232.BaudRate = baud
            _rs232.PortName = port
            _sPortName = port
            ' If Open fails, the catch skips the next line and _setup stays unset.
            _rs232.Open()
            _setup = New VALRERELSetup
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    '-----------------------------------------------------------
    '           Public Methods
    '-----------------------------------------------------------
    Public Sub Dispose()
        Try
            Disconnect()
            _rs232.Dispose()
            _rs232 = Nothing
            _setup = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'This new function will connect to the equipment
    ' BY opening the com port
    Public Sub Connect()
        Try
            With _rs232
                If (Not .IsOpen) Then
                    ' Me.BaudRate reads the port itself, so this re-applies the current rate; a
                    ' changed PortName takes effect only here, and only after a Disconnect if the
                    ' port was open.
                    .BaudRate = Me.BaudRate
                    .PortName = _sPortName
                    .Open()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'This function Disconnects from the equipment
    Public Sub Disconnect()
        Try
            If (_rs232.IsOpen) Then
                _rs232.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub ExecuteCommand()
        Try
            ' No terminator is added here because the Command setter has already appended CR LF.
            _rs232.Write(_sCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub ExecuteCommand(ByVal cmd As String)
        Try
            ' This form appends CR LF itself, so cmd must be passed without one.
            _rs232.Write(cmd & vbCrLf)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub LoggedDownload(ByVal noofhours As Integer)
        ' For noofhours = 24 the port receives "&*DOWNLOAD / 24" and then "&*CONFIRM", each ending
        ' in CR LF, in that order.
        Command = "&*DOWNLOAD / " & noofhours
        ExecuteCommand()
        Command = "&*CONFIRM"
        ExecuteCommand()
    End Sub


    Public Sub LoggedDownload()
        Command = "&*DOWNLOAD / ALL"
        ExecuteCommand()
        Command = "&*CONFIRM"
        ExecuteCommand()
    End Sub


    Public Sub RealTimeDownload(ByVal interval As Integer)
        Command = "&*OUTINT / " & interval
        ExecuteCommand()
    End Sub

    Public Sub RealTimeFormat(ByVal format As Integer)
        Command = "&*OUTFMT / " & format
        ExecuteCommand()
    End Sub

    Public Sub RetrieveSetupASCII()
        Command = "&*SETUP "
        ExecuteCommand()
    End Sub

    Public Sub UpdateClockUp()
        Setup.CurrentCommand = "Adjust Clock UP"
        ' Each Update method records a label, builds "&*NAME / value" from the matching setup
        ' property and writes it; a property holding Nothing concatenates as empty, which sends
        ' "&*CLOCKUP / ".
        Command = "&*CLOCKUP / " & _setup.ClockUp
        ExecuteCommand()
    End Sub

    Public Sub UpdateClockDown()
        Setup.CurrentCommand = "Adjust Clock DOWN"
        Command = "&*CLOCKDN / " & _setup.ClockDown
        ExecuteCommand()
    End Sub

    Public Sub UpdateMeasure()
        Setup.CurrentCommand = "Measure Period"
        Command = "&*MEASURE / " & Setup.Measure
        ExecuteCommand()
    End Sub

    Public Sub UpdateReject()
        Setup.CurrentCommand = "Std Deviation Rejection"
        Command = "&*REJECT / " & Setup.Reject
        ExecuteCommand()
    End Sub

    Public Sub Update4Madis()
        Setup.CurrentCommand = "4 mA Distance"
        Command = "&*4MADIS / " & Setup.Madis4
        ExecuteCommand()
    End Sub

    Public Sub Update20Madis()
        Setup.CurrentCommand = "20 mA Distance"
        Command = "&*20MADIS / " & Setup.Madis20
        ExecuteCommand()
    End Sub

    Public Sub UpdateLogInt()
        Setup.CurrentCommand = "Logging Interval"
        Command = "&*LOGINT / " & Setup.LogInt
        ExecuteCommand()
    End Sub

    Public Sub UpdateProbeLevel()
        Setup.CurrentCommand = "Probe Reference Level"
        Command = "&*PROBLEVL / " & Setup.ProbeLevel
        ExecuteCommand()
    End Sub

    Public Sub UpdateOutputFmt()
        ' Setup.CurrentCommand is not updated here, so it keeps the previous label.
        Command = "&*OUTFMT / " & Setup.OutFormat
        ExecuteCommand()
    End Sub

    Public Sub UpdateDownloadFmt()
        Command = "&*DOWNLFMT / " & Setup.DownloadFormat
        ExecuteCommand()
    End Sub

    '---------------------------------------------------------------
    '   Name: String RetrieveSetup
    '   Type: Public 
    '   Input Params: None
    '   Output Params: String
    '   Desc: Sends the setup request to the meter on the current port
    '---------------------------------------------------------------
    Public Function RetriveSetup() As String
        Try
            ' Written straight to _sCommand with its own CR LF, bypassing the Command setter, so
            ' only one terminator is sent.
            _sCommand = "&*SETUP" & vbCrLf
            _rs232.Write(_sCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The meter's reply is not read here, so the result carries none of it.
        Return ""
    End Function

    '-----------------------------------------------------------
    '           Properties
    '-----------------------------------------------------------
    Public Property Setup() As VALRERELSetup
        Get
            Return _setup
        End Get
        Set(ByVal Value As VALRERELSetup)
            _setup = Value
        End Set
    End Property

    ReadOnly Property Data() As String
        Get
            Return _sData
        End Get
    End Property

    ReadOnly Property Time() As String
        Get
            Return _sCurrentTime
        End Get
    End Property

    Property Command() As String
        Get
            Return _sCommand
        End Get
        Set(ByVal Value As String)
            ' Appends CR LF on every set, so the getter returns text with the terminator, and
            ' reassigning that text would add a second one.
            _sCommand = Value & vbCrLf
        End Set
    End Property

    Property PortName() As String
        Get
            ' Reads the live port, not _sPortName, so a new name shows only after Connect applies
            ' it.
            Return _rs232.PortName
        End Get
        Set(ByVal Value As String)
            _sPortName = Value
        End Set
    End Property

    Property BaudRate() As Integer
        Get
            Return _rs232.BaudRate
        End Get
        Set(ByVal Value As Integer)
            _rs232.BaudRate = Value
        End Set
    End Property

    Property Port() As SerialPort
        Get
            Return _rs232
        End Get
        Set(ByVal value As SerialPort)
            ' Swaps the reference without closing the previous port; Connect then opens the new
            ' one with _sPortName.
            _rs232 = value
        End Set
    End Property
End Class
