' Shared helpers for the program's forms: filling serial-port and baud-rate combo boxes from the
' machine's ports and saved settings, writing or appending lists of strings to text files, opening
' a file in Notepad, and filtering or checking strings. Each helper catches its own exceptions, so
' none of them passes an error back to its caller. The shared form handles and expiry date are
' held here for other code to set and read, and nothing in this class touches them.
Imports System.IO

Public Class [Global]

    Public Shared hControl As frmControl
    Public Shared hCommSetup As frmCommSetup
    Public Shared hAbout As frmAbout
    Public Shared dteExpiry As Date

#Region "Form_Methods"

    Public Shared Sub FillBaudRateCombo(ByVal box As ComboBox)
        Dim strTitles As String() = New String() {"4800", "9600", "19200", "38400", "57600", "115200"}
        Try
            box.Items.Clear()
            Dim i As Integer
            For i = 0 To strTitles.Length - 1
                box.Items.Add(strTitles(i))
            Next

            box.SelectedIndex = 1    '9600 baud is default selection
            ' The saved baud rate replaces the default only when it matches one of the listed
            ' entries exactly; otherwise 9600 stays selected.
            If box.Items.Contains(My.Settings.baudRate) Then box.Text = My.Settings.baudRate
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub FillCommPortCombo(ByVal box As ComboBox)
        Try
            box.Items.Clear()
            Dim strPort As String
            For Each strPort In My.Computer.Ports.SerialPortNames
                ' The IndexOf check keeps one entry per port name, even when the port list names a
                ' port more than once.
                If (box.Items.IndexOf(strPort) < 0) Then box.Items.Add(strPort)
            Next
            ' Sorting is by text, so for example COM10 comes before COM2.
            box.Sorted = True
        Catch ex As Exception
            ' If the port list cannot be read, a placeholder entry is shown so the selection step
            ' below has something to select.
            box.Items.Add("(NONE)")
        Finally
            ' The saved port is preferred; otherwise the first entry is selected. If no ports
            ' exist and no error occurred, the box stays empty with nothing selected.
            If box.Items.Count > 0 Then
                If box.Items.Contains(My.Settings.comPort) Then
                    box.Text = My.Settings.comPort
                Else
                    box.SelectedIndex = 0
                End If
            End If
        End Try
    End Sub

    Public Shared Sub WriteListToFile(ByVal list As ArrayList, ByVal filepath As String)
        Dim sw As StreamWriter = Nothing
        Dim l As Long
        Try
            ' A missing or empty list is reported and nothing is written, so an existing file is
            ' left untouched.
            If list Is Nothing OrElse list.Count < 1 Then
                MessageBox.Show("No data was found to write to file." & vbCrLf & "Please download and try again.", "No Data Detected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            If File.Exists(filepath) Then
                ' Answering No returns before the file is opened, leaving it as it was.
                If MessageBox.Show(filepath + " already exists. " & vbCrLf & "If you proceed, the file will be overridden." & vbCrLf & "Do you wish to override the existing version?", "Override Existing File", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Return
            End If

            sw = New StreamWriter(filepath)
            For l = 0 To list.Count - 1
                ' Items are written back to back with no separator, so each item must carry its
                ' own line breaks; AppendListToFile instead ends every item with a new line.
                sw.Write(CStr(list(l)))
            Next
            sw.Close()
        Catch ex As Exception
            MsgBox("Error writing formatted output file.", MsgBoxStyle.Exclamation)
            ' Closing here releases the file handle after a failed write.
            If sw IsNot Nothing Then sw.Close() : sw = Nothing
        End Try
    End Sub

    Public Shared Sub AppendListToFile(ByVal list As ArrayList, ByVal filepath As String)
        Dim sw As StreamWriter
        Try
            Dim l As Long
            ' Unlike WriteListToFile, an empty list returns silently.
            If list Is Nothing OrElse list.Count < 1 Then Return
            ' A missing file is created; an existing one gets the new lines added after its
            ' current content.
            If Not File.Exists(filepath) Then
                sw = New StreamWriter(filepath)
            Else
                sw = New StreamWriter(filepath, True)
            End If
            For l = 0 To list.Count - 1
                sw.WriteLine(CStr(list(l)))
            Next
            sw.Close()
        Catch ex As Exception
            MsgBox("Error writing formatted output file.", MsgBoxStyle.Exclamation)
        Finally
            If sw IsNot Nothing Then sw.Close() : sw = Nothing
        End Try
    End Sub

    Public Shared Sub OpenFileInNotePad(ByVal filepath As String)
        Try
            If Not File.Exists(filepath) Then Return
            ' Quoted, so that the path reaches the viewer whole (Mono parses the arguments as a shell would).
            Process.Start("notepad.exe", """" & filepath & """")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Shared Function RemoveBlankElements(ByVal values As String()) As ArrayList
        Dim i As Integer = 0
        Dim list As New ArrayList()   'Modified to remove non-valid values from array string
        Try
            For i = 0 To values.Length - 1
                ' Entries that are empty or only a line break are dropped, e.g. splitting "a,,b"
                ' on commas gives "a", "" and "b", and the list returned holds "a" and "b".
                If values(i) = "" OrElse values(i) = vbCr OrElse values(i) = vbLf OrElse values(i) = vbCrLf Then Continue For
                list.Add(values(i))   'Modified to remove non-valid values from array string
            Next
            Return list
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Clearing the local here does not affect the result, because Return has already taken
            ' the list reference.
            list = Nothing
        End Try
    End Function

    Public Shared Function IsValidFileName(ByVal filename As String) As Boolean
        ' The set includes '.', so a name with an extension such as "log.txt" fails the check.
        Dim chars As String = ".,:;'|\/=+{}[]?<>()@%?!*"  'Invalid chars
        Dim i As Short
        Try
            For i = 0 To chars.Length - 1
                If filename.IndexOf(chars(i)) <> -1 Then Return False
            Next
            Return True
        Catch ex As Exception
            ' A null filename makes IndexOf throw; after the message the function returns False,
            ' the default value for Boolean.
            MsgBox(ex.Message)
        End Try
    End Function

#End Region

End Class
