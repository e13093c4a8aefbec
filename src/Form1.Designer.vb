Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuCredits As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOtherTitles As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents fraRegister As System.Windows.Forms.Panel
    Friend WithEvents picRegScreen As System.Windows.Forms.PictureBox
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents txtRegistrationCode As System.Windows.Forms.TextBox
    Friend WithEvents timTimer As System.Windows.Forms.Timer
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuItem
    Friend WithEvents cmbNoSmokedPerDay As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVarious As System.Windows.Forms.MenuItem
    Friend WithEvents picBar As System.Windows.Forms.PictureBox
    Friend WithEvents cmbPricePerPacket As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHours As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents mnuSavingsBreakdown As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lblPurchaseWebsite As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseWebsite2 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents fraMain As System.Windows.Forms.Panel
    Friend WithEvents picMain As System.Windows.Forms.PictureBox
    Friend WithEvents lblLifeExpectancy As System.Windows.Forms.Label
    Friend WithEvents cmbDay As System.Windows.Forms.ComboBox
    Friend WithEvents lblSaved As System.Windows.Forms.Label
    Friend WithEvents lblNotSmokedFor As System.Windows.Forms.Label
    Friend WithEvents picSettings As System.Windows.Forms.PictureBox
    Friend WithEvents lblFatalities As System.Windows.Forms.Label
    Friend WithEvents fraSettings As System.Windows.Forms.Panel
    Friend WithEvents lblHeart As System.Windows.Forms.Label
    Friend WithEvents lblLung As System.Windows.Forms.Label
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents lblNotSmoked As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picI5 As System.Windows.Forms.PictureBox
    Friend WithEvents picI1 As System.Windows.Forms.PictureBox
    Friend WithEvents picI2 As System.Windows.Forms.PictureBox
    Friend WithEvents picI3 As System.Windows.Forms.PictureBox
    Friend WithEvents picI4 As System.Windows.Forms.PictureBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuVarious = New System.Windows.Forms.MenuItem()
        Me.mnuMenu = New System.Windows.Forms.MenuItem()
        Me.mnuSettings = New System.Windows.Forms.MenuItem()
        Me.mnuSavingsBreakdown = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.mnuCredits = New System.Windows.Forms.MenuItem()
        Me.mnuOtherTitles = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuRegister = New System.Windows.Forms.MenuItem()
        Me.fraMain = New System.Windows.Forms.Panel()
        Me.picBar = New System.Windows.Forms.PictureBox()
        Me.picI5 = New System.Windows.Forms.PictureBox()
        Me.picI4 = New System.Windows.Forms.PictureBox()
        Me.picI3 = New System.Windows.Forms.PictureBox()
        Me.picI2 = New System.Windows.Forms.PictureBox()
        Me.picI1 = New System.Windows.Forms.PictureBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblNotSmoked = New System.Windows.Forms.Label()
        Me.lblLung = New System.Windows.Forms.Label()
        Me.lblHeart = New System.Windows.Forms.Label()
        Me.lblFatalities = New System.Windows.Forms.Label()
        Me.lblNotSmokedFor = New System.Windows.Forms.Label()
        Me.lblSaved = New System.Windows.Forms.Label()
        Me.lblLifeExpectancy = New System.Windows.Forms.Label()
        Me.picMain = New System.Windows.Forms.PictureBox()
        Me.lblPurchaseWebsite = New System.Windows.Forms.Label()
        Me.fraSettings = New System.Windows.Forms.Panel()
        Me.cmbHours = New System.Windows.Forms.ComboBox()
        Me.cmbMinutes = New System.Windows.Forms.ComboBox()
        Me.cmbNoSmokedPerDay = New System.Windows.Forms.ComboBox()
        Me.cmbPricePerPacket = New System.Windows.Forms.ComboBox()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.cmbMonth = New System.Windows.Forms.ComboBox()
        Me.cmbDay = New System.Windows.Forms.ComboBox()
        Me.picSettings = New System.Windows.Forms.PictureBox()
        Me.fraRegister = New System.Windows.Forms.Panel()
        Me.lblPurchaseWebsite2 = New System.Windows.Forms.Label()
        Me.txtRegistrationCode = New System.Windows.Forms.TextBox()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.picRegScreen = New System.Windows.Forms.PictureBox()
        Me.timTimer = New System.Windows.Forms.Timer()
        Me.MainMenu1.MenuItems.Add(Me.mnuVarious)
        Me.MainMenu1.MenuItems.Add(Me.mnuMenu)
        Me.mnuVarious.Text = "Exit"
        Me.mnuMenu.MenuItems.Add(Me.mnuSettings)
        Me.mnuMenu.MenuItems.Add(Me.mnuSavingsBreakdown)
        Me.mnuMenu.MenuItems.Add(Me.MenuItem5)
        Me.mnuMenu.MenuItems.Add(Me.MenuItem6)
        Me.mnuMenu.MenuItems.Add(Me.MenuItem1)
        Me.mnuMenu.MenuItems.Add(Me.mnuRegister)
        Me.mnuMenu.Text = "Menu"
        Me.mnuSettings.Text = "Settings"
        Me.mnuSavingsBreakdown.Text = "Savings Breakdown"
        Me.MenuItem5.Text = "-"
        Me.MenuItem6.MenuItems.Add(Me.mnuHelp)
        Me.MenuItem6.MenuItems.Add(Me.mnuAbout)
        Me.MenuItem6.MenuItems.Add(Me.mnuCredits)
        Me.MenuItem6.MenuItems.Add(Me.mnuOtherTitles)
        Me.MenuItem6.Text = "Help"
        Me.mnuHelp.Text = "Help"
        Me.mnuAbout.Text = "About"
        Me.mnuCredits.Text = "Credits"
        Me.mnuOtherTitles.Text = "Other Titles"
        Me.MenuItem1.Text = "-"
        Me.mnuRegister.Text = "Register"
        Me.fraMain.Controls.Add(Me.picBar)
        Me.fraMain.Controls.Add(Me.picI5)
        Me.fraMain.Controls.Add(Me.picI4)
        Me.fraMain.Controls.Add(Me.picI3)
        Me.fraMain.Controls.Add(Me.picI2)
        Me.fraMain.Controls.Add(Me.picI1)
        Me.fraMain.Controls.Add(Me.lblMessage)
        Me.fraMain.Controls.Add(Me.lblNotSmoked)
        Me.fraMain.Controls.Add(Me.lblLung)
        Me.fraMain.Controls.Add(Me.lblHeart)
        Me.fraMain.Controls.Add(Me.lblFatalities)
        Me.fraMain.Controls.Add(Me.lblNotSmokedFor)
        Me.fraMain.Controls.Add(Me.lblSaved)
        Me.fraMain.Controls.Add(Me.lblLifeExpectancy)
        Me.fraMain.Controls.Add(Me.picMain)
        Me.fraMain.Controls.Add(Me.lblPurchaseWebsite)
        Me.fraMain.Size = New System.Drawing.Size(248, 268)
        Me.picBar.Location = New System.Drawing.Point(17, 197)
        Me.picBar.Size = New System.Drawing.Size(7, 16)
        Me.picBar.Visible = False
        Me.picI5.Location = New System.Drawing.Point(174, 170)
        Me.picI5.Size = New System.Drawing.Size(9, 10)
        Me.picI5.Visible = False
        Me.picI4.Location = New System.Drawing.Point(160, 170)
        Me.picI4.Size = New System.Drawing.Size(9, 10)
        Me.picI4.Visible = False
        Me.picI3.Location = New System.Drawing.Point(146, 170)
        Me.picI3.Size = New System.Drawing.Size(9, 10)
        Me.picI3.Visible = False
        Me.picI2.Location = New System.Drawing.Point(132, 170)
        Me.picI2.Size = New System.Drawing.Size(9, 10)
        Me.picI2.Visible = False
        Me.picI1.Location = New System.Drawing.Point(118, 170)
        Me.picI1.Size = New System.Drawing.Size(9, 10)
        Me.picI1.Visible = False
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMessage.Location = New System.Drawing.Point(4, 236)
        Me.lblMessage.Size = New System.Drawing.Size(232, 16)
        Me.lblMessage.Text = "lblMessage"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNotSmoked.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblNotSmoked.Location = New System.Drawing.Point(157, 212)
        Me.lblNotSmoked.Size = New System.Drawing.Size(79, 14)
        Me.lblNotSmoked.Text = "lblNotSmoked"
        Me.lblNotSmoked.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLung.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLung.Location = New System.Drawing.Point(179, 25)
        Me.lblLung.Size = New System.Drawing.Size(57, 14)
        Me.lblLung.Text = "lblLung"
        Me.lblLung.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblHeart.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblHeart.Location = New System.Drawing.Point(100, 25)
        Me.lblHeart.Size = New System.Drawing.Size(56, 14)
        Me.lblHeart.Text = "lblHeart"
        Me.lblHeart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblFatalities.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFatalities.Location = New System.Drawing.Point(17, 25)
        Me.lblFatalities.Size = New System.Drawing.Size(60, 14)
        Me.lblFatalities.Text = "lblFatalities"
        Me.lblFatalities.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNotSmokedFor.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblNotSmokedFor.Location = New System.Drawing.Point(44, 51)
        Me.lblNotSmokedFor.Size = New System.Drawing.Size(192, 14)
        Me.lblNotSmokedFor.Text = "lblNotSmokedFor"
        Me.lblNotSmokedFor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSaved.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaved.Location = New System.Drawing.Point(3, 51)
        Me.lblSaved.Size = New System.Drawing.Size(35, 14)
        Me.lblSaved.Text = "lblSaved"
        Me.lblSaved.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLifeExpectancy.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLifeExpectancy.Location = New System.Drawing.Point(21, 4)
        Me.lblLifeExpectancy.Size = New System.Drawing.Size(215, 14)
        Me.lblLifeExpectancy.Text = "lblLifeExpectancy"
        Me.lblLifeExpectancy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.picMain.Size = New System.Drawing.Size(124, 104)
        Me.lblPurchaseWebsite.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblPurchaseWebsite.Location = New System.Drawing.Point(0, 256)
        Me.lblPurchaseWebsite.Size = New System.Drawing.Size(240, 10)
        Me.lblPurchaseWebsite.Text = "www.NorlarixMobileSolutions.example"
        Me.lblPurchaseWebsite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPurchaseWebsite.Visible = False
        Me.fraSettings.Controls.Add(Me.cmbHours)
        Me.fraSettings.Controls.Add(Me.cmbMinutes)
        Me.fraSettings.Controls.Add(Me.cmbNoSmokedPerDay)
        Me.fraSettings.Controls.Add(Me.cmbPricePerPacket)
        Me.fraSettings.Controls.Add(Me.cmbYear)
        Me.fraSettings.Controls.Add(Me.cmbMonth)
        Me.fraSettings.Controls.Add(Me.cmbDay)
        Me.fraSettings.Controls.Add(Me.picSettings)
        Me.fraSettings.Location = New System.Drawing.Point(262, 0)
        Me.fraSettings.Size = New System.Drawing.Size(240, 260)
        Me.fraSettings.Visible = False
        Me.cmbHours.Items.Add("00")
        Me.cmbHours.Items.Add("01")
        Me.cmbHours.Items.Add("02")
        Me.cmbHours.Items.Add("03")
        Me.cmbHours.Items.Add("04")
        Me.cmbHours.Items.Add("05")
        Me.cmbHours.Items.Add("06")
        Me.cmbHours.Items.Add("07")
        Me.cmbHours.Items.Add("08")
        Me.cmbHours.Items.Add("09")
        Me.cmbHours.Items.Add("10")
        Me.cmbHours.Items.Add("11")
        Me.cmbHours.Items.Add("12")
        Me.cmbHours.Items.Add("13")
        Me.cmbHours.Items.Add("14")
        Me.cmbHours.Items.Add("15")
        Me.cmbHours.Items.Add("16")
        Me.cmbHours.Items.Add("17")
        Me.cmbHours.Items.Add("18")
        Me.cmbHours.Items.Add("19")
        Me.cmbHours.Items.Add("20")
        Me.cmbHours.Items.Add("21")
        Me.cmbHours.Items.Add("22")
        Me.cmbHours.Items.Add("23")
        Me.cmbHours.Location = New System.Drawing.Point(151, 27)
        Me.cmbHours.Size = New System.Drawing.Size(70, 26)
        Me.cmbMinutes.Items.Add("00")
        Me.cmbMinutes.Items.Add("01")
        Me.cmbMinutes.Items.Add("02")
        Me.cmbMinutes.Items.Add("03")
        Me.cmbMinutes.Items.Add("04")
        Me.cmbMinutes.Items.Add("05")
        Me.cmbMinutes.Items.Add("06")
        Me.cmbMinutes.Items.Add("07")
        Me.cmbMinutes.Items.Add("08")
        Me.cmbMinutes.Items.Add("09")
        Me.cmbMinutes.Items.Add("10")
        Me.cmbMinutes.Items.Add("11")
        Me.cmbMinutes.Items.Add("12")
        Me.cmbMinutes.Items.Add("13")
        Me.cmbMinutes.Items.Add("14")
        Me.cmbMinutes.Items.Add("15")
        Me.cmbMinutes.Items.Add("16")
        Me.cmbMinutes.Items.Add("17")
        Me.cmbMinutes.Items.Add("18")
        Me.cmbMinutes.Items.Add("19")
        Me.cmbMinutes.Items.Add("20")
        Me.cmbMinutes.Items.Add("21")
        Me.cmbMinutes.Items.Add("22")
        Me.cmbMinutes.Items.Add("23")
        Me.cmbMinutes.Items.Add("24")
        Me.cmbMinutes.Items.Add("25")
        Me.cmbMinutes.Items.Add("26")
        Me.cmbMinutes.Items.Add("27")
        Me.cmbMinutes.Items.Add("28")
        Me.cmbMinutes.Items.Add("29")
        Me.cmbMinutes.Items.Add("30")
        Me.cmbMinutes.Items.Add("31")
        Me.cmbMinutes.Items.Add("32")
        Me.cmbMinutes.Items.Add("33")
        Me.cmbMinutes.Items.Add("34")
        Me.cmbMinutes.Items.Add("35")
        Me.cmbMinutes.Items.Add("36")
        Me.cmbMinutes.Items.Add("37")
        Me.cmbMinutes.Items.Add("38")
        Me.cmbMinutes.Items.Add("39")
        Me.cmbMinutes.Items.Add("40")
        Me.cmbMinutes.Items.Add("41")
        Me.cmbMinutes.Items.Add("42")
        Me.cmbMinutes.Items.Add("43")
        Me.cmbMinutes.Items.Add("44")
        Me.cmbMinutes.Items.Add("45")
        Me.cmbMinutes.Items.Add("46")
        Me.cmbMinutes.Items.Add("47")
        Me.cmbMinutes.Items.Add("48")
        Me.cmbMinutes.Items.Add("49")
        Me.cmbMinutes.Items.Add("50")
        Me.cmbMinutes.Items.Add("51")
        Me.cmbMinutes.Items.Add("52")
        Me.cmbMinutes.Items.Add("53")
        Me.cmbMinutes.Items.Add("54")
        Me.cmbMinutes.Items.Add("55")
        Me.cmbMinutes.Items.Add("56")
        Me.cmbMinutes.Items.Add("57")
        Me.cmbMinutes.Items.Add("58")
        Me.cmbMinutes.Items.Add("59")
        Me.cmbMinutes.Location = New System.Drawing.Point(151, 57)
        Me.cmbMinutes.Size = New System.Drawing.Size(70, 26)
        Me.cmbNoSmokedPerDay.Location = New System.Drawing.Point(151, 206)
        Me.cmbNoSmokedPerDay.Size = New System.Drawing.Size(70, 26)
        Me.cmbPricePerPacket.Location = New System.Drawing.Point(151, 175)
        Me.cmbPricePerPacket.Size = New System.Drawing.Size(70, 26)
        Me.cmbYear.Location = New System.Drawing.Point(151, 145)
        Me.cmbYear.Size = New System.Drawing.Size(70, 26)
        Me.cmbMonth.Location = New System.Drawing.Point(151, 116)
        Me.cmbMonth.Size = New System.Drawing.Size(70, 26)
        Me.cmbDay.Location = New System.Drawing.Point(151, 86)
        Me.cmbDay.Size = New System.Drawing.Size(70, 26)
        Me.picSettings.Size = New System.Drawing.Size(126, 194)
        Me.fraRegister.Controls.Add(Me.lblPurchaseWebsite2)
        Me.fraRegister.Controls.Add(Me.txtRegistrationCode)
        Me.fraRegister.Controls.Add(Me.lblSerial)
        Me.fraRegister.Controls.Add(Me.picRegScreen)
        Me.fraRegister.Location = New System.Drawing.Point(534, 8)
        Me.fraRegister.Size = New System.Drawing.Size(156, 200)
        Me.fraRegister.Visible = False
        Me.lblPurchaseWebsite2.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblPurchaseWebsite2.Location = New System.Drawing.Point(2, 164)
        Me.lblPurchaseWebsite2.Size = New System.Drawing.Size(236, 10)
        Me.lblPurchaseWebsite2.Text = "www.NorlarixMobileSolutions.example"
        Me.lblPurchaseWebsite2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txtRegistrationCode.Location = New System.Drawing.Point(67, 131)
        Me.txtRegistrationCode.Size = New System.Drawing.Size(114, 25)
        Me.txtRegistrationCode.Text = ""
        Me.txtRegistrationCode.Visible = False
        Me.lblSerial.Location = New System.Drawing.Point(74, 83)
        Me.lblSerial.Size = New System.Drawing.Size(98, 18)
        Me.lblSerial.Text = "Label1"
        Me.lblSerial.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.picRegScreen.Location = New System.Drawing.Point(20, 22)
        Me.picRegScreen.Size = New System.Drawing.Size(40, 38)
        Me.timTimer.Interval = 200
        Me.ClientSize = New System.Drawing.Size(796, 270)
        Me.Controls.Add(Me.fraRegister)
        Me.Controls.Add(Me.fraSettings)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "MLC 2007 SP"

    End Sub

End Class
