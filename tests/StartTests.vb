''' <summary>
''' The start of the program on the device screen it runs on: tests/run.sh runs this class on the
''' portrait, square and landscape screens in turn.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly DailyMessages As String() = {
        "Smoking causes most cancers!", "Smoking causes tooth loss.", "Smoking is a drug addiction!",
        "Smoking = Breathlessness", "Smoking = Heart Disease", "Smoking = Hardened Arteries",
        "Smoking = Amputations", "Smoking = Lung Disease", "Smokers die young.",
        "Smoking makes your clothes smell.", "Smoking is a drug addiction!", "Smoking = Impotency",
        "Smoking thins your skin.", "Smoking = Premature Wrinkling", "Smoking = Risk of Going Blind",
        "Smoking makes your breath stink!", "Smoking = Lots of Time in Hospital",
        "Smoking = Smoke , Stubbs and Ash", "Smoking = Dying Breed", "Smoking is NOT enjoyable!",
        "Smoking = Bowel Cancer", "Smoking = Chest Pains", "Smoking = Painful Angina",
        "Smoking = Lingering Death", "Smoking = Always Tired", "Smoking = Harms Unborn Child",
        "Smoking = Pins and Needles", "Smoking = Bad Circulation", "Smoking = Inactive Life",
        "Smoking = Wheezing and Coughing", "The cravings DO go away!"}

    <Fact>
    Public Sub Start_ShowsTodaysMessageAndTicksFillTheCountersInTheScreensLayout()
        Dim screen As Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        ' Per layout: not smoked, extra life, fatalities, heart, lung, the icons' travel
        ' (top, bottom, second icon after 1000 days) and the bar (top and height after 1000 days),
        ' which the 20 minutes leave as they are; then heart after 4000 days.
        Dim expected As Object()
        If screen.Width < screen.Height Then
            expected = {"10000.1389", " hrs and 0 mins", "^9589150\.\d\d$", "72.9784%", "86.4892%", 74, 171, 101, 181, 11, "0.0000%"}
        ElseIf screen.Width = screen.Height Then
            expected = {"10000", " hrs and 0 mins", "^9589151$", "73%", "86%", 60, 137, 81, 123, 6, "0%"}
        Else
            expected = {"10000.1", " hrs, 0 mins, and 50 seconds.", "^9589151$", "72.98%", "86.49%", 44, 126, 66, 138, 10, ".00%"}
        End If

        Using session As New Session()
            Dim form As Form1 = session.Start()
            Assert.Equal(DailyMessages(Date.Today.Day - 1), form.lblMessage.Text)
            Assert.StartsWith("Non Smoker: 0y, 0d, 0h, ", form.lblNotSmokedFor.Text)
            Assert.All({form.picI1, form.picI2, form.picI3, form.picI4, form.picI5}, Sub(icon) Assert.Equal(expected(5), icon.Top))

            ' 1000 days and 20 minutes without a cigarette, at the defaults of 10 a day and 3 a packet.
            session.Field("curSecondsStoppedFor") = 1000.0 * 86400 + 20 * 60
            session.PumpUntil(Function() form.lblNotSmokedFor.Text = "Non Smoker: 2y, 270d, 0h, 20m")
            Assert.Equal("$1500", form.lblSaved.Text)
            Assert.Equal(expected(0), form.lblNotSmoked.Text)
            Assert.Equal("Extra 0 yrs, 41 days, 16" & expected(1), form.lblLifeExpectancy.Text)
            Assert.Matches(CStr(expected(2)), form.lblFatalities.Text)
            Assert.Equal(expected(3), form.lblHeart.Text)
            Assert.Equal(expected(4), form.lblLung.Text)
            Assert.Equal({expected(6), expected(7), expected(6), expected(6), expected(6)},
                         {form.picI1.Top, form.picI2.Top, form.picI3.Top, form.picI4.Top, form.picI5.Top})
            Assert.Equal({expected(8), expected(9)}, {form.picBar.Top, form.picBar.Height})

            session.Field("curSecondsStoppedFor") = 4000.0 * 86400 + 20 * 60
            session.PumpUntil(Function() form.lblNotSmokedFor.Text = "Non Smoker: 10y, 350d, 0h, 20m")
            Assert.Equal(expected(10), form.lblHeart.Text)
        End Using
    End Sub

End Class
