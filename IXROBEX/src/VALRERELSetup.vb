' Holds a meter's configuration as strings and fills them by parsing the raw setup text that the
' meter returns. The raw text is stored through CurrentSetup or the string constructor. ParseSetup
' then splits it into non-blank lines and words and assigns each field by line position, so it
' must run before the parsed properties hold values. A session reads these properties to build its
' commands. RemoveBlankElements is the shared helper that drops empty pieces after each split, and
' errors are shown in a message box rather than thrown.
Option Explicit On

Imports System
Imports System.IO

Public Class VALRERELSetup

    '-----------------------------------------------------------
    '           Private Member Data
    '-----------------------------------------------------------
    'Current Values
    Private _sCurrentSetup As String
    Private _alCommands As ArrayList
    Private _sClock As String
    Private _sClockUp As String
    Private _sClockDown As String
    Private _sLogInt As String
    Private _sMeasure As String
    Private _sOutInt As String
    Private _sOutFormat As String
    Private _sDownloadFormat As String
    Private _sDownloadHours As String
    Private _s4Madis As String
    Private _s20Madis As String
    Private _sProbeLevel As String
    Private _sReject As String
    Private _sBattery As String
    Private _sProbeValue As String

    'Command Names as they appear in HELP xml file
    Private _cmdSetup As String
    Private _cmdClockUp As String
    Private _cmdClockDown As String
    Private _cmdLogInt As String
    Private _cmdMeasure As String
    Private _cmdOutFormat As String
    Private _cmdDownloadFormat As String
    Private _cmd4Madis As String
    Private _cmd20Madis As String
    Private _cmdProbeLevel As String
    Private _cmdReject As String

    'Status and Command
    Private _cmdCurrent As String
    Private _iStatus As Integer

    '-----------------------------------------------------------
    '           Constructors
    '-----------------------------------------------------------
    Public Sub New()
        _alCommands = New ArrayList
    End Sub

    Public Sub New(ByVal inconfig As String)
        _alCommands = New ArrayList
        ' Only stores the raw text; the fields stay empty until ParseSetup is called.
        Me.CurrentSetup = inconfig
    End Sub


    ''' <summary>
    ''' Copies the parsed values only; the raw setup text, download hours, command names and current
    ''' command are not copied. Reading setup.ProbeValue runs its getter, which can cut the source's
    ''' own stored value at its first slash.
    ''' </summary>
    Public Sub New(ByVal setup As VALRERELSetup)
        _alCommands = New ArrayList
        _sClock = setup.Clock
        _sClockUp = setup.ClockUp
        _sClockDown = setup.ClockDown
        _sLogInt = setup.LogInt
        _sMeasure = setup.Measure
        _sOutFormat = setup.OutFormat
        _sDownloadFormat = setup.DownloadFormat
        _s4Madis = setup.Madis4
        _s20Madis = setup.Madis20
        _sProbeLevel = setup.ProbeLevel
        _sReject = setup.Reject
        _sBattery = setup.Battery
        _sProbeValue = setup.ProbeValue
        _sOutInt = setup.OutInt
    End Sub


    '-----------------------------------------------------------
    '           Public Methods
    '-----------------------------------------------------------
    Public Sub SetCommandNames()
        ' Fills the command-name fields; no constructor here calls this, so they stay Nothing
        ' until it runs.
        _cmdSetup = "SETUP"
        _cmdClockUp = "CLOCKUP"
        _cmdClockDown = "CLOCKDN"
        _cmdLogInt = "LOGINT"
        _cmdMeasure = "MEASURE"
        _cmdOutFormat = "OUTFMT"
        _cmdDownloadFormat = "DOWNFMT"
        _cmd4Madis = "4MADIS"
        _cmd20Madis = "20MADIS"
        _cmdProbeLevel = "PROBLEVL"
        _cmdReject = "REJECT"
    End Sub

    '---------------------------------------------------------------
    '   Name: ParseSetup()
    '   Type: Public 
    '   Input Params: N/A
    '   Output Params: N/A
    '   Desc: This function breaks up the setup sent back from
    '           the meter.  The setup is then separated into its
    '           respective parts so it can updated in the GUI
    '---------------------------------------------------------------
    Public Sub ParseSetup()
        'Set up algorithm:
        '   Get entire setup in a string
        '   Break the setup into lines by splitting the \r\n character
        '   the output would be an array that contains the individual lines.
        '   array would be 17 elements
        '   increment through the array elements and break the lines into
        '       individual words by splitting on the blank character.
        Dim alResults As ArrayList
        Dim alValues As ArrayList
        Dim i As Short
        Dim j As Short

        Try

            ' Blank pieces are dropped before indexing, so i counts non-blank lines only, and an
            ' extra non-blank line in the reply would shift every later field.
            alResults = RemoveBlankElements(Split(_sCurrentSetup, vbCrLf))
            For i = 0 To alResults.Count - 1
                'For each line, split the words on a blank space and save each word into the
                'next available element in the array.
                alValues = RemoveBlankElements(Split(CStr(alResults(i)), " "))

                ' Runs of spaces split into empty pieces that RemoveBlankElements discards, so "A
                ' B   15" becomes A, B, 15 and index 2 picks 15. Most cases take that third word,
                ' while positions 1, 2, 6, 9, 14 and any beyond 16 are ignored.
                Select Case i
                    Case 0
                        _sClock = ""
                        ' The clock is the third to sixth words rejoined with single spaces.
                        _sClock = CStr(alValues(2)) & " " & CStr(alValues(3)) & " " & CStr(alValues(4)) & " " & CStr(alValues(5))
                    Case 3
                        _sLogInt = CStr(alValues(2))
                    Case 4
                        _sMeasure = CStr(alValues(2))
                    Case 5
                        _sOutInt = CStr(alValues(2))
                    Case 7
                        _sOutFormat = CStr(alValues(2))
                    Case 8
                        _sDownloadFormat = CStr(alValues(2))
                    Case 10
                        _s4Madis = CStr(alValues(2))
                    Case 11
                        _s20Madis = CStr(alValues(2))
                    Case 12
                        _sProbeLevel = CStr(alValues(2))
                    Case 13
                        _sReject = CStr(alValues(2))
                    Case 15
                        _sBattery = CStr(alValues(2))
                    Case 16
                        _sProbeValue = ""
                        ' The probe value is every word from the fourth on, each prefixed with a
                        ' space and then trimmed; the words X, Y, Z, 1.5, /, 2 give "1.5 / 2", and
                        ' with three or fewer words the value stays empty.
                        If alValues.Count > 3 Then
                            For j = 3 To alValues.Count - 1
                                _sProbeValue += " " & alValues(j)
                            Next
                        End If
                        _sProbeValue = _sProbeValue.Trim
                End Select
                alValues.Clear()
            Next

        Catch ex As Exception
            ' A line with too few words throws on its index; fields set from earlier lines are
            ' kept and later lines are not parsed.
            MsgBox(ex.Message)
        Finally
            alResults = Nothing
            alValues = Nothing
        End Try
    End Sub


    '---------------------------------------------------------------
    '   Name: BuildCommand
    '   Type: Public 
    '   Input Params: cmd, value
    '   Output Params: String
    '   Desc: Builds a meter command line from a command name and value.
    '---------------------------------------------------------------
    Public Function BuildCommand(ByVal cmd As String, ByVal value As String) As String
        ' No spaces surround the slash here: BuildCommand("LOGINT", "15") gives "&*LOGINT/15" plus
        ' CR LF.
        Return ("&*" & cmd & "/" & value & vbCrLf)
    End Function


    '---------------------------------------------------------------
    '   Name: RemoveBlankElements()
    '   Type: Public Shared
    '   Input Params: Values
    '   Output Params: ArrayList
    '   Desc: This routine removes all array list elements that have
    '           a blank value
    '---------------------------------------------------------------
    Public Shared Function RemoveBlankElements(ByVal values() As String) As ArrayList
        Dim i As Integer = 0
        Dim alValues As ArrayList = New ArrayList
        Try
            For i = 0 To (values.Length - 1)
                ' VB string comparison treats Nothing as equal to an empty string, so Nothing
                ' elements are dropped too.
                If values(i) <> "" Then
                    alValues.Add(values(i))
                End If
            Next
            ' The return value is taken before Finally clears the local, so the caller still
            ' receives the list; after an error the function ends without Return and yields
            ' Nothing.
            Return (alValues)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            alValues = Nothing
        End Try
    End Function

    Public Property Clock() As String
        Get
            Return _sClock
        End Get
        Set(ByVal Value As String)
            _sClock = Value
        End Set
    End Property

    Public Property ClockUp() As String
        Get
            Return _sClockUp
        End Get
        Set(ByVal Value As String)
            _sClockUp = Value
        End Set
    End Property

    Public Property ClockDown() As String
        Get
            Return _sClockDown
        End Get
        Set(ByVal Value As String)
            _sClockDown = Value
        End Set
    End Property

    Public Property LogInt() As String
        Get
            Return _sLogInt
        End Get
        Set(ByVal Value As String)
            _sLogInt = Value
        End Set
    End Property

    Public Property Measure() As String
        Get
            Return _sMeasure
        End Get
        Set(ByVal Value As String)
            _sMeasure = Value
        End Set
    End Property

    Public Property OutInt() As String
        Get
            Return _sOutInt
        End Get
        Set(ByVal value As String)
            _sOutInt = Value
        End Set
    End Property

    Public Property OutFormat() As String
        Get
            Return _sOutFormat
        End Get
        Set(ByVal Value As String)
            _sOutFormat = Value
        End Set
    End Property

    Public Property DownloadFormat() As String
        Get
            Return _sDownloadFormat
        End Get
        Set(ByVal Value As String)
            _sDownloadFormat = Value
        End Set
    End Property

    Public Property DownloadHours() As String
        Get
            Return _sDownloadHours
        End Get
        Set(ByVal Value As String)
            _sDownloadHours = Value
        End Set
    End Property

    Public Property Madis4() As String
        Get
            Return _s4Madis
        End Get
        Set(ByVal Value As String)
            _s4Madis = Value
        End Set
    End Property

    Public Property Madis20() As String
        Get
            Return _s20Madis
        End Get
        Set(ByVal Value As String)
            _s20Madis = Value
        End Set
    End Property

    Public Property ProbeLevel() As String
        Get
            Return _sProbeLevel
        End Get
        Set(ByVal Value As String)
            _sProbeLevel = Value
        End Set
    End Property

    Public Property Reject() As String
        Get
            Return _sReject
        End Get
        Set(ByVal Value As String)
            _sReject = Value
        End Set
    End Property

    Public Property Battery() As String
        Get
            Return _sBattery
        End Get
        Set(ByVal Value As String)
            _sBattery = Value
        End Set
    End Property

    Public Property ProbeValue() As String
        Get
            ' The getter cuts the stored value at its first slash and keeps the cut, so later
            ' reads and copies see the shorter text; "1.5 / 2" becomes "1.5 " with its trailing
            ' space. Values of two characters or fewer are returned untouched.
            If _sProbeValue IsNot Nothing Then
                If _sProbeValue.Length > 2 Then
                    Dim i As Short = CShort(_sProbeValue.IndexOf("/"))
                    If i <> -1 Then
                        _sProbeValue = _sProbeValue.Substring(0, i)
                    End If
                End If
            End If

            Return _sProbeValue
        End Get
        Set(ByVal Value As String)
            _sProbeValue = Value
        End Set
    End Property

    Public Property CurrentSetup() As String
        Get
            Return _sCurrentSetup
        End Get
        Set(ByVal Value As String)
            _sCurrentSetup = Value
        End Set
    End Property

    Public Property CurrentCommand() As String
        Get
            Return _cmdCurrent
        End Get
        Set(ByVal value As String)
            ' Set by the session's Update methods to a readable label of the command being sent.
            _cmdCurrent = value
        End Set
    End Property
End Class
