Public Class frmPassGen
    ''' <summary>
    ''' Names each lowercase letter by its zero-based place in the alphabet, a as 0 through z as 25.
    ''' </summary>
    Public Enum Letters
        a = 0
        b = 1
        c = 2
        d = 3
        e = 4
        f = 5
        g = 6
        h = 7
        i = 8
        j = 9
        k = 10
        l = 11
        m = 12
        n = 13
        o = 14
        p = 15
        q = 16
        r = 17
        s = 18
        t = 19
        u = 20
        v = 21
        w = 22
        x = 23
        y = 24
        z = 25
    End Enum


    ''' <summary>
    ''' Saving here writes vLowercase and vRandomChars to disk whenever the form closes, including
    ''' through btnExit, whose Me.Close raises this event.
    ''' </summary>
    Private Sub frmPassGen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Save()
    End Sub

    Private Sub frmPassGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 is the letters mode, so cmdGen_Click has a matching branch from the first click;
        ' the change from no selection also raises cmbType_SelectedIndexChanged, which enables
        ' chkLowercase.
        cmbType.SelectedIndex = 0

        statLbl1.Text = "Thanks for using the Calterex Software Password Generator."
    End Sub

    ''' <summary>
    ''' Returns a uniform value from minValue up to maxValue minus one by rejection sampling. limit
    ''' is the largest multiple of range not above 2^32, and draws at or over it are retried so
    ''' every remainder is equally likely. For range 26, 2^32 Mod 26 is 22, so limit is 4294967274
    ''' and only the top 22 values are redrawn. A range of zero would divide by zero in the Mod.
    ''' </summary>
    Private Shared Function NextIndex(ByVal rng As System.Security.Cryptography.RandomNumberGenerator, ByVal minValue As Integer, ByVal maxValue As Integer) As Integer
        Dim range As Long = maxValue - minValue
        Dim limit As Long = 4294967296L - (4294967296L Mod range)
        Dim buffer(3) As Byte
        Dim value As Long
        Do
            rng.GetBytes(buffer)
            ' ToUInt32 yields 0 to 2^32 - 1, held in a Long so the comparison with limit never
            ' sees a negative number.
            value = BitConverter.ToUInt32(buffer, 0)
        Loop While value >= limit
        Return minValue + CInt(value Mod range)
    End Function

    ''' <summary>
    ''' Picks one of four alphabets from the saved settings rather than the checkboxes, relying on
    ''' their handlers to have written the settings. Each NextIndex upper bound equals its string's
    ''' length (26, 52, 57, 83, with 31 symbols), so a string and its number must change together or
    ''' Substring can go out of range.
    ''' </summary>
    Private Sub genLetters()
        Dim count As Integer

        Dim lettersList As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim lettersList2 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim lettersList3 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ,./;'[]\`~!@#$%^&*()_+-={}|:<>?"
        Dim lettersList4 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz,./;'[]\`~!@#$%^&*()_+-={}|:<>?"
        Dim myRandom As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim letter As System.Text.StringBuilder = New System.Text.StringBuilder

        Dim myIndex, myIndex2, myIndex3, myIndex4, temp, temp2, temp3, temp4 As Integer

        If My.Settings.vLowercase = True Then
            If My.Settings.vRandomChars = True Then
                ' The loop compares count with the box text read as a number, so "010" or " 10 "
                ' also gives 10 characters.
                Do While count < txtLength.Text
                    For temp4 = 1 To 1
                        ' The inner loop runs exactly once, so each pass of the outer loop appends
                        ' one character. txtPass is rewritten every pass, so it holds the full
                        ' password when the loop ends.
                        myIndex4 = NextIndex(myRandom, 0, 83)
                        letter.Append(lettersList4.Substring(myIndex4, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            Else
                Do While count < txtLength.Text
                    For temp3 = 1 To 1
                        myIndex3 = NextIndex(myRandom, 0, 52)
                        letter.Append(lettersList2.Substring(myIndex3, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            End If
        Else
            If My.Settings.vRandomChars = True Then
                Do While count < txtLength.Text
                    For temp2 = 1 To 1
                        myIndex2 = NextIndex(myRandom, 0, 57)
                        letter.Append(lettersList3.Substring(myIndex2, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            Else
                Do While count < txtLength.Text
                    For temp = 1 To 1
                        myIndex = NextIndex(myRandom, 0, 26)
                        letter.Append(lettersList.Substring(myIndex, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            End If
        End If
        ' The generator is created per call and released here once the password is complete.
        myRandom.Dispose()
        
    End Sub

    ''' <summary>
    ''' vLowercase is never read here, so digits mode ignores the lowercase option; the bounds 10
    ''' and 41 are the lengths of the two strings.
    ''' </summary>
    Private Sub genNumbers()
        Dim count As Integer

        Dim numbersList As String = "0123456789"
        Dim numbersList2 As String = "0123456789,./;'[]\`~!@#$%^&*()_+-={}|:<>?"
        Dim myRandom As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim letter As System.Text.StringBuilder = New System.Text.StringBuilder

        Dim myIndex, myIndex2, temp, temp2 As Integer

        If My.Settings.vRandomChars = True Then
            Do While count < txtLength.Text
                For temp2 = 1 To 1
                    myIndex2 = NextIndex(myRandom, 0, 41)
                    letter.Append(numbersList2.Substring(myIndex2, 1))
                Next
                txtPass.Text = letter.ToString()
                count += 1
            Loop
        Else
            Do While count < txtLength.Text
                For temp = 1 To 1
                    myIndex = NextIndex(myRandom, 0, 10)
                    letter.Append(numbersList.Substring(myIndex, 1))
                Next
                txtPass.Text = letter.ToString()
                count += 1
            Loop
        End If
        myRandom.Dispose()

    End Sub

    ''' <summary>
    ''' Letters plus digits, in four alphabets chosen as in genLetters; the bounds 36, 62, 67 and 93
    ''' match each string's length.
    ''' </summary>
    Private Sub genBoth()
        Dim count As Integer

        Dim bothList As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim bothList2 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim bothList3 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789,./;'[]\`~!@#$%^&*()-=_+{}|:<>?"
        Dim bothList4 As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789,./;'[]\`~!@#$%^&*()-=_+{}|:<>?"
        Dim myRandom As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim letter As System.Text.StringBuilder = New System.Text.StringBuilder

        Dim myIndex, myIndex2, myIndex3, myIndex4, temp, temp2, temp3, temp4 As Integer

        If My.Settings.vLowercase = True Then
            If My.Settings.vRandomChars = True Then
                Do While count < txtLength.Text
                    For temp4 = 1 To 1
                        myIndex4 = NextIndex(myRandom, 0, 93)
                        letter.Append(bothList4.Substring(myIndex4, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            Else
                Do While count < txtLength.Text
                    For temp3 = 1 To 1
                        myIndex3 = NextIndex(myRandom, 0, 62)
                        letter.Append(bothList2.Substring(myIndex3, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            End If
        Else
            If My.Settings.vRandomChars = True Then
                Do While count < txtLength.Text
                    For temp2 = 1 To 1
                        myIndex2 = NextIndex(myRandom, 0, 67)
                        letter.Append(bothList3.Substring(myIndex2, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            Else
                Do While count < txtLength.Text
                    For temp = 1 To 1
                        myIndex = NextIndex(myRandom, 0, 36)
                        letter.Append(bothList.Substring(myIndex, 1))
                    Next
                    txtPass.Text = letter.ToString()
                    count += 1
                Loop
            End If
        End If
        myRandom.Dispose()
        

    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        ' Clearing first means that when validation shows an error, no generator runs and txtPass
        ' stays empty, so the success status below is skipped.
        txtPass.Text = ""

        If cmbType.SelectedIndex = 0 Then
            ' Text that is not a number is reported before it is compared as a number.
            If Not IsNumeric(txtLength.Text) OrElse txtLength.Text < 1 Then
                MsgBox("Your length has to be non-zero.", MsgBoxStyle.OkOnly, "Error")
            ElseIf txtLength.Text > 1000 Then
                MsgBox("There is a 1000 character limit.", MsgBoxStyle.OkOnly, "Error")
                ' Rewrites the box as "1000" before generating, so the loop ends at 1000
                ' characters.
                txtLength.Text = "1000"
                genLetters()
            Else
                genLetters()
            End If
        ElseIf cmbType.SelectedIndex = 1 Then
            If Not IsNumeric(txtLength.Text) OrElse txtLength.Text < 1 Then
                MsgBox("Your length has to be non-zero.", MsgBoxStyle.OkOnly, "Error")
            ElseIf txtLength.Text > 1000 Then
                MsgBox("There is a 1000 character limit.", MsgBoxStyle.OkOnly, "Error")
                txtLength.Text = "1000"
                genNumbers()
            Else
                genNumbers()
            End If
        ElseIf cmbType.SelectedIndex = 2 Then
            If Not IsNumeric(txtLength.Text) OrElse txtLength.Text < 1 Then
                MsgBox("Your length has to be non-zero.", MsgBoxStyle.OkOnly, "Error")
            ElseIf txtLength.Text > 1000 Then
                MsgBox("There is a 1000 character limit.", MsgBoxStyle.OkOnly, "Error")
                txtLength.Text = "1000"
                genBoth()
            Else
                genBoth()
            End If
        End If

        ' The status changes only when a generator produced text, since every error path leaves
        ' txtPass empty.
        If txtPass.Text <> "" Then statLbl1.Text = "Password generated."

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' Leaving the box checked in digits mode would do nothing, because genNumbers never reads
        ' vLowercase; unchecking it here also raises chkLowercase_CheckedChanged, which saves
        ' False. Returning to another mode re-enables the box but leaves it unchecked.
        If cmbType.SelectedIndex = 1 Then
            chkLowercase.Enabled = False
            If chkLowercase.Checked = True Then
                chkLowercase.Checked = False
            End If
        Else
            chkLowercase.Enabled = True
        End If
    End Sub

    Private Sub chkLowercase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLowercase.CheckedChanged
        ' This handler runs before the binding updates the setting, so it writes the new value
        ' itself and saves, and the choice persists even without a normal close.
        My.Settings.vLowercase = chkLowercase.Checked
        My.Settings.Save()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Clipboard.SetText throws on an empty string, so the empty case is caught here and shown
        ' as a message instead.
        If txtPass.Text <> "" Then
            Clipboard.SetText(txtPass.Text)
            statLbl1.Text = "Password copied succesfully."
        Else
            MsgBox("There is nothing to copy in the password box.", MsgBoxStyle.OkOnly, "Error")
        End If
    End Sub

    Private Sub chkRandomChars_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRandomChars.CheckedChanged
        ' Like the lowercase box, this writes and saves the setting at once; the generators read
        ' vRandomChars, not the checkbox.
        My.Settings.vRandomChars = chkRandomChars.Checked
        My.Settings.Save()
    End Sub

End Class
