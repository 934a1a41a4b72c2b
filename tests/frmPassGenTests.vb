' Drives the real frmPassGen through its controls, as a user would.
Public Class frmPassGenTests
    ''' <summary>
    ''' Symbol characters the generator may draw from when random characters are ticked; the set
    ''' theory checks each password character against this list.
    ''' </summary>
    Private Const Symbols As String = ",./;'[]\`~!@#$%^&*()_+-={}|:<>?"

    ''' <summary>
    ''' Searches the whole control tree and casts the first match; a misspelled name leaves the
    ''' array empty, so indexing throws and the test fails there.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Status(ByVal form As Form) As String
        ' The status label sits in the strip's Items, not the form's Controls, so it is reached
        ' through the strip by key.
        Return Find(Of StatusStrip)(form, "statBar1").Items("statLbl1").Text
    End Function

    ' Runs the action and returns the caption of the message box it showed, closing it; Nothing if none.
    Private Shared Function DialogCaption(ByVal action As Action) As String
        Dim caption As String = Nothing
        ' The topmost open form before the action runs is taken as the owner; any newer topmost
        ' form seen later is treated as the message box.
        Dim owner As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        ' A Windows Forms timer ticks through the message loop that a modal box runs, so the tick
        ' fires while the action is still blocked inside the box.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim newest As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   If newest IsNot owner Then
                                       ' Stopping before closing means only the first new form is
                                       ' caught and closed.
                                       timer.Stop()
                                       caption = newest.Text
                                       newest.Close()
                                   End If
                               End Sub
        timer.Start()
        ' With no box shown, no tick ever finds a newer form, so caption stays Nothing.
        action()
        timer.Dispose()
        Return caption
    End Function

    ''' <summary>
    ''' The length goes in as text so that invalid and padded input reach the form's own parsing;
    ''' PerformClick runs the handler synchronously, so the password box is filled on return.
    ''' </summary>
    Private Shared Function Generate(ByVal form As Form, ByVal length As String) As String
        Find(Of TextBox)(form, "txtLength").Text = length
        Find(Of Button)(form, "cmdGen").PerformClick()
        Return Find(Of TextBox)(form, "txtPass").Text
    End Function

    <Fact()>
    Public Sub StartShowsLettersLengthTenAndThanks()
        Using form As New frmPassGen
            form.Show()
            Assert.Equal("Letters", Find(Of ComboBox)(form, "cmbType").Text)
            Assert.Equal("10", Find(Of TextBox)(form, "txtLength").Text)
            Assert.Equal("Thanks for using the Calterex Software Password Generator.", Status(form))
        End Using
    End Sub

    <Theory()>
    <InlineData(0, False, False)>
    <InlineData(0, True, False)>
    <InlineData(0, False, True)>
    <InlineData(0, True, True)>
    <InlineData(1, False, False)>
    <InlineData(1, False, True)>
    <InlineData(2, False, False)>
    <InlineData(2, True, False)>
    <InlineData(2, False, True)>
    <InlineData(2, True, True)>
    Public Sub GenerateDrawsFromTheChosenCharacterSet(ByVal type As Integer, ByVal lowercase As Boolean, ByVal randomChars As Boolean)
        Using form As New frmPassGen
            form.Show()
            Find(Of ComboBox)(form, "cmbType").SelectedIndex = type
            Find(Of CheckBox)(form, "chkLowercase").Checked = lowercase
            Find(Of CheckBox)(form, "chkRandomChars").Checked = randomChars
            Dim sets As New List(Of String)
            ' Expected sets by index: 0 gives uppercase only, 1 digits only, 2 both; lowercase is
            ' never combined with index 1, which disables it.
            If type <> 1 Then sets.Add("ABCDEFGHIJKLMNOPQRSTUVWXYZ")
            If type <> 0 Then sets.Add("0123456789")
            If lowercase Then sets.Add("abcdefghijklmnopqrstuvwxyz")
            If randomChars Then sets.Add(Symbols)

            ' 200 characters make it very likely that every chosen set appears at least once,
            ' which the second All check needs.
            Dim pass As String = Generate(form, "200")

            Assert.Equal(200, pass.Length)
            ' The first check rejects any character outside the chosen sets; the next requires
            ' each chosen set to contribute at least one character.
            Assert.All(pass, Sub(c) Assert.Contains(sets, Function(s) s.Contains(c)))
            Assert.All(sets, Sub(s) Assert.Contains(pass, Function(c) s.Contains(c)))
            Assert.Equal("Password generated.", Status(form))
        End Using
    End Sub

    <Fact()>
    Public Sub NumbersDisablesAndUnticksLowercase()
        Using form As New frmPassGen
            form.Show()
            Dim type As ComboBox = Find(Of ComboBox)(form, "cmbType")
            Dim lowercase As CheckBox = Find(Of CheckBox)(form, "chkLowercase")
            lowercase.Checked = True
            ' Switching to numbers must both disable and clear the box, so lowercase cannot reach
            ' a digits-only password.
            type.SelectedIndex = 1
            Assert.False(lowercase.Enabled)
            Assert.False(lowercase.Checked)
            type.SelectedIndex = 2
            Assert.True(lowercase.Enabled)
        End Using
    End Sub

    <Fact()>
    Public Sub CopyPutsThePasswordOnTheClipboard()
        Using form As New frmPassGen
            form.Show()
            Dim pass As String = Generate(form, "12")
            Find(Of Button)(form, "btnCopy").PerformClick()
            ' Clipboard access requires the test to run on a single-threaded apartment thread.
            Assert.Equal(pass, Clipboard.GetText())
            Assert.Equal("Password copied succesfully.", Status(form))
        End Using
    End Sub

    <Fact()>
    Public Sub OptionsAreSavedWhenTickedAndShownAtTheNextStart()
        Dim wanted As New Dictionary(Of String, Boolean)
        Using form As New frmPassGen
            form.Show()
            For Each name As String In {"chkLowercase", "chkRandomChars"}
                Dim box As CheckBox = Find(Of CheckBox)(form, name)
                Dim binding As Binding = box.DataBindings("Checked")
                Dim settings As Configuration.ApplicationSettingsBase = CType(binding.DataSource, Configuration.ApplicationSettingsBase)
                ' Flipping the current value forces a change whichever state an earlier run left
                ' saved.
                wanted(name) = Not box.Checked
                box.Checked = wanted(name)
                ' Reload drops in-memory values and rereads stored ones, so this passes only if
                ' ticking the box saved the setting at once.
                settings.Reload()
                Assert.Equal(wanted(name), CBool(settings(binding.BindingMemberInfo.BindingField)))
            Next
        End Using
        ' A fresh form must show the flipped values it reads from the saved settings.
        Using form As New frmPassGen
            form.Show()
            Assert.Equal(wanted("chkLowercase"), Find(Of CheckBox)(form, "chkLowercase").Checked)
            Assert.Equal(wanted("chkRandomChars"), Find(Of CheckBox)(form, "chkRandomChars").Checked)
        End Using
    End Sub

    <Fact()>
    Public Sub ExitClosesTheWindow()
        ' No Using here: Exit must close the shown form, and closing a modeless form disposes it,
        ' which IsDisposed confirms.
        Dim form As New frmPassGen
        form.Show()
        Find(Of Button)(form, "btnExit").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Theory()>
    <InlineData("0")>
    <InlineData("abc")>
    Public Sub LengthBelowOneOrNotANumberShowsAnErrorAndMakesNothing(ByVal length As String)
        Using form As New frmPassGen
            form.Show()
            ' Both inputs must raise a box captioned Error and leave the password box empty.
            Assert.Equal("Error", DialogCaption(Sub() Generate(form, length)))
            Assert.Equal("", Find(Of TextBox)(form, "txtPass").Text)
        End Using
    End Sub

    <Fact()>
    Public Sub LengthWithALeadingZeroMakesThatMany()
        Using form As New frmPassGen
            form.Show()
            ' "010" must be read as 10, not rejected.
            Assert.Equal(10, Generate(form, "010").Length)
        End Using
    End Sub

    <Fact()>
    Public Sub LengthAboveTheLimitShowsAnErrorAndMakesOneThousand()
        Using form As New frmPassGen
            form.Show()
            ' Set inside the lambda because Generate runs within DialogCaption; it is read only
            ' after that returns.
            Dim pass As String = Nothing
            Assert.Equal("Error", DialogCaption(Sub() pass = Generate(form, "1500")))
            ' Over the limit, the form resets the length box to 1000 and still generates that many
            ' characters.
            Assert.Equal("1000", Find(Of TextBox)(form, "txtLength").Text)
            Assert.Equal(1000, pass.Length)
        End Using
    End Sub

    <Fact()>
    Public Sub CopyWithAnEmptyBoxShowsAnError()
        Using form As New frmPassGen
            form.Show()
            Assert.Equal("Error", DialogCaption(Sub() Find(Of Button)(form, "btnCopy").PerformClick()))
            ' The status keeps its start text, so a failed copy reports no success.
            Assert.Equal("Thanks for using the Calterex Software Password Generator.", Status(form))
        End Using
    End Sub
End Class
