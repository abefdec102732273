' Meter stand-in: plays the tide-level unit at the far end of the serial line (stubs/serial-line.sh
' joins it to the pseudo-terminal). It reads the unit's commands on standard input and answers on
' standard output from its own state: settings, clock, battery, probe reading and log. It is not
' the unit's firmware; it only answers the commands the program sends.
Imports System.IO
Imports System.Text
Imports System.Threading

Module Meter

    ReadOnly Settings As New Dictionary(Of String, Integer) From {
        {"LOGINT", 10}, {"MEASURE", 60}, {"OUTINT", 0}, {"OUTFMT", 2}, {"DOWNLFMT", 1},
        {"4MADIS", 150}, {"20MADIS", 1200}, {"PROBLEVL", 600}, {"REJECT", 1}}
    ReadOnly Units As New Dictionary(Of String, String) From {
        {"LOGINT", " MIN"}, {"MEASURE", " SEC"}, {"OUTINT", " SEC"}, {"4MADIS", " CM"}, {"20MADIS", " CM"}, {"PROBLEVL", " CM"}}
    ReadOnly Output As Stream = Console.OpenStandardOutput()
    ReadOnly Started As Date = Date.Now
    Dim ClockOffset As Double
    Dim PendingDownload As String
    Dim RealTime As Timer

    Function Clock() As Date
        Return Date.Now.AddSeconds(ClockOffset)
    End Function

    ' Metres of water over the probe: a semi-diurnal tide around 2 m.
    Function Tide(ByVal at As Date) As Double
        Return Math.Round(2 + 1.2 * Math.Sin(2 * Math.PI * (at - New Date(2000, 1, 1)).TotalHours / 12.42), 3)
    End Function

    Function Metres(ByVal value As Double) As String
        Return value.ToString("0.000", Globalization.CultureInfo.InvariantCulture)
    End Function

    Sub Send(ByVal text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text & vbCrLf)
        SyncLock Output
            Output.Write(bytes, 0, bytes.Length)
            Output.Flush()
        End SyncLock
    End Sub

    Sub SendSetup()
        Dim now As Date = Clock()
        Dim report As New StringBuilder()
        report.AppendLine("CLOCK = " & now.ToString("dd MMM yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture).ToUpper())
        report.AppendLine("UNIT = TIDE LEVEL STAND-IN")
        report.AppendLine("LOGGED = " & LogTimes(Nothing).Count & " RECORDS")
        For Each name As String In New String() {"LOGINT", "MEASURE", "OUTINT"}
            report.AppendLine(Setting(name))
        Next
        report.AppendLine("OUTPORT = RS232")
        report.AppendLine(Setting("OUTFMT"))
        report.AppendLine(Setting("DOWNLFMT"))
        report.AppendLine("MEMORY = 97 % FREE")
        For Each name As String In New String() {"4MADIS", "20MADIS", "PROBLEVL", "REJECT"}
            report.AppendLine(Setting(name))
        Next
        report.AppendLine("UPTIME = " & CInt((Date.Now - Started).TotalMinutes) & " MIN")
        ' The battery runs down slowly while the stand-in runs.
        report.AppendLine("BATTERY = " & (12.8 - (Date.Now - Started).TotalHours / 100).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & " V DC")
        report.Append("PROBE STATUS = MEASURE " & Metres(Tide(now)) & " M")
        Send(report.ToString().Replace(Environment.NewLine, vbCrLf))
    End Sub

    Function Setting(ByVal name As String) As String
        Dim unit As String = ""
        Units.TryGetValue(name, unit)
        Return name & " = " & Settings(name) & unit
    End Function

    ' Record times of the log, which began a day before the stand-in started, one every logging
    ' interval, for the last hours given or for the whole log when hours is Nothing.
    Function LogTimes(ByVal hours As String) As List(Of Date)
        Dim times As New List(Of Date)
        Dim stepMinutes As Integer = Settings("LOGINT")
        Dim now As Date = Clock()
        Dim first As Date = Started.AddSeconds(ClockOffset).AddDays(-1)
        If hours IsNot Nothing AndAlso now.AddHours(-CInt(hours)) > first Then first = now.AddHours(-CInt(hours))
        Dim t As Date = New Date(first.Year, first.Month, first.Day, first.Hour, 0, 0)
        While t <= now
            If t >= first Then times.Add(t)
            t = t.AddMinutes(stepMinutes)
        End While
        Return times
    End Function

    Function Record(ByVal at As Date) As String
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Select Case Settings("DOWNLFMT")
            Case 2
                Return at.ToString("yyyy-MM-dd;HH:mm:ss", inv) & ";" & Metres(Tide(at))
            Case 3
                Return at.ToString("dd/MM/yy;HH:mm", inv) & ";" & CInt(Tide(at) * 1000)
            Case Else
                Return at.ToString("dd/MM/yyyy;HH:mm:ss", inv) & ";" & Metres(Tide(at))
        End Select
    End Function

    Sub SendLog(ByVal hours As String)
        Dim times As List(Of Date) = LogTimes(hours)
        ' The unit takes a moment to read its memory before the records follow.
        Thread.Sleep(1000)
        For i As Integer = 0 To times.Count - 1
            Send(Record(times(i)) & If(i = times.Count - 1, ";E", ""))
        Next
    End Sub

    ' One real-time line in the current output format; the program reads the time and tide from
    ' the fields its format places them in.
    Function RealTimeLine() As String
        Dim now As Date = Clock()
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim time As String = now.ToString("HH:mm:ss", inv)
        Dim level As String = Metres(Tide(now))
        Select Case Settings("OUTFMT")
            Case 1 : Return now.ToString("dd MM yyyy HH mm ss", inv) & " " & level
            Case 3 : Return now.ToString("dd/MM/yyyy", inv) & " " & time & " " & level
            Case 4 : Return now.ToString("dd/MM/yy", inv) & " " & time & " " & level
            Case 5 : Return level & " M " & time
            Case 6 : Return level & " " & now.ToString("dd/MM/yyyy", inv) & " " & time
            Case 7 : Return now.ToString("yyyy-MM-dd", inv) & " " & time & " " & level
            Case 8 : Return now.DayOfYear & " " & time & " " & level & " M"
            Case 9 : Return now.ToString("dd/MM/yyyy", inv) & " AT " & time & " MM " & CInt(Tide(now) * 1000)
            Case 10 : Return now.ToString("dd/MM/yyyy", inv) & " TIDE AT " & time & " T=" & level
            Case Else : Return time & " " & level
        End Select
    End Function

    Sub StartRealTime()
        If RealTime IsNot Nothing Then RealTime.Dispose() : RealTime = Nothing
        Dim seconds As Integer = Settings("OUTINT")
        If seconds > 0 Then RealTime = New Timer(Sub(state) Send(RealTimeLine()), Nothing, seconds * 1000, seconds * 1000)
    End Sub

    Sub Execute(ByVal line As String)
        Console.Error.WriteLine("meter got: " & line)
        Dim start As Integer = line.IndexOf("&*")
        If start < 0 Then Exit Sub
        Dim parts As String() = line.Substring(start + 2).Split("/"c)
        Dim name As String = parts(0).Trim().ToUpper()
        Dim value As String = If(parts.Length > 1, parts(1).Trim(), "")
        Select Case name
            Case "SETUP"
                SendSetup()
            Case "CLOCKUP", "CLOCKDN"
                ClockOffset += If(name = "CLOCKUP", 1, -1) * Val(value)
                Send(name & " = " & value & " SEC")
            Case "DOWNLOAD"
                PendingDownload = value.ToUpper()
                Send("DOWNLOAD " & PendingDownload & If(PendingDownload = "ALL", "", " HOURS") & " - SEND CONFIRM")
            Case "CONFIRM"
                If PendingDownload Is Nothing Then Send("NOTHING TO CONFIRM") : Exit Sub
                SendLog(If(PendingDownload = "ALL", Nothing, PendingDownload))
                PendingDownload = Nothing
            Case Else
                If Not Settings.ContainsKey(name) OrElse Not IsNumeric(value) Then Send("ERROR " & line.Trim()) : Exit Sub
                Settings(name) = CInt(value)
                Send(Setting(name))
                If name = "OUTINT" Then StartRealTime()
        End Select
    End Sub

    Sub Main()
        Dim input As Stream = Console.OpenStandardInput()
        Dim line As New StringBuilder()
        Dim b As Integer = input.ReadByte()
        While b >= 0
            If b = 13 OrElse b = 10 Then
                If line.Length > 0 Then Execute(line.ToString())
                line.Clear()
            Else
                line.Append(ChrW(b))
            End If
            b = input.ReadByte()
        End While
    End Sub

End Module
