''' <summary>
''' Collects an SMS schedule and up to five mobile contacts on a form, then packs them into one
''' comma-separated string in returnString when Apply is pressed. Each contact box is checked when
''' it loses focus. The result is kept in a per-box flag, and a failed check disables Apply. Moving
''' the mouse over Apply recomputes its state from all five flags. Apply fills empty boxes with
''' "NOP", rewrites numbers that start with 0 into +61 form, and appends the time fields, contacts
''' and eight checkbox flags in a fixed order before setting resultRT.
''' </summary>
Public Class smsMenu

    Public returnString As String

    ''' <summary>
    ''' Converts the contact boxes in place, so after Apply they show exactly what went into
    ''' returnString. The same empty / leading-zero rule is repeated for each of the five boxes.
    ''' </summary>
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' An empty contact becomes the placeholder "NOP", so its position in the output still
        ' holds a field.
        If TextBox1.Text.Length = 0 Then
            TextBox1.Text = "NOP"
        ElseIf TextBox1.Text.StartsWith("0") Then
            ' Drops the leading 0 and adds the country code, e.g. 0412345678 becomes +61412345678.
            ' A contact already converted by an earlier Apply is left as it is.
            TextBox1.Text = TextBox1.Text.Remove(0, 1)
            TextBox1.Text = "+61" + TextBox1.Text
        End If

        If TextBox2.Text.Length = 0 Then
            TextBox2.Text = "NOP"
        ElseIf TextBox2.Text.StartsWith("0") Then
            TextBox2.Text = TextBox2.Text.Remove(0, 1)
            TextBox2.Text = "+61" + TextBox2.Text
        End If

        If TextBox3.Text.Length = 0 Then
            TextBox3.Text = "NOP"
        ElseIf TextBox3.Text.StartsWith("0") Then
            TextBox3.Text = TextBox3.Text.Remove(0, 1)
            TextBox3.Text = "+61" + TextBox3.Text
        End If

        If TextBox4.Text.Length = 0 Then
            TextBox4.Text = "NOP"
        ElseIf TextBox4.Text.StartsWith("0") Then
            TextBox4.Text = TextBox4.Text.Remove(0, 1)
            TextBox4.Text = "+61" + TextBox4.Text
        End If

        If TextBox5.Text.Length = 0 Then
            TextBox5.Text = "NOP"
        ElseIf TextBox5.Text.StartsWith("0") Then
            TextBox5.Text = TextBox5.Text.Remove(0, 1)
            TextBox5.Text = "+61" + TextBox5.Text
        End If

        ' Plain assignment restarts the string, so pressing Apply again rebuilds it instead of
        ' appending. The first five fields are start hour, start minute, stop hour, stop minute
        ' and interval, in that order.
        returnString = NumericUpDownStartHour.Value.ToString() + "," + NumericUpDownStartMin.Value.ToString() + ","
        returnString = returnString + NumericUpDownStopHour.Value.ToString() + "," + NumericUpDownStopMin.Value.ToString() + ","
        returnString = returnString + NumericUpDownInterval.Value.ToString() + ","

        ' Contacts follow in box order as fields six to ten, each ending with a comma. An empty
        ' box appears there as NOP.
        returnString = returnString + TextBox1.Text + ","
        returnString = returnString + TextBox2.Text + ","
        returnString = returnString + TextBox3.Text + ","
        returnString = returnString + TextBox4.Text + ","
        returnString = returnString + TextBox5.Text + ","

        ' Each of the seven numbered checkboxes adds "1" when checked and "0" otherwise, in
        ' numeric order.
        If CheckBox1.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox2.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox3.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox4.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox5.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox6.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        If CheckBox7.Checked = True Then
            returnString = returnString + "1" + ","
        Else
            returnString = returnString + "0" + ","
        End If

        ' The outside-list flag is the eighteenth and last field, with no trailing comma. For
        ' example, 8:00 to 17:30 every 15, one contact 0412345678, boxes 1 and outside-list
        ' checked gives 8,0,17,30,15,+61412345678,NOP,NOP,NOP,NOP,1,0,0,0,0,0,0,1.
        If CheckBoxOutsideList.Checked = True Then
            returnString = returnString + "1"
        Else
            returnString = returnString + "0"
        End If

        ' Set only after returnString is fully built.
        resultRT = True

    End Sub

    ''' <summary>
    ''' An empty number counts as valid because contacts are optional. Any length other than 10
    ''' shows a message and returns False. A ten-character value returns True unless the Val/CInt
    ''' conversion throws. The argument is not modified.
    ''' </summary>
    Private Function checkValidNumber(ByRef mobNumber As String) As Boolean

        If mobNumber.Length = 0 Then
            Return True
        Else

            If mobNumber.Length <> 10 Then
                MessageBox.Show("Mobile no must be 10 char long, starting with 04")
                Return False
            Else
                Try
                    Dim no As Integer = CInt(Val(mobNumber))
                Catch ex As Exception
                    MessageBox.Show("Not valid number")
                    Return False
                End Try
                Return True
            End If

        End If

    End Function

    ''' <summary>
    ''' One flag per contact box, holding the outcome of that box's last Leave check. They start
    ''' True so a form with nothing typed still allows Apply.
    ''' </summary>
    Private box1 As Boolean = True
    Private box2 As Boolean = True
    Private box3 As Boolean = True
    Private box4 As Boolean = True
    Private box5 As Boolean = True

    ''' <summary>
    ''' Starts True and is set True again at the end of each Apply.
    ''' </summary>
    Public resultRT As Boolean = True

    ''' <summary>
    ''' Checks run in a fixed order: empty, length, "04" prefix, then numeric parse. The first
    ''' failure shows its message and stops, so only one message appears per Leave.
    ''' </summary>
    Private Sub TextBox1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

        ' Clearing a box counts as passing, which undoes an earlier failure for this box.
        If TextBox1.Text.Length = 0 Then
            box1 = True
            ButtonApply.Enabled = True
            Exit Sub
        End If

        ' Each failure disables Apply, so it cannot be pressed with the invalid entry, by mouse
        ' or by keyboard.
        If TextBox1.Text.Length <> 10 Then
            MessageBox.Show("Mobile no must be 10 char long, starting with 04")
            ButtonApply.Enabled = False
            box1 = False
            Exit Sub
        End If

        ' This runs after the length check, so a ten-character entry with the wrong start gets the
        ' more specific prefix message.
        If TextBox1.Text.StartsWith("04") = False Then
            MessageBox.Show("Mobile no must start with 04")
            ButtonApply.Enabled = False
            box1 = False
            Exit Sub
        End If

        ' The parsed value is discarded; only whether Convert.ToInt32 throws matters. For example,
        ' "04abc45678" fails with FormatException. A passing entry is at most 0499999999, which is
        ' well below Int32.MaxValue, so overflow cannot occur here.
        Try
            Dim no As Integer = Convert.ToInt32(TextBox1.Text)
        Catch ex As Exception
            MessageBox.Show("Not valid number")
            ButtonApply.Enabled = False
            box1 = False
            Exit Sub
        End Try

        ' Success re-enables Apply based on this box alone, even if another box's flag is still
        ' False. ButtonApply_MouseMove restores the combined state.
        box1 = True
        ButtonApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Same checks as TextBox1_Leave, recorded in box2.
    ''' </summary>
    Private Sub TextBox2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Leave

        If TextBox2.Text.Length = 0 Then
            box2 = True
            ButtonApply.Enabled = True
            Exit Sub
        End If

        If TextBox2.Text.Length <> 10 Then
            MessageBox.Show("Mobile no must be 10 char long, starting with 04")
            ButtonApply.Enabled = False
            box2 = False
            Exit Sub
        End If

        If TextBox2.Text.StartsWith("04") = False Then
            MessageBox.Show("Mobile no must start with 04")
            ButtonApply.Enabled = False
            box2 = False
            Exit Sub
        End If

        Try
            Dim no As Integer = Convert.ToInt32(TextBox2.Text)
        Catch ex As Exception
            MessageBox.Show("Not valid number")
            ButtonApply.Enabled = False
            box2 = False
            Exit Sub
        End Try

        box2 = True
        ButtonApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Same checks as TextBox1_Leave, recorded in box3.
    ''' </summary>
    Private Sub TextBox3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Leave

        If TextBox3.Text.Length = 0 Then
            box3 = True
            ButtonApply.Enabled = True
            Exit Sub
        End If

        If TextBox3.Text.Length <> 10 Then
            MessageBox.Show("Mobile no must be 10 char long, starting with 04")
            ButtonApply.Enabled = False
            box3 = False
            Exit Sub
        End If

        If TextBox3.Text.StartsWith("04") = False Then
            MessageBox.Show("Mobile no must start with 04")
            ButtonApply.Enabled = False
            box3 = False
            Exit Sub
        End If

        Try
            Dim no As Integer = Convert.ToInt32(TextBox3.Text)
        Catch ex As Exception
            MessageBox.Show("Not valid number")
            ButtonApply.Enabled = False
            box3 = False
            Exit Sub
        End Try

        box3 = True
        ButtonApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Same checks as TextBox1_Leave, recorded in box4.
    ''' </summary>
    Private Sub TextBox4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Leave

        If TextBox4.Text.Length = 0 Then
            box4 = True
            ButtonApply.Enabled = True
            Exit Sub
        End If

        If TextBox4.Text.Length <> 10 Then
            MessageBox.Show("Mobile no must be 10 char long, starting with 04")
            ButtonApply.Enabled = False
            box4 = False
            Exit Sub
        End If

        If TextBox4.Text.StartsWith("04") = False Then
            MessageBox.Show("Mobile no must start with 04")
            ButtonApply.Enabled = False
            box4 = False
            Exit Sub
        End If

        Try
            Dim no As Integer = Convert.ToInt32(TextBox4.Text)
        Catch ex As Exception
            MessageBox.Show("Not valid number")
            ButtonApply.Enabled = False
            box4 = False
            Exit Sub
        End Try

        box4 = True
        ButtonApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Same checks as TextBox1_Leave, recorded in box5.
    ''' </summary>
    Private Sub TextBox5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Leave

        If TextBox5.Text.Length = 0 Then
            box5 = True
            ButtonApply.Enabled = True
            Exit Sub
        End If

        If TextBox5.Text.Length <> 10 Then
            MessageBox.Show("Mobile no must be 10 char long, starting with 04")
            ButtonApply.Enabled = False
            box5 = False
            Exit Sub
        End If

        If TextBox5.Text.StartsWith("04") = False Then
            MessageBox.Show("Mobile no must start with 04")
            ButtonApply.Enabled = False
            box5 = False
            Exit Sub
        End If

        Try
            Dim no As Integer = Convert.ToInt32(TextBox5.Text)
        Catch ex As Exception
            MessageBox.Show("Not valid number")
            ButtonApply.Enabled = False
            box5 = False
            Exit Sub
        End Try

        box5 = True
        ButtonApply.Enabled = True

    End Sub

    ''' <summary>
    ''' A Leave handler that passes enables Apply without looking at the other boxes. This handler
    ''' recomputes Enabled from all five flags, so one failing box keeps Apply disabled even after
    ''' another box is fixed.
    ''' </summary>
    Private Sub ButtonApply_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonApply.MouseMove
        If box1 = False Then
            ButtonApply.Enabled = False
            Exit Sub
        End If

        If box2 = False Then
            ButtonApply.Enabled = False
            Exit Sub
        End If

        If box3 = False Then
            ButtonApply.Enabled = False
            Exit Sub
        End If

        If box4 = False Then
            ButtonApply.Enabled = False
            Exit Sub
        End If

        If box5 = False Then
            ButtonApply.Enabled = False
            Exit Sub
        End If

        ' Reached only when every flag is True.
        ButtonApply.Enabled = True

    End Sub

End Class
