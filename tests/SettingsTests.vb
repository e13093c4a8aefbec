''' <summary>
''' Checks the Settings panel: unregistered, it only shows the purchase prompt; registered, it fills
''' seven lists with the current quit moment, price and count. Save either stores a valid past date,
''' resets the elapsed seconds and rewrites the registration file, or refuses a date that does not
''' exist or lies ahead and changes nothing. Lists, Selected and OpenAndPick share one list order,
''' the file's, so picked values, selected texts and file lines match index by index.
''' </summary>
Public Class SettingsTests

    Private Const Purchase As String = "Please purchase at www.NorlarixMobileSolutions.example to enable personalisation. Thank you."

    ''' <summary>
    ''' The settings lists in the order of the registration file: hour, minute, day, month, year,
    ''' price per packet, smoked per day.
    ''' </summary>
    Private Shared Function Lists(ByVal form As Form1) As ComboBox()
        ' This order must match the file's lines after its first, because the tests compare
        ' Selected and the file line by line.
        Return {form.cmbHours, form.cmbMinutes, form.cmbDay, form.cmbMonth, form.cmbYear, form.cmbPricePerPacket, form.cmbNoSmokedPerDay}
    End Function

    Private Shared Function Selected(ByVal form As Form1) As String()
        Return Lists(form).Select(Function(list) list.Text).ToArray()
    End Function

    ''' <summary>
    ''' Opens Settings in the registered state, which the test sets itself, and picks a quit
    ''' moment, price and count.
    ''' </summary>
    Private Shared Function OpenAndPick(ByVal session As Session, ByVal picked As String()) As Form1
        Dim form As Form1 = session.Start()
        ' Set after Start, since Start makes a new form whose field would not carry an earlier
        ' value.
        session.Field("flgMyLastCigaretteIsRegistered") = True
        Assert.Empty(session.Click(form.mnuSettings))
        For i As Integer = 0 To picked.Length - 1
            Lists(form)(i).Text = picked(i)
        Next
        Return form
    End Function

    <Fact>
    Public Sub Settings_WhenUnregistered_ShowsThePurchasePromptAndNoPanel()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            Assert.Equal({Purchase}, session.Click(form.mnuSettings))
            Assert.False(form.fraSettings.Visible)
            Assert.Equal("Exit", form.mnuVarious.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_WhenRegistered_OpensWithTheListsFilledAndTheCurrentValuesSelected()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            session.Field("flgMyLastCigaretteIsRegistered") = True
            session.Field("datDateStopped") = New Date(Date.Today.Year, 7, 4, 13, 45, 0)
            session.Field("dblPricePerPacket") = 4.5
            session.Field("intSmokedPerDay") = 20L
            Assert.Empty(session.Click(form.mnuSettings))
            Assert.True(form.fraSettings.Visible)
            Assert.Equal("Save", form.mnuVarious.Text)
            Assert.False(form.mnuMenu.Enabled)
            ' The sizes are 24 hours, 60 minutes, 31 days, 12 months, Date.Today.Year − 1940
            ' years, 500 prices and 100 counts.
            Assert.Equal({24, 60, 31, 12, Date.Today.Year - 1940, 500, 100}, Lists(form).Select(Function(list) list.Items.Count))
            ' The price list shows two decimals, 4.50, where the file stores 4.5.
            Assert.Equal({"13", "45", "4", "7", CStr(Date.Today.Year), "4.50", "20"}, Selected(form))
        End Using
    End Sub

    <Fact>
    Public Sub Save_WithAValidPastDate_StoresItRewritesTheFileAndResetsTheElapsedCount()
        Using session As New Session()
            Dim form As Form1 = OpenAndPick(session, {"13", "45", "4", "7", "2019", "4.50", "20"})
            Assert.Empty(session.Click(form.mnuVarious))
            Assert.False(form.fraSettings.Visible)
            Assert.Equal("Exit", form.mnuVarious.Text)
            Assert.True(form.mnuMenu.Enabled)
            Assert.Equal(#7/4/2019 1:45:00 PM#, session.Field("datDateStopped"))
            ' The elapsed seconds are taken during the click, before Date.Now here, so five
            ' seconds of slack are allowed below.
            Assert.InRange(CDbl(session.Field("curSecondsStoppedFor")), (Date.Now - #7/4/2019 1:45:00 PM#).TotalSeconds - 5, (Date.Now - #7/4/2019 1:45:00 PM#).TotalSeconds)
            ' Skip(1) passes over the key line, and the price goes back as 4.5, not the list's
            ' 4.50.
            Assert.Equal({"13", "45", "4", "7", "2019", "4.5", "20"}, File.ReadAllLines(session.RegistrationFile).Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub Save_WithADateThatDoesNotExistOrLiesInTheFuture_ChangesNothing()
        Using session As New Session()
            ' Two refused cases in one session: 31 February 2019, and 4 July of next year.
            For Each picked As String() In {({"13", "45", "31", "2", "2019", "4.50", "20"}), ({"13", "45", "4", "7", CStr(Date.Today.Year + 1), "4.50", "20"})}
                Dim form As Form1 = OpenAndPick(session, picked)
                Dim stopped As Date = session.Field("datDateStopped")
                Dim message As String = If(picked(2) = "31", "does not exist", "is in the future")
                Assert.Equal({"INVALID DATE ! The date you selected " & message & ". Your settings have not been changed."}, session.Click(form.mnuVarious))
                Assert.False(form.fraSettings.Visible)
                ' 3.0 and 10 are the values a new form starts with, so the picks never reached the
                ' fields.
                Assert.Equal({stopped, 3.0, 10L}, {session.Field("datDateStopped"), session.Field("dblPricePerPacket"), session.Field("intSmokedPerDay")})
                Assert.False(File.Exists(session.RegistrationFile))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NextStart_ReadsBackTheFileTheProgramWrote()
        Using session As New Session()
            Dim form As Form1 = OpenAndPick(session, {"13", "45", "4", "7", "2019", "4.50", "20"})
            Assert.Empty(session.Click(form.mnuVarious))
            form = session.Start()
            Assert.Equal(#7/4/2019 1:45:00 PM#, session.Field("datDateStopped"))
            ' The test never sets the flag here, so Settings opening shows that the file restored
            ' the registered state.
            Assert.Empty(session.Click(form.mnuSettings))
            Assert.Equal({"13", "45", "4", "7", "2019", "4.50", "20"}, Selected(form))
        End Using
    End Sub

    <Fact>
    Public Sub NextStart_WithAKeyLineThatDoesNotMatch_StaysUnregisteredWithTheDefaults()
        Using session As New Session()
            ' Written before Start, so the new form reads it as it starts.
            File.WriteAllLines(session.RegistrationFile, {"WRONG", "13", "45", "4", "7", "2019", "4.5", "20"})
            Dim form As Form1 = session.Start()
            Assert.Equal({Purchase}, session.Click(form.mnuSettings))
            Assert.Equal({3.0, 10L}, {session.Field("dblPricePerPacket"), session.Field("intSmokedPerDay")})
            ' Under 70 seconds elapsed shows the file's 2019 date was not taken.
            Assert.InRange(CDbl(session.Field("curSecondsStoppedFor")), 0, 70)
        End Using
    End Sub

End Class
