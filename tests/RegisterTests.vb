''' <summary>
''' Checks the Register item: unregistered, it opens the panel with the device serial, and a wrong
''' or empty key is refused without setting the registered flag or writing the registration file;
''' once registered, it only reports so. State is set and read through Session's reflection on
''' Form1's private fields.
''' </summary>
Public Class RegisterTests

    <Fact>
    Public Sub Register_ShowsTheDevicesSerialAndRefusesAWrongOrEmptyKey()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            ' Both keys go through the same form, so the second pass also shows that a refusal
            ' leaves the panel ready to open again.
            For Each key As String In {"WRONG", ""}
                Assert.Empty(session.Click(form.mnuRegister))
                Assert.True(form.fraRegister.Visible)
                Assert.Matches("^[0-9]{10}$", form.lblSerial.Text)
                Assert.Equal(Security.Get_ID(), form.lblSerial.Text)
                Assert.Equal("Register", form.mnuVarious.Text)
                Assert.False(form.mnuMenu.Enabled)

                form.txtRegistrationCode.Text = key
                Assert.Equal({"Invalid unlock key. Please purchase."}, session.Click(form.mnuVarious))
                Assert.False(form.fraRegister.Visible)
                Assert.Equal("Exit", form.mnuVarious.Text)
                Assert.True(form.mnuMenu.Enabled)
                Assert.False(session.Field("flgMyLastCigaretteIsRegistered"))
                Assert.False(File.Exists(session.RegistrationFile))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Register_WhenAlreadyRegistered_SaysSoAndOpensNoPanel()
        Using session As New Session()
            Dim form As Form1 = session.Start()
            session.Field("flgMyLastCigaretteIsRegistered") = True
            Assert.Equal({"Already registered. Thank you."}, session.Click(form.mnuRegister))
            Assert.False(form.fraRegister.Visible)
        End Using
    End Sub

End Class
